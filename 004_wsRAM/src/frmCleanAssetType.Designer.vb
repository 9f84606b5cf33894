<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCleanAssetType
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Me.lblMsg = New System.Windows.Forms.Label()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.btnProceed = New System.Windows.Forms.Button()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox3.SuspendLayout()
    Me.SuspendLayout()
    '
    'lblMsg
    '
    Me.lblMsg.AutoSize = True
    Me.lblMsg.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblMsg.Location = New System.Drawing.Point(0, 0)
    Me.lblMsg.Name = "lblMsg"
    Me.lblMsg.Size = New System.Drawing.Size(161, 25)
    Me.lblMsg.TabIndex = 6
    Me.lblMsg.Text = "Please wait ..."
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.GroupBox4)
    Me.GroupBox2.Controls.Add(Me.GroupBox3)
    Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupBox2.Location = New System.Drawing.Point(0, 25)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(782, 551)
    Me.GroupBox2.TabIndex = 8
    Me.GroupBox2.TabStop = False
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.dg)
    Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupBox4.Location = New System.Drawing.Point(3, 80)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(776, 468)
    Me.GroupBox4.TabIndex = 2
    Me.GroupBox4.TabStop = False
    '
    'dg
    '
    Appearance1.BackColor = System.Drawing.SystemColors.Window
    Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
    Me.dg.DisplayLayout.Appearance = Appearance1
    Me.dg.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
    Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Me.dg.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
    Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
    Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Appearance2.BorderColor = System.Drawing.SystemColors.Window
    Me.dg.DisplayLayout.GroupByBox.Appearance = Appearance2
    Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
    Me.dg.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance4
    Me.dg.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Appearance5.BackColor = System.Drawing.SystemColors.ControlLightLight
    Appearance5.BackColor2 = System.Drawing.SystemColors.Control
    Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
    Me.dg.DisplayLayout.GroupByBox.PromptAppearance = Appearance5
    Me.dg.DisplayLayout.MaxColScrollRegions = 1
    Me.dg.DisplayLayout.MaxRowScrollRegions = 1
    Appearance6.BackColor = System.Drawing.SystemColors.Window
    Appearance6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.dg.DisplayLayout.Override.ActiveCellAppearance = Appearance6
    Appearance10.BackColor = System.Drawing.SystemColors.Highlight
    Appearance10.ForeColor = System.Drawing.SystemColors.HighlightText
    Me.dg.DisplayLayout.Override.ActiveRowAppearance = Appearance10
    Me.dg.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
    Me.dg.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
    Me.dg.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
    Me.dg.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
    Me.dg.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
    Appearance3.BackColor = System.Drawing.SystemColors.Window
    Me.dg.DisplayLayout.Override.CardAreaAppearance = Appearance3
    Appearance7.BorderColor = System.Drawing.Color.Silver
    Appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
    Me.dg.DisplayLayout.Override.CellAppearance = Appearance7
    Me.dg.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
    Me.dg.DisplayLayout.Override.CellPadding = 0
    Appearance8.BackColor = System.Drawing.SystemColors.Control
    Appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance8.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
    Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance8.BorderColor = System.Drawing.SystemColors.Window
    Me.dg.DisplayLayout.Override.GroupByRowAppearance = Appearance8
    Appearance11.ForeColor = System.Drawing.Color.Red
    Appearance11.TextHAlignAsString = "Left"
    Me.dg.DisplayLayout.Override.HeaderAppearance = Appearance11
    Me.dg.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
    Me.dg.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
    Appearance9.BackColor = System.Drawing.SystemColors.Window
    Appearance9.BorderColor = System.Drawing.Color.Silver
    Me.dg.DisplayLayout.Override.RowAppearance = Appearance9
    Me.dg.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
    Me.dg.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
    Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
    Me.dg.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
    Me.dg.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
    Me.dg.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
    Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
    Me.dg.Location = New System.Drawing.Point(3, 16)
    Me.dg.Name = "dg"
    Me.dg.Size = New System.Drawing.Size(770, 449)
    Me.dg.TabIndex = 2
    Me.dg.Text = "UltraGrid1"
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.btnProceed)
    Me.GroupBox3.Controls.Add(Me.btnCancel)
    Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
    Me.GroupBox3.Location = New System.Drawing.Point(3, 16)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(776, 64)
    Me.GroupBox3.TabIndex = 1
    Me.GroupBox3.TabStop = False
    '
    'btnProceed
    '
    Me.btnProceed.Location = New System.Drawing.Point(566, 14)
    Me.btnProceed.Name = "btnProceed"
    Me.btnProceed.Size = New System.Drawing.Size(99, 36)
    Me.btnProceed.TabIndex = 1
    Me.btnProceed.Text = "Process"
    Me.btnProceed.UseVisualStyleBackColor = True
    '
    'btnCancel
    '
    Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancel.Location = New System.Drawing.Point(671, 14)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(99, 36)
    Me.btnCancel.TabIndex = 0
    Me.btnCancel.Text = "Cancel"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'frmCleanAssetType
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnCancel
    Me.ClientSize = New System.Drawing.Size(782, 576)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.lblMsg)
    Me.Name = "frmCleanAssetType"
    Me.ShowIcon = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Asset Type"
    Me.TopMost = True
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox4.ResumeLayout(False)
    CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox3.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lblMsg As System.Windows.Forms.Label
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents btnProceed As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
