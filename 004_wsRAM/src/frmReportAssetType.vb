' Lets the user choose a supplier, either from a combo bound to company data requested for
' suppliers or through a separate selection dialog, and then opens a report viewer. Load copies
' the parent form's maximized state and fills the combo. The dialog returns its choice through the
' shared gSupplierID, and the Open action hands the combo's displayed text to the viewer through
' gSupplierString.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Windows.Forms.CharacterCasing

Public Class frmReportAssetType

    ''' <summary>
    ''' Set only by the constructor that takes a form, yet Load reads its WindowState, so the form
    ''' must be built with that constructor.
    ''' </summary>
    Dim FormParent As Form
    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        FormParent = frm
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub PopulateSupplier()
        Try
            Dim ds = clsxCompanies.GetDataSet("", "", "Supplier", True, True)
            cbSupplier.DataSource = ds
            ' Binding the value to CompanyID lets the supplier button select a row just by
            ' assigning an ID to Value.
            cbSupplier.ValueMember = "CompanyID"
            cbSupplier.DisplayMember = "CompanyName"
            cbSupplier.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating Category " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' These column names must match the dataset's columns, or the lookup by name fails while the
    ''' layout is built.
    ''' </summary>
    Private Sub cbSupplier_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cbSupplier.InitializeLayout
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyCode").Width = 150
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyName").Width = 350
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyABN").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyDate").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyIsActive").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyNote").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyTypeName").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyWebsite").Hidden = True
    End Sub

    Private Sub btnSupplier_Click(sender As Object, e As EventArgs) Handles btnSupplier.Click
        Try
            ' Resetting to 0 first means a 0 after the dialog closes shows nothing was picked, not
            ' a leftover ID.
            gSupplierID = 0
            Using frm As New frmSupplierSelect
                frm.ShowDialog()
            End Using
            If gSupplierID <> 0 Then
                cbSupplier.Value = gSupplierID
                gSupplierID = 0
            End If
        Catch ex As Exception
            MessageBox.Show("Error Launching Supplier Select " & ex.Message)
        End Try
    End Sub

    Private Sub frmReportAssetType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        Call PopulateSupplier()
    End Sub
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Text
                Case "Open"
                    ' This is the displayed company name, not the ID, read by the viewer from the
                    ' shared variable.
                    gSupplierString = cbSupplier.Text
                    Using frm As New frmReportsViewer("")
                        frm.ShowDialog()
                    End Using
                ' Any other explorer bar item is ignored.
                Case Else
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

End Class
