' Loads, checks and saves one asset category row. On load the active box starts checked, and the
' fields are filled from the database when the shared gCategoryID is nonzero. Saving requires both
' text fields to be non-empty, then inserts or updates depending on gCategoryID and closes the
' form. After an insert, gCategoryID is set from a lookup by description.
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid

Public Class frmCategoryEdit


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()

    End Sub

    Private Sub PopulateForm(ByVal intCategoryID As Int64)

        Dim dsFormData As New DataSet

        Try

            ' An ID of 0 means a new category, so nothing is queried and the form keeps the
            ' defaults set in Load.
            If intCategoryID = 0 Then

                Exit Sub

            End If

            Dim strSQL = "SELECT AssetCategoryID, AssetCategoryCode, AssetCategoryDescription, AssetCategoryIsActive " & _
                         "FROM eaAssetCategory " & _
                         "WHERE (AssetCategoryID = @AssetCategoryID)"
            Using cn As New SqlConnection(gConnectionString)

                Dim cmdData As New SqlCommand(strSQL, cn)
                cn.Open()

                cmdData.Parameters.AddWithValue("AssetCategoryID", intCategoryID).Value = intCategoryID

                Dim daData As New SqlDataAdapter(cmdData)

                daData.Fill(dsFormData, "eaAssetCategory")

                cn.Close()

            End Using

            ' Fields are filled only when exactly one row matches; zero rows leave the form
            ' unchanged without a message.
            If dsFormData.Tables(0).Rows.Count = 1 Then

                txtAssetCategoryCode.Text = dsFormData.Tables(0).Rows(0)("AssetCategoryCode").ToString()
                txtCategoryDescription.Text = dsFormData.Tables(0).Rows(0)("AssetCategoryDescription").ToString()
                chkIsActive.Checked = CBool(dsFormData.Tables(0).Rows(0)("AssetCategoryIsActive"))

            End If

        Catch ex As Exception

            MessageBox.Show("Error Loading Category " + ex.Message)

        End Try

    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click


        Try

            ' IsNullOrEmpty does not trim, so text of only spaces passes this check.
            If String.IsNullOrEmpty(txtCategoryDescription.Text) Then

                MsgBox("Category Description is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub

            End If

            If String.IsNullOrEmpty(txtAssetCategoryCode.Text) Then

                MsgBox("Category Code is empty.", MsgBoxStyle.OkOnly, "Data Error")
                Exit Sub

            End If


            If gCategoryID = 0 Then

                AssetCategoryInsert(txtAssetCategoryCode.Text, txtCategoryDescription.Text, chkIsActive.Checked)
                ' The new ID is found by description, not by code, after the insert runs.
                gCategoryID = AssetCategoryGetID(txtCategoryDescription.Text)

            Else

                AssetCategoryUpdate(gCategoryID, txtAssetCategoryCode.Text, txtCategoryDescription.Text, chkIsActive.Checked)

            End If

            Me.Close()

        Catch ex As Exception

            MessageBox.Show("Error Save and Exit " + ex.Message)

        End Try

    End Sub

    Private Sub frmCategoryEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' This runs before PopulateForm, so a new category starts active while an existing one
        ' gets its stored flag.
        chkIsActive.Checked = True

        PopulateForm(gCategoryID)

    End Sub
End Class
