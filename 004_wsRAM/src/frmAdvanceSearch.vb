''' <summary>
''' Builds one extra condition on the asset list. frmAssetView_V2 reads it from g_strKeyboardData
''' and adds it after " AND "; closing without Search leaves g_strKeyboardData empty.
''' </summary>
Public Class frmAdvanceSearch

    ' Caption shown, column of eaAsset searched.
    Private ReadOnly m_astrFields(,) As String = { _
        {"Serial No", "eaAsset.AssetSerialNo"}, _
        {"Barcode", "eaAsset.AssetItemBarCode"}, _
        {"User Defined 1", "eaAsset.AssetUserDefined1"}, {"User Defined 2", "eaAsset.AssetUserDefined2"}, _
        {"User Defined 3", "eaAsset.AssetUserDefined3"}, {"User Defined 4", "eaAsset.AssetUserDefined4"}, _
        {"User Defined 5", "eaAsset.AssetUserDefined5"}, {"User Defined 6", "eaAsset.AssetUserDefined6"}, _
        {"User Defined 7", "eaAsset.AssetUserDefined7"}, {"User Defined 8", "eaAsset.AssetUserDefined8"}, _
        {"User Defined 9", "eaAsset.AssetUserDefined9"}, {"User Defined 10", "eaAsset.AssetUserDefined10"}, _
        {"User Defined 11", "eaAsset.AssetUserDefined11"}, {"User Defined 12", "eaAsset.AssetUserDefined12"}, _
        {"User Defined 13", "eaAsset.AssetUserDefined13"}, {"User Defined 14", "eaAsset.AssetUserDefined14"}, _
        {"User Defined 15", "eaAsset.AssetUserDefined15"}}

    ''' <summary>
    ''' Captions are added in array order, so item i of cmbField corresponds to row i of
    ''' m_astrFields; btnSearch_Click depends on that matching order.
    ''' </summary>
    Private Sub frmAdvanceSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To m_astrFields.GetUpperBound(0)
            cmbField.Items.Add(m_astrFields(i, 0))
        Next
        cmbField.SelectedIndex = 0

        cmbCondition.Items.Add("Contains")
        cmbCondition.Items.Add("Starts With")
        cmbCondition.Items.Add("Equals")
        cmbCondition.SelectedIndex = 0
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim strColumn As String = m_astrFields(cmbField.SelectedIndex, 1)
        ' The condition is pasted into the caller's SQL text, so quotes are doubled.
        Dim strValue As String = txtValue.Text.Trim.Replace("'", "''")

        ' Cases match the displayed text, so anything other than "Equals" or "Starts With" becomes
        ' a Contains search. For example, Serial No with the value O'Neil gives
        ' (eaAsset.AssetSerialNo LIKE N'%O''Neil%'). An empty value gives LIKE N'%%', which
        ' matches every non-null value.
        Select Case cmbCondition.Text
            Case "Equals"
                g_strKeyboardData = "(" & strColumn & " = N'" & strValue & "')"
            Case "Starts With"
                g_strKeyboardData = "(" & strColumn & " LIKE N'" & strValue & "%')"
            Case Else
                g_strKeyboardData = "(" & strColumn & " LIKE N'%" & strValue & "%')"
        End Select

        ' The form closes only after the condition is stored, so the caller can read
        ' g_strKeyboardData once the form has returned.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clearing the value here keeps a condition from an earlier search from being read again
        ' after Cancel.
        g_strKeyboardData = ""
        Me.Close()
    End Sub

End Class
