Partial Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeUserDefinedAndTabsLayout()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem16 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem17 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssetEdit_V2_Org))
        lblUserDefined15.Location = New Point(414, 57)
        lblUserDefined15.Name = "lblUserDefined15"
        lblUserDefined15.Size = New Size(95, 23)
        lblUserDefined15.TabIndex = 34
        lblUserDefined15.Text = "User Defined 5 :"
        lblUserDefined11.Location = New Point(16, 31)
        lblUserDefined11.Name = "lblUserDefined11"
        lblUserDefined11.Size = New Size(121, 23)
        lblUserDefined11.TabIndex = 33
        lblUserDefined11.Text = "User Defined 1 :"
        lblUserDefined12.Location = New Point(16, 55)
        lblUserDefined12.Name = "lblUserDefined12"
        lblUserDefined12.Size = New Size(121, 23)
        lblUserDefined12.TabIndex = 32
        lblUserDefined12.Text = "User Defined 2 :"
        lblUserDefined13.Location = New Point(16, 80)
        lblUserDefined13.Name = "lblUserDefined13"
        lblUserDefined13.Size = New Size(110, 23)
        lblUserDefined13.TabIndex = 31
        lblUserDefined13.Text = "User Defined 3 :"
        UltraGroupBox8.Controls.Add(txtUserDefined9)
        UltraGroupBox8.Controls.Add(lblUserDefined9)
        UltraGroupBox8.Controls.Add(lblUserDefined6)
        UltraGroupBox8.Controls.Add(txtUserDefined8)
        UltraGroupBox8.Controls.Add(lblUserDefined7)
        UltraGroupBox8.Controls.Add(txtUserDefined7)
        UltraGroupBox8.Controls.Add(lblUserDefined8)
        UltraGroupBox8.Controls.Add(txtUserDefined6)
        UltraGroupBox8.Location = New Point(401, 3)
        UltraGroupBox8.Name = "UltraGroupBox8"
        UltraGroupBox8.Size = New Size(432, 256)
        UltraGroupBox8.TabIndex = 38
        UltraGroupBox8.Text = "User Defined Numbers"
        txtUserDefined9.Location = New Point(143, 115)
        txtUserDefined9.Name = "txtUserDefined9"
        txtUserDefined9.Size = New Size(172, 21)
        txtUserDefined9.TabIndex = 4
        lblUserDefined9.Location = New Point(16, 113)
        lblUserDefined9.Name = "lblUserDefined9"
        lblUserDefined9.Size = New Size(110, 23)
        lblUserDefined9.TabIndex = 35
        lblUserDefined9.Text = "User Defined 4 :"
        lblUserDefined6.Location = New Point(16, 31)
        lblUserDefined6.Name = "lblUserDefined6"
        lblUserDefined6.Size = New Size(121, 23)
        lblUserDefined6.TabIndex = 33
        lblUserDefined6.Text = "User Defined 1 :"
        txtUserDefined8.Location = New Point(143, 85)
        txtUserDefined8.Name = "txtUserDefined8"
        txtUserDefined8.Size = New Size(172, 21)
        txtUserDefined8.TabIndex = 3
        lblUserDefined7.Location = New Point(16, 56)
        lblUserDefined7.Name = "lblUserDefined7"
        lblUserDefined7.Size = New Size(121, 23)
        lblUserDefined7.TabIndex = 32
        lblUserDefined7.Text = "User Defined 2 :"
        txtUserDefined7.Location = New Point(143, 58)
        txtUserDefined7.Name = "txtUserDefined7"
        txtUserDefined7.Size = New Size(172, 21)
        txtUserDefined7.TabIndex = 2
        lblUserDefined8.Location = New Point(16, 85)
        lblUserDefined8.Name = "lblUserDefined8"
        lblUserDefined8.Size = New Size(110, 23)
        lblUserDefined8.TabIndex = 31
        lblUserDefined8.Text = "User Defined 3 :"
        txtUserDefined6.Location = New Point(143, 31)
        txtUserDefined6.Name = "txtUserDefined6"
        txtUserDefined6.Size = New Size(172, 21)
        txtUserDefined6.TabIndex = 1
        UltraGroupBox7.Controls.Add(txtUserDefined5)
        UltraGroupBox7.Controls.Add(txtUserDefined4)
        UltraGroupBox7.Controls.Add(lblUserDefined4)
        UltraGroupBox7.Controls.Add(lblUserDefined5)
        UltraGroupBox7.Controls.Add(lblUserDefined1)
        UltraGroupBox7.Controls.Add(txtUserDefined3)
        UltraGroupBox7.Controls.Add(lblUserDefined2)
        UltraGroupBox7.Controls.Add(txtUserDefined2)
        UltraGroupBox7.Controls.Add(lblUserDefined3)
        UltraGroupBox7.Controls.Add(txtUserDefined1)
        UltraGroupBox7.Location = New Point(3, 3)
        UltraGroupBox7.Name = "UltraGroupBox7"
        UltraGroupBox7.Size = New Size(392, 256)
        UltraGroupBox7.TabIndex = 34
        UltraGroupBox7.Text = "User Defined Strings"
        txtUserDefined5.Location = New Point(143, 139)
        txtUserDefined5.Name = "txtUserDefined5"
        txtUserDefined5.Size = New Size(172, 21)
        txtUserDefined5.TabIndex = 5
        txtUserDefined4.Location = New Point(143, 112)
        txtUserDefined4.Name = "txtUserDefined4"
        txtUserDefined4.Size = New Size(172, 21)
        txtUserDefined4.TabIndex = 4
        lblUserDefined4.Location = New Point(16, 110)
        lblUserDefined4.Name = "lblUserDefined4"
        lblUserDefined4.Size = New Size(110, 23)
        lblUserDefined4.TabIndex = 35
        lblUserDefined4.Text = "User Defined 4 :"
        lblUserDefined5.Location = New Point(16, 139)
        lblUserDefined5.Name = "lblUserDefined5"
        lblUserDefined5.Size = New Size(110, 23)
        lblUserDefined5.TabIndex = 34
        lblUserDefined5.Text = "User Defined 5 :"
        lblUserDefined1.Location = New Point(16, 31)
        lblUserDefined1.Name = "lblUserDefined1"
        lblUserDefined1.Size = New Size(121, 23)
        lblUserDefined1.TabIndex = 33
        lblUserDefined1.Text = "User Defined 1 :"
        txtUserDefined3.Location = New Point(143, 85)
        txtUserDefined3.Name = "txtUserDefined3"
        txtUserDefined3.Size = New Size(172, 21)
        txtUserDefined3.TabIndex = 3
        lblUserDefined2.Location = New Point(16, 60)
        lblUserDefined2.Name = "lblUserDefined2"
        lblUserDefined2.Size = New Size(121, 23)
        lblUserDefined2.TabIndex = 32
        lblUserDefined2.Text = "User Defined 2 :"
        txtUserDefined2.Location = New Point(143, 58)
        txtUserDefined2.Name = "txtUserDefined2"
        txtUserDefined2.Size = New Size(172, 21)
        txtUserDefined2.TabIndex = 2
        lblUserDefined3.Location = New Point(16, 83)
        lblUserDefined3.Name = "lblUserDefined3"
        lblUserDefined3.Size = New Size(110, 23)
        lblUserDefined3.TabIndex = 31
        lblUserDefined3.Text = "User Defined 3 :"
        txtUserDefined1.Location = New Point(143, 31)
        txtUserDefined1.Name = "txtUserDefined1"
        txtUserDefined1.Size = New Size(172, 21)
        txtUserDefined1.TabIndex = 1
        UltraTabPageControl6.Location = New Point(-10000, -10000)
        UltraTabPageControl6.Name = "UltraTabPageControl6"
        UltraTabPageControl6.Size = New Size(745, 399)
        SplitContainer1.BorderStyle = BorderStyle.Fixed3D
        SplitContainer1.Dock = DockStyle.Fill
        SplitContainer1.Location = New Point(0, 0)
        SplitContainer1.Name = "SplitContainer1"
        ' 
        ' SplitContainer1.Panel1
        ' 
        SplitContainer1.Panel1.Controls.Add(lblResult)
        SplitContainer1.Panel1.Controls.Add(txtAssetTypeDescription)
        SplitContainer1.Panel1.Controls.Add(tabAsset)
        SplitContainer1.Panel1.Controls.Add(UltraGroupBox2)
        ' 
        ' SplitContainer1.Panel2
        ' 
        SplitContainer1.Panel2.Controls.Add(lstbarAction)
        SplitContainer1.Panel2.Controls.Add(UltraPrintPreviewControl1)
        SplitContainer1.Size = New Size(994, 673)
        SplitContainer1.SplitterDistance = 850
        SplitContainer1.TabIndex = 0
        Appearance32.FontData.BoldAsString = "True"
        Appearance32.ForeColor = Color.Red
        Appearance32.TextHAlignAsString = "Right"
        lblResult.Appearance = Appearance32
        lblResult.Dock = DockStyle.Bottom
        lblResult.Font = New Font("Microsoft Sans Serif", 12.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblResult.Location = New Point(0, 646)
        lblResult.Name = "lblResult"
        lblResult.Size = New Size(846, 23)
        lblResult.TabIndex = 24
        lblResult.Text = "."
        txtAssetTypeDescription.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        txtAssetTypeDescription.Location = New Point(3, 75)
        txtAssetTypeDescription.Name = "txtAssetTypeDescription"
        txtAssetTypeDescription.Size = New Size(840, 21)
        txtAssetTypeDescription.TabIndex = 23
        txtAssetTypeDescription.Text = "UltraTextEditor6"
        txtAssetTypeDescription.Visible = False
        Appearance33.BackColor = SystemColors.Control
        Appearance33.BackColor2 = SystemColors.Control
        tabAsset.Appearance = Appearance33
        tabAsset.Controls.Add(UltraTabSharedControlsPage1)
        tabAsset.Controls.Add(UltraTabPageControl1)
        tabAsset.Controls.Add(UltraTabPageControl2)
        tabAsset.Controls.Add(UltraTabPageControl3)
        tabAsset.Controls.Add(UltraTabPageControl4)
        tabAsset.Controls.Add(UltraTabPageControl5)
        tabAsset.Controls.Add(UltraTabPageControl7)
        tabAsset.Controls.Add(UltraTabPageControl8)
        tabAsset.ImageTransparentColor = Color.DimGray
        tabAsset.Location = New Point(3, 102)
        tabAsset.Name = "tabAsset"
        tabAsset.SharedControlsPage = UltraTabSharedControlsPage1
        tabAsset.Size = New Size(840, 534)
        tabAsset.TabIndex = 1
        Appearance34.BackColor = SystemColors.Control
        UltraTab2.ActiveAppearance = Appearance34
        Appearance35.BackColor = SystemColors.Control
        UltraTab2.Appearance = Appearance35
        UltraTab2.Key = "General"
        UltraTab2.TabPage = UltraTabPageControl1
        UltraTab2.Text = "General"
        UltraTab3.Key = "Financials"
        UltraTab3.TabPage = UltraTabPageControl8
        UltraTab3.Text = "Financials"
        UltraTab4.Key = "Attachments"
        UltraTab4.TabPage = UltraTabPageControl2
        UltraTab4.Text = "Attachments"
        Appearance36.BackColor = SystemColors.Control
        UltraTab5.ActiveAppearance = Appearance36
        UltraTab5.Key = "Picture"
        UltraTab5.TabPage = UltraTabPageControl3
        UltraTab5.Text = "Picture"
        UltraTab6.Key = "Maintenance"
        UltraTab6.TabPage = UltraTabPageControl4
        UltraTab6.Text = "Maintenance"
        UltraTab7.Key = "Transaction History"
        UltraTab7.TabPage = UltraTabPageControl5
        UltraTab7.Text = "Transaction History"
        UltraTab8.Key = "User Defined"
        UltraTab8.TabPage = UltraTabPageControl7
        UltraTab8.Text = "User Defined"
        tabAsset.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab7, UltraTab8})
        UltraTabSharedControlsPage1.Location = New Point(-10000, -10000)
        UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        UltraTabSharedControlsPage1.Size = New Size(836, 508)
        Appearance38.BackColor = SystemColors.Control
        UltraGroupBox2.Appearance = Appearance38
        UltraGroupBox2.Controls.Add(txtBarcode)
        UltraGroupBox2.Controls.Add(UltraLabel55)
        UltraGroupBox2.Controls.Add(btnAutoNumber)
        UltraGroupBox2.Controls.Add(btnReadTag)
        UltraGroupBox2.Controls.Add(txtAssetNo)
        UltraGroupBox2.Controls.Add(UltraLabel13)
        UltraGroupBox2.Location = New Point(3, 3)
        UltraGroupBox2.Name = "UltraGroupBox2"
        UltraGroupBox2.Size = New Size(840, 66)
        UltraGroupBox2.TabIndex = 0
        UltraGroupBox2.Text = "Asset"
        txtBarcode.Location = New Point(505, 21)
        txtBarcode.Name = "txtBarcode"
        txtBarcode.Size = New Size(172, 21)
        txtBarcode.TabIndex = 1
        Appearance37.TextHAlignAsString = "Right"
        Appearance37.TextVAlignAsString = "Middle"
        UltraLabel55.Appearance = Appearance37
        UltraLabel55.Location = New Point(441, 21)
        UltraLabel55.Name = "UltraLabel55"
        UltraLabel55.Size = New Size(58, 23)
        UltraLabel55.TabIndex = 25
        UltraLabel55.Text = "Barcode :"
        btnAutoNumber.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        btnAutoNumber.Location = New Point(311, 19)
        btnAutoNumber.Name = "btnAutoNumber"
        btnAutoNumber.Size = New Size(87, 23)
        btnAutoNumber.TabIndex = 2
        btnAutoNumber.Text = "Auto Number"
        btnReadTag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        btnReadTag.Location = New Point(749, 19)
        btnReadTag.Name = "btnReadTag"
        btnReadTag.Size = New Size(85, 23)
        btnReadTag.TabIndex = 3
        btnReadTag.Text = "Read Tag"
        btnReadTag.Visible = False
        txtAssetNo.Location = New Point(133, 19)
        txtAssetNo.Name = "txtAssetNo"
        txtAssetNo.Size = New Size(172, 21)
        txtAssetNo.TabIndex = 0
        txtAssetNo.Text = "txtAssetNo"
        Appearance39.TextHAlignAsString = "Right"
        Appearance39.TextVAlignAsString = "Middle"
        UltraLabel13.Appearance = Appearance39
        UltraLabel13.Location = New Point(69, 19)
        UltraLabel13.Name = "UltraLabel13"
        UltraLabel13.Size = New Size(58, 23)
        UltraLabel13.TabIndex = 22
        UltraLabel13.Text = "Asset No :"
        lstbarAction.Dock = DockStyle.Fill
        UltraExplorerBarItem2.Key = "Save"
        Appearance40.Image = My.Resources.Resources.SelectSave
        UltraExplorerBarItem2.Settings.AppearancesLarge.Appearance = Appearance40
        UltraExplorerBarItem2.Text = "Save"
        UltraExplorerBarItem3.Key = "Print Label"
        Appearance41.Image = My.Resources.Resources.SelectPrint
        UltraExplorerBarItem3.Settings.AppearancesLarge.Appearance = Appearance41
        UltraExplorerBarItem3.Text = "Print Label"
        UltraExplorerBarItem4.Key = "Exit"
        Appearance42.Image = My.Resources.Resources.SelectLogout
        UltraExplorerBarItem4.Settings.AppearancesLarge.Appearance = Appearance42
        UltraExplorerBarItem4.Text = "Exit"
        UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem2, UltraExplorerBarItem3, UltraExplorerBarItem4})
        UltraExplorerBarGroup2.Key = "Asset"
        UltraExplorerBarGroup2.Text = "Asset"
        UltraExplorerBarItem5.Key = "Add"
        Appearance43.Image = My.Resources.Resources.SelectAdd
        UltraExplorerBarItem5.Settings.AppearancesLarge.Appearance = Appearance43
        UltraExplorerBarItem5.Text = "Add"
        UltraExplorerBarItem6.Key = "Delete"
        Appearance44.Image = My.Resources.Resources.SelectDelete
        UltraExplorerBarItem6.Settings.AppearancesLarge.Appearance = Appearance44
        UltraExplorerBarItem6.Text = "Delete"
        UltraExplorerBarItem7.Key = "View"
        Appearance45.Image = My.Resources.Resources.SelectSearch
        UltraExplorerBarItem7.Settings.AppearancesLarge.Appearance = Appearance45
        UltraExplorerBarItem7.Text = "View"
        UltraExplorerBarGroup3.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem5, UltraExplorerBarItem6, UltraExplorerBarItem7})
        UltraExplorerBarGroup3.Key = "Attachment"
        UltraExplorerBarGroup3.Text = "Attachment"
        UltraExplorerBarItem8.Key = "Add"
        Appearance46.Image = My.Resources.Resources.SelectAdd
        UltraExplorerBarItem8.Settings.AppearancesLarge.Appearance = Appearance46
        UltraExplorerBarItem8.Text = "Add"
        UltraExplorerBarItem9.Key = "Delete"
        Appearance47.Image = My.Resources.Resources.SelectDelete
        UltraExplorerBarItem9.Settings.AppearancesLarge.Appearance = Appearance47
        UltraExplorerBarItem9.Text = "Delete"
        UltraExplorerBarItem10.Key = "Save"
        Appearance48.Image = My.Resources.Resources.SelectSave
        UltraExplorerBarItem10.Settings.AppearancesLarge.Appearance = Appearance48
        UltraExplorerBarItem10.Text = "Save"
        UltraExplorerBarItem11.Key = "Cancel"
        Appearance49.Image = My.Resources.Resources.Select1
        UltraExplorerBarItem11.Settings.AppearancesLarge.Appearance = Appearance49
        UltraExplorerBarItem11.Text = "Cancel"
        UltraExplorerBarGroup4.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem8, UltraExplorerBarItem9, UltraExplorerBarItem10, UltraExplorerBarItem11})
        UltraExplorerBarGroup4.Key = "Picture"
        UltraExplorerBarGroup4.Text = "Picture"
        UltraExplorerBarItem12.Key = "Print History"
        Appearance50.Image = My.Resources.Resources.SelectPrint
        UltraExplorerBarItem12.Settings.AppearancesLarge.Appearance = Appearance50
        UltraExplorerBarItem12.Text = "Print History"
        UltraExplorerBarItem13.Key = "Save"
        Appearance51.Image = My.Resources.Resources.SelectSave
        UltraExplorerBarItem13.Settings.AppearancesLarge.Appearance = Appearance51
        UltraExplorerBarItem13.Text = "Save"
        UltraExplorerBarItem14.Key = "Cancel"
        Appearance52.Image = My.Resources.Resources.Select1
        UltraExplorerBarItem14.Settings.AppearancesLarge.Appearance = Appearance52
        UltraExplorerBarItem14.Text = "Cancel"
        UltraExplorerBarGroup5.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem12, UltraExplorerBarItem13, UltraExplorerBarItem14})
        UltraExplorerBarGroup5.Key = "Maintenance"
        UltraExplorerBarGroup5.Text = "Maintenance"
        UltraExplorerBarItem15.Key = "Print Transactions"
        Appearance53.Image = My.Resources.Resources.SelectPrint
        UltraExplorerBarItem15.Settings.AppearancesLarge.Appearance = Appearance53
        UltraExplorerBarItem15.Text = "Print Transactions"
        UltraExplorerBarItem16.Key = "Save"
        Appearance54.Image = My.Resources.Resources.SelectSave
        UltraExplorerBarItem16.Settings.AppearancesLarge.Appearance = Appearance54
        UltraExplorerBarItem16.Text = "Save"
        UltraExplorerBarItem17.Key = "Cancel"
        Appearance55.Image = My.Resources.Resources.Select1
        UltraExplorerBarItem17.Settings.AppearancesLarge.Appearance = Appearance55
        UltraExplorerBarItem17.Text = "Cancel"
        UltraExplorerBarGroup6.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem15, UltraExplorerBarItem16, UltraExplorerBarItem17})
        UltraExplorerBarGroup6.Key = "Transaction History"
        UltraExplorerBarGroup6.Text = "Transaction History"
        lstbarAction.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup2, UltraExplorerBarGroup3, UltraExplorerBarGroup4, UltraExplorerBarGroup5, UltraExplorerBarGroup6})
        lstbarAction.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        lstbarAction.ImageSizeLarge = New Size(60, 60)
        lstbarAction.Location = New Point(0, 0)
        lstbarAction.Name = "lstbarAction"
        lstbarAction.Size = New Size(136, 669)
        lstbarAction.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        lstbarAction.TabIndex = 1
        UltraPrintPreviewControl1.BackColorInternal = SystemColors.ControlDark
        UltraPrintPreviewControl1.ForeColor = SystemColors.ControlLightLight
        UltraPrintPreviewControl1.Location = New Point(0, 0)
        UltraPrintPreviewControl1.Name = "UltraPrintPreviewControl1"
        UltraPrintPreviewControl1.Size = New Size(100, 100)
        UltraPrintPreviewControl1.TabIndex = 2
        UltraPrintPreviewControl1.Text = "UltraPrintPreviewControl1"
        UltraTextEditor1.Location = New Point(143, 202)
        UltraTextEditor1.Name = "UltraTextEditor1"
        UltraTextEditor1.Size = New Size(172, 21)
        UltraTextEditor1.TabIndex = 37
        UltraTextEditor2.Location = New Point(143, 155)
        UltraTextEditor2.Name = "UltraTextEditor2"
        UltraTextEditor2.Size = New Size(172, 21)
        UltraTextEditor2.TabIndex = 36
        UltraLabel15.Location = New Point(16, 155)
        UltraLabel15.Name = "UltraLabel15"
        UltraLabel15.Size = New Size(110, 23)
        UltraLabel15.TabIndex = 35
        UltraLabel15.Text = "User Defined 4 :"
        UltraLabel16.Location = New Point(16, 202)
        UltraLabel16.Name = "UltraLabel16"
        UltraLabel16.Size = New Size(110, 23)
        UltraLabel16.TabIndex = 34
        UltraLabel16.Text = "User Defined 5 :"
        UltraLabel21.Location = New Point(16, 31)
        UltraLabel21.Name = "UltraLabel21"
        UltraLabel21.Size = New Size(121, 23)
        UltraLabel21.TabIndex = 33
        UltraLabel21.Text = "User Defined 1 :"
        UltraTextEditor3.Location = New Point(143, 113)
        UltraTextEditor3.Name = "UltraTextEditor3"
        UltraTextEditor3.Size = New Size(172, 21)
        UltraTextEditor3.TabIndex = 30
        UltraLabel22.Location = New Point(16, 69)
        UltraLabel22.Name = "UltraLabel22"
        UltraLabel22.Size = New Size(121, 23)
        UltraLabel22.TabIndex = 32
        UltraLabel22.Text = "User Defined 2 :"
        UltraTextEditor4.Location = New Point(143, 69)
        UltraTextEditor4.Name = "UltraTextEditor4"
        UltraTextEditor4.Size = New Size(172, 21)
        UltraTextEditor4.TabIndex = 29
        UltraLabel23.Location = New Point(16, 113)
        UltraLabel23.Name = "UltraLabel23"
        UltraLabel23.Size = New Size(110, 23)
        UltraLabel23.TabIndex = 31
        UltraLabel23.Text = "User Defined 3 :"
        UltraTextEditor5.Location = New Point(143, 31)
        UltraTextEditor5.Name = "UltraTextEditor5"
        UltraTextEditor5.Size = New Size(172, 21)
        UltraTextEditor5.TabIndex = 28
        UltraLabel24.Location = New Point(330, 69)
        UltraLabel24.Name = "UltraLabel24"
        UltraLabel24.Size = New Size(110, 23)
        UltraLabel24.TabIndex = 35
        UltraLabel24.Text = "User Defined 4 :"
        UltraLabel25.Location = New Point(16, 105)
        UltraLabel25.Name = "UltraLabel25"
        UltraLabel25.Size = New Size(110, 23)
        UltraLabel25.TabIndex = 34
        UltraLabel25.Text = "User Defined 5 :"
        UltraLabel26.Location = New Point(16, 31)
        UltraLabel26.Name = "UltraLabel26"
        UltraLabel26.Size = New Size(121, 23)
        UltraLabel26.TabIndex = 33
        UltraLabel26.Text = "User Defined 1 :"
        UltraLabel27.Location = New Point(16, 69)
        UltraLabel27.Name = "UltraLabel27"
        UltraLabel27.Size = New Size(121, 23)
        UltraLabel27.TabIndex = 32
        UltraLabel27.Text = "User Defined 2 :"
        UltraLabel28.Location = New Point(330, 32)
        UltraLabel28.Name = "UltraLabel28"
        UltraLabel28.Size = New Size(110, 23)
        UltraLabel28.TabIndex = 31
        UltraLabel28.Text = "User Defined 3 :"
        UltraPrintPreviewDialog1.Document = UltraGridPrintDocument1
        UltraPrintPreviewDialog1.Name = "UltraPrintPreviewDialog1"
        UltraGridPrintDocument1.Grid = dgMaintenanceHistory
        UltraGridPrintDocument2.Grid = dgTransactionHistory
        UltraPrintPreviewDialog2.Document = UltraGridPrintDocument2
        UltraPrintPreviewDialog2.Name = "UltraPrintPreviewDialog2"
        Timer1.Interval = 2000
        AcceptButton = btnReadTag
        AutoScaleDimensions = New SizeF(6.0F, 13.0F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New Size(994, 673)
        Controls.Add(SplitContainer1)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmAssetEdit_V2_Org"
        StartPosition = FormStartPosition.CenterParent
        Text = "Asset Edit"
        tabSchedule.ResumeLayout(False)
        CType(gbDate, System.ComponentModel.ISupportInitialize).EndInit()
        gbDate.ResumeLayout(False)
        gbDate.PerformLayout()
        CType(calNextDate, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl9.ResumeLayout(False)
        CType(gbWeekly, System.ComponentModel.ISupportInitialize).EndInit()
        gbWeekly.ResumeLayout(False)
        gbWeekly.PerformLayout()
        CType(chkWeeklyFri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(chkWeeklySat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(chkWeeklyWed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(chkWeeklyTue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(chkWeeklyThu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(chkWeeklyMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(chkWeeklySun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbNoOfWeeks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calWeekStart, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl10.ResumeLayout(False)
        CType(gbMonthly, System.ComponentModel.ISupportInitialize).EndInit()
        gbMonthly.ResumeLayout(False)
        gbMonthly.PerformLayout()
        CType(cbMonthlyDay3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbMonthlyDay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbMonthlyMonth2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbMonthlyMonth1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbMonthlyDay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(osMonthType1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calMonthlyStart, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl11.ResumeLayout(False)
        CType(gbAnnually, System.ComponentModel.ISupportInitialize).EndInit()
        gbAnnually.ResumeLayout(False)
        gbAnnually.PerformLayout()
        CType(calAnuallyStart, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl12.ResumeLayout(False)
        CType(UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        UltraGroupBox3.ResumeLayout(False)
        UltraGroupBox3.PerformLayout()
        CType(txtMileage, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl13.ResumeLayout(False)
        CType(UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        UltraGroupBox4.ResumeLayout(False)
        UltraGroupBox4.PerformLayout()
        CType(txtHours, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl1.ResumeLayout(False)
        CType(UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        UltraGroupBox1.ResumeLayout(False)
        UltraGroupBox1.PerformLayout()
        CType(cmbZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cmbRegion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(grAsset, System.ComponentModel.ISupportInitialize).EndInit()
        grAsset.ResumeLayout(False)
        grAsset.PerformLayout()
        CType(txtSerialNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtUserDefined10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gbTypeInfo, System.ComponentModel.ISupportInitialize).EndInit()
        gbTypeInfo.ResumeLayout(False)
        CType(txtAdditionalInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbCondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cmbDeptCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cbType, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl8.ResumeLayout(False)
        CType(gbDepreciate, System.ComponentModel.ISupportInitialize).EndInit()
        gbDepreciate.ResumeLayout(False)
        gbDepreciate.PerformLayout()
        CType(ceCurrentValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calDepreciationEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(chkDepreciate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calDepreciationBeginDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calPurchaseDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ceTotalDepreciation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ceCurrentDepreciation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ceBookValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ceSalvageValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(cePurchaseCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtDepreciationPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gbDepreciationClassInfo, System.ComponentModel.ISupportInitialize).EndInit()
        gbDepreciationClassInfo.ResumeLayout(False)
        UltraTabPageControl2.ResumeLayout(False)
        CType(dgAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl3.ResumeLayout(False)
        UltraTabPageControl4.ResumeLayout(False)
        GroupBox2.ResumeLayout(False)
        CType(chkCalibration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(chkMaintainAsset, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        CType(txtInstructions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calWarrantyEnds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calWarrantyBegins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gbSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        gbSchedule.ResumeLayout(False)
        gbSchedule.PerformLayout()
        CType(cbAssignedTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(tcMaintainancePeriod, System.ComponentModel.ISupportInitialize).EndInit()
        tcMaintainancePeriod.ResumeLayout(False)
        CType(txtNextDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gbHistory, System.ComponentModel.ISupportInitialize).EndInit()
        gbHistory.ResumeLayout(False)
        CType(dgMaintenanceHistory, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl5.ResumeLayout(False)
        CType(dgTransactionHistory, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl7.ResumeLayout(False)
        CType(UltraGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        UltraGroupBox9.ResumeLayout(False)
        UltraGroupBox9.PerformLayout()
        CType(calUserDefined13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calUserDefined15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calUserDefined14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calUserDefined12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(calUserDefined11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        UltraGroupBox8.ResumeLayout(False)
        UltraGroupBox8.PerformLayout()
        CType(txtUserDefined9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtUserDefined8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtUserDefined7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtUserDefined6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        UltraGroupBox7.ResumeLayout(False)
        UltraGroupBox7.PerformLayout()
        CType(txtUserDefined5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtUserDefined4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtUserDefined3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtUserDefined2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtUserDefined1, System.ComponentModel.ISupportInitialize).EndInit()
        SplitContainer1.Panel1.ResumeLayout(False)
        SplitContainer1.Panel1.PerformLayout()
        SplitContainer1.Panel2.ResumeLayout(False)
        CType(SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        SplitContainer1.ResumeLayout(False)
        CType(txtAssetTypeDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(tabAsset, System.ComponentModel.ISupportInitialize).EndInit()
        tabAsset.ResumeLayout(False)
        CType(UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        UltraGroupBox2.ResumeLayout(False)
        UltraGroupBox2.PerformLayout()
        CType(txtBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtAssetNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(lstbarAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(UltraPrintPreviewControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(UltraTextEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(UltraTextEditor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(UltraTextEditor3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(UltraTextEditor4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(UltraTextEditor5, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

End Class
