<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDepreciationClassEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDepreciationClassEdit))
        Me.lblDepartmentName = New Infragistics.Win.Misc.UltraLabel
        Me.btnSaveExit = New Infragistics.Win.Misc.UltraButton
        Me.btnExit = New Infragistics.Win.Misc.UltraButton
        Me.txtDepreClassName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.txtGLCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.txtDepreciationClassMonth = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        CType(Me.txtDepreClassName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGLCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDepreciationClassMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDepartmentName
        '
        Me.lblDepartmentName.Location = New System.Drawing.Point(12, 67)
        Me.lblDepartmentName.Name = "lblDepartmentName"
        Me.lblDepartmentName.Size = New System.Drawing.Size(149, 23)
        Me.lblDepartmentName.TabIndex = 4
        Me.lblDepartmentName.Text = "Depre. Period (in Months):"
        '
        'btnSaveExit
        '
        Me.btnSaveExit.Location = New System.Drawing.Point(279, 102)
        Me.btnSaveExit.Name = "btnSaveExit"
        Me.btnSaveExit.Size = New System.Drawing.Size(75, 40)
        Me.btnSaveExit.TabIndex = 10
        Me.btnSaveExit.Text = "Save/Exit"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(360, 102)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 40)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "Exit"
        '
        'txtDepreClassName
        '
        Me.txtDepreClassName.Location = New System.Drawing.Point(153, 12)
        Me.txtDepreClassName.Name = "txtDepreClassName"
        Me.txtDepreClassName.Size = New System.Drawing.Size(282, 21)
        Me.txtDepreClassName.TabIndex = 1
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 12)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(136, 23)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Depreciation Class Name:"
        '
        'txtGLCode
        '
        Me.txtGLCode.Location = New System.Drawing.Point(153, 39)
        Me.txtGLCode.Name = "txtGLCode"
        Me.txtGLCode.Size = New System.Drawing.Size(282, 21)
        Me.txtGLCode.TabIndex = 3
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Location = New System.Drawing.Point(12, 41)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(112, 23)
        Me.UltraLabel4.TabIndex = 2
        Me.UltraLabel4.Text = "GL Code:"
        '
        'txtDepreciationClassMonth
        '
        Me.txtDepreciationClassMonth.Location = New System.Drawing.Point(153, 66)
        Me.txtDepreciationClassMonth.Name = "txtDepreciationClassMonth"
        Me.txtDepreciationClassMonth.Size = New System.Drawing.Size(282, 21)
        Me.txtDepreciationClassMonth.TabIndex = 12
        '
        'frmDepreciationClassEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 152)
        Me.Controls.Add(Me.txtDepreciationClassMonth)
        Me.Controls.Add(Me.txtGLCode)
        Me.Controls.Add(Me.UltraLabel4)
        Me.Controls.Add(Me.lblDepartmentName)
        Me.Controls.Add(Me.btnSaveExit)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.txtDepreClassName)
        Me.Controls.Add(Me.UltraLabel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDepreciationClassEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Depreciation Class Edit"
        CType(Me.txtDepreClassName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGLCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDepreciationClassMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDepartmentName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnSaveExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtDepreClassName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtGLCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtDepreciationClassMonth As Infragistics.Win.UltraWinEditors.UltraTextEditor
End Class
