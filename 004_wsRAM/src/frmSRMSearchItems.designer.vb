<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSRMSearchItems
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
		Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Me.grbCheckOut = New System.Windows.Forms.GroupBox
		Me.btnClose = New System.Windows.Forms.Button
		Me.dgMain = New Infragistics.Win.UltraWinGrid.UltraGrid
		Me.btnSearch = New System.Windows.Forms.Button
		Me.txtSearch = New Infragistics.Win.UltraWinEditors.UltraTextEditor
		Me.grbCheckOut.SuspendLayout()
		CType(Me.dgMain, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSearch, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'grbCheckOut
		'
		Me.grbCheckOut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grbCheckOut.Controls.Add(Me.txtSearch)
		Me.grbCheckOut.Controls.Add(Me.btnClose)
		Me.grbCheckOut.Controls.Add(Me.dgMain)
		Me.grbCheckOut.Controls.Add(Me.btnSearch)
		Me.grbCheckOut.Location = New System.Drawing.Point(12, 12)
		Me.grbCheckOut.Name = "grbCheckOut"
		Me.grbCheckOut.Size = New System.Drawing.Size(1298, 520)
		Me.grbCheckOut.TabIndex = 9
		Me.grbCheckOut.TabStop = False
		'
		'btnClose
		'
		Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnClose.Location = New System.Drawing.Point(1208, 13)
		Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(80, 40)
		Me.btnClose.TabIndex = 8
		Me.btnClose.Text = "Close"
		Me.btnClose.UseVisualStyleBackColor = True
		'
		'dgMain
		'
		Me.dgMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance3.BackColor = System.Drawing.SystemColors.Window
		Appearance3.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.dgMain.DisplayLayout.Appearance = Appearance3
		Me.dgMain.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.dgMain.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance11.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance11.BorderColor = System.Drawing.SystemColors.Window
		Me.dgMain.DisplayLayout.GroupByBox.Appearance = Appearance11
		Appearance10.ForeColor = System.Drawing.SystemColors.GrayText
		Me.dgMain.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance10
		Me.dgMain.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance2.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance2.BackColor2 = System.Drawing.SystemColors.Control
		Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance2.ForeColor = System.Drawing.SystemColors.GrayText
		Me.dgMain.DisplayLayout.GroupByBox.PromptAppearance = Appearance2
		Me.dgMain.DisplayLayout.MaxColScrollRegions = 1
		Me.dgMain.DisplayLayout.MaxRowScrollRegions = 1
		Appearance4.BackColor = System.Drawing.SystemColors.Window
		Appearance4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.dgMain.DisplayLayout.Override.ActiveCellAppearance = Appearance4
		Appearance18.BackColor = System.Drawing.SystemColors.Highlight
		Appearance18.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.dgMain.DisplayLayout.Override.ActiveRowAppearance = Appearance18
		Me.dgMain.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
		Me.dgMain.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
		Me.dgMain.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
		Me.dgMain.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
		Me.dgMain.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
		Me.dgMain.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
		Me.dgMain.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.dgMain.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance19.BackColor = System.Drawing.SystemColors.Window
		Me.dgMain.DisplayLayout.Override.CardAreaAppearance = Appearance19
		Appearance20.BorderColor = System.Drawing.Color.Silver
		Appearance20.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.dgMain.DisplayLayout.Override.CellAppearance = Appearance20
		Me.dgMain.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
		Me.dgMain.DisplayLayout.Override.CellPadding = 0
		Appearance21.BackColor = System.Drawing.SystemColors.Control
		Appearance21.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance21.BorderColor = System.Drawing.SystemColors.Window
		Me.dgMain.DisplayLayout.Override.GroupByRowAppearance = Appearance21
		Appearance16.TextHAlignAsString = "Left"
		Me.dgMain.DisplayLayout.Override.HeaderAppearance = Appearance16
		Me.dgMain.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.dgMain.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance15.BackColor = System.Drawing.SystemColors.Window
		Appearance15.BorderColor = System.Drawing.Color.Silver
		Me.dgMain.DisplayLayout.Override.RowAppearance = Appearance15
		Me.dgMain.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Me.dgMain.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
		Me.dgMain.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
		Me.dgMain.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
		Appearance1.BackColor = System.Drawing.SystemColors.ControlLight
		Me.dgMain.DisplayLayout.Override.TemplateAddRowAppearance = Appearance1
		Me.dgMain.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.dgMain.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.dgMain.Location = New System.Drawing.Point(10, 59)
		Me.dgMain.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
		Me.dgMain.Name = "dgMain"
		Me.dgMain.Size = New System.Drawing.Size(1278, 457)
		Me.dgMain.TabIndex = 7
		'
		'btnSearch
		'
		Me.btnSearch.Location = New System.Drawing.Point(415, 11)
		Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
		Me.btnSearch.Name = "btnSearch"
		Me.btnSearch.Size = New System.Drawing.Size(87, 42)
		Me.btnSearch.TabIndex = 4
		Me.btnSearch.Text = "Search"
		Me.btnSearch.UseVisualStyleBackColor = True
		'
		'txtSearch
		'
		Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSearch.Location = New System.Drawing.Point(10, 22)
		Me.txtSearch.Name = "txtSearch"
		Me.txtSearch.Size = New System.Drawing.Size(399, 31)
		Me.txtSearch.TabIndex = 22
		'
		'frmSRMSearchItems
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1320, 544)
		Me.ControlBox = False
		Me.Controls.Add(Me.grbCheckOut)
		Me.Name = "frmSRMSearchItems"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Search Items From Racking System"
		Me.grbCheckOut.ResumeLayout(False)
		Me.grbCheckOut.PerformLayout()
		CType(Me.dgMain, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSearch, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents grbCheckOut As System.Windows.Forms.GroupBox
    Friend WithEvents dgMain As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents txtSearch As Infragistics.Win.UltraWinEditors.UltraTextEditor
End Class
