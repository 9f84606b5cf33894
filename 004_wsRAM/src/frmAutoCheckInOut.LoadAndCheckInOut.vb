Imports System.Data.SqlClient

' The kiosk's Load and FormClosing, the employee/customer switch, and the handling of a scanned or
' typed code (ReceivedData, doCheckIn).
Partial Public Class frmAutoCheckInOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the kiosk's settings, starts the scanners that are configured and shows the mode the
    ''' form was opened in (New(blnIsCheckIn)).
    ''' </summary>
    Private Sub frmAutoCheckInOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Using conCon As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                conCon.Open()
                m_strintOffsetDay = clsxConfigurations.GetValueOrDefault(conCon, "OffsetDay", "1")
                m_strDefaultTouchScreenLockInterval = clsxConfigurations.GetValueOrDefault(conCon, "DefaultTouchScreenLockInterval", "0")
                m_strPasswordChangeMode = clsxConfigurations.GetValue(conCon, "PasswordChangeMode")
                m_strPasswordSelectScanner = clsxConfigurations.GetValue(conCon, "PasswordSelectScanner")
                m_strPasswordExitProgram = clsxConfigurations.GetValue(conCon, "PasswordExitProgram")
                m_blnEnableLastCheckOut = (LCase(clsxConfigurations.GetValue(conCon, "ShowLastCheckOut")) = "true")
                m_blnEnableConsumableCheckoutCheck = (LCase(clsxConfigurations.GetValue(conCon, "EnableConsumableCheckoutCheck")) = "true")
                conCon.Close()
            End Using
            If Not IsNumeric(m_strintOffsetDay) Then m_strintOffsetDay = "1"
            If Not IsNumeric(m_strDefaultTouchScreenLockInterval) Then m_strDefaultTouchScreenLockInterval = "0"

            CheckScanner()
            If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
                scScanner1 = New clsOPOS(1)
                scScanner1.Load(2000)
            End If
            If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then
                scScanner2 = New clsOPOS(2)
                scScanner2.Load(2000)
            End If

            CheckDefaultSite()
            Load_Layout()
            CreateCheckInDataset()

            If g_blnEnableKeyboard Then
                btnEnableKeyboard.Text = "Disable Keyboard"
            Else
                btnEnableKeyboard.Text = "Enable Keyboard"
            End If

            calDateDue.Value = DateTime.Now.AddDays(CInt(m_strintOffsetDay))
            Me.osCheckedOutTo.Value = "Employee"
            PopulateCheckedOutTo()
            Me.Display(m_blnIsCheckIn)
        Catch ex As Exception
            LogError("frmAutoCheckInOut - Load:" & ex.Message)
        End Try
    End Sub

    Private Sub frmAutoCheckInOut_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_tmrCallReceive.Enabled = False
        m_tmrSyncTimer.Enabled = False
        m_tmrLockKeyboard.Enabled = False
        m_tmrSync.Enabled = False
        If scScanner1 IsNot Nothing Then scScanner1.Unload()
        If scScanner2 IsNot Nothing Then scScanner2.Unload()
    End Sub

    Private Sub osCheckedOutTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osCheckedOutTo.ValueChanged
        PopulateCheckedOutTo()
        ' Cleared so a name from the other party list does not stay showing.
        cbCheckedOutTo.Text = ""
    End Sub

    ''' <summary>
    ''' Handles one code from a scanner (1 or 2), the quantity window (3) or the screen
    ''' (enmTag.AutoCheckInOut). In check-in mode an asset number is checked in on bg_SaveTansaction;
    ''' in check-out mode it is checked out to the person chosen in cbCheckedOutTo.
    ''' </summary>
    Private Sub ReceivedData(ByVal strReceivedData As String, ByVal intScanner As Integer)
        If String.IsNullOrEmpty(strReceivedData) Then Exit Sub

        Try
            Dim strAssetNo As String = Trim(strReceivedData)
            Dim lngAssetID As Long = clseaAsset.GetID(strAssetNo)

            If lngAssetID = 0 Then
                lblStatus.Text = "Not found - " & strAssetNo
                Exit Sub
            End If

            If m_blnIsCheckIn Then
                ' The worker saves the check-in and reloads the grid; its completion writes the status.
                If Not bg_SaveTansaction.IsBusy Then
                    m_lngAssetID = lngAssetID
                    m_strAssetNo = strAssetNo
                    bg_SaveTansaction_Start()
                End If
            Else
                If cbCheckedOutTo.Value Is Nothing OrElse IsDBNull(cbCheckedOutTo.Value) Then
                    lblStatus.Text = "Select who the asset is checked out to"
                    Exit Sub
                End If
                doCheckOut(lngAssetID, strAssetNo)
            End If
        Catch ex As Exception
            LogError("frmAutoCheckInOut - ReceivedData:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the asset as back in and logs a check-in transaction at its current location. Runs on
    ''' bg_SaveTansaction's thread, so it touches no control.
    ''' </summary>
    Private Sub doCheckIn(ByVal objSQLConn As SqlConnection, ByVal lngAssetID As Long, ByVal strAssetNo As String)
        Using SQLComm As New SqlCommand("UPDATE eaAsset SET AssetIsCheckedOut = 0 WHERE (AssetID = @AssetID)", objSQLConn)
            SQLComm.Parameters.AddWithValue("@AssetID", lngAssetID)
            SQLComm.ExecuteNonQuery()
        End Using

        Dim lngLocationTo As Long = clsDatabaseFunctions.AssetGetLocationID(lngAssetID)
        Dim strComments As String = "Item was Checked In at " & Date.Now
        clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, lngLocationTo, 0, lngAssetID, ApplicationVariables.gUserID,
                                               FindReasonID("No Reason"), strComments, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)
    End Sub

    ''' <summary>
    ''' Checks the asset out to the chosen person until calDateDue, as frmCheckOut_V2 does, asking
    ''' first when that is longer than the asset type allows.
    ''' </summary>
    Private Sub doCheckOut(ByVal lngAssetID As Long, ByVal strAssetNo As String)
        Dim datDueBack As Date = calDateDue.Value
        If Not CheckIfAmountOfDaysAllowed(lngAssetID, datDueBack) Then
            TopMost = False
            Dim indicator As Long = MsgBox("This exceeds the normal Checkout for this Asset. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
            TopMost = True
            If indicator <> vbOK Then Exit Sub
        End If

        Dim strContact As String = clsxContacts.GetName(cbCheckedOutTo.Value)
        Dim strNotes As String = "Item was Checked Out To " & strContact & "-Until " & datDueBack
        clsGeneralMethods.SaveDateCheckedOut(lngAssetID, datDueBack)
        clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), System.DateTime.Now, 0,
                                               clseaAsset.GetLocationID(lngAssetID), lngAssetID, ApplicationVariables.gUserID, FindReasonID("No Reason"), strNotes,
                                               0, 0, String.Empty, String.Empty, osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)

        lblStatus.Text = "Checked Out - " & strAssetNo & " (" & strContact & ")"
        Using conCon As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            conCon.Open()
            PopulateDGAssets(conCon, strAssetNo, False)
            conCon.Close()
        End Using
    End Sub

End Class
