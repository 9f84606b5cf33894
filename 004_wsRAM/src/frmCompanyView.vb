' Shows a filterable grid of companies and opens the add, edit and contact dialogs from it. Load
' copies the parent's maximized state, fills the company type combo, optionally locks that combo
' to the type held in gCompanyType, then clears that variable and fills the grid. The grid is
' filtered by name, the combo's text and the active checkbox, and the code filter passed is always
' empty. Selected IDs reach the dialogs through the shared gCompanyID and gContactID variables,
' and the grid is requeried after each action so edits show up.
Imports System.Data.SqlClient

Public Class frmCompanyView

    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used, so Load falls back to a normal
    ''' window state.
    ''' </summary>
    Dim FormParent As Form = Nothing

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub

    Private Sub PopulateDG(ByVal strCode As String, ByVal strName As String, ByVal strType As String, ByVal blnIsActive As Boolean)
        Try
            ' If the query throws, DataSource is never assigned, so the grid keeps its previous
            ' rows and the error is only shown in a message box.
            Dim dtb As DataSet = clsxCompanies.GetDataSet(strCode, strName, strType, blnIsActive, True)
            dg.DataSource = dtb
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        e.Layout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded2

        ' Columns are looked up by name, so these names must match the columns returned by the
        ' company query.
        e.Layout.Bands(0).Columns("CompanyID").Hidden = True
        e.Layout.Bands(0).Columns("CompanyCode").PerformAutoResize()
        e.Layout.Bands(0).Columns("CompanyCode").Header.Caption = "Code"
        e.Layout.Bands(0).Columns("CompanyName").PerformAutoResize()
        e.Layout.Bands(0).Columns("CompanyName").Header.Caption = "Company Name"
        e.Layout.Bands(0).Columns("CompanyABN").Hidden = True
        e.Layout.Bands(0).Columns("CompanyDate").Hidden = True
        e.Layout.Bands(0).Columns("CompanyIsActive").Hidden = True
        e.Layout.Bands(0).Columns("CompanyNote").PerformAutoResize()
        e.Layout.Bands(0).Columns("CompanyNote").Header.Caption = "Note"
        e.Layout.Bands(0).Columns("CompanyTypeName").Hidden = True
        e.Layout.Bands(0).Columns("CompanyWebsite").Hidden = True

    End Sub

    Private Sub PopulateCombo()
        Try
            Dim params(0) As SqlParameter
            ' Only one parameter is sent, with @CompanyTypeShow set to True, to filter the type
            ' list.
            params(0) = New SqlParameter("@CompanyTypeShow", True)
            Dim dtb As DataSet = clsxCompanyTypes.GetDataSet(params)
            cmbTypes.DataSource = dtb
            cmbTypes.DisplayMember = "CompanyTypeName"
            cmbTypes.ValueMember = "CompanyTypeID"
            cmbTypes.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Combo " & ex.Message)
        End Try
    End Sub

    Private Sub cmbTypes_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbTypes.InitializeLayout
        cmbTypes.DisplayLayout.Bands(0).Columns("CompanyTypeID").Hidden = True
        cmbTypes.DisplayLayout.Bands(0).Columns("CompanyTypeName").Header.Caption = "Company Type"
        cmbTypes.DisplayLayout.Bands(0).Columns("CompanyTypeName").Width = 200
        cmbTypes.DisplayLayout.Bands(0).Columns("CompanyTypeShow").Hidden = True

    End Sub

    Private Sub frmCompaniesView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If FormParent IsNot Nothing AndAlso FormParent.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
            chkIsActive.Checked = True

            'Populate Type
            PopulateCombo()

            'COMPANY TYPE
            If Not String.IsNullOrEmpty(gCompanyType) Then
                ' Setting Text selects the type by its display name, and disabling the combo keeps
                ' the grid filtered to that type for the life of the form.
                cmbTypes.Text = gCompanyType
                cmbTypes.Enabled = False
            End If

            'reset Company Type
            gCompanyType = ""

            ' gCompanyType was cleared just above, so the next form opened starts unlocked, while
            ' this form keeps the preset type through the combo text.
            PopulateDG("", txtName.Text, cmbTypes.Text, chkIsActive.Checked)
        Catch ex As Exception
            MessageBox.Show("Error On Load " & ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' The code box searches contacts rather than companies; an empty box skips the search and
        ' only refreshes the grid.
        If Not String.IsNullOrEmpty(txtCode.Text) Then
            Dim lngContactID As Integer
            ' The code is wrapped in % wildcards for a partial match, and the second argument is a
            ' bare wildcard; an ID of 0 is treated as no match.
            lngContactID = CInt(clsxContacts.GetID("%" & txtCode.Text & "%", "%"))
            If lngContactID = 0 Then
                MessageBox.Show("No contact found with code : " & txtCode.Text)
            Else
                ' The contact's company and the contact ID are placed in the shared variables
                ' before the edit dialog opens.
                gCompanyID = clsxContacts.GetCompanyID(lngContactID)
                gContactID = lngContactID
                Dim o As New frmContactEdit_V2

                o.ShowDialog()
                o.Dispose()
            End If

        End If

        ' Runs whether or not a contact was found, so changes saved in the dialog appear.
        PopulateDG("", txtName.Text, cmbTypes.Text, chkIsActive.Checked)
    End Sub

    Private Sub lstbarAction_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim lngID As Object = dg.ActiveRow.Cells(0).Value
        Try
            gCompanyID = CLng(lngID)
        Catch ex As Exception
            gCompanyID = 0
        End Try

        Dim o As New frmCompanyEdit
        o.ShowDialog()

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Add"
                    ' gCompanyID is reset to 0 before opening, and the combo's selected type ID is
                    ' passed to the dialog's constructor.
                    gCompanyID = 0
                    Dim o As New frmCompanyEdit(CLng(cmbTypes.Value))
                    o.ShowDialog()
                    o.Dispose()
                Case "Edit"
                    If dg.ActiveRow IsNot Nothing AndAlso Not dg.ActiveRow.Cells(0).Value Is Nothing Then
                        Dim lngID As Object = dg.ActiveRow.Cells(0).Value
                        Try
                            ' A cell value that cannot convert to Long falls back to 0.
                            gCompanyID = CLng(lngID)
                        Catch ex As Exception
                            gCompanyID = 0
                        End Try
                        Dim o As New frmCompanyEdit
                        o.ShowDialog()
                        o.Dispose()
                    Else
                        MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")
                    End If
                Case "Delete"
                    If dg.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to delete.", MsgBoxStyle.OkOnly, "No Record Selected")
                    ElseIf MsgBox("Are you sure you want to delete Company?", MsgBoxStyle.OkCancel, "Deleting") = MsgBoxResult.Ok Then
                        Dim lngID As Object = dg.ActiveRow.Cells(0).Value
                        Try
                            ' Nothing is removed; the company is updated with CompanyIsActive set
                            ' to False.
                            clsxCompanies.Update(CLng(lngID), New SqlParameter() {New SqlParameter("@CompanyIsActive", False)})
                        Catch ex As Exception
                            MessageBox.Show("Error Delete " & ex.Message)
                        End Try
                    End If
                Case "Add Contact"
                    If Not dg.ActiveRow Is Nothing Then
                        If Not dg.ActiveRow.Cells(0).Value Is Nothing Then
                            ' Only gCompanyID is set here; unlike the search path, gContactID is
                            ' left as it was.
                            gCompanyID = CLng(dg.ActiveRow.Cells(0).Value)

                            Dim o As New frmContactEdit_V2

                            o.ShowDialog()
                            o.Dispose()
                        End If
                    End If

            End Select

            ' The refresh runs after every key, including unknown keys, cancelled deletes and
            ' failed deletes, since the delete error is caught inside its own case.
            PopulateDG("", txtName.Text, cmbTypes.Text, chkIsActive.Checked)
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
End Class
