' Lets the user pick a customer company, either from a dropdown filled on load or through a
' separate selection dialog, and then open a report viewer for that customer. The selection moves
' through shared globals: the dialog sets gCompanyID, and the Open action puts the dropdown's text
' into gCompanyString before showing the viewer. On load, this form copies the maximized state of
' the form passed to the constructor that takes a Form.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmReportCustomer
    ''' <summary>
    ''' Set only by the constructor that takes a Form, and read on load for its window state.
    ''' </summary>
    Dim FormParent As Form

    Public Sub New(ByRef frm As Form)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub


    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.


    End Sub
    Private Sub PopulateCustomers()
        Try
            ' Asks for companies of type Customer.
            Dim ds As DataSet = clsxCompanies.GetDataSet("", "", "Customer", True, True)
            Me.cbCustomer.DataSource = ds
            ' The value is CompanyID so the button handler can select a row by assigning an ID,
            ' while the box shows CompanyName.
            Me.cbCustomer.ValueMember = "CompanyID"
            Me.cbCustomer.DisplayMember = "CompanyName"
            Me.cbCustomer.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating Category " & ex.Message)
        End Try
    End Sub

    Private Sub cbCustomer_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCustomer.InitializeLayout
        ' Only CompanyCode and CompanyName remain visible, and each column name here must exist in
        ' the bound data set.
        cbCustomer.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
        cbCustomer.DisplayLayout.Bands(0).Columns("CompanyCode").Width = 150
        cbCustomer.DisplayLayout.Bands(0).Columns("CompanyName").Width = 350
        cbCustomer.DisplayLayout.Bands(0).Columns("CompanyABN").Hidden = True
        cbCustomer.DisplayLayout.Bands(0).Columns("CompanyDate").Hidden = True
        cbCustomer.DisplayLayout.Bands(0).Columns("CompanyIsActive").Hidden = True
        cbCustomer.DisplayLayout.Bands(0).Columns("CompanyNote").Hidden = True
        cbCustomer.DisplayLayout.Bands(0).Columns("CompanyTypeName").Hidden = True
        cbCustomer.DisplayLayout.Bands(0).Columns("CompanyWebsite").Hidden = True
    End Sub

    Private Sub btnCustomer_Click(sender As Object, e As EventArgs) Handles btnCustomer.Click
        ' Resetting to zero means a zero after the dialog closes stands for no choice, so the
        ' current selection stays.
        gCompanyID = 0

        Dim frm As New frmCompanyCustomerSelect
        frm.ShowDialog()
        frm.Dispose()
        If gCompanyID <> 0 Then
            Me.cbCustomer.Value = gCompanyID
        End If
    End Sub

    Private Sub frmReportCustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        PopulateCustomers()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            ' Matches on the item's visible text, so renaming the item changes which branch runs.
            Select Case e.Item.Text
                Case "Open"
                    ' The viewer gets the customer's displayed text through this global, not its
                    ' ID.
                    gCompanyString = Me.cbCustomer.Text
                    Dim frm As New frmReportsViewer("")
                    frm.ShowDialog()
                    frm.Dispose()
                Case Else
                    ' Do Nothing
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

End Class
