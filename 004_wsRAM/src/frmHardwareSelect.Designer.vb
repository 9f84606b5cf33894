<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHardwareSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHardwareSelect))
        Me.rdBarcodeScanner = New System.Windows.Forms.RadioButton()
        Me.rdRFiDGST330 = New System.Windows.Forms.RadioButton()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rdBarcodeScanner
        '
        Me.rdBarcodeScanner.AutoSize = True
        Me.rdBarcodeScanner.Location = New System.Drawing.Point(41, 12)
        Me.rdBarcodeScanner.Name = "rdBarcodeScanner"
        Me.rdBarcodeScanner.Size = New System.Drawing.Size(108, 17)
        Me.rdBarcodeScanner.TabIndex = 0
        Me.rdBarcodeScanner.TabStop = True
        Me.rdBarcodeScanner.Text = "Barcode Scanner"
        Me.rdBarcodeScanner.UseVisualStyleBackColor = True
        '
        'rdRFiDGST330
        '
        Me.rdRFiDGST330.AutoSize = True
        Me.rdRFiDGST330.Location = New System.Drawing.Point(41, 46)
        Me.rdRFiDGST330.Name = "rdRFiDGST330"
        Me.rdRFiDGST330.Size = New System.Drawing.Size(95, 17)
        Me.rdRFiDGST330.TabIndex = 1
        Me.rdRFiDGST330.TabStop = True
        Me.rdRFiDGST330.Text = "RFiD GST-330"
        Me.rdRFiDGST330.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(26, 81)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(123, 34)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmHardwareSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(177, 130)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.rdRFiDGST330)
        Me.Controls.Add(Me.rdBarcodeScanner)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHardwareSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hardware Select"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdBarcodeScanner As System.Windows.Forms.RadioButton
    Friend WithEvents rdRFiDGST330 As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
