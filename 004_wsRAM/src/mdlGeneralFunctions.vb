' Prepares the location tree and the default-site label from the global default region, zone and
' site, and turns lookup names into IDs or cleans scanned barcode text. The tree is walked one
' level at a time: the zone is looked for only under the region that was found, and the site only
' under that zone. Each lookup ID is read from an in-memory dictionary first, and only a missing
' key goes to the matching GetID call.
Imports Infragistics.Win.UltraWinTabControl
Imports System.Text.RegularExpressions

Module mdlGeneralFunctions

    Public Sub SetupLocationTree(ByVal tvLocationMenu As TreeView, ByVal lblDefaultSite As Infragistics.Win.Misc.UltraLabel)

        ' With an empty tree nothing is selected, but the tree is still refreshed and the label is
        ' still set below.
        If tvLocationMenu.Nodes.Count > 0 Then
            Try
                If String.IsNullOrEmpty(g_strDefaultRegion) = False Then
                    ' Nodes.Find returns an empty array when no node has this name, so indexing
                    ' (0) throws and the outer Catch shows the region message. The zone and site
                    ' are then never tried.
                    tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultRegion, True)(0)
                    tvLocationMenu.SelectedNode.Expand()
                    Try
                        If String.IsNullOrEmpty(g_strDefaultZone) = False Then
                            ' Find with True also searches deeper descendants of the selected
                            ' region, not only its direct children.
                            tvLocationMenu.SelectedNode = tvLocationMenu.SelectedNode.Nodes.Find(g_strDefaultZone, True)(0)
                            tvLocationMenu.SelectedNode.Expand()
                            Try
                                If String.IsNullOrEmpty(g_strDefaultSite) = False Then
                                    ' The site node is marked red so it stands out from the other
                                    ' expanded nodes.
                                    tvLocationMenu.SelectedNode = tvLocationMenu.SelectedNode.Nodes.Find(g_strDefaultSite, True)(0)
                                    tvLocationMenu.SelectedNode.Expand()
                                    tvLocationMenu.SelectedNode.ForeColor = Color.Red
                                End If
                            Catch ex As Exception
                                MsgBox(String.Format("Default site not found ({0}), Please change default site!", g_strDefaultSite))
                            End Try
                        End If
                    Catch ex As Exception
                        MsgBox(String.Format("Default Zone not found ({0}), Please change defaultzone !", g_strDefaultZone))
                    End Try
                End If
            Catch ex As Exception
                MsgBox(String.Format("Default Region not found ({0}), Please change default region!", g_strDefaultRegion))
            End Try
        End If

        tvLocationMenu.Refresh()
        ' The label text is filled in even though the label is hidden.
        lblDefaultSite.Visible = False
        lblDefaultSite.Text = "Default - Region : " & g_strDefaultRegion & ", Zone : " & g_strDefaultZone & ", Site : " & g_strDefaultSite


    End Sub


    Public Function FindTransactionTypeID(strKey As String) As Long
        If ApplicationVariables.TransactionTypeLookup.ContainsKey(strKey) Then
            Return ApplicationVariables.TransactionTypeLookup.Item(strKey)
        Else
            ' Keys not in the cached dictionary are resolved through GetID, and the result is not
            ' added to the dictionary here.
            Return clseaTransactionTypes.GetID(strKey)
        End If
    End Function

    Public Function FindReasonID(strKey As String) As Long
        If ApplicationVariables.ReasonsLookup.ContainsKey(strKey) Then
            Return ApplicationVariables.ReasonsLookup.Item(strKey)
        Else
            Return clseaReason.GetID(strKey)
        End If
    End Function

    Public Function FindConditionID(strKey As String) As Long
        If ApplicationVariables.ConditionLookup.ContainsKey(strKey) Then
            Return ApplicationVariables.ConditionLookup.Item(strKey)
        Else
            Return clseaCondition.GetID(strKey)
        End If
    End Function

    ''' <summary>
    ''' No return type is declared, so the String result comes back typed as Object.
    ''' </summary>
    Public Function ProcessBarcode(strBarcodeData As String)


        If g_blnStripOPOSBarcode Then
            ' Every character other than an ASCII letter, digit or space is removed, so "AB-12#"
            ' becomes "AB12".
            Return Regex.Replace(strBarcodeData, "[^a-zA-Z0-9 ]", "")

        Else
            Return strBarcodeData

        End If
    End Function


End Module
