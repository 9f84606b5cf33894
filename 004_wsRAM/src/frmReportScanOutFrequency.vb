' A contact report form that counts each contact's check-out records in a chosen date range and
' shows the counts in a grid. Changing either date picker re-runs the query, and setting both
' pickers during Load fills the grid the first time. The action bar either exports the grid to
' Excel or opens a report viewer. It passes the selected contact IDs and the date range to the
' viewer through shared global variables.
Imports Infragistics.Win.UltraWinGrid
Public Class frmReportScanOutFrequency
    Dim FormParent As Form
    Private m_blnSummary As Boolean
    ''' <summary>
    ''' Load copies the parent's maximized or normal window state, so this constructor stores the
    ''' form that supplies it.
    ''' </summary>
    Public Sub New(ByRef frm As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub PopulateContacts()
        Dim SQLString As String
        Dim adoDataAdapter As SqlClient.SqlDataAdapter
        Dim adoDataSet As DataSet
        Dim adoCommand As SqlClient.SqlCommand

        adoDataSet = New DataSet

        Try
            ' Returns one row per contact, and Count is the number of check-out records that
            ' contact has in the range.
            SQLString = "SELECT eaCheckOutFrequency.ContactID, xContacts.ContactFirstName, xContacts.ContactLastName, COUNT(eaCheckOutFrequency.ContactID) AS Count"
            SQLString = SQLString + " FROM eaCheckOutFrequency INNER JOIN xContacts ON eaCheckOutFrequency.ContactID = xContacts.ContactID"
            ' Each date is sent as a yyyy-MM-dd string and then extended with a time of day, so
            ' the range runs from the start of DateFrom to 23:59:59 on DateTo. For example,
            ' picking the same day for both dates counts that whole day.
            SQLString = SQLString + " WHERE (eaCheckOutFrequency.CheckOutFrequencyDateTime BETWEEN CONVERT(DATETIME, @DateFrom + ' 00:00:00', 102) AND CONVERT(DATETIME, @DateTo + ' 23:59:59', 102)) GROUP BY eaCheckOutFrequency.ContactID, xContacts.ContactFirstName, xContacts.ContactLastName ORDER BY xContacts.ContactFirstName, xContacts.ContactLastName"

            Using adoConnection As New SqlClient.SqlConnection(gConnectionString)

                adoCommand = New SqlClient.SqlCommand(SQLString, adoConnection)
                adoCommand.Parameters.AddWithValue("@DateFrom", Format(dtFrom.Value, "yyyy-MM-dd"))
                adoCommand.Parameters.AddWithValue("@DateTo", Format(dtTo.Value, "yyyy-MM-dd"))
                adoConnection.Open()
                adoDataAdapter = New SqlClient.SqlDataAdapter(adoCommand)
                ' The result table is named xContacts, and the grid binds to the whole DataSet.
                adoDataAdapter.Fill(adoDataSet, "xContacts")
                adoConnection.Close()
            End Using
            dgContacts.DataSource = adoDataSet
            dgContacts.DataBind()

        Catch ex As Exception
            ' On failure the error is only logged, and the grid keeps whatever data it showed
            ' before.
            LogError(Me.Name & " - PopulateContacts:" & ex.Message)
        End Try

    End Sub
    Private Sub dgContacts_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgContacts.InitializeLayout
        e.Layout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        ' ContactID stays in the row so the Open action can read it, but the user never sees it.
        e.Layout.Bands(0).Columns("ContactID").Hidden = True
        e.Layout.Bands(0).Columns("ContactFirstName").PerformAutoResize()
        e.Layout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
        ' The data cells are disabled so the report values can't be edited.
        e.Layout.Bands(0).Columns("ContactFirstName").CellActivation = Activation.Disabled
        e.Layout.Bands(0).Columns("ContactLastName").PerformAutoResize()
        e.Layout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
        e.Layout.Bands(0).Columns("ContactLastName").CellActivation = Activation.Disabled
        e.Layout.Bands(0).Columns("Count").PerformAutoResize()
        e.Layout.Bands(0).Columns("Count").Header.Caption = "Count"
        e.Layout.Bands(0).Columns("Count").CellActivation = Activation.Disabled

    End Sub
    Private Sub frmReportAsset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FormParent.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        lblTitle.Text = "Contacts Check Out Frequency"
        lblFrom.Visible = True
        lblTo.Visible = True
        dtFrom.Visible = True
        dtTo.Visible = True
        ' Each assignment raises ValueChanged, which runs PopulateContacts, so the grid loads
        ' without any separate call.
        dtFrom.Value = Now
        dtTo.Value = Now
    End Sub
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            ' The action is chosen by the clicked item's display text, so renaming an item in the
            ' bar stops its action from running.
            Select Case e.Item.Text
                Case "Open"
                    ' Collects the ContactID of every row whose Select cell is true into a
                    ' colon-separated list. For example, ticking the rows for IDs 5 and 9 gives
                    ' "5:9".
                    gContactCode = ""
                    Dim rowEnumerator As RowEnumerator = Me.dgContacts.Rows.GetEnumerator()

                    While (rowEnumerator.MoveNext())
                        Dim row As UltraGridRow = CType(rowEnumerator.Current, UltraGridRow)

                        If CType(row.Cells("Select").Value, Boolean) Then
                            If String.IsNullOrEmpty(gContactCode) Then
                                gContactCode = CType(row.Cells("ContactID").Value, String)
                            Else
                                gContactCode = gContactCode & ":" & row.Cells("ContactID").Value
                            End If

                        End If
                    End While
                    ' These globals, together with gContactCode and gRptFileName, are what the
                    ' report viewer works from.
                    gdtFrom = dtFrom.Value
                    gdtTo = dtTo.Value
                    ' If no rows are selected, the report without contacts is used. Otherwise the
                    ' per-contact report is used.
                    If String.IsNullOrEmpty(gContactCode) Then
                        gRptFileName = "\Reports\rptConsumableUsage.rpt"
                    Else
                        gRptFileName = "\Reports\rptConsumableUsageContact.rpt"
                    End If

                    Dim Report As New frmReportsViewer("")
                    Report.ShowDialog()
                    ' ShowDialog returns only when the viewer closes, so it is safe to dispose of
                    ' it here.
                    Report.Dispose()

                Case "Excel"
                    SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog1.FilterIndex = 0
                    SaveFileDialog1.Title = "Save Excel File"
                    Dim dlgResult As Windows.Forms.DialogResult = SaveFileDialog1.ShowDialog()

                    ' The export runs only if the user confirms the dialog with a file name.
                    If dlgResult = Windows.Forms.DialogResult.OK AndAlso SaveFileDialog1.FileName <> "" Then
                        CreateReport(SaveFileDialog1.FileName)
                    End If

            End Select

        Catch ex As Exception
            Windows.Forms.MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub
    Private Sub CreateReport(ByVal strFilelocation As String)
        Dim adoDataSet As DataSet

        adoDataSet = New DataSet
        Try

            Cursor.Current = Cursors.WaitCursor
            ' The export writes the grid as it is currently shown, so it includes the current date
            ' range and layout.
            UltraGridExcelExporter1.Export(dgContacts, strFilelocation)

        Catch ex As Exception
            Windows.Forms.MessageBox.Show(Me.Name & " - Create Report :" & ex.Message)
        Finally
            ' The cursor is restored in Finally so it resets even when the export fails.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Any change to either date reloads the grid from the database at once.
    ''' </summary>
    Private Sub dtFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        PopulateContacts()
    End Sub

    Private Sub dtTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        PopulateContacts()

    End Sub
End Class
