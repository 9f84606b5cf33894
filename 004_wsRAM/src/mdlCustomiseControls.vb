' Rewrites caption text on forms by replacing key strings with the values from a label dictionary,
' and hides explorer-bar items group by group. SetCustomLabels calls LoopControls once for each
' dictionary pair, and LoopControls walks the whole control tree recursively, passing each control
' to SetLabels. Pairs are applied in the dictionary's enumeration order, so a later key can match
' text that an earlier replacement produced.
Imports System.Collections.Generic

Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinExplorerBar

Module mdlCustomiseControls

    Public Sub SetCustomLabels(ByVal ccControls As Control.ControlCollection)
        For Each KVP As KeyValuePair(Of String, String) In ApplicationVariables.g_dicCustomLabels
            LoopControls(KVP, ccControls)
        Next
    End Sub

    ''' <summary>
    ''' This overload takes a caller-supplied dictionary in place of the application-wide
    ''' g_dicCustomLabels.
    ''' </summary>
    Public Sub SetCustomLabels(ByVal ccControls As Control.ControlCollection, ByVal dicCustomLabels As Dictionary(Of String, String))
        For Each KVP As KeyValuePair(Of String, String) In dicCustomLabels
            LoopControls(KVP, ccControls)
        Next
    End Sub

    Public Sub LoopControls(ByVal kpPair As KeyValuePair(Of String, String), ByVal ccControls As Control.ControlCollection)
        Dim oControl As Control
        For Each oControl In ccControls
            SetLabels(kpPair, oControl)
            ' The recursion reaches controls nested in containers at any depth.
            If oControl.Controls.Count > 0 Then LoopControls(kpPair, oControl.Controls)
        Next oControl
    End Sub

    Public Sub SetLabels(ByVal kpPair As KeyValuePair(Of String, String), ByVal cControl As Object)
        ' The checks match exact types only, so subclasses of these controls are skipped. Replace
        ' is case-sensitive and changes every occurrence: key "Asset" with value "Item" turns
        ' "Asset Tag" into "Item Tag".
        If cControl.GetType Is GetType(UltraLabel) Then
            Dim uelLabel As UltraLabel = DirectCast(cControl, UltraLabel)
            If uelLabel.Text.Contains(kpPair.Key) Then
                uelLabel.Text = uelLabel.Text.Replace(kpPair.Key, kpPair.Value)
            End If
        ElseIf cControl.GetType Is GetType(Label) Then
            Dim lblLabel As Label = DirectCast(cControl, Label)
            If lblLabel.Text.Contains(kpPair.Key) Then
                lblLabel.Text = lblLabel.Text.Replace(kpPair.Key, kpPair.Value)
            End If
        ElseIf cControl.GetType Is GetType(UltraGroupBox) Then
            Dim gbLabel As UltraGroupBox = DirectCast(cControl, UltraGroupBox)
            If gbLabel.Text.Contains(kpPair.Key) Then
                gbLabel.Text = gbLabel.Text.Replace(kpPair.Key, kpPair.Value)
            End If
        End If
    End Sub


    Public Sub SetExplorerBar(ByVal uebExplorer As UltraExplorerBar)
        ' g_dicCustomGroups maps a group key to the item keys that stay visible. Groups not in the
        ' map keep all their items. This method only hides items and never makes one visible
        ' again.
        If ApplicationVariables.g_dicCustomGroups.Count > 0 Then
            For Each uebgKey As UltraExplorerBarGroup In uebExplorer.Groups
                If ApplicationVariables.g_dicCustomGroups.ContainsKey(uebgKey.Key) Then
                    Dim g_lstSpecificGroups As List(Of String) = ApplicationVariables.g_dicCustomGroups.Item(uebgKey.Key)
                    For Each uebEItems As UltraExplorerBarItem In uebgKey.Items
                        If Not g_lstSpecificGroups.Contains(uebEItems.Key) Then uebEItems.Visible = False
                    Next
                End If
            Next
        End If
    End Sub

End Module
