''' <summary>
''' Collects report filters for a temporary-asset report and opens a report viewer. The filters are
''' an optional date range and two text fields. On Open, the filters are copied into shared global
''' variables (report file name, date bounds, For, Received By) before the viewer dialog is shown.
''' The date checkbox controls whether the pickers are editable. It also controls whether their
''' values are used or replaced by a wide default range.
''' </summary>
Public Class frmReportTempAsset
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

    Private Sub frmReportAsset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FormParent is set only by the constructor that takes a form. With the parameterless
        ' constructor, the designer's window state is kept.
        If FormParent IsNot Nothing Then
            If FormParent.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
        End If
        ' Defaults to the last seven days. For example, loading on the 15th gives a range of the
        ' 8th to the 15th.
        dtFrom.Value = Now.AddDays(-7)
        dtTo.Value = Now


    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Text
                Case "Open"
                    gRptFileName = "\Reports\rptTempAsset.rpt"
                    If chkEnableDate.Checked = True Then
                        gdtFrom = dtFrom.Value
                        gdtTo = dtTo.Value
                    Else
                        ' With the date filter off, the range runs from ten years ago to one hour
                        ' ahead, and the pickers' values are ignored.
                        gdtFrom = Now.AddYears(-10)
                        gdtTo = Now.AddHours(1)

                    End If
                    g_strFor = txtFor.Text
                    g_strReceivedBy = txtReceivedBy.Text
                    ' ShowDialog blocks until the viewer closes. Using then disposes it.
                    Using frm As New frmReportsViewer("")
                        frm.ShowDialog()
                    End Using

            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub

    Private Sub chkEnableDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableDate.CheckedChanged
        If chkEnableDate.Checked = True Then
            dtFrom.ReadOnly = False
            dtTo.ReadOnly = False
        Else
            ' The pickers are made read-only rather than disabled, so their values stay visible
            ' but cannot be edited.
            dtFrom.ReadOnly = True
            dtTo.ReadOnly = True

        End If

    End Sub
End Class
