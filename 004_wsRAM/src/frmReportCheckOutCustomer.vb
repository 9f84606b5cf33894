' Lets the user choose a customer and a date range and then opens a report viewer. On load the
' form matches its parent's window state, fills the customer drop-down from company data and sets
' the range to the last seven days. A customer can be picked in the drop-down or through a
' selector dialog, which returns its choice in the shared ApplicationVariables.gCompanyID. The
' "Open" item stores the dates and the customer's text in ApplicationVariables fields and then
' shows the viewer modally.
Imports System.Data.SqlClient
Imports System.Web

Public Class frmReportCheckOutCustomer


    ''' <summary>
    ''' Set only by the constructor that takes a form, and Load reads its WindowState.
    ''' </summary>
    Private FormParent As Form

    Public Sub New(ByRef frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        FormParent = frm
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' CompanyID is the value behind each entry and CompanyName is the text shown. On an error a
    ''' message is shown and the drop-down stays unbound.
    ''' </summary>
    Private Sub PopulateCustomers()
        Try
            ' Grab the Customers from the Database
            Dim dsCompany As DataSet = clsxCompanies.GetDataSet("", "", "Customer", True, True)

            ' Set the DataSource
            Me.cbCustomer.DataSource = dsCompany
            ' Set the Valuemember of the drop down
            Me.cbCustomer.ValueMember = "CompanyID"
            ' The Displaymember will be the CompanyName
            cbCustomer.DisplayMember = "CompanyName"
            ' 5. Bind the grid --------------------------------------------------------
            cbCustomer.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating Category " + ex.Message)
            Return
        End Try
    End Sub

    Private Sub cbCustomer_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCustomer.InitializeLayout
        'Customise the displayed layout

        Me.cbCustomer.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
        Me.cbCustomer.DisplayLayout.Bands(0).Columns("CompanyCode").Width = 150
        Me.cbCustomer.DisplayLayout.Bands(0).Columns("CompanyName").Width = 350
        Me.cbCustomer.DisplayLayout.Bands(0).Columns("CompanyABN").Hidden = True
        Me.cbCustomer.DisplayLayout.Bands(0).Columns("CompanyDate").Hidden = True
        Me.cbCustomer.DisplayLayout.Bands(0).Columns("CompanyIsActive").Hidden = True
        Me.cbCustomer.DisplayLayout.Bands(0).Columns("CompanyNote").Hidden = True
        Me.cbCustomer.DisplayLayout.Bands(0).Columns("CompanyTypeName").Hidden = True
        Me.cbCustomer.DisplayLayout.Bands(0).Columns("CompanyWebsite").Hidden = True
    End Sub
    Private Sub btnCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomer.Click
        ' Reset the selected company before showing the selector
        ApplicationVariables.gCompanyID = 0
        Dim frm As New frmCompanyCustomerSelect
        frm.ShowDialog()
        frm.Dispose()
        ' Zero means the dialog chose nothing, since the value was reset before it opened. Any
        ' other ID selects the row whose CompanyID matches.
        If ApplicationVariables.gCompanyID <> 0 Then
            Me.cbCustomer.Value = ApplicationVariables.gCompanyID
        End If

    End Sub

    Private Sub frmReportCheckOutCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The form opens maximized only when its parent is maximized.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        PopulateCustomers()
        ' For example, opening the form at noon gives a range from noon seven days ago to now.
        Me.dtFrom.Value = Now.AddDays(-7)
        Me.dtTo.Value = Now

    End Sub
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Only the "Open" item does anything, and other item texts are ignored.
            Select Case e.Item.Text
                Case "Open"

                    ApplicationVariables.gdtFrom = CDate(dtFrom.Value)
                    ApplicationVariables.gdtTo = CDate(dtTo.Value)
                    ' The customer is passed as its displayed text, not as its ID.
                    ApplicationVariables.gCompanyString = Me.cbCustomer.Text

                    Dim frm As New frmReportsViewer("")
                    '----------------------------------------
                    frm.ShowDialog()
                    frm.Dispose()

            End Select
        Catch ex As Exception
            ' Errors raised by the viewer while it is open are also caught here.
            MessageBox.Show("Error Action Bar " + ex.Message)
        End Try
    End Sub
End Class
