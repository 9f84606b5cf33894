' Lets the user choose a GL code and a date range for a report. On load the range defaults to the
' past month and the GL code list is filled from a dataset. Clicking Open copies the choices into
' shared ApplicationVariables fields and shows frmReportsViewer as a modal dialog. The edit button
' opens the depreciation class editor and then reloads the list.
Imports System.Windows.Forms
Imports System.Windows.Forms.Form
Imports DeployLX.Licensing.v4
Imports DeployLX.Licensing
Imports System.Data
Imports System.Data.SqlClient
Imports System
Imports System.Management
Imports System.Management.ManagementObjectSearcher
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Microsoft.Win32
Imports Infragistics.Win.Printing
Imports Infragistics.Win

Partial Public Class frmReportTransfer

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Used only on load, to copy the parent's maximized state.
    ''' </summary>
    Private FormParent As Form

    Public Sub New(ByRef frm As Form)
        MyBase.New()
        InitializeComponent()
        FormParent = frm
    End Sub

    Private Sub frmReportTransfer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Opened on 15 March, the range defaults to 15 February through 15 March.
        calFrom.Value = Now.AddMonths(-1)
        calTo.Value = Now
        ' The shared fields hold the defaults even before Open is clicked.
        ApplicationVariables.gdtFrom = CDate(calFrom.Value)
        ApplicationVariables.gdtTo = CDate(calTo.Value)

        If FormParent.WindowState = Windows.Forms.FormWindowState.Maximized Then
            Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Else
            Me.WindowState = Windows.Forms.FormWindowState.Normal
        End If

        PopulateGLCode()

        cbGLCode.Select()
        cbGLCode.Focus()
    End Sub

    Private Sub PopulateGLCode()

        Try
            Dim ds As DataSet = clsDatabaseFunctions.GLCodeGetDataset()
            ' The layout handler hides DepreciationClassID and renames DepreciationClassName, so
            ' the table needs both columns.
            cbGLCode.DataSource = ds.Tables(0)
            cbGLCode.ValueMember = "DepreciationClassID"
            cbGLCode.DisplayMember = "GLCode"
            cbGLCode.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateGLCode :" & ex.Message)
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Items are matched by caption text, so renaming an item stops it working. Other items
            ' do nothing.
            Select Case e.Item.Text
                Case "Open"
                    ' The values are read at click time, so edits made after the viewer opens do
                    ' not reach it.
                    ApplicationVariables.gGLCode = cbGLCode.Text
                    ApplicationVariables.gdtFrom = CDate(calFrom.Value)
                    ApplicationVariables.gdtTo = CDate(calTo.Value)
                    Dim f As New frmReportsViewer
                    f.ShowDialog()
                    f.Dispose()
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    Private Sub cbGLCode_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbGLCode.InitializeLayout
        cbGLCode.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded1Etched
        cbGLCode.DisplayLayout.Bands(0).Columns("DepreciationClassID").Hidden = True
        cbGLCode.DisplayLayout.Bands(0).Columns("DepreciationClassName").Header.Caption = "Name"
    End Sub

    Private Sub btnGLCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGLCode.Click
        Dim f As New frmDepreciationClassEdit
        f.ShowDialog()
        f.Dispose()
        ' Reloads after the editor closes, so added or changed codes appear in the list.
        PopulateGLCode()
    End Sub

End Class
