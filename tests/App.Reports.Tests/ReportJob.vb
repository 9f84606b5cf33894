Imports System.Threading
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms

''' <summary>
''' Runs the Asset Checked In report as the main window opens it, in a process of its own so
''' that Application.StartupPath is this folder, where the program's report layouts are copied:
''' frmReportAssetCheckedIn(frm), "Open" on its action bar, then reads frmReportsViewer's report.
''' Prints "ROW asset|type" per report row, "COMPANY name", and "DIALOG text" for any other window.
''' </summary>
Module ReportJob

    Function Main(ByVal astrArgs() As String) As Integer
        ReportsDatabase.SetGlobal("gConnectionString", astrArgs(0))

        Dim lstOut As New List(Of String)
        Dim exUi As Exception = Nothing
        ' The forms run on their own thread, so a dialog left open ends the job instead of hanging it.
        Dim thUi As New Thread(Sub() exUi = RunReport(lstOut)) With {.IsBackground = True}
        thUi.SetApartmentState(ApartmentState.STA)
        thUi.Start()
        If Not thUi.Join(TimeSpan.FromSeconds(45)) Then
            Console.WriteLine("TIMEOUT")
            Return 2
        End If
        For Each strLine As String In lstOut
            Console.WriteLine(strLine)
        Next
        If exUi IsNot Nothing Then
            Console.WriteLine("ERROR " & exUi.ToString())
            Return 1
        End If
        Return 0
    End Function

    Private Function RunReport(ByVal lstOut As List(Of String)) As Exception
        Try
            Using frmMain As New Form(), frmReport As New frmReportAssetCheckedIn(frmMain)
                frmReport.Show()
                Application.DoEvents()

                ' The viewer is modal: a timer reads it once it has loaded, then closes it.
                Using tmrWatch As New System.Windows.Forms.Timer With {.Interval = 100}
                    AddHandler tmrWatch.Tick,
                        Sub()
                            For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                If TypeOf frmOpen Is frmReportsViewer Then
                                    Dim rdReport As ReportDocument = CType(FindControl(Of CrystalReportViewer)(frmOpen).ReportSource, ReportDocument)
                                    If rdReport IsNot Nothing AndAlso rdReport.DataSource IsNot Nothing Then
                                        For Each drRow As DataRow In rdReport.DataSource.Rows
                                            lstOut.Add("ROW " & CStr(drRow("AssetNo")) & "|" & CStr(drRow("TransactionTypeDescription")))
                                        Next
                                    End If
                                    If rdReport IsNot Nothing Then lstOut.Add("COMPANY " & CType(rdReport.ReportDefinition.ReportObjects("txtCompanyName"), TextObject).Text)
                                    frmOpen.Close()
                                ElseIf frmOpen IsNot frmMain AndAlso frmOpen IsNot frmReport Then
                                    lstOut.Add("DIALOG " & frmOpen.Text & DialogMessage(frmOpen))
                                    frmOpen.Close()
                                End If
                            Next
                        End Sub
                    tmrWatch.Start()
                    FindButton(frmReport, "Open").PerformClick()
                    tmrWatch.Stop()
                End Using
                frmReport.Close()
            End Using
            Return Nothing
        Catch ex As Exception
            Return ex
        End Try
    End Function

    ''' <summary>
    ''' The message of a message box left open (Mono keeps it in a field of its dialog form).
    ''' </summary>
    Private Function DialogMessage(ByVal frmDialog As Form) As String
        Dim fiText As Reflection.FieldInfo = frmDialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If fiText Is Nothing Then Return ""
        Return " " & CStr(fiText.GetValue(frmDialog))
    End Function

    Private Function FindControl(Of T As Control)(ByVal ctlParent As Control) As T
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is T Then Return CType(ctl, T)
            Dim ctlFound As T = FindControl(Of T)(ctl)
            If ctlFound IsNot Nothing Then Return ctlFound
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The action bar's item button with this caption.
    ''' </summary>
    Private Function FindButton(ByVal ctlParent As Control, ByVal strText As String) As Button
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is Button AndAlso ctl.Text = strText Then Return CType(ctl, Button)
            Dim btnFound As Button = FindButton(ctl, strText)
            If btnFound IsNot Nothing Then Return btnFound
        Next
        Return Nothing
    End Function

End Module
