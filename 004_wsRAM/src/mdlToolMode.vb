' Switches the explorer-bar menus and tabs into a tool-only view by hiding everything and then
' showing only the tool-related parts. ToolifyMainMenu and ToolifyImportExport first hide every
' group and item, then show a fixed set again and rename some captions to tool terms. The main
' menu picks groups by position, so it depends on the order in which the groups were added. The
' import bar picks groups by key. ToolifyForm only hides groups and tabs; it never makes any of
' them visible again.
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinTabControl

Module mdlToolMode

    Public Sub ToolifyMainMenu(ByVal ugBar As UltraExplorerBar)
        Dim plusgroups As UltraExplorerBarGroupsCollection.UltraExplorerBarGroupEnumerator = ugBar.Groups.GetEnumerator
        While plusgroups.MoveNext
            Dim plusitem As UltraExplorerBarGroup = plusgroups.Current

            ' Hiding every group and item first means anything not shown again below stays hidden,
            ' for example groups 2 and 5.
            plusitem.Visible = False

            Dim plusitems As UltraExplorerBarItemsCollection.UltraExplorerBarItemEnumerator = plusitem.Items.GetEnumerator
            While plusitems.MoveNext
                plusitems.Current.Visible = False
            End While
        End While

        ' Groups are picked by index here, so adding or reordering groups on the bar would change
        ' which group gets shown or renamed.
        ugBar.Groups(0).Visible = True
        ugBar.Groups(0).Text = "Tools"
        ugBar.Groups(0).Items("List Assets").Visible = True
        ' Only the caption changes to "Tools", and the item is still found by its "List Assets"
        ' key, as the code just above shows.
        ugBar.Groups(0).Items("List Assets").Text = "Tools"
        ugBar.Groups(0).Items("Move").Visible = True
        ugBar.Groups(0).Items("Check Out").Visible = True
        ugBar.Groups(0).Items("Check In").Visible = True
        ' Only Admin users see Dispose; every other permission level gets it hidden.
        If gPermission <> Permission.Admin Then
            ugBar.Groups(0).Items("Dispose").Visible = False
        Else
            ugBar.Groups(0).Items("Dispose").Visible = True
        End If


        ugBar.Groups(3).Visible = True
        ' The Users item follows the same Admin-only rule as Dispose.
        If gPermission <> Permission.Admin Then
            ugBar.Groups(3).Items("Users").Visible = False
        Else
            ugBar.Groups(3).Items("Users").Visible = True
        End If

        ugBar.Groups(3).Items("Import").Visible = True


        ugBar.Groups(1).Visible = True
        ugBar.Groups(1).Items("Stocktake Report").Visible = False
        ugBar.Groups(1).Items("Re-Order Report").Visible = False
        ugBar.Groups(1).Items("Backorder Report").Visible = False
        ugBar.Groups(1).Items("Put-Away Report").Visible = False
        ugBar.Groups(1).Items("Check Out Report").Visible = True
        ugBar.Groups(1).Items("Check In Report").Visible = True

        ugBar.Groups(1).Items("Issue Parts Report").Visible = False
        ugBar.Groups(1).Items("Min Report").Visible = False
        ugBar.Groups(1).Items("Audit Report").Visible = False
        ' Group 4 was already hidden by the first loop, and this line keeps it hidden.
        ugBar.Groups(4).Visible = False

        ' Group 6 is renamed to "Employees", and only its Employees item is shown.
        ugBar.Groups(6).Text = "Employees"

        ugBar.Groups(6).Visible = True
        ugBar.Groups(6).Items("Contacts").Visible = False
        ugBar.Groups(6).Items("Vendors").Visible = False
        ugBar.Groups(6).Items("Employees").Visible = True

        ugBar.Groups(7).Visible = True

        ' Only the caption changes, so the item is still looked up by its "Category" key.
        ugBar.Groups(7).Items("Category").Text = "Tool Category"
        ugBar.Groups(7).Items("Category").Visible = True
        ugBar.Groups(7).Items("Region").Visible = True
        ugBar.Groups(7).Items("Zone").Visible = True
        ugBar.Groups(7).Items("Site").Visible = True
        ugBar.Groups(7).Items("Location").Visible = True
    End Sub

    Public Sub ToolifyImportExport(ByVal ugBar As UltraExplorerBar)
        Dim plusgroups As UltraExplorerBarGroupsCollection.UltraExplorerBarGroupEnumerator = ugBar.Groups.GetEnumerator
        While plusgroups.MoveNext

            Dim plusitem As UltraExplorerBarGroup = plusgroups.Current

            ' The same hide-all pass as in ToolifyMainMenu, so only the import groups set below
            ' end up visible.
            plusitem.Visible = False

            Dim plusitems As UltraExplorerBarItemsCollection.UltraExplorerBarItemEnumerator = plusitem.Items.GetEnumerator
            While plusitems.MoveNext
                plusitems.Current.Visible = False

            End While
        End While


        ugBar.Groups("Import").Visible = True
        ugBar.Groups("Import").Items("Import").Visible = True

        ugBar.Groups("Import").Items("Validate Data Import").Visible = True

        ugBar.Groups("Import Template").Visible = True
        ugBar.Groups("Import Template").Items("Import Employee Template").Visible = True
        ugBar.Groups("Import Template").Items("Import Asset Template").Visible = True
        ' The group is found by its "Import Asset Template" key and only its caption is changed to
        ' say Tool.
        ugBar.Groups("Import Template").Items("Import Asset Template").Text = "Import Tool Template"

    End Sub

    ''' <summary>
    ''' Either argument may be Nothing, and that part is then skipped.
    ''' </summary>
    Public Sub ToolifyForm(ByVal ugBar As UltraExplorerBar, ByVal utcTabControl As UltraTabControl)

        If ugBar IsNot Nothing Then
            Dim plusgroups As UltraExplorerBarGroupsCollection.UltraExplorerBarGroupEnumerator = ugBar.Groups.GetEnumerator
            While plusgroups.MoveNext
                Dim plusitem As UltraExplorerBarGroup = plusgroups.Current

                ' The test ignores case, so a group titled "Tool Details" or "TOOLS" keeps its
                ' current visibility, while "Purchasing" is hidden.
                If Not plusitem.Text.ToLower.Contains("tool") Then


                    plusitem.Visible = False


                End If
            End While
        End If

        If utcTabControl IsNot Nothing Then
            Dim plustabnumer As UltraTabsCollection.TabEnumerator = utcTabControl.Tabs.GetEnumerator
            While plustabnumer.MoveNext
                Dim plustab As UltraTab = plustabnumer.Current
                ' Tabs follow the same rule as the groups: a tab stays as it is only if its text
                ' contains "tool".
                If Not plustab.Text.ToLower.Contains("tool") Then
                    plustab.Visible = False

                End If
            End While
        End If

    End Sub

End Module
