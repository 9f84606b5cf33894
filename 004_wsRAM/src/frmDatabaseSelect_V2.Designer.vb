<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaseSelect_V2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("xDatabase", -1)
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DatabaseID")
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DatabaseSiteName")
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DatabaseName")
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DatabaseLocalConnectionString")
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DatabaseRemoteConnectionString")
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DatabaseSharedFolder")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.dgEdit = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
        Me.btnBrowseFolder = New Infragistics.Win.Misc.UltraButton
        Me.btnRemoteConnection = New Infragistics.Win.Misc.UltraButton
        Me.btnLocalConnection = New Infragistics.Win.Misc.UltraButton
        Me.ugcpDatabaseSharedFolder = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblDatabaseSharedFolder = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpDatabaseRemoteConnectionString = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblDatabaseRemoteConnectionString = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpDatabaseLocalConnectionString = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblDatabaseLocalConnectionString = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpDatabaseName = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.ugcpDatabaseSiteName = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblDatabaseSiteName = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpDatabaseID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.btnTemplateOk = New Infragistics.Win.Misc.UltraButton
        Me.btnTemplateCancel = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.DsDatabaseSynchBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsDatabaseSynch = New dsDatabaseSynch
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        CType(Me.dgEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgEdit.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsDatabaseSynchBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsDatabaseSynch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgEdit
        '
        Me.dgEdit.AutoScroll = True
        Me.dgEdit.BandHierarchyLevel = 0
        Me.dgEdit.BandKey = "xDatabase"
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("DatabaseID", GetType(System.Guid), "xDatabase", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("DatabaseSiteName", GetType(String), "xDatabase", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("DatabaseName", GetType(String), "xDatabase", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("DatabaseLocalConnectionString", GetType(String), "xDatabase", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("DatabaseRemoteConnectionString", GetType(String), "xDatabase", 0))
        Me.dgEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("DatabaseSharedFolder", GetType(String), "xDatabase", 0))
        Me.dgEdit.Controls.Add(Me.UltraLabel1)
        Me.dgEdit.Controls.Add(Me.btnBrowseFolder)
        Me.dgEdit.Controls.Add(Me.btnRemoteConnection)
        Me.dgEdit.Controls.Add(Me.btnLocalConnection)
        Me.dgEdit.Controls.Add(Me.ugcpDatabaseSharedFolder)
        Me.dgEdit.Controls.Add(Me.lblDatabaseSharedFolder)
        Me.dgEdit.Controls.Add(Me.ugcpDatabaseRemoteConnectionString)
        Me.dgEdit.Controls.Add(Me.lblDatabaseRemoteConnectionString)
        Me.dgEdit.Controls.Add(Me.ugcpDatabaseLocalConnectionString)
        Me.dgEdit.Controls.Add(Me.lblDatabaseLocalConnectionString)
        Me.dgEdit.Controls.Add(Me.ugcpDatabaseName)
        Me.dgEdit.Controls.Add(Me.ugcpDatabaseSiteName)
        Me.dgEdit.Controls.Add(Me.lblDatabaseSiteName)
        Me.dgEdit.Controls.Add(Me.ugcpDatabaseID)
        Me.dgEdit.Controls.Add(Me.btnTemplateOk)
        Me.dgEdit.Controls.Add(Me.btnTemplateCancel)
        Me.dgEdit.DialogSettings.AcceptButton = Me.btnTemplateOk
        Me.dgEdit.DialogSettings.CancelButton = Me.btnTemplateCancel
        Me.dgEdit.Location = New System.Drawing.Point(122, 133)
        Me.dgEdit.Name = "dgEdit"
        Me.dgEdit.Size = New System.Drawing.Size(588, 186)
        Me.dgEdit.TabIndex = 14
        Me.dgEdit.Visible = False
        '
        'btnBrowseFolder
        '
        Me.btnBrowseFolder.Location = New System.Drawing.Point(240, 116)
        Me.btnBrowseFolder.Name = "btnBrowseFolder"
        Me.btnBrowseFolder.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowseFolder.TabIndex = 16
        Me.btnBrowseFolder.Text = "Browse"
        '
        'btnRemoteConnection
        '
        Me.btnRemoteConnection.Location = New System.Drawing.Point(502, 90)
        Me.btnRemoteConnection.Name = "btnRemoteConnection"
        Me.btnRemoteConnection.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoteConnection.TabIndex = 15
        Me.btnRemoteConnection.Text = "..."
        '
        'btnLocalConnection
        '
        Me.btnLocalConnection.Location = New System.Drawing.Point(502, 64)
        Me.btnLocalConnection.Name = "btnLocalConnection"
        Me.btnLocalConnection.Size = New System.Drawing.Size(75, 23)
        Me.btnLocalConnection.TabIndex = 14
        Me.btnLocalConnection.Text = "..."
        '
        'ugcpDatabaseSharedFolder
        '
        Me.ugcpDatabaseSharedFolder.ColumnKey = "DatabaseSharedFolder"
        Me.ugcpDatabaseSharedFolder.Location = New System.Drawing.Point(114, 118)
        Me.ugcpDatabaseSharedFolder.Name = "ugcpDatabaseSharedFolder"
        Me.ugcpDatabaseSharedFolder.Size = New System.Drawing.Size(120, 20)
        Me.ugcpDatabaseSharedFolder.TabIndex = 11
        Me.ugcpDatabaseSharedFolder.Text = "DatabaseSharedFolder"
        '
        'lblDatabaseSharedFolder
        '
        Me.lblDatabaseSharedFolder.AutoSize = True
        Me.lblDatabaseSharedFolder.Location = New System.Drawing.Point(19, 121)
        Me.lblDatabaseSharedFolder.Name = "lblDatabaseSharedFolder"
        Me.lblDatabaseSharedFolder.Size = New System.Drawing.Size(82, 14)
        Me.lblDatabaseSharedFolder.TabIndex = 10
        Me.lblDatabaseSharedFolder.Tag = "DatabaseSharedFolder"
        Me.lblDatabaseSharedFolder.Text = "Shared Folder :"
        '
        'ugcpDatabaseRemoteConnectionString
        '
        Me.ugcpDatabaseRemoteConnectionString.ColumnKey = "DatabaseRemoteConnectionString"
        Me.ugcpDatabaseRemoteConnectionString.Location = New System.Drawing.Point(114, 92)
        Me.ugcpDatabaseRemoteConnectionString.Name = "ugcpDatabaseRemoteConnectionString"
        Me.ugcpDatabaseRemoteConnectionString.Size = New System.Drawing.Size(382, 20)
        Me.ugcpDatabaseRemoteConnectionString.TabIndex = 9
        Me.ugcpDatabaseRemoteConnectionString.Text = "DatabaseRemoteConnectionString"
        '
        'lblDatabaseRemoteConnectionString
        '
        Me.lblDatabaseRemoteConnectionString.AutoSize = True
        Me.lblDatabaseRemoteConnectionString.Location = New System.Drawing.Point(3, 95)
        Me.lblDatabaseRemoteConnectionString.Name = "lblDatabaseRemoteConnectionString"
        Me.lblDatabaseRemoteConnectionString.Size = New System.Drawing.Size(110, 14)
        Me.lblDatabaseRemoteConnectionString.TabIndex = 8
        Me.lblDatabaseRemoteConnectionString.Tag = "DatabaseRemoteConnectionString"
        Me.lblDatabaseRemoteConnectionString.Text = "Remote Connection :"
        '
        'ugcpDatabaseLocalConnectionString
        '
        Me.ugcpDatabaseLocalConnectionString.ColumnKey = "DatabaseLocalConnectionString"
        Me.ugcpDatabaseLocalConnectionString.Location = New System.Drawing.Point(114, 66)
        Me.ugcpDatabaseLocalConnectionString.Name = "ugcpDatabaseLocalConnectionString"
        Me.ugcpDatabaseLocalConnectionString.Size = New System.Drawing.Size(382, 20)
        Me.ugcpDatabaseLocalConnectionString.TabIndex = 7
        Me.ugcpDatabaseLocalConnectionString.Text = "DatabaseLocalConnectionString"
        '
        'lblDatabaseLocalConnectionString
        '
        Me.lblDatabaseLocalConnectionString.AutoSize = True
        Me.lblDatabaseLocalConnectionString.Location = New System.Drawing.Point(9, 69)
        Me.lblDatabaseLocalConnectionString.Name = "lblDatabaseLocalConnectionString"
        Me.lblDatabaseLocalConnectionString.Size = New System.Drawing.Size(98, 14)
        Me.lblDatabaseLocalConnectionString.TabIndex = 6
        Me.lblDatabaseLocalConnectionString.Tag = "DatabaseLocalConnectionString"
        Me.lblDatabaseLocalConnectionString.Text = "Local Connection :"
        '
        'ugcpDatabaseName
        '
        Me.ugcpDatabaseName.ColumnKey = "DatabaseName"
        Me.ugcpDatabaseName.Location = New System.Drawing.Point(114, 40)
        Me.ugcpDatabaseName.Name = "ugcpDatabaseName"
        Me.ugcpDatabaseName.Size = New System.Drawing.Size(201, 20)
        Me.ugcpDatabaseName.TabIndex = 5
        Me.ugcpDatabaseName.Text = "DatabaseName"
        '
        'ugcpDatabaseSiteName
        '
        Me.ugcpDatabaseSiteName.ColumnKey = "DatabaseSiteName"
        Me.ugcpDatabaseSiteName.Location = New System.Drawing.Point(114, 14)
        Me.ugcpDatabaseSiteName.Name = "ugcpDatabaseSiteName"
        Me.ugcpDatabaseSiteName.Size = New System.Drawing.Size(201, 20)
        Me.ugcpDatabaseSiteName.TabIndex = 3
        Me.ugcpDatabaseSiteName.Text = "DatabaseSiteName"
        '
        'lblDatabaseSiteName
        '
        Me.lblDatabaseSiteName.AutoSize = True
        Me.lblDatabaseSiteName.Location = New System.Drawing.Point(45, 17)
        Me.lblDatabaseSiteName.Name = "lblDatabaseSiteName"
        Me.lblDatabaseSiteName.Size = New System.Drawing.Size(63, 14)
        Me.lblDatabaseSiteName.TabIndex = 2
        Me.lblDatabaseSiteName.Tag = "DatabaseSiteName"
        Me.lblDatabaseSiteName.Text = "Site Name :"
        '
        'ugcpDatabaseID
        '
        Me.ugcpDatabaseID.ColumnKey = "DatabaseID"
        Me.ugcpDatabaseID.Location = New System.Drawing.Point(364, 154)
        Me.ugcpDatabaseID.Name = "ugcpDatabaseID"
        Me.ugcpDatabaseID.Size = New System.Drawing.Size(52, 20)
        Me.ugcpDatabaseID.TabIndex = 1
        Me.ugcpDatabaseID.Text = "DatabaseID"
        Me.ugcpDatabaseID.Visible = False
        '
        'btnTemplateOk
        '
        Me.btnTemplateOk.Location = New System.Drawing.Point(422, 154)
        Me.btnTemplateOk.Name = "btnTemplateOk"
        Me.btnTemplateOk.Size = New System.Drawing.Size(75, 23)
        Me.btnTemplateOk.TabIndex = 12
        Me.btnTemplateOk.Text = "&OK"
        '
        'btnTemplateCancel
        '
        Me.btnTemplateCancel.Location = New System.Drawing.Point(502, 154)
        Me.btnTemplateCancel.Name = "btnTemplateCancel"
        Me.btnTemplateCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnTemplateCancel.TabIndex = 13
        Me.btnTemplateCancel.Text = "&Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dgEdit)
        Me.GroupBox1.Controls.Add(Me.dg)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(984, 495)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Databases"
        '
        'dg
        '
        Me.dg.DataSource = Me.DsDatabaseSynchBindingSource
        Me.dg.DisplayLayout.AddNewBox.Hidden = False
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Appearance20.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Appearance20.FontData.SizeInPoints = 12.0!
        Me.dg.DisplayLayout.Appearance = Appearance20
        Me.dg.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn24.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn24.Header.VisiblePosition = 0
        UltraGridColumn25.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn25.Header.VisiblePosition = 1
        UltraGridColumn26.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn26.Header.VisiblePosition = 2
        UltraGridColumn27.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn27.Header.VisiblePosition = 3
        UltraGridColumn28.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn28.Header.VisiblePosition = 4
        UltraGridColumn29.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn29.Header.VisiblePosition = 5
        UltraGridBand4.Columns.AddRange(New Object() {UltraGridColumn24, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27, UltraGridColumn28, UltraGridColumn29})
        UltraGridBand4.RowEditTemplate = Me.dgEdit
        Me.dg.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
        Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dg.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dg.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.dg.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dg.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.dg.DisplayLayout.MaxColScrollRegions = 1
        Me.dg.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dg.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dg.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.dg.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dg.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.dg.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Me.dg.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dg.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance9.BorderColor = System.Drawing.Color.Silver
        Appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dg.DisplayLayout.Override.CellAppearance = Appearance9
        Me.dg.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dg.DisplayLayout.Override.CellPadding = 0
        Appearance10.BackColor = System.Drawing.SystemColors.Control
        Appearance10.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance10.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance10.BorderColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.Override.GroupByRowAppearance = Appearance10
        Appearance13.ForeColor = System.Drawing.Color.Red
        Appearance13.TextHAlignAsString = "Left"
        Me.dg.DisplayLayout.Override.HeaderAppearance = Appearance13
        Me.dg.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dg.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.dg.DisplayLayout.Override.RowAppearance = Appearance11
        Me.dg.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
        Me.dg.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.True
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dg.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.dg.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dg.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.Location = New System.Drawing.Point(3, 16)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(978, 476)
        Me.dg.TabIndex = 13
        Me.dg.Text = "UltraGrid1"
        '
        'DsDatabaseSynchBindingSource
        '
        Me.DsDatabaseSynchBindingSource.DataSource = Me.DsDatabaseSynch
        Me.DsDatabaseSynchBindingSource.Position = 0
        '
        'DsDatabaseSynch
        '
        Me.DsDatabaseSynch.DataSetName = "dsDatabaseSynch"
        Me.DsDatabaseSynch.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(984, 61)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(883, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(89, 36)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'UltraLabel1
        '
        Me.UltraLabel1.AutoSize = True
        Me.UltraLabel1.Location = New System.Drawing.Point(8, 43)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(100, 14)
        Me.UltraLabel1.TabIndex = 17
        Me.UltraLabel1.Tag = "DatabaseLocalConnectionString"
        Me.UltraLabel1.Text = "DB Backup Name :"
        '
        'frmDatabaseSelect_V2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmDatabaseSelect_V2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Database Select"
        CType(Me.dgEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgEdit.ResumeLayout(False)
        Me.dgEdit.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsDatabaseSynchBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsDatabaseSynch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents DsDatabaseSynchBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsDatabaseSynch As dsDatabaseSynch
    Friend WithEvents dgEdit As Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
    Friend WithEvents ugcpDatabaseSharedFolder As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblDatabaseSharedFolder As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpDatabaseRemoteConnectionString As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblDatabaseRemoteConnectionString As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpDatabaseLocalConnectionString As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblDatabaseLocalConnectionString As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpDatabaseName As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents ugcpDatabaseSiteName As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblDatabaseSiteName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpDatabaseID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnBrowseFolder As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnRemoteConnection As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnLocalConnection As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
End Class
