' Lets a user find active employees by first- and last-name prefix, page through the matches in a
' grid and pick one. PopulateDG queries contacts flagged as employee and active, then binds the
' result to the grid; the layout handler hides the ID column and labels the others. Four
' navigation buttons move the active row and refresh an "n of total" location box. Choosing Select
' copies the active row's ContactID into ApplicationVariables.gEmployeeID and closes the form,
' leaving the choice in that shared value.
Imports Infragistics.Win

Public Class frmEmployeeSelect
    ''' <summary>
    ''' Runs on load and on each search, so the grid always reflects the current text in both name
    ''' boxes.
    ''' </summary>
    Private Sub PopulateDG(strFirstName As String, strLastName As String)
        ' Each name is matched as a prefix: "Jo" becomes LIKE N'Jo%' and matches "John". An empty
        ' box gives LIKE N'%', which matches any name. Single quotes are doubled so a name such as
        ' O'Brien stays inside the string literal.
        Dim strSQL As String = "SELECT xContacts.ContactID" & _
                               ",xContacts.ContactCode" & _
                               ", xContacts.ContactFirstName" & _
                               ", xContacts.ContactLastName" & _
                               " FROM xContacts INNER JOIN" & _
                               " xCompanies ON xContacts.CompanyID = xCompanies.CompanyID INNER JOIN" & _
                               " xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID" & _
                               " WHERE(xContacts.ContactIsEmployee = 1) AND (xContacts.ContactIsActive = 1)" & _
                               " AND (xContacts.ContactFirstName LIKE N'" & Replace(strFirstName, "'", "''") & "%')" & _
                               " AND (xContacts.ContactLastName LIKE N'" & Replace(strLastName, "'", "''") & "%')"
        Dim objDS As DataSet
        objDS = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, Nothing)

        dg.DataSource = objDS

        ' On an empty result no row is activated and the location text is cleared.
        If objDS.Tables(0).Rows.Count > 0 Then
            ' Activating the first row gives the Select action a current row to read.
            dg.PerformAction(UltraWinGrid.UltraGridAction.FirstRowInGrid)
            System.Windows.Forms.Application.DoEvents()
            ' After a new search the first row is active, so the position is fixed at 1, for
            ' example "1 of 12".
            txtGridLocation.Text = 1 & " of " & dg.Rows.Count
        Else
            txtGridLocation.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' These column keys must match the names in PopulateDG's SELECT list.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded3
        dg.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("ContactCode").Width = 150
        dg.DisplayLayout.Bands(0).Columns("ContactCode").Header.Caption = "Code"
        dg.DisplayLayout.Bands(0).Columns("ContactFirstName").Width = 250
        dg.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
        dg.DisplayLayout.Bands(0).Columns("ContactLastName").Width = 250
        dg.DisplayLayout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
    End Sub

    Private Sub btnGridStart_Click(sender As System.Object, e As System.EventArgs) Handles btnGridStart.Click
        Try
            ' With zero or one row there is nowhere to move, so the location text is left as it
            ' is.
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraWinGrid.UltraGridAction.FirstRowInGrid)
                ' Index is zero-based, so the third row of five shows "3 of 5".
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception


        End Try
    End Sub

    Private Sub btnGridPrevious_Click(sender As System.Object, e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraWinGrid.UltraGridAction.PrevRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception


        End Try
    End Sub

    Private Sub btnGridNext_Click(sender As System.Object, e As System.EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraWinGrid.UltraGridAction.NextRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception


        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(sender As System.Object, e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraWinGrid.UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception


        End Try
    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtFirstName.Text, txtLastName.Text)
    End Sub

    Private Sub frmEmployeeSelect_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' With both boxes empty at load, every active employee is listed.
            PopulateDG(txtFirstName.Text, txtLastName.Text)

        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As System.Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Group.Text
                Case "Employee"
                    Select Case e.Item.Text
                        Case "Select"
                            ' Cells(0) is ContactID because it is the first column selected. If no
                            ' row is active, the resulting exception is reported by the Catch
                            ' below.
                            ApplicationVariables.gEmployeeID = CLng(dg.ActiveRow.Cells(0).Value)
                            ' A zero ID keeps the form open so the user can pick again.
                            If ApplicationVariables.gEmployeeID = 0 Then
                                MessageBox.Show("Select an Employee")
                            Else
                                Me.Close()
                            End If
                        Case "Exit"
                            ' Exit closes without assigning gEmployeeID, so any earlier value
                            ' stays.
                            Me.Close()
                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
    End Sub
End Class
