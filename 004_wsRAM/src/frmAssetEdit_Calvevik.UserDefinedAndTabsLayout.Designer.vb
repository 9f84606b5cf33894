Partial Class frmAssetEdit_Calvevik
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeUserDefinedAndTabsLayout()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Tab20 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Tab21 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Tab22 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Tab23 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Tab24 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Tab25 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Tab26 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem16 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem17 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem18 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem19 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem20 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem21 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem22 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem23 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssetEdit_Calvevik))
        'calUserDefined11
        '
        Me.calUserDefined11.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined11.TabIndex = 1
        Me.calUserDefined11.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'lblUserDefined14
        '
        Me.lblUserDefined14.Location = New System.Drawing.Point(414, 28)
        Me.lblUserDefined14.Name = "lblUserDefined14"
        Me.lblUserDefined14.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined14.TabIndex = 35
        Me.lblUserDefined14.Text = "User Defined 4 :"
        '
        'lblUserDefined15
        '
        Me.lblUserDefined15.Location = New System.Drawing.Point(414, 57)
        Me.lblUserDefined15.Name = "lblUserDefined15"
        Me.lblUserDefined15.Size = New System.Drawing.Size(95, 23)
        Me.lblUserDefined15.TabIndex = 34
        Me.lblUserDefined15.Text = "User Defined 5 :"
        '
        'lblUserDefined11
        '
        Me.lblUserDefined11.Location = New System.Drawing.Point(16, 31)
        Me.lblUserDefined11.Name = "lblUserDefined11"
        Me.lblUserDefined11.Size = New System.Drawing.Size(121, 23)
        Me.lblUserDefined11.TabIndex = 33
        Me.lblUserDefined11.Text = "User Defined 1 :"
        '
        'lblUserDefined12
        '
        Me.lblUserDefined12.Location = New System.Drawing.Point(16, 55)
        Me.lblUserDefined12.Name = "lblUserDefined12"
        Me.lblUserDefined12.Size = New System.Drawing.Size(121, 23)
        Me.lblUserDefined12.TabIndex = 32
        Me.lblUserDefined12.Text = "User Defined 2 :"
        '
        'lblUserDefined13
        '
        Me.lblUserDefined13.Location = New System.Drawing.Point(16, 80)
        Me.lblUserDefined13.Name = "lblUserDefined13"
        Me.lblUserDefined13.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined13.TabIndex = 31
        Me.lblUserDefined13.Text = "User Defined 3 :"
        '
        'UltraGroupBox8
        '
        Me.UltraGroupBox8.Controls.Add(Me.txtUserDefined9)
        Me.UltraGroupBox8.Controls.Add(Me.lblUserDefined9)
        Me.UltraGroupBox8.Controls.Add(Me.lblUserDefined6)
        Me.UltraGroupBox8.Controls.Add(Me.txtUserDefined8)
        Me.UltraGroupBox8.Controls.Add(Me.lblUserDefined7)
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
        Me.txtUserDefined5.Location = New System.Drawing.Point(143, 139)
        Me.txtUserDefined5.Name = "txtUserDefined5"
        Me.txtUserDefined5.Size = New System.Drawing.Size(172, 21)
        Me.txtUserDefined5.TabIndex = 5
        '
        'txtUserDefined4
        '
        Me.txtUserDefined4.Location = New System.Drawing.Point(143, 112)
        Me.txtUserDefined4.Name = "txtUserDefined4"
        Me.txtUserDefined4.Size = New System.Drawing.Size(172, 21)
        Me.txtUserDefined4.TabIndex = 4
        '
        'lblUserDefined4
        '
        Me.lblUserDefined4.Location = New System.Drawing.Point(16, 110)
        Me.lblUserDefined4.Name = "lblUserDefined4"
        Me.lblUserDefined4.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined4.TabIndex = 35
        Me.lblUserDefined4.Text = "User Defined 4 :"
        '
        'lblUserDefined5
        '
        Me.lblUserDefined5.Location = New System.Drawing.Point(16, 139)
        Me.lblUserDefined5.Name = "lblUserDefined5"
        Me.lblUserDefined5.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined5.TabIndex = 34
        Me.lblUserDefined5.Text = "User Defined 5 :"
        '
        'lblUserDefined1
        '
        Me.lblUserDefined1.Location = New System.Drawing.Point(16, 31)
        Me.lblUserDefined1.Name = "lblUserDefined1"
        Me.lblUserDefined1.Size = New System.Drawing.Size(121, 23)
        Me.lblUserDefined1.TabIndex = 33
        Me.lblUserDefined1.Text = "User Defined 1 :"
        '
        'txtUserDefined3
        '
        Me.txtUserDefined3.Location = New System.Drawing.Point(143, 85)
        Me.txtUserDefined3.Name = "txtUserDefined3"
        Me.txtUserDefined3.Size = New System.Drawing.Size(172, 21)
        Me.txtUserDefined3.TabIndex = 3
        '
        'lblUserDefined2
        '
        Me.lblUserDefined2.Location = New System.Drawing.Point(16, 60)
        Me.lblUserDefined2.Name = "lblUserDefined2"
        Me.lblUserDefined2.Size = New System.Drawing.Size(121, 23)
        Me.lblUserDefined2.TabIndex = 32
        Me.lblUserDefined2.Text = "User Defined 2 :"
        '
        'txtUserDefined2
        '
        Me.txtUserDefined2.Location = New System.Drawing.Point(143, 58)
        Me.txtUserDefined2.Name = "txtUserDefined2"
        Me.txtUserDefined2.Size = New System.Drawing.Size(172, 21)
        Me.txtUserDefined2.TabIndex = 2
        '
        'lblUserDefined3
        '
        Me.lblUserDefined3.Location = New System.Drawing.Point(16, 83)
        Me.lblUserDefined3.Name = "lblUserDefined3"
        Me.lblUserDefined3.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined3.TabIndex = 31
        Me.lblUserDefined3.Text = "User Defined 3 :"
        '
        'txtUserDefined1
        '
        Me.txtUserDefined1.Location = New System.Drawing.Point(143, 31)
        Me.txtUserDefined1.Name = "txtUserDefined1"
        Me.txtUserDefined1.Size = New System.Drawing.Size(172, 21)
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
        Appearance24.FontData.BoldAsString = "True"
        Appearance24.ForeColor = System.Drawing.Color.Red
        Appearance24.TextHAlignAsString = "Right"
        Me.lblResult.Appearance = Appearance24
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
        Appearance25.BackColor = System.Drawing.SystemColors.Control
        Appearance25.BackColor2 = System.Drawing.SystemColors.Control
        Me.tabAsset.Appearance = Appearance25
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
        Appearance26.BackColor = System.Drawing.SystemColors.Control
        Tab20.ActiveAppearance = Appearance26
        Appearance27.BackColor = System.Drawing.SystemColors.Control
        Tab20.Appearance = Appearance27
        Tab20.Key = "General"
        Tab20.TabPage = Me.UltraTabPageControl1
        Tab20.Text = "General"
        Tab21.Key = "Financials"
        Tab21.TabPage = Me.UltraTabPageControl8
        Tab21.Text = "Financials"
        Tab22.Key = "Attachments"
        Tab22.TabPage = Me.UltraTabPageControl2
        Tab22.Text = "Attachments"
        Appearance28.BackColor = System.Drawing.SystemColors.Control
        Tab23.ActiveAppearance = Appearance28
        Tab23.Key = "Picture"
        Tab23.TabPage = Me.UltraTabPageControl3
        Tab23.Text = "Picture"
        Tab24.Key = "Maintenance"
        Tab24.TabPage = Me.UltraTabPageControl4
        Tab24.Text = "Maintenance"
        Tab25.Key = "Transaction History"
        Tab25.TabPage = Me.UltraTabPageControl5
        Tab25.Text = "Transaction History"
        Tab26.Key = "User Defined"
        Tab26.TabPage = Me.UltraTabPageControl7
        Tab26.Text = "User Defined"
        Me.tabAsset.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {Tab20, Tab21, Tab22, Tab23, Tab24, Tab25, Tab26})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(836, 508)
        '
        'UltraGroupBox2
        '
        Appearance29.BackColor = System.Drawing.SystemColors.Control
        Me.UltraGroupBox2.Appearance = Appearance29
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
        Appearance30.TextHAlignAsString = "Right"
        Appearance30.TextVAlignAsString = "Middle"
        Me.UltraLabel55.Appearance = Appearance30
        Me.UltraLabel55.Location = New System.Drawing.Point(441, 21)
        Me.UltraLabel55.Name = "UltraLabel55"
        Me.UltraLabel55.Size = New System.Drawing.Size(58, 23)
        Me.UltraLabel55.TabIndex = 25
        Me.UltraLabel55.Text = "Barcode :"
        '
        'btnAutoNumber
        '
        Me.btnAutoNumber.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.btnAutoNumber.Location = New System.Drawing.Point(311, 19)
        Me.btnAutoNumber.Name = "btnAutoNumber"
        Me.btnAutoNumber.Size = New System.Drawing.Size(87, 23)
        Me.btnAutoNumber.TabIndex = 2
        Me.btnAutoNumber.Text = "Auto Number"
        '
        'btnReadTag
        '
        Me.btnReadTag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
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
        Appearance31.TextHAlignAsString = "Right"
        Appearance31.TextVAlignAsString = "Middle"
        Me.UltraLabel13.Appearance = Appearance31
        Me.UltraLabel13.Location = New System.Drawing.Point(69, 19)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(58, 23)
        Me.UltraLabel13.TabIndex = 22
        Me.UltraLabel13.Text = "Asset No :"
        '
        'lstbarAction
        '
        Me.lstbarAction.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarItem7.Key = "Save"
        Appearance32.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem7.Settings.AppearancesLarge.Appearance = Appearance32
        UltraExplorerBarItem7.Text = "Save"
        UltraExplorerBarItem8.Key = "Print Label"
        Appearance33.Image = Global.My.Resources.Resources.SelectPrint
        UltraExplorerBarItem8.Settings.AppearancesLarge.Appearance = Appearance33
        UltraExplorerBarItem8.Text = "Print Label"
        UltraExplorerBarItem9.Key = "Exit"
        Appearance34.Image = Global.My.Resources.Resources.SelectLogout
        UltraExplorerBarItem9.Settings.AppearancesLarge.Appearance = Appearance34
        UltraExplorerBarItem9.Text = "Exit"
        UltraExplorerBarGroup4.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem7, UltraExplorerBarItem8, UltraExplorerBarItem9})
        UltraExplorerBarGroup4.Key = "Asset"
        UltraExplorerBarGroup4.Text = "Asset"
        UltraExplorerBarItem10.Key = "Add"
        Appearance35.Image = Global.My.Resources.Resources.SelectAdd
        UltraExplorerBarItem10.Settings.AppearancesLarge.Appearance = Appearance35
        UltraExplorerBarItem10.Text = "Add"
        UltraExplorerBarItem11.Key = "Delete"
        Appearance36.Image = Global.My.Resources.Resources.SelectDelete
        UltraExplorerBarItem11.Settings.AppearancesLarge.Appearance = Appearance36
        UltraExplorerBarItem11.Text = "Delete"
        UltraExplorerBarItem12.Key = "View"
        Appearance37.Image = Global.My.Resources.Resources.SelectSearch
        UltraExplorerBarItem12.Settings.AppearancesLarge.Appearance = Appearance37
        UltraExplorerBarItem12.Text = "View"
        UltraExplorerBarGroup5.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem10, UltraExplorerBarItem11, UltraExplorerBarItem12})
        UltraExplorerBarGroup5.Key = "Attachment"
        UltraExplorerBarGroup5.Text = "Attachment"
        UltraExplorerBarItem13.Key = "Add"
        Appearance38.Image = Global.My.Resources.Resources.SelectAdd
        UltraExplorerBarItem13.Settings.AppearancesLarge.Appearance = Appearance38
        UltraExplorerBarItem13.Text = "Add"
        UltraExplorerBarItem14.Key = "Delete"
        Appearance39.Image = Global.My.Resources.Resources.SelectDelete
        UltraExplorerBarItem14.Settings.AppearancesLarge.Appearance = Appearance39
        UltraExplorerBarItem14.Text = "Delete"
        UltraExplorerBarItem15.Key = "Save"
        Appearance40.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem15.Settings.AppearancesLarge.Appearance = Appearance40
        UltraExplorerBarItem15.Text = "Save"
        UltraExplorerBarItem16.Key = "Cancel"
        Appearance41.Image = Global.My.Resources.Resources.Select1
        UltraExplorerBarItem16.Settings.AppearancesLarge.Appearance = Appearance41
        UltraExplorerBarItem16.Text = "Cancel"
        UltraExplorerBarGroup6.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem13, UltraExplorerBarItem14, UltraExplorerBarItem15, UltraExplorerBarItem16})
        UltraExplorerBarGroup6.Key = "Picture"
        UltraExplorerBarGroup6.Text = "Picture"
        UltraExplorerBarItem17.Key = "Print History"
        Appearance42.Image = Global.My.Resources.Resources.SelectPrint
        UltraExplorerBarItem17.Settings.AppearancesLarge.Appearance = Appearance42
        UltraExplorerBarItem17.Text = "Print History"
        UltraExplorerBarItem18.Key = "Save"
        Appearance43.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem18.Settings.AppearancesLarge.Appearance = Appearance43
        UltraExplorerBarItem18.Text = "Save"
        UltraExplorerBarItem19.Key = "Cancel"
        Appearance44.Image = Global.My.Resources.Resources.Select1
        UltraExplorerBarItem19.Settings.AppearancesLarge.Appearance = Appearance44
        UltraExplorerBarItem19.Text = "Cancel"
        UltraExplorerBarGroup7.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem17, UltraExplorerBarItem18, UltraExplorerBarItem19})
        UltraExplorerBarGroup7.Key = "Maintenance"
        UltraExplorerBarGroup7.Text = "Maintenance"
        UltraExplorerBarItem20.Key = "Print Transactions"
        Appearance45.Image = Global.My.Resources.Resources.SelectPrint
        UltraExplorerBarItem20.Settings.AppearancesLarge.Appearance = Appearance45
        UltraExplorerBarItem20.Text = "Print Transactions"
        UltraExplorerBarItem21.Key = "Save"
        Appearance46.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem21.Settings.AppearancesLarge.Appearance = Appearance46
        UltraExplorerBarItem21.Text = "Save"
        UltraExplorerBarItem22.Key = "Cancel"
        Appearance47.Image = Global.My.Resources.Resources.Select1
        UltraExplorerBarItem22.Settings.AppearancesLarge.Appearance = Appearance47
        UltraExplorerBarItem22.Text = "Cancel"
        UltraExplorerBarGroup8.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem20, UltraExplorerBarItem21, UltraExplorerBarItem22})
        UltraExplorerBarGroup8.Key = "Transaction History"
        UltraExplorerBarGroup8.Text = "Transaction History"
        Me.lstbarAction.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup4, UltraExplorerBarGroup5, UltraExplorerBarGroup6, UltraExplorerBarGroup7, UltraExplorerBarGroup8})
        Me.lstbarAction.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        Me.lstbarAction.ImageSizeLarge = New System.Drawing.Size(60, 60)
        Me.lstbarAction.Location = New System.Drawing.Point(0, 0)
        Me.lstbarAction.Name = "lstbarAction"
        Me.lstbarAction.Size = New System.Drawing.Size(136, 673)
        Me.lstbarAction.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.lstbarAction.TabIndex = 1
        '
        'UltraPrintPreviewControl1
        '
        Me.UltraPrintPreviewControl1.BackColorInternal = System.Drawing.SystemColors.ControlDark
        Me.UltraPrintPreviewControl1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.UltraPrintPreviewControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraPrintPreviewControl1.Name = "UltraPrintPreviewControl1"
        Me.UltraPrintPreviewControl1.Size = New System.Drawing.Size(100, 100)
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
        '
        'UltraGridPrintDocument2
        '
        Me.UltraGridPrintDocument2.Grid = Me.dgTransactionHistory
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
        'frmAssetEdit_Calvevik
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
        Me.Name = "frmAssetEdit_Calvevik"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Asset Edit"
        Me.tabSchedule.ResumeLayout(False)
        CType(Me.gbDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDate.ResumeLayout(False)
        Me.gbDate.PerformLayout()
        CType(Me.calNextDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl9.ResumeLayout(False)
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        CType(Me.calWeekStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl10.ResumeLayout(False)
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.UltraGroupBox6.PerformLayout()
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
        CType(Me.calBiAnnuallyStart, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.tcMaintainancePeriod.ResumeLayout(False)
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
        Me.tabAsset.ResumeLayout(False)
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
