<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScannerSelect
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
        Me.lstScanner1 = New System.Windows.Forms.ListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.chkIsEnable1 = New System.Windows.Forms.CheckBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lstScanner2 = New System.Windows.Forms.ListBox()
        Me.chkIsEnable2 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lstScanner1
        '
        Me.lstScanner1.FormattingEnabled = True
        Me.lstScanner1.Location = New System.Drawing.Point(12, 12)
        Me.lstScanner1.Name = "lstScanner1"
        Me.lstScanner1.Size = New System.Drawing.Size(241, 264)
        Me.lstScanner1.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(13, 363)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(487, 46)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(13, 311)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(487, 46)
        Me.btnSelect.TabIndex = 3
        Me.btnSelect.Text = "Save"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'chkIsEnable1
        '
        Me.chkIsEnable1.AutoSize = True
        Me.chkIsEnable1.Checked = True
        Me.chkIsEnable1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsEnable1.Location = New System.Drawing.Point(13, 282)
        Me.chkIsEnable1.Name = "chkIsEnable1"
        Me.chkIsEnable1.Size = New System.Drawing.Size(102, 17)
        Me.chkIsEnable1.TabIndex = 5
        Me.chkIsEnable1.Text = "Scanner Enable"
        Me.chkIsEnable1.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(0, 433)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 25)
        Me.lblStatus.TabIndex = 28
        '
        'lstScanner2
        '
        Me.lstScanner2.FormattingEnabled = True
        Me.lstScanner2.Location = New System.Drawing.Point(259, 12)
        Me.lstScanner2.Name = "lstScanner2"
        Me.lstScanner2.Size = New System.Drawing.Size(241, 264)
        Me.lstScanner2.TabIndex = 29
        '
        'chkIsEnable2
        '
        Me.chkIsEnable2.AutoSize = True
        Me.chkIsEnable2.Checked = True
        Me.chkIsEnable2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsEnable2.Location = New System.Drawing.Point(259, 282)
        Me.chkIsEnable2.Name = "chkIsEnable2"
        Me.chkIsEnable2.Size = New System.Drawing.Size(102, 17)
        Me.chkIsEnable2.TabIndex = 30
        Me.chkIsEnable2.Text = "Scanner Enable"
        Me.chkIsEnable2.UseVisualStyleBackColor = True
        '
        'frmScannerSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 458)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkIsEnable2)
        Me.Controls.Add(Me.lstScanner2)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.chkIsEnable1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.lstScanner1)
        Me.Name = "frmScannerSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scanner Select"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstScanner1 As System.Windows.Forms.ListBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents chkIsEnable1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lstScanner2 As System.Windows.Forms.ListBox
    Friend WithEvents chkIsEnable2 As System.Windows.Forms.CheckBox
End Class
