<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDepartmentEdit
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDepartmentEdit))
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtDepartmentCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.btnExit = New Infragistics.Win.Misc.UltraButton()
        Me.btnSaveExit = New Infragistics.Win.Misc.UltraButton()
        Me.txtDepartmentName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblDepartmentName = New Infragistics.Win.Misc.UltraLabel()
        CType(Me.txtDepartmentCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDepartmentName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraLabel1
        '
        Appearance1.TextHAlignAsString = "Right"
        Appearance1.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance1
        Me.UltraLabel1.AutoSize = True
        Me.UltraLabel1.Location = New System.Drawing.Point(39, 12)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(100, 14)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Department Code :"
        '
        'txtDepartmentCode
        '
        Me.txtDepartmentCode.Location = New System.Drawing.Point(145, 12)
        Me.txtDepartmentCode.Name = "txtDepartmentCode"
        Me.txtDepartmentCode.Size = New System.Drawing.Size(282, 21)
        Me.txtDepartmentCode.TabIndex = 1
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(353, 66)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 40)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit"
        '
        'btnSaveExit
        '
        Me.btnSaveExit.Location = New System.Drawing.Point(277, 66)
        Me.btnSaveExit.Name = "btnSaveExit"
        Me.btnSaveExit.Size = New System.Drawing.Size(75, 40)
        Me.btnSaveExit.TabIndex = 3
        Me.btnSaveExit.Text = "Save/Exit"
        '
        'txtDepartmentName
        '
        Me.txtDepartmentName.Location = New System.Drawing.Point(145, 39)
        Me.txtDepartmentName.Name = "txtDepartmentName"
        Me.txtDepartmentName.Size = New System.Drawing.Size(282, 21)
        Me.txtDepartmentName.TabIndex = 2
        '
        'lblDepartmentName
        '
        Appearance2.TextHAlignAsString = "Right"
        Appearance2.TextVAlignAsString = "Middle"
        Me.lblDepartmentName.Appearance = Appearance2
        Me.lblDepartmentName.AutoSize = True
        Me.lblDepartmentName.Location = New System.Drawing.Point(69, 43)
        Me.lblDepartmentName.Name = "lblDepartmentName"
        Me.lblDepartmentName.Size = New System.Drawing.Size(70, 14)
        Me.lblDepartmentName.TabIndex = 8
        Me.lblDepartmentName.Text = "Department :"
        '
        'frmDepartmentEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 117)
        Me.Controls.Add(Me.lblDepartmentName)
        Me.Controls.Add(Me.txtDepartmentName)
        Me.Controls.Add(Me.btnSaveExit)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.txtDepartmentCode)
        Me.Controls.Add(Me.UltraLabel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDepartmentEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Department Edit"
        CType(Me.txtDepartmentCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDepartmentName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtDepartmentCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSaveExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtDepartmentName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblDepartmentName As Infragistics.Win.Misc.UltraLabel
End Class
