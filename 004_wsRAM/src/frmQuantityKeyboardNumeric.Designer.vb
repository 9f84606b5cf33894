<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuantityKeyboardNumeric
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
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblAvailable = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btnBSPC = New System.Windows.Forms.Button()
        Me.btnCLEAR = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(12, 12)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(276, 20)
        Me.txtDescription.TabIndex = 0
        Me.txtDescription.ReadOnly = True
        '
        'lblAvailable
        '
        Me.lblAvailable.Location = New System.Drawing.Point(12, 38)
        Me.lblAvailable.Name = "lblAvailable"
        Me.lblAvailable.Size = New System.Drawing.Size(276, 18)
        Me.lblAvailable.TabIndex = 1
        Me.lblAvailable.Text = ""
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(12, 60)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(204, 35)
        Me.txtQuantity.TabIndex = 2
        Me.txtQuantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!)
        Me.txtQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn7
        '
        Me.btn7.Location = New System.Drawing.Point(12, 100)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(64, 54)
        Me.btn7.TabIndex = 3
        Me.btn7.Text = "7"
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btn8
        '
        Me.btn8.Location = New System.Drawing.Point(82, 100)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(64, 54)
        Me.btn8.TabIndex = 4
        Me.btn8.Text = "8"
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btn9
        '
        Me.btn9.Location = New System.Drawing.Point(152, 100)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(64, 54)
        Me.btn9.TabIndex = 5
        Me.btn9.Text = "9"
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btn4
        '
        Me.btn4.Location = New System.Drawing.Point(12, 160)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(64, 54)
        Me.btn4.TabIndex = 6
        Me.btn4.Text = "4"
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btn5
        '
        Me.btn5.Location = New System.Drawing.Point(82, 160)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(64, 54)
        Me.btn5.TabIndex = 7
        Me.btn5.Text = "5"
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btn6
        '
        Me.btn6.Location = New System.Drawing.Point(152, 160)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(64, 54)
        Me.btn6.TabIndex = 8
        Me.btn6.Text = "6"
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btn1
        '
        Me.btn1.Location = New System.Drawing.Point(12, 220)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(64, 54)
        Me.btn1.TabIndex = 9
        Me.btn1.Text = "1"
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btn2
        '
        Me.btn2.Location = New System.Drawing.Point(82, 220)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(64, 54)
        Me.btn2.TabIndex = 10
        Me.btn2.Text = "2"
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btn3
        '
        Me.btn3.Location = New System.Drawing.Point(152, 220)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(64, 54)
        Me.btn3.TabIndex = 11
        Me.btn3.Text = "3"
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btn0
        '
        Me.btn0.Location = New System.Drawing.Point(12, 280)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(134, 54)
        Me.btn0.TabIndex = 12
        Me.btn0.Text = "0"
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btnBSPC
        '
        Me.btnBSPC.Location = New System.Drawing.Point(152, 280)
        Me.btnBSPC.Name = "btnBSPC"
        Me.btnBSPC.Size = New System.Drawing.Size(64, 54)
        Me.btnBSPC.TabIndex = 13
        Me.btnBSPC.Text = "<"
        Me.btnBSPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        '
        'btnCLEAR
        '
        Me.btnCLEAR.Location = New System.Drawing.Point(222, 100)
        Me.btnCLEAR.Name = "btnCLEAR"
        Me.btnCLEAR.Size = New System.Drawing.Size(66, 54)
        Me.btnCLEAR.TabIndex = 14
        Me.btnCLEAR.Text = "CLR"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(222, 160)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(66, 54)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(222, 220)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(66, 114)
        Me.btnEnter.TabIndex = 16
        Me.btnEnter.Text = "Enter"
        '
        'frmQuantityKeyboardNumeric
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 400)
        Me.Controls.Add(Me.btnEnter)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnCLEAR)
        Me.Controls.Add(Me.btnBSPC)
        Me.Controls.Add(Me.btn0)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btn8)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.lblAvailable)
        Me.Controls.Add(Me.txtDescription)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQuantityKeyboardNumeric"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Quantity"
        Me.ControlBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblAvailable As System.Windows.Forms.Label
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btnBSPC As System.Windows.Forms.Button
    Friend WithEvents btnCLEAR As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnEnter As System.Windows.Forms.Button
End Class
