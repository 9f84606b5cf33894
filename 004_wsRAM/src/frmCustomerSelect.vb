' Lets the user search contacts or customers by name, browse the results in a grid and pick one,
' handing the choice back through the shared global gCustomerID. The IsIndependantParts global
' decides which query fills the grid, which column layout it gets, and whether Add and Edit open
' the contact or the company editor. Loading the form zeroes gCustomerID, relabels the explorer
' group and fills the grid. After that, activating a grid row keeps gCustomerID in step with the
' current row, so Select and Edit act on it.
Imports ZenlaRixBusinessFramework

Public Class frmCustomerSelect


    ''' <summary>
    ''' Binding the dataset raises dg_InitializeLayout, so the first table must contain every column
    ''' that handler names. Errors are logged rather than shown to the user.
    ''' </summary>
    Private Sub PopulateDG(ByVal strName As String)

        Try
            Me.MaximizeBox = True

            Dim myDataset As DataSet
            If IsIndependantParts = True Then
                UltraLabel2.Text = "Code:"
                ' Contact mode filters by the typed name, gCompanyType, gIsEmployee and the active
                ' checkbox.
                myDataset = clsxContacts.GetContactDataset(strName, gCompanyType, gIsEmployee, cbIsActive.Checked)
            Else
                'Do not filter by location
                myDataset = clsxContacts.GetCustomerDataset("", "", strName, cbIsActive.Checked)
            End If

            Me.dg.DataSource = myDataset

            ' Only the first table is examined. An empty result clears the position text instead
            ' of showing "1 of 0".
            If myDataset.Tables(0).Rows.Count <> 0 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                ' DoEvents lets the grid finish the row move before the counter is written, e.g.
                ' "1 of 12" for twelve rows.
                Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            Else
                txtGridLocation.Text = ""
            End If
        Catch ex As Exception
            LogException(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Picks one of three layouts. Employee contacts show first and last names. Other contacts hide
    ''' the last name and caption the first name "Name". Customer mode only sets widths and hides
    ''' the two ID columns.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        If IsIndependantParts = True Then
            If gIsEmployee = True Then
                With dg.DisplayLayout.Bands(0)
                    .Columns("ContactCode").Width = 150
                    .Columns("ContactFirstName").Width = 250
                    .Columns("ContactLastName").Width = 250
                    .Columns("ContactID").Hidden = True
                    .Columns("CompanyID").Hidden = True

                    .Columns("ContactCode").Header.Caption = "Code"
                    .Columns("ContactFirstName").Header.Caption = "First Name"
                    .Columns("ContactLastName").Header.Caption = "Last Name"
                    .Columns("ContactNote").Header.Caption = "Note"


                End With
            Else
                With dg.DisplayLayout.Bands(0)
                    .Columns("ContactCode").Width = 150
                    .Columns("ContactFirstName").Width = 250
                    .Columns("ContactID").Hidden = True
                    .Columns("CompanyID").Hidden = True
                    .Columns("ContactLastName").Hidden = True

                    .Columns("ContactCode").Header.Caption = "Code"
                    .Columns("ContactFirstName").Header.Caption = "Name"
                    .Columns("ContactNote").Header.Caption = "Note"

                End With
            End If

        Else
            With dg.DisplayLayout.Bands(0)
                .Columns("ContactCode").Width = 150
                .Columns("ContactFirstName").Width = 250
                .Columns("ContactLastName").Width = 250
                .Columns("ContactID").Hidden = True
                .Columns("CompanyID").Hidden = True
            End With

        End If
    End Sub
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click

        Try
            ' With no rows ActiveRow would be Nothing, and with one row there is nowhere to move,
            ' so both cases return early.
            If dg.Rows.Count <= 1 Then Exit Sub

            dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
            ' ActiveRow.Index is zero-based, so index 4 in a 10-row grid shows "5 of 10". The same
            ' formula is used by the other navigation buttons.
            txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count

        Catch ex As Exception
            LogException(ex)
        End Try

    End Sub
    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click

        Try
            If dg.Rows.Count <= 1 Then Exit Sub

            dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRowInGrid)
            txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count

        Catch ex As Exception
            LogException(ex)
        End Try

    End Sub
    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click

        Try
            If dg.Rows.Count <= 1 Then Exit Sub

            dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRowInGrid)
            txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
        Catch ex As Exception
            LogException(ex)
        End Try

    End Sub
    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click

        Try
            If dg.Rows.Count <= 1 Then Exit Sub

            dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
            txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
        Catch ex As Exception
            LogException(ex)
        End Try

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(Me.txtName.Text)
    End Sub

    Private Sub frmCustomerSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' Starts with no selection, so closing the form without choosing a row leaves
            ' gCustomerID at 0.
            gCustomerID = 0
            ' The group label is set before the grid is filled, and both read the same globals.
            CustomerCustomise()
            PopulateDG(Me.txtName.Text)
        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Try
            ' Dispatches on the item's display text, so the case strings must match the explorer
            ' bar items exactly.
            Select Case e.Item.Text
                Case "Select"

                    If IsIndependantParts = True Then
                        ' Contact mode returns DialogResult OK to the caller. Customer mode below
                        ' rejects an ID of 0 and closes without setting a result.
                        gCustomerID = CLng(dg.ActiveRow.Cells("ContactID").Value)
                        DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        gCustomerID = CLng(dg.ActiveRow.Cells("ContactID").Value)
                        If gCustomerID = 0 Then
                            MessageBox.Show("Select a Customer Contact")
                            Exit Sub
                        End If
                        Me.Close()
                        Exit Sub
                    End If

                Case "Add"

                    ' Add clears gCustomerID in contact mode or gCompanyID in customer mode before
                    ' opening the editor. Either way, the grid is reloaded afterwards with the
                    ' current name filter.
                    If IsIndependantParts = True Then
                        gCustomerID = 0
                        Dim frm As New frmContactAddEdit
                        frm.ShowDialog()
                        frm.Dispose()
                    Else
                        gCompanyID = 0
                        Dim frm As New frmCompanyEdit
                        frm.ShowDialog()
                        frm.Dispose()
                    End If
                    PopulateDG(txtName.Text)

                Case "Edit"

                    ' Edit leaves gCustomerID as row activation last set it, so the editor opens
                    ' against the highlighted row.
                    If IsIndependantParts = True Then
                        Dim frm As New frmContactAddEdit
                        frm.ShowDialog()
                        frm.Dispose()
                    Else
                        Dim frm As New frmCompanyEdit
                        frm.ShowDialog()
                        frm.Dispose()
                    End If
                    PopulateDG(txtName.Text)

                Case "Exit"

                    gCustomerID = 0
                    Me.Close()

            End Select
        Catch ex As Exception
            ' Failures in any branch reach this handler, including a Select or Edit with no active
            ' row.
            MessageBox.Show("Error Saving " & ex.Message)
        End Try
    End Sub

    Private Sub dg_AfterCellActivate(sender As Object, e As EventArgs) Handles dg.AfterCellActivate
        ' Both activation handlers copy the row's ContactID into gCustomerID. This keeps the
        ' global current even when the user navigates without clicking Select.
        gCustomerID = CLng(dg.ActiveRow.Cells("ContactID").Value)
    End Sub

    Private Sub dg_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.AfterRowActivate
        gCustomerID = CLng(dg.ActiveRow.Cells("ContactID").Value)
    End Sub

    ''' <summary>
    ''' Runs only in contact mode. The label is chosen in order of precedence: Employee, then
    ''' Supplier, otherwise Assets. The explorer bar must have a group keyed "Customer".
    ''' </summary>
    Sub CustomerCustomise()

        If IsIndependantParts = False Then Exit Sub

        If gIsEmployee = True Then
            UltraExplorerBar1.Groups("Customer").Text = "Employee"
            Exit Sub
        End If

        If gCompanyType = "Supplier" Then
            UltraExplorerBar1.Groups("Customer").Text = "Supplier"
            Exit Sub
        End If

        UltraExplorerBar1.Groups("Customer").Text = "Assets"

    End Sub
End Class
