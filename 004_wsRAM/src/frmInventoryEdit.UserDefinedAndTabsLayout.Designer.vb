Partial Class frmInventoryEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeUserDefinedAndTabsLayout()
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton3 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInventoryEdit))
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        '
        'calUserDefined15
        '
        Me.calUserDefined15.Name = "calUserDefined15"
        Me.calUserDefined15.NonAutoSizeHeight = 21
        Me.calUserDefined15.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined15.TabIndex = 5
        Me.calUserDefined15.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined14
        '
        Me.calUserDefined14.DateButtons.Add(DateButton1)
        Me.calUserDefined14.Location = New System.Drawing.Point(541, 28)
        Me.calUserDefined14.Name = "calUserDefined14"
        Me.calUserDefined14.NonAutoSizeHeight = 21
        Me.calUserDefined14.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined14.TabIndex = 4
        Me.calUserDefined14.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined12
        '
        Me.calUserDefined12.DateButtons.Add(DateButton2)
        Me.calUserDefined12.Location = New System.Drawing.Point(143, 55)
        Me.calUserDefined12.Name = "calUserDefined12"
        Me.calUserDefined12.NonAutoSizeHeight = 21
        Me.calUserDefined12.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined12.TabIndex = 2
        Me.calUserDefined12.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined11
        '
        Me.calUserDefined11.DateButtons.Add(DateButton3)
        Me.calUserDefined11.Location = New System.Drawing.Point(143, 28)
        Me.calUserDefined11.Name = "calUserDefined11"
        Me.calUserDefined11.NonAutoSizeHeight = 21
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
        'UltraLabel52
        '
        Me.UltraLabel52.Location = New System.Drawing.Point(296, 602)
        Me.UltraLabel52.Name = "UltraLabel52"
        Me.UltraLabel52.Size = New System.Drawing.Size(33, 23)
        Me.UltraLabel52.TabIndex = 25
        Me.UltraLabel52.Text = "Kms"
        Me.UltraLabel52.Visible = False
        '
        'txtUserDefined10
        '
        Me.txtUserDefined10.Location = New System.Drawing.Point(189, 600)
        Me.txtUserDefined10.Name = "txtUserDefined10"
        Me.txtUserDefined10.Size = New System.Drawing.Size(101, 21)
        Me.txtUserDefined10.TabIndex = 24
        Me.txtUserDefined10.Visible = False
        '
        'UltraLabel49
        '
        Me.UltraLabel49.AutoSize = True
        Me.UltraLabel49.Location = New System.Drawing.Point(73, 602)
        Me.UltraLabel49.Name = "UltraLabel49"
        Me.UltraLabel49.Size = New System.Drawing.Size(110, 14)
        Me.UltraLabel49.TabIndex = 23
        Me.UltraLabel49.Text = "Mileage / Odometer :"
        Me.UltraLabel49.Visible = False
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Location = New System.Drawing.Point(129, 508)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(172, 21)
        Me.txtSerialNo.TabIndex = 12
        Me.txtSerialNo.Visible = False
        '
        'UltraLabel11
        '
        Me.UltraLabel11.Location = New System.Drawing.Point(12, 510)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(111, 23)
        Me.UltraLabel11.TabIndex = 19
        Me.UltraLabel11.Text = "Serial No :"
        Me.UltraLabel11.Visible = False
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel52)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtUserDefined10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel49)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtSerialNo)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lstbarAction)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraPrintPreviewControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(994, 635)
        Me.SplitContainer1.SplitterDistance = 850
        Me.SplitContainer1.TabIndex = 0
        '
        'lblResult
        '
        appearance1.FontData.BoldAsString = "True"
        appearance1.ForeColor = System.Drawing.Color.Red
        appearance1.TextHAlignAsString = "Right"
        Me.lblResult.Appearance = appearance1
        Me.lblResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResult.Location = New System.Drawing.Point(335, 602)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(505, 23)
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
        appearance2.BackColor = System.Drawing.SystemColors.Control
        appearance2.BackColor2 = System.Drawing.SystemColors.Control
        Me.tabAsset.Appearance = appearance2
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
        Me.tabAsset.Size = New System.Drawing.Size(840, 492)
        Me.tabAsset.TabIndex = 1
        appearance3.BackColor = System.Drawing.SystemColors.Control
        UltraTab1.ActiveAppearance = appearance3
        appearance4.BackColor = System.Drawing.SystemColors.Control
        UltraTab1.Appearance = appearance4
        UltraTab1.Key = "General"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "General"
        UltraTab2.Key = "Financials"
        UltraTab2.TabPage = Me.UltraTabPageControl8
        UltraTab2.Text = "Financials"
        UltraTab3.Key = "Attachments"
        UltraTab3.TabPage = Me.UltraTabPageControl2
        UltraTab3.Text = "Attachments"
        appearance5.BackColor = System.Drawing.SystemColors.Control
        UltraTab4.ActiveAppearance = appearance5
        UltraTab4.Key = "Picture"
        UltraTab4.TabPage = Me.UltraTabPageControl3
        UltraTab4.Text = "Picture"
        UltraTab5.Key = "Maintenance"
        UltraTab5.TabPage = Me.UltraTabPageControl4
        UltraTab5.Text = "Maintenance"
        UltraTab5.Visible = False
        UltraTab6.Key = "Transaction History"
        UltraTab6.TabPage = Me.UltraTabPageControl5
        UltraTab6.Text = "Transaction History"
        UltraTab7.Key = "User Defined"
        UltraTab7.TabPage = Me.UltraTabPageControl7
        UltraTab7.Text = "User Defined"
        Me.tabAsset.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab7})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(836, 466)
        '
        'UltraGroupBox2
        '
        appearance6.BackColor = System.Drawing.SystemColors.Control
        Me.UltraGroupBox2.Appearance = appearance6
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
        'btnAutoNumber
        '
        Me.btnAutoNumber.ButtonStyle = Infragistics.Win.UIElementButtonStyle.OfficeXPToolbarButton
        Me.btnAutoNumber.Location = New System.Drawing.Point(268, 25)
        Me.btnAutoNumber.Name = "btnAutoNumber"
        Me.btnAutoNumber.Size = New System.Drawing.Size(87, 23)
        Me.btnAutoNumber.TabIndex = 23
        Me.btnAutoNumber.Text = "Auto Number"
        '
        'btnReadTag
        '
        Me.btnReadTag.Location = New System.Drawing.Point(710, 22)
        Me.btnReadTag.Name = "btnReadTag"
        Me.btnReadTag.Size = New System.Drawing.Size(100, 30)
        Me.btnReadTag.TabIndex = 1
        Me.btnReadTag.Text = "Read Tag"
        Me.btnReadTag.Visible = False
        '
        'txtAssetNo
        '
        Me.txtAssetNo.Location = New System.Drawing.Point(72, 27)
        Me.txtAssetNo.Name = "txtAssetNo"
        Me.txtAssetNo.Size = New System.Drawing.Size(190, 21)
        Me.txtAssetNo.TabIndex = 0
        Me.txtAssetNo.Text = "txtAssetNo"
        '
        'UltraLabel13
        '
        Me.UltraLabel13.AutoSize = True
        Me.UltraLabel13.Location = New System.Drawing.Point(16, 30)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(50, 14)
        Me.UltraLabel13.TabIndex = 22
        Me.UltraLabel13.Text = "Item No :"
        '
        'lstbarAction
        '
        Me.lstbarAction.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarItem1.Key = "Save"
        appearance7.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem1.Settings.AppearancesLarge.Appearance = appearance7
        UltraExplorerBarItem1.Text = "Save"
        UltraExplorerBarItem2.Key = "Exit"
        appearance8.Image = Global.My.Resources.Resources.SelectLogout
        UltraExplorerBarItem2.Settings.AppearancesLarge.Appearance = appearance8
        UltraExplorerBarItem2.Text = "Exit"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem2})
        UltraExplorerBarGroup1.Key = "Consumable"
        UltraExplorerBarGroup1.Text = "Consumable"
        UltraExplorerBarItem3.Key = "Add"
        appearance9.Image = CType(resources.GetObject("Appearance227.Image"), Object)
        UltraExplorerBarItem3.Settings.AppearancesLarge.Appearance = appearance9
        UltraExplorerBarItem3.Text = "Add"
        UltraExplorerBarItem4.Key = "Delete"
        appearance10.Image = Global.My.Resources.Resources.SelectDelete
        UltraExplorerBarItem4.Settings.AppearancesLarge.Appearance = appearance10
        UltraExplorerBarItem4.Text = "Delete"
        UltraExplorerBarItem5.Key = "View"
        appearance11.Image = Global.My.Resources.Resources.SelectSearch
        UltraExplorerBarItem5.Settings.AppearancesLarge.Appearance = appearance11
        UltraExplorerBarItem5.Text = "View"
        UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem3, UltraExplorerBarItem4, UltraExplorerBarItem5})
        UltraExplorerBarGroup2.Key = "Attachment"
        UltraExplorerBarGroup2.Text = "Attachment"
        UltraExplorerBarItem6.Key = "Add"
        appearance12.Image = CType(resources.GetObject("Appearance230.Image"), Object)
        UltraExplorerBarItem6.Settings.AppearancesLarge.Appearance = appearance12
        UltraExplorerBarItem6.Text = "Add"
        UltraExplorerBarItem7.Key = "Delete"
        appearance13.Image = Global.My.Resources.Resources.SelectDelete
        UltraExplorerBarItem7.Settings.AppearancesLarge.Appearance = appearance13
        UltraExplorerBarItem7.Text = "Delete"
        UltraExplorerBarItem8.Key = "Save"
        appearance14.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem8.Settings.AppearancesLarge.Appearance = appearance14
        UltraExplorerBarItem8.Text = "Save"
        UltraExplorerBarItem9.Key = "Cancel"
        appearance15.Image = Global.My.Resources.Resources.Select1
        UltraExplorerBarItem9.Settings.AppearancesLarge.Appearance = appearance15
        UltraExplorerBarItem9.Text = "Cancel"
        UltraExplorerBarGroup3.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem6, UltraExplorerBarItem7, UltraExplorerBarItem8, UltraExplorerBarItem9})
        UltraExplorerBarGroup3.Key = "Picture"
        UltraExplorerBarGroup3.Text = "Picture"
        UltraExplorerBarItem10.Key = "Save"
        appearance16.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem10.Settings.AppearancesLarge.Appearance = appearance16
        UltraExplorerBarItem10.Text = "Save"
        UltraExplorerBarItem11.Key = "Print History"
        appearance17.Image = Global.My.Resources.Resources.SelectPrint
        UltraExplorerBarItem11.Settings.AppearancesLarge.Appearance = appearance17
        UltraExplorerBarItem11.Text = "Print History"
        UltraExplorerBarItem12.Key = "Cancel"
        appearance18.Image = Global.My.Resources.Resources.Select1
        UltraExplorerBarItem12.Settings.AppearancesLarge.Appearance = appearance18
        UltraExplorerBarItem12.Text = "Cancel"
        UltraExplorerBarGroup4.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem10, UltraExplorerBarItem11, UltraExplorerBarItem12})
        UltraExplorerBarGroup4.Key = "Maintenance"
        UltraExplorerBarGroup4.Text = "Maintenance"
        UltraExplorerBarItem13.Key = "Print Transactions"
        appearance19.Image = Global.My.Resources.Resources.SelectPrint
        UltraExplorerBarItem13.Settings.AppearancesLarge.Appearance = appearance19
        UltraExplorerBarItem13.Text = "Print Transactions"
        UltraExplorerBarItem14.Key = "Save"
        appearance20.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem14.Settings.AppearancesLarge.Appearance = appearance20
        UltraExplorerBarItem14.Text = "Save"
        UltraExplorerBarItem15.Key = "Cancel"
        appearance21.Image = Global.My.Resources.Resources.Select1
        UltraExplorerBarItem15.Settings.AppearancesLarge.Appearance = appearance21
        UltraExplorerBarItem15.Text = "Cancel"
        UltraExplorerBarGroup5.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem13, UltraExplorerBarItem14, UltraExplorerBarItem15})
        UltraExplorerBarGroup5.Key = "Transaction History"
        UltraExplorerBarGroup5.Text = "Transaction History"
        Me.lstbarAction.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2, UltraExplorerBarGroup3, UltraExplorerBarGroup4, UltraExplorerBarGroup5})
        Me.lstbarAction.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        Me.lstbarAction.ImageSizeLarge = New System.Drawing.Size(60, 60)
        Me.lstbarAction.Location = New System.Drawing.Point(0, 0)
        Me.lstbarAction.Name = "lstbarAction"
        Me.lstbarAction.Size = New System.Drawing.Size(136, 631)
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
        'frmInventoryEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 635)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInventoryEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inventory"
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
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.cmbZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbRegion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grAsset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grAsset.ResumeLayout(False)
        Me.grAsset.PerformLayout()
        CType(Me.txtUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQtyPack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQtyReOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQtyInStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQtyMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQtyMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbTypeInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTypeInfo.ResumeLayout(False)
        CType(Me.txtAdditionalInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbDeptCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl8.ResumeLayout(False)
        CType(Me.gbDepreciate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDepreciate.ResumeLayout(False)
        Me.gbDepreciate.PerformLayout()
        CType(Me.UltraOptionSet1, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtUserDefined10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSerialNo, System.ComponentModel.ISupportInitialize).EndInit()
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
