' Applies stored control settings to the form, routes barcodes from two scanners into
' ReceivedData, and checks in an asset on a background worker. Load_Layout reads rows keyed by the
' form's name, first for machine name "All" and then for the current user, and hands each row to
' SetControls. A scan trims the barcode, shows it in txtAsset and passes it on with a mode number.
' The save worker reads m_lngAssetID and m_strAssetNo, which must be set before it starts. It
' fills m_strContact, and its completion handler shows the result in lblStatus.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinMaskedEdit
Imports System.Management
Imports System.ComponentModel
Imports Valtatia.ExLabel.SDK
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

Partial Public Class frmAutoCheckInOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both result sets go through SetControls. The per-user rows come second, so for the same
    ''' control and property they are applied after the general ones.
    ''' </summary>
    Private Sub Load_Layout()
        Dim objSQLConn As SqlClient.SqlConnection = Nothing
        Try

            Dim lngIndex As Integer
            Dim ds As DataSet
            objSQLConn = New SqlClient.SqlConnection(gConnectionString)
            objSQLConn.Open()

            Dim lngAccessID As Integer = gUserID
            Dim strObjectName As String
            Dim strObjectProperty As String
            Dim strObjectValue As String


            'General
            ds = clsxForms.GetDataSetLike(objSQLConn, _
                                                    {New SqlParameter("@FormsName", Me.Name),
                                                    New SqlParameter("@FormsMachineName", "All")})
            ' Each row holds one control name, property name and value, all read as strings.
            For lngIndex = 0 To ds.Tables(0).Rows.Count - 1

                strObjectName = CStr(ds.Tables(0).Rows(lngIndex).Item("FormsObjectName"))
                strObjectProperty = CStr(ds.Tables(0).Rows(lngIndex).Item("FormsObjectProperty"))
                strObjectValue = CStr(ds.Tables(0).Rows(lngIndex).Item("FormsObjectValue"))

                SetControls(Me, strObjectName, strObjectProperty, strObjectValue)
            Next lngIndex

            'Per User
            ds = clsxForms.GetDataSetLike(objSQLConn, _
                                                    {New SqlParameter("@FormsName", Me.Name),
                                                    New SqlParameter("@AccessID", lngAccessID)})
            For lngIndex = 0 To ds.Tables(0).Rows.Count - 1

                strObjectName = CStr(ds.Tables(0).Rows(lngIndex).Item("FormsObjectName"))
                strObjectProperty = CStr(ds.Tables(0).Rows(lngIndex).Item("FormsObjectProperty"))
                strObjectValue = CStr(ds.Tables(0).Rows(lngIndex).Item("FormsObjectValue"))

                SetControls(Me, strObjectName, strObjectProperty, strObjectValue)
            Next lngIndex

        Catch ex As Exception
        Finally
            ' Finally closes the connection on every path, including after a failed query.
            objSQLConn.Close()
            objSQLConn.Dispose()
        End Try

    End Sub

    Private Sub frmJobsView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F1 calls Display(True) and F2 calls Display(False).
        If e.KeyCode = Keys.F1 Then
            Display(True)
        ElseIf e.KeyCode = Keys.F2 Then
            Display(False)
        ElseIf e.Control And e.KeyCode = Keys.C Then

        End If
    End Sub

    ''' <summary>
    ''' CBool on the setting string accepts "True", "False" or numeric text and throws on anything
    ''' else. For example, "False" sends mode 1 from this scanner, while "True" sends mode 3 from
    ''' either scanner.
    ''' </summary>
    Private Sub scScanner1_BarcodeScanned(ByVal strBarcodeData As String) Handles scScanner1.BarcodeScanned
        Dim strBarcode As String = ProcessBarcode(strBarcodeData)
        txtAsset.Text = Trim(strBarcode)
        ' DoEvents lets txtAsset repaint before ReceivedData runs.
        Application.DoEvents()

        If CBool(g_strEnableShowQtyWindow) Then
            ReceivedData(Trim(strBarcode), 3)
        Else
            ' Scanner 1 uses mode 1 and scanner 2 uses mode 2, so ReceivedData can tell the two
            ' devices apart.
            ReceivedData(Trim(strBarcode), 1)
        End If
    End Sub

    Private Sub scScanner2_BarcodeScanned(ByVal strBarcodeData As String) Handles scScanner2.BarcodeScanned
        Dim strBarcode As String = ProcessBarcode(strBarcodeData)
        txtAsset.Text = Trim(strBarcode)
        Application.DoEvents()

        If CBool(g_strEnableShowQtyWindow) Then
            ReceivedData(Trim(strBarcode), 3)
        Else
            ReceivedData(Trim(strBarcode), 2)
        End If
    End Sub

#Region " BackgroundWorker 0 - bg_SaveTansaction "

    Private Sub bg_SaveTansaction_Start()
        bg_SaveTansaction.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws InvalidOperationException if the worker is already busy.
        bg_SaveTansaction.RunWorkerAsync()
    End Sub

    Private Sub bg_SaveTansaction_Cancel()
        bg_SaveTansaction.CancelAsync()
    End Sub

    ''' <summary>
    ''' This runs on a thread-pool thread and opens its own connection.
    ''' </summary>
    Private Sub bg_SaveTansaction_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_SaveTansaction.DoWork

        If m_lngAssetID > 0 Then
            Using objSQLConn As New SqlClient.SqlConnection(gConnectionString)
                objSQLConn.Open()
                ' The check-in comes before PopulateDGAssets, so the grid reload for the asset
                ' includes it.
                doCheckIn(objSQLConn, m_lngAssetID, m_strAssetNo)

                PopulateDGAssets(objSQLConn, m_strAssetNo, True)
                m_strContact = clseaTransaction.GetLastCheckOutDetails(objSQLConn, m_strAssetNo)
                objSQLConn.Close()
            End Using
        End If

    End Sub

    Private Sub bg_SaveTansaction_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_SaveTansaction.RunWorkerCompleted
        ' Exceptions thrown in DoWork arrive here as e.Error, on the UI thread. On failure the
        ' asset fields are kept, not cleared.
        If e.Error IsNot Nothing Then
            lblStatus.Text = "Check In failed - " & m_strAssetNo & " (" & e.Error.Message & ")"
            Exit Sub
        End If
        lblStatus.Text = "Checked In - " & m_strAssetNo & " (" & m_strContact & ")"
        ' Clearing the asset fields after a successful save means a later start does nothing until
        ' a new asset is chosen.
        m_lngAssetID = 0
        m_strAssetNo = ""
    End Sub

#End Region

End Class
