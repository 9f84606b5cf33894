''' <summary>
''' Form for choosing a department and opening a report viewer for it. On load it matches the parent
''' form's maximized or normal state and fills the department drop-down from a dataset. Clicking
''' "Open" on the explorer bar stores the picked code in the shared gDeptCode before showing
''' frmReportsViewer modally.
''' </summary>
Public Class frmReportEmployee
    ''' <summary>
    ''' Only the constructor that takes a form sets this, and Load reads it, so the form must be
    ''' built with that constructor.
    ''' </summary>
    Dim FormParent As System.Windows.Forms.Form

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
    Private Sub PopulateDepartmentCode()
        Try

            Dim dsSalesgroup As DataSet = clsDatabaseFunctions.DepartmentGetDataset("")
            cbDeptCode.DataSource = dsSalesgroup

            ' Makes cbDeptCode.Value return the DepartmentCode, which ItemClick copies into
            ' gDeptCode.
            cbDeptCode.ValueMember = "DepartmentCode"
            cbDeptCode.DisplayMember = "DepartmentName"
            cbDeptCode.DataBind()

        Catch ex As Exception
            ' On failure the drop-down stays empty, but the form still opens.
            MessageBox.Show("Error Populating PopulateDepartmentCode :" & ex.Message)
        End Try
    End Sub

    Private Sub cbDeptCode_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbDeptCode.InitializeLayout
        ' Columns are addressed by position, so this depends on the dataset's column order.
        Me.cbDeptCode.DisplayLayout.Bands(0).Columns(0).Width = 0
        Me.cbDeptCode.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbDeptCode.DisplayLayout.Bands(0).Columns(1).Width = 100
        Me.cbDeptCode.DisplayLayout.Bands(0).Columns(2).Width = 150
    End Sub

    Private Sub frmReportEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        PopulateDepartmentCode()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim Item As String = e.Item.Text

            Select Case Item
                Case "Open"
                    ' The picked department's code; with nothing picked it is empty (all departments).
                    gDeptCode = cbDeptCode.Value
                    ' ShowDialog blocks until the viewer closes, and Using then disposes it.
                    Using f As New frmReportsViewer("")
                        f.ShowDialog()
                    End Using

            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
End Class
