Partial Class frmAssetEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeUserDefinedAndTabsLayout()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim attachmentAdd As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim pictureAdd As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem18 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem20 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem22 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem23 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem27 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem28 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem29 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem32 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssetEdit))
        Me.UltraGroupBox8.Controls.Add(Me.txtUserDefined7)
        Me.UltraGroupBox8.Controls.Add(Me.lblUserDefined8)
        Me.UltraGroupBox8.Controls.Add(Me.txtUserDefined6)
        Me.UltraGroupBox8.Location = New System.Drawing.Point(401, 3)
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.UltraGroupBox8.Size = New System.Drawing.Size(432, 256)
        Me.UltraGroupBox8.TabIndex = 38
        Me.UltraGroupBox8.Text = "User Defined Numbers"
        '
        'txtUserDefined9
        '
        Me.txtUserDefined9.Location = New System.Drawing.Point(143, 115)
        Me.txtUserDefined9.Name = "txtUserDefined9"
        Me.txtUserDefined9.Size = New System.Drawing.Size(172, 21)
        Me.txtUserDefined9.TabIndex = 4
        '
        'lblUserDefined9
        '
        Me.lblUserDefined9.Location = New System.Drawing.Point(16, 113)
        Me.lblUserDefined9.Name = "lblUserDefined9"
        Me.lblUserDefined9.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined9.TabIndex = 35
        Me.lblUserDefined9.Text = "User Defined 4 :"
        '
        'lblUserDefined6
        '
        Me.lblUserDefined6.Location = New System.Drawing.Point(16, 31)
        Me.lblUserDefined6.Name = "lblUserDefined6"
        Me.lblUserDefined6.Size = New System.Drawing.Size(121, 23)
        Me.lblUserDefined6.TabIndex = 33
        Me.lblUserDefined6.Text = "User Defined 1 :"
        '
        'txtUserDefined8
        '
        Me.txtUserDefined8.Location = New System.Drawing.Point(143, 85)
        Me.txtUserDefined8.Name = "txtUserDefined8"
        Me.txtUserDefined8.Size = New System.Drawing.Size(172, 21)
        Me.txtUserDefined8.TabIndex = 3
        '
        'lblUserDefined7
        '
        Me.lblUserDefined7.Location = New System.Drawing.Point(16, 56)
        Me.lblUserDefined7.Name = "lblUserDefined7"
        Me.lblUserDefined7.Size = New System.Drawing.Size(121, 23)
        Me.lblUserDefined7.TabIndex = 32
        Me.lblUserDefined7.Text = "User Defined 2 :"
        '
        'txtUserDefined7
        '
        Me.txtUserDefined7.Location = New System.Drawing.Point(143, 58)
        Me.txtUserDefined7.Name = "txtUserDefined7"
        Me.txtUserDefined7.Size = New System.Drawing.Size(172, 21)
        Me.txtUserDefined7.TabIndex = 2
        '
        'lblUserDefined8
        '
        Me.lblUserDefined8.Location = New System.Drawing.Point(16, 85)
        Me.lblUserDefined8.Name = "lblUserDefined8"
        Me.lblUserDefined8.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined8.TabIndex = 31
        Me.lblUserDefined8.Text = "User Defined 3 :"
        '
        'txtUserDefined6
        '
        Me.txtUserDefined6.Location = New System.Drawing.Point(143, 31)
        Me.txtUserDefined6.Name = "txtUserDefined6"
        Me.txtUserDefined6.Size = New System.Drawing.Size(172, 21)
        Me.txtUserDefined6.TabIndex = 1
        '
        'UltraGroupBox7
        '
        Me.UltraGroupBox7.Controls.Add(Me.txtUserDefined5)
        Me.UltraGroupBox7.Controls.Add(Me.txtUserDefined4)
        Me.UltraGroupBox7.Controls.Add(Me.lblUserDefined4)
        Me.UltraGroupBox7.Controls.Add(Me.lblUserDefined5)
        Me.UltraGroupBox7.Controls.Add(Me.lblUserDefined1)
        Me.UltraGroupBox7.Controls.Add(Me.txtUserDefined3)
        Me.UltraGroupBox7.Controls.Add(Me.lblUserDefined2)
        Me.UltraGroupBox7.Controls.Add(Me.txtUserDefined2)
        Me.UltraGroupBox7.Controls.Add(Me.lblUserDefined3)
        Me.UltraGroupBox7.Controls.Add(Me.txtUserDefined1)
        Me.UltraGroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox7.Name = "UltraGroupBox7"
        Me.UltraGroupBox7.Size = New System.Drawing.Size(392, 256)
        Me.UltraGroupBox7.TabIndex = 34
        Me.UltraGroupBox7.Text = "User Defined Strings"
        '
        'txtUserDefined5
        '
        Me.txtUserDefined5.Location = New System.Drawing.Point(143, 186)
        Me.txtUserDefined5.Name = "txtUserDefined5"
        Me.txtUserDefined5.Size = New System.Drawing.Size(243, 21)
        Me.txtUserDefined5.TabIndex = 5
        '
        'txtUserDefined4
        '
        Me.txtUserDefined4.Location = New System.Drawing.Point(143, 157)
        Me.txtUserDefined4.Name = "txtUserDefined4"
        Me.txtUserDefined4.Size = New System.Drawing.Size(243, 21)
        Me.txtUserDefined4.TabIndex = 4
        '
        'lblUserDefined4
        '
        Appearance14.TextVAlignAsString = "Middle"
        Me.lblUserDefined4.Appearance = Appearance14
        Me.lblUserDefined4.Location = New System.Drawing.Point(16, 156)
        Me.lblUserDefined4.Name = "lblUserDefined4"
        Me.lblUserDefined4.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined4.TabIndex = 35
        Me.lblUserDefined4.Text = "User Defined 4 :"
        '
        'lblUserDefined5
        '
        Appearance10.TextVAlignAsString = "Middle"
        Me.lblUserDefined5.Appearance = Appearance10
        Me.lblUserDefined5.Location = New System.Drawing.Point(16, 185)
        Me.lblUserDefined5.Name = "lblUserDefined5"
        Me.lblUserDefined5.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined5.TabIndex = 34
        Me.lblUserDefined5.Text = "User Defined 5 :"
        '
        'lblUserDefined1
        '
        Appearance12.TextVAlignAsString = "Middle"
        Me.lblUserDefined1.Appearance = Appearance12
        Me.lblUserDefined1.Location = New System.Drawing.Point(14, 19)
        Me.lblUserDefined1.Name = "lblUserDefined1"
        Me.lblUserDefined1.Size = New System.Drawing.Size(121, 23)
        Me.lblUserDefined1.TabIndex = 33
        Me.lblUserDefined1.Text = "User Defined 1 :"
        '
        'txtUserDefined3
        '
        Me.txtUserDefined3.Location = New System.Drawing.Point(143, 130)
        Me.txtUserDefined3.Name = "txtUserDefined3"
        Me.txtUserDefined3.Size = New System.Drawing.Size(243, 21)
        Me.txtUserDefined3.TabIndex = 3
        '
        'lblUserDefined2
        '
        Appearance13.TextVAlignAsString = "Middle"
        Me.lblUserDefined2.Appearance = Appearance13
        Me.lblUserDefined2.Location = New System.Drawing.Point(14, 75)
        Me.lblUserDefined2.Name = "lblUserDefined2"
        Me.lblUserDefined2.Size = New System.Drawing.Size(121, 23)
        Me.lblUserDefined2.TabIndex = 32
        Me.lblUserDefined2.Text = "User Defined 2 :"
        '
        'txtUserDefined2
        '
        Me.txtUserDefined2.AcceptsReturn = True
        Me.txtUserDefined2.Location = New System.Drawing.Point(141, 75)
        Me.txtUserDefined2.Multiline = True
        Me.txtUserDefined2.Name = "txtUserDefined2"
        Me.txtUserDefined2.Size = New System.Drawing.Size(245, 50)
        Me.txtUserDefined2.TabIndex = 2
        '
        'lblUserDefined3
        '
        Appearance9.TextVAlignAsString = "Middle"
        Me.lblUserDefined3.Appearance = Appearance9
        Me.lblUserDefined3.Location = New System.Drawing.Point(16, 129)
        Me.lblUserDefined3.Name = "lblUserDefined3"
        Me.lblUserDefined3.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined3.TabIndex = 31
        Me.lblUserDefined3.Text = "User Defined 3 :"
        '
        'txtUserDefined1
        '
        Me.txtUserDefined1.AcceptsReturn = True
        Me.txtUserDefined1.Location = New System.Drawing.Point(141, 19)
        Me.txtUserDefined1.Multiline = True
        Me.txtUserDefined1.Name = "txtUserDefined1"
        Me.txtUserDefined1.Size = New System.Drawing.Size(245, 50)
        Me.txtUserDefined1.TabIndex = 1
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(745, 399)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblResult)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtAssetTypeDescription)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tabAsset)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lstbarAction)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraPrintPreviewControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(994, 677)
        Me.SplitContainer1.SplitterDistance = 850
        Me.SplitContainer1.TabIndex = 0
        '
        'lblResult
        '
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.ForeColor = System.Drawing.Color.Red
        Appearance18.TextHAlignAsString = "Right"
        Me.lblResult.Appearance = Appearance18
        Me.lblResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResult.Location = New System.Drawing.Point(0, 650)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(846, 23)
        Me.lblResult.TabIndex = 24
        Me.lblResult.Text = "."
        '
        'txtAssetTypeDescription
        '
        Me.txtAssetTypeDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssetTypeDescription.Location = New System.Drawing.Point(3, 75)
        Me.txtAssetTypeDescription.Name = "txtAssetTypeDescription"
        Me.txtAssetTypeDescription.Size = New System.Drawing.Size(840, 21)
        Me.txtAssetTypeDescription.TabIndex = 23
        Me.txtAssetTypeDescription.Text = "UltraTextEditor6"
        Me.txtAssetTypeDescription.Visible = False
        '
        'tabAsset
        '
        Appearance20.BackColor = System.Drawing.SystemColors.Control
        Appearance20.BackColor2 = System.Drawing.SystemColors.Control
        Me.tabAsset.Appearance = Appearance20
        Me.tabAsset.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabAsset.Controls.Add(Me.UltraTabPageControl1)
        Me.tabAsset.Controls.Add(Me.UltraTabPageControl2)
        Me.tabAsset.Controls.Add(Me.UltraTabPageControl3)
        Me.tabAsset.Controls.Add(Me.UltraTabPageControl4)
        Me.tabAsset.Controls.Add(Me.UltraTabPageControl5)
        Me.tabAsset.Controls.Add(Me.UltraTabPageControl7)
        Me.tabAsset.Controls.Add(Me.UltraTabPageControl8)
        Me.tabAsset.ImageTransparentColor = System.Drawing.Color.DimGray
        Me.tabAsset.Location = New System.Drawing.Point(3, 102)
        Me.tabAsset.Name = "tabAsset"
        Me.tabAsset.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabAsset.Size = New System.Drawing.Size(840, 534)
        Me.tabAsset.TabIndex = 1
        '
        'UltraTab5
        '
        Appearance11.BackColor = System.Drawing.SystemColors.Control
        UltraTab5.ActiveAppearance = Appearance11
        Appearance19.BackColor = System.Drawing.SystemColors.Control
        UltraTab5.Appearance = Appearance19
        UltraTab5.Key = "General"
        UltraTab5.TabPage = Me.UltraTabPageControl1
        UltraTab5.Text = "General"
        '
        'UltraTab1
        '
        UltraTab1.Key = "Financials"
        UltraTab1.TabPage = Me.UltraTabPageControl8
        UltraTab1.Text = "Financials"
        '
        'UltraTab6
        '
        UltraTab6.Key = "Attachments"
        UltraTab6.TabPage = Me.UltraTabPageControl2
        UltraTab6.Text = "Attachments"
        '
        'UltraTab2
        '
        Appearance23.BackColor = System.Drawing.SystemColors.Control
        UltraTab2.ActiveAppearance = Appearance23
        UltraTab2.Key = "Picture"
        UltraTab2.TabPage = Me.UltraTabPageControl3
        UltraTab2.Text = "Picture"
        '
        'UltraTab3
        '
        UltraTab3.Key = "Maintenance"
        UltraTab3.TabPage = Me.UltraTabPageControl4
        UltraTab3.Text = "Maintenance"
        '
        'UltraTab4
        '
        UltraTab4.Key = "Transaction History"
        UltraTab4.TabPage = Me.UltraTabPageControl5
        UltraTab4.Text = "Transaction History"
        '
        'UltraTab8
        '
        UltraTab8.Key = "User Defined"
        UltraTab8.TabPage = Me.UltraTabPageControl7
        UltraTab8.Text = "User Defined"
        '
        'tabAsset
        '
        Me.tabAsset.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab5, UltraTab1, UltraTab6, UltraTab2, UltraTab3, UltraTab4, UltraTab8})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(836, 508)
        '
        'UltraGroupBox2
        '
        Appearance27.BackColor = System.Drawing.SystemColors.Control
        Me.UltraGroupBox2.Appearance = Appearance27
        Me.UltraGroupBox2.Controls.Add(Me.txtBarcode)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel55)
        Me.UltraGroupBox2.Controls.Add(Me.btnAutoNumber)
        Me.UltraGroupBox2.Controls.Add(Me.btnReadTag)
        Me.UltraGroupBox2.Controls.Add(Me.txtAssetNo)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel13)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(840, 66)
        Me.UltraGroupBox2.TabIndex = 0
        Me.UltraGroupBox2.Text = "Asset"
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(505, 21)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(172, 21)
        Me.txtBarcode.TabIndex = 1
        '
        'UltraLabel55
        '
        Appearance24.TextHAlignAsString = "Right"
        Appearance24.TextVAlignAsString = "Middle"
        Me.UltraLabel55.Appearance = Appearance24
        Me.UltraLabel55.Location = New System.Drawing.Point(441, 21)
        Me.UltraLabel55.Name = "UltraLabel55"
        Me.UltraLabel55.Size = New System.Drawing.Size(58, 23)
        Me.UltraLabel55.TabIndex = 25
        Me.UltraLabel55.Text = "Barcode :"
        '
        'btnAutoNumber
        '
        Me.btnAutoNumber.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.btnAutoNumber.Location = New System.Drawing.Point(311, 19)
        Me.btnAutoNumber.Name = "btnAutoNumber"
        Me.btnAutoNumber.Size = New System.Drawing.Size(87, 23)
        Me.btnAutoNumber.TabIndex = 2
        Me.btnAutoNumber.Text = "Auto Number"
        '
        'btnReadTag
        '
        Me.btnReadTag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.btnReadTag.Location = New System.Drawing.Point(749, 19)
        Me.btnReadTag.Name = "btnReadTag"
        Me.btnReadTag.Size = New System.Drawing.Size(85, 23)
        Me.btnReadTag.TabIndex = 3
        Me.btnReadTag.Text = "Read Tag"
        Me.btnReadTag.Visible = False
        '
        'txtAssetNo
        '
        Me.txtAssetNo.Location = New System.Drawing.Point(133, 19)
        Me.txtAssetNo.Name = "txtAssetNo"
        Me.txtAssetNo.Size = New System.Drawing.Size(172, 21)
        Me.txtAssetNo.TabIndex = 0
        Me.txtAssetNo.Text = "txtAssetNo"
        '
        'UltraLabel13
        '
        Appearance25.TextHAlignAsString = "Right"
        Appearance25.TextVAlignAsString = "Middle"
        Me.UltraLabel13.Appearance = Appearance25
        Me.UltraLabel13.Location = New System.Drawing.Point(69, 19)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(58, 23)
        Me.UltraLabel13.TabIndex = 22
        Me.UltraLabel13.Text = "Asset No :"
        '
        'lstbarAction
        '
        Me.lstbarAction.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarItem1.Key = "Save"
        Appearance26.Image = My.Resources.Resources.SelectSave
        UltraExplorerBarItem1.Settings.AppearancesLarge.Appearance = Appearance26
        UltraExplorerBarItem1.Text = "Save"
        UltraExplorerBarItem4.Key = "Print Label"
        Appearance22.Image = My.Resources.Resources.SelectPrint
        UltraExplorerBarItem4.Settings.AppearancesLarge.Appearance = Appearance22
        UltraExplorerBarItem4.Text = "Print Label"
        UltraExplorerBarItem10.Key = "Exit"
        Appearance21.Image = My.Resources.Resources.SelectLogout
        UltraExplorerBarItem10.Settings.AppearancesLarge.Appearance = Appearance21
        UltraExplorerBarItem10.Text = "Exit"
        UltraExplorerBarGroup3.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem4, UltraExplorerBarItem10})
        UltraExplorerBarGroup3.Key = "Asset"
        UltraExplorerBarGroup3.Text = "Asset"
        attachmentAdd.Key = "Add"
        Appearance8.Image = My.Resources.Resources.SelectAdd
        attachmentAdd.Settings.AppearancesLarge.Appearance = Appearance8
        attachmentAdd.Text = "Add"
        UltraExplorerBarItem11.Key = "Delete"
        Appearance17.Image = My.Resources.Resources.SelectDelete
        UltraExplorerBarItem11.Settings.AppearancesLarge.Appearance = Appearance17
        UltraExplorerBarItem11.Text = "Delete"
        UltraExplorerBarItem12.Key = "View"
        Appearance5.Image = My.Resources.Resources.SelectSearch
        UltraExplorerBarItem12.Settings.AppearancesLarge.Appearance = Appearance5
        UltraExplorerBarItem12.Text = "View"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {attachmentAdd, UltraExplorerBarItem11, UltraExplorerBarItem12})
        UltraExplorerBarGroup1.Key = "Attachment"
        UltraExplorerBarGroup1.Text = "Attachment"
        pictureAdd.Key = "Add"
        Appearance6.Image = My.Resources.Resources.SelectAdd
        pictureAdd.Settings.AppearancesLarge.Appearance = Appearance6
        pictureAdd.Text = "Add"
        UltraExplorerBarItem9.Key = "Delete"
        Appearance15.Image = My.Resources.Resources.SelectDelete
        UltraExplorerBarItem9.Settings.AppearancesLarge.Appearance = Appearance15
        UltraExplorerBarItem9.Text = "Delete"
        UltraExplorerBarItem15.Key = "Save"
        Appearance7.Image = My.Resources.Resources.SelectSave
        UltraExplorerBarItem15.Settings.AppearancesLarge.Appearance = Appearance7
        UltraExplorerBarItem15.Text = "Save"
        UltraExplorerBarItem18.Key = "Cancel"
        Appearance3.Image = My.Resources.Resources.Select1
        UltraExplorerBarItem18.Settings.AppearancesLarge.Appearance = Appearance3
        UltraExplorerBarItem18.Text = "Cancel"
        UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {pictureAdd, UltraExplorerBarItem9, UltraExplorerBarItem15, UltraExplorerBarItem18})
        UltraExplorerBarGroup2.Key = "Picture"
        UltraExplorerBarGroup2.Text = "Picture"
        UltraExplorerBarItem20.Key = "Print History"
        Appearance30.Image = My.Resources.Resources.SelectPrint
        UltraExplorerBarItem20.Settings.AppearancesLarge.Appearance = Appearance30
        UltraExplorerBarItem20.Text = "Print History"
        UltraExplorerBarItem22.Key = "Save"
        Appearance29.Image = My.Resources.Resources.SelectSave
        UltraExplorerBarItem22.Settings.AppearancesLarge.Appearance = Appearance29
        UltraExplorerBarItem22.Text = "Save"
        UltraExplorerBarItem23.Key = "Cancel"
        Appearance4.Image = My.Resources.Resources.Select1
        UltraExplorerBarItem23.Settings.AppearancesLarge.Appearance = Appearance4
        UltraExplorerBarItem23.Text = "Cancel"
        UltraExplorerBarGroup5.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem20, UltraExplorerBarItem22, UltraExplorerBarItem23})
        UltraExplorerBarGroup5.Key = "Maintenance"
        UltraExplorerBarGroup5.Text = "Maintenance"
        UltraExplorerBarItem27.Key = "Print Transactions"
        Appearance35.Image = My.Resources.Resources.SelectPrint
        UltraExplorerBarItem27.Settings.AppearancesLarge.Appearance = Appearance35
        UltraExplorerBarItem27.Text = "Print Transactions"
        UltraExplorerBarItem28.Key = "Export Excel"
        Appearance37.Image = My.Resources.Resources.SelectReport
        UltraExplorerBarItem28.Settings.AppearancesLarge.Appearance = Appearance37
        UltraExplorerBarItem28.Text = "Export Excel"
        UltraExplorerBarItem29.Key = "Save"
        Appearance41.Image = My.Resources.Resources.SelectSave
        UltraExplorerBarItem29.Settings.AppearancesLarge.Appearance = Appearance41
        UltraExplorerBarItem29.Text = "Save"
        UltraExplorerBarItem32.Key = "Cancel"
        Appearance45.Image = My.Resources.Resources.Select1
        UltraExplorerBarItem32.Settings.AppearancesLarge.Appearance = Appearance45
        UltraExplorerBarItem32.Text = "Cancel"
        UltraExplorerBarGroup9.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem27, UltraExplorerBarItem28, UltraExplorerBarItem29, UltraExplorerBarItem32})
        UltraExplorerBarGroup9.Key = "Transaction History"
        UltraExplorerBarGroup9.Text = "Transaction History"
        Me.lstbarAction.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup3, UltraExplorerBarGroup1, UltraExplorerBarGroup2, UltraExplorerBarGroup5, UltraExplorerBarGroup9})
        Me.lstbarAction.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        Me.lstbarAction.ImageSizeLarge = New System.Drawing.Size(60, 60)
        Me.lstbarAction.Location = New System.Drawing.Point(0, 0)
        Me.lstbarAction.Name = "lstbarAction"
        Me.lstbarAction.SettingsKey = "frmAssetEdit.lstbarAction"
        Me.lstbarAction.Size = New System.Drawing.Size(136, 673)
        Me.lstbarAction.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar
        Me.lstbarAction.TabIndex = 1
        '
        'UltraPrintPreviewControl1
        '
        Me.UltraPrintPreviewControl1.BackColorInternal = System.Drawing.SystemColors.ControlDark
        Me.UltraPrintPreviewControl1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.UltraPrintPreviewControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraPrintPreviewControl1.Name = "UltraPrintPreviewControl1"
        Me.UltraPrintPreviewControl1.TabIndex = 2
        Me.UltraPrintPreviewControl1.Text = "UltraPrintPreviewControl1"
        '
        'UltraTextEditor1
        '
        Me.UltraTextEditor1.Location = New System.Drawing.Point(143, 202)
        Me.UltraTextEditor1.Name = "UltraTextEditor1"
        Me.UltraTextEditor1.Size = New System.Drawing.Size(172, 21)
        Me.UltraTextEditor1.TabIndex = 37
        '
        'UltraTextEditor2
        '
        Me.UltraTextEditor2.Location = New System.Drawing.Point(143, 155)
        Me.UltraTextEditor2.Name = "UltraTextEditor2"
        Me.UltraTextEditor2.Size = New System.Drawing.Size(172, 21)
        Me.UltraTextEditor2.TabIndex = 36
        '
        'UltraLabel15
        '
        Me.UltraLabel15.Location = New System.Drawing.Point(16, 155)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(110, 23)
        Me.UltraLabel15.TabIndex = 35
        Me.UltraLabel15.Text = "User Defined 4 :"
        '
        'UltraLabel16
        '
        Me.UltraLabel16.Location = New System.Drawing.Point(16, 202)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(110, 23)
        Me.UltraLabel16.TabIndex = 34
        Me.UltraLabel16.Text = "User Defined 5 :"
        '
        'UltraLabel21
        '
        Me.UltraLabel21.Location = New System.Drawing.Point(16, 31)
        Me.UltraLabel21.Name = "UltraLabel21"
        Me.UltraLabel21.Size = New System.Drawing.Size(121, 23)
        Me.UltraLabel21.TabIndex = 33
        Me.UltraLabel21.Text = "User Defined 1 :"
        '
        'UltraTextEditor3
        '
        Me.UltraTextEditor3.Location = New System.Drawing.Point(143, 113)
        Me.UltraTextEditor3.Name = "UltraTextEditor3"
        Me.UltraTextEditor3.Size = New System.Drawing.Size(172, 21)
        Me.UltraTextEditor3.TabIndex = 30
        '
        'UltraLabel22
        '
        Me.UltraLabel22.Location = New System.Drawing.Point(16, 69)
        Me.UltraLabel22.Name = "UltraLabel22"
        Me.UltraLabel22.Size = New System.Drawing.Size(121, 23)
        Me.UltraLabel22.TabIndex = 32
        Me.UltraLabel22.Text = "User Defined 2 :"
        '
        'UltraTextEditor4
        '
        Me.UltraTextEditor4.Location = New System.Drawing.Point(143, 69)
        Me.UltraTextEditor4.Name = "UltraTextEditor4"
        Me.UltraTextEditor4.Size = New System.Drawing.Size(172, 21)
        Me.UltraTextEditor4.TabIndex = 29
        '
        'UltraLabel23
        '
        Me.UltraLabel23.Location = New System.Drawing.Point(16, 113)
        Me.UltraLabel23.Name = "UltraLabel23"
        Me.UltraLabel23.Size = New System.Drawing.Size(110, 23)
        Me.UltraLabel23.TabIndex = 31
        Me.UltraLabel23.Text = "User Defined 3 :"
        '
        'UltraTextEditor5
        '
        Me.UltraTextEditor5.Location = New System.Drawing.Point(143, 31)
        Me.UltraTextEditor5.Name = "UltraTextEditor5"
        Me.UltraTextEditor5.Size = New System.Drawing.Size(172, 21)
        Me.UltraTextEditor5.TabIndex = 28
        '
        'UltraLabel24
        '
        Me.UltraLabel24.Location = New System.Drawing.Point(330, 69)
        Me.UltraLabel24.Name = "UltraLabel24"
        Me.UltraLabel24.Size = New System.Drawing.Size(110, 23)
        Me.UltraLabel24.TabIndex = 35
        Me.UltraLabel24.Text = "User Defined 4 :"
        '
        'UltraLabel25
        '
        Me.UltraLabel25.Location = New System.Drawing.Point(16, 105)
        Me.UltraLabel25.Name = "UltraLabel25"
        Me.UltraLabel25.Size = New System.Drawing.Size(110, 23)
        Me.UltraLabel25.TabIndex = 34
        Me.UltraLabel25.Text = "User Defined 5 :"
        '
        'UltraLabel26
        '
        Me.UltraLabel26.Location = New System.Drawing.Point(16, 31)
        Me.UltraLabel26.Name = "UltraLabel26"
        Me.UltraLabel26.Size = New System.Drawing.Size(121, 23)
        Me.UltraLabel26.TabIndex = 33
        Me.UltraLabel26.Text = "User Defined 1 :"
        '
        'UltraLabel27
        '
        Me.UltraLabel27.Location = New System.Drawing.Point(16, 69)
        Me.UltraLabel27.Name = "UltraLabel27"
        Me.UltraLabel27.Size = New System.Drawing.Size(121, 23)
        Me.UltraLabel27.TabIndex = 32
        Me.UltraLabel27.Text = "User Defined 2 :"
        '
        'UltraLabel28
        '
        Me.UltraLabel28.Location = New System.Drawing.Point(330, 32)
        Me.UltraLabel28.Name = "UltraLabel28"
        Me.UltraLabel28.Size = New System.Drawing.Size(110, 23)
        Me.UltraLabel28.TabIndex = 31
        Me.UltraLabel28.Text = "User Defined 3 :"
        '
        'UltraPrintPreviewDialog1
        '
        Me.UltraPrintPreviewDialog1.Document = Me.UltraGridPrintDocument1
        Me.UltraPrintPreviewDialog1.Name = "UltraPrintPreviewDialog1"
        '
        'UltraGridPrintDocument1
        '
        Me.UltraGridPrintDocument1.Grid = Me.dgMaintenanceHistory
        Me.UltraGridPrintDocument1.SettingsKey = "frmAssetEdit.UltraGridPrintDocument1"
        '
        'UltraGridPrintDocument2
        '
        Me.UltraGridPrintDocument2.Grid = Me.dgTransactionHistory
        Me.UltraGridPrintDocument2.SettingsKey = "frmAssetEdit.UltraGridPrintDocument2"
        '
        'UltraPrintPreviewDialog2
        '
        Me.UltraPrintPreviewDialog2.Document = Me.UltraGridPrintDocument2
        Me.UltraPrintPreviewDialog2.Name = "UltraPrintPreviewDialog2"
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'frmAssetEdit
        '
        Me.AcceptButton = Me.btnReadTag
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 677)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAssetEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Asset Edit"
        Me.tabSchedule.ResumeLayout(False)
        CType(Me.gbDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDate.ResumeLayout(False)
        Me.gbDate.PerformLayout()
        CType(Me.calNextDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl9.ResumeLayout(False)
        CType(Me.gbWeekly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbWeekly.ResumeLayout(False)
        Me.gbWeekly.PerformLayout()
        CType(Me.chkWeeklyFri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklySat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklyWed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklyTue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklyThu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklyMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklySun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbNoOfWeeks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calWeekStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl10.ResumeLayout(False)
        CType(Me.gbMonthly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMonthly.ResumeLayout(False)
        Me.gbMonthly.PerformLayout()
        CType(Me.cbMonthlyDay3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMonthlyDay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMonthlyMonth2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMonthlyMonth1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMonthlyDay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.osMonthType1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calMonthlyStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl11.ResumeLayout(False)
        CType(Me.gbAnnually, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAnnually.ResumeLayout(False)
        Me.gbAnnually.PerformLayout()
        CType(Me.calAnuallyStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl12.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.txtMileage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl13.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.txtHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.cmbZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbRegion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grAsset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grAsset.ResumeLayout(False)
        Me.grAsset.PerformLayout()
        CType(Me.txtSerialNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbTypeInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTypeInfo.ResumeLayout(False)
        CType(Me.txtAdditionalInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDeptCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl8.ResumeLayout(False)
        CType(Me.gbDepreciate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDepreciate.ResumeLayout(False)
        Me.gbDepreciate.PerformLayout()
        CType(Me.ceCurrentValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calDepreciationEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDepreciate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calDepreciationBeginDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calPurchaseDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceTotalDepreciation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceCurrentDepreciation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceBookValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceSalvageValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cePurchaseCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDepreciationPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbDepreciationClassInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDepreciationClassInfo.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.dgAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.chkMaintainAsset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtInstructions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calWarrantyEnds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calWarrantyBegins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSchedule.ResumeLayout(False)
        Me.gbSchedule.PerformLayout()
        CType(Me.cbAssignedTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tcMaintainancePeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNextDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbHistory.ResumeLayout(False)
        CType(Me.dgMaintenanceHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.dgTransactionHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl7.ResumeLayout(False)
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox9.ResumeLayout(False)
        Me.UltraGroupBox9.PerformLayout()
        CType(Me.calUserDefined13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calUserDefined15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calUserDefined14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calUserDefined12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calUserDefined11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        CType(Me.txtUserDefined9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        Me.UltraGroupBox7.PerformLayout()
        CType(Me.txtUserDefined5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.txtAssetTypeDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.txtBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssetNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstbarAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraPrintPreviewControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
