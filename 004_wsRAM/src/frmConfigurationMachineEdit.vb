''' <summary>
''' Edits the value of one configuration key, taken from gConfigurationKey on load.
''' </summary>
Public Class frmConfigurationMachineEdit

    ''' <summary>
    ''' Fill values into form fields to prepare for edit
    ''' </summary>
    ''' <param name="strKey"></param>
    ''' <remarks></remarks>
    Private Sub PopulateForm(ByVal strKey As String)

        Try
            ' With an empty key, the key box stays empty and editable.
            If String.IsNullOrEmpty(strKey) = True Then
                Exit Sub
            End If

            txtKey.Text = strKey
            txtValue.Text = GetConfigurationValue(strKey)
            'disable so cant be edited
            txtKey.Enabled = False

        Catch ex As Exception
            MessageBox.Show("Error Populating Form " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Do we have an existing row to edit or add additional?
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetConfigurationValue(ByVal strKey As String) As String

        Dim objDataSet As DataSet
        Dim strValue As String

        Try
            objDataSet = clsxConfigurations.GetDataSet(strKey)

            If objDataSet.Tables(0).Rows.Count = 1 Then
                strValue = objDataSet.Tables(0).Rows(0).Item("ConfigurationValue")
            Else
                strValue = ""
            End If
        Catch ex As Exception
            strValue = ""
        End Try

        Return strValue
    End Function

    Private Sub frmConfigurationEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        PopulateForm(gConfigurationKey)


    End Sub


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub



    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click

        Try

            ' The value is saved, and the restart notice shown, only when both the value and
            ' gConfigurationKey are non-empty.
            If Not String.IsNullOrEmpty(txtValue.Text) AndAlso Not String.IsNullOrEmpty(gConfigurationKey) Then

                clsxConfigurations.Update(gConfigurationKey, New SqlClient.SqlParameter("@ConfigurationValue", txtValue.Text))
                MessageBox.Show("You must restart application for changes to take effect.")
            End If

        Catch ex As Exception
            MessageBox.Show("Error Save/Exit " & ex.Message)
        End Try

        ' The dialog closes whether or not the notice was shown or an error occurred.
        Me.Close()
    End Sub
End Class
