' Lets the user choose a date range, an asset number and an item type, then opens the checked-in
' asset report in a viewer. Load matches the parent form's window state and sets defaults. The
' explorer bar's "Open" item writes the choices into shared variables and only then shows the
' viewer as a modal dialog.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports ZenlaRixBusinessFramework
Imports System.Data.SqlClient

Partial Public Class frmReportAssetCheckedIn
    ''' <summary>
    ''' Set only by the constructor that takes a form; Load reads its WindowState.
    ''' </summary>
    Dim FormParent As Form

    Public Sub New(ByRef frm As Form)

        ' This call is required by the designer.
        InitializeComponent()
        FormParent = frm
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmReportAsset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        rdAll.Checked = True
        ' The default range is the seven days before now, so opening at noon gives from noon a
        ' week earlier to now.
        dtFrom.Value = Now.AddDays(-7)
        dtTo.Value = Now

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim actionClick As String

        Try

            actionClick = e.Item.Text
            ' Only an item whose text is "Open" does anything.
            Select Case actionClick
                Case "Open"
                    Dim g_Company As String = clsxConfigurations.GetValue("Registered Company")
                    gRptFileName = "\Reports\rptAssetCheckedIn.rpt"
                    gdtFrom = CDate(dtFrom.Value)
                    gdtTo = CDate(dtTo.Value)
                    gAssetNo = txtAssetNumber.Text

                    ' Falls back to "All" if no option is checked.
                    If rdAll.Checked = True Then
                        gstrOption = "All"
                    ElseIf rdAssets.Checked = True Then
                        gstrOption = "Assets"
                    ElseIf rdConsumables.Checked = True Then
                        gstrOption = "Consumables"
                    Else
                        gstrOption = "All"
                    End If

                    ' The viewer is disposed once its modal dialog closes.
                    Using RptViewer As New frmReportsViewer(String.Empty)
                        RptViewer.ShowDialog()
                    End Using

            End Select
        Catch ex As Exception
            ' Exceptions are shown to the user here and not passed on.
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one table with a string "Status" column and two rows, "Checked Out" then "Over Due".
    ''' </summary>
    Private Function CreateStatusDataSet() As DataSet
        Dim dataSet As New DataSet
        Dim table As New DataTable
        Dim row As DataRow
        Dim column As DataColumn

        column = New DataColumn("Status", Type.GetType("System.String"))
        table.Columns.Add(column)

        row = table.NewRow()
        row("Status") = "Checked Out"
        table.Rows.Add(row)

        row = table.NewRow()
        row("Status") = "Over Due"
        table.Rows.Add(row)

        dataSet.Tables.Add(table)

        Return dataSet

    End Function


End Class
