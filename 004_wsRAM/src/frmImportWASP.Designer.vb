<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportWASP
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStatusAsset = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnWASPInventory = New System.Windows.Forms.Button()
        Me.btnWASPAsset = New System.Windows.Forms.Button()
        Me.txtWASPInventory = New System.Windows.Forms.TextBox()
        Me.txtWASPAsset = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pgProgressAsset = New System.Windows.Forms.ProgressBar()
        Me.lblPercentageAsset = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.pgProgressInventory = New System.Windows.Forms.ProgressBar()
        Me.lblPercentageInventory = New System.Windows.Forms.Label()
        Me.lblStatusInventory = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.pgProgressCustomer = New System.Windows.Forms.ProgressBar()
        Me.lblPercentageCustomer = New System.Windows.Forms.Label()
        Me.lblStatusCustomer = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "WASP Asset :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "WASP Inventory :"
        '
        'lblStatusAsset
        '
        Me.lblStatusAsset.AutoSize = True
        Me.lblStatusAsset.Location = New System.Drawing.Point(6, 22)
        Me.lblStatusAsset.Name = "lblStatusAsset"
        Me.lblStatusAsset.Size = New System.Drawing.Size(162, 20)
        Me.lblStatusAsset.TabIndex = 2
        Me.lblStatusAsset.Text = "Copying WASP Asset"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnWASPInventory)
        Me.GroupBox1.Controls.Add(Me.btnWASPAsset)
        Me.GroupBox1.Controls.Add(Me.txtWASPInventory)
        Me.GroupBox1.Controls.Add(Me.txtWASPAsset)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(839, 100)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Wasp Databases"
        '
        'btnWASPInventory
        '
        Me.btnWASPInventory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWASPInventory.Location = New System.Drawing.Point(758, 61)
        Me.btnWASPInventory.Name = "btnWASPInventory"
        Me.btnWASPInventory.Size = New System.Drawing.Size(75, 26)
        Me.btnWASPInventory.TabIndex = 5
        Me.btnWASPInventory.Text = "..."
        Me.btnWASPInventory.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnWASPInventory.UseVisualStyleBackColor = True
        '
        'btnWASPAsset
        '
        Me.btnWASPAsset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWASPAsset.Location = New System.Drawing.Point(758, 29)
        Me.btnWASPAsset.Name = "btnWASPAsset"
        Me.btnWASPAsset.Size = New System.Drawing.Size(75, 26)
        Me.btnWASPAsset.TabIndex = 4
        Me.btnWASPAsset.Text = "..."
        Me.btnWASPAsset.UseVisualStyleBackColor = True
        '
        'txtWASPInventory
        '
        Me.txtWASPInventory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWASPInventory.Location = New System.Drawing.Point(145, 61)
        Me.txtWASPInventory.Name = "txtWASPInventory"
        Me.txtWASPInventory.ReadOnly = True
        Me.txtWASPInventory.Size = New System.Drawing.Size(607, 26)
        Me.txtWASPInventory.TabIndex = 3
        '
        'txtWASPAsset
        '
        Me.txtWASPAsset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWASPAsset.Location = New System.Drawing.Point(145, 29)
        Me.txtWASPAsset.Name = "txtWASPAsset"
        Me.txtWASPAsset.ReadOnly = True
        Me.txtWASPAsset.Size = New System.Drawing.Size(607, 26)
        Me.txtWASPAsset.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.pgProgressAsset)
        Me.GroupBox2.Controls.Add(Me.lblPercentageAsset)
        Me.GroupBox2.Controls.Add(Me.lblStatusAsset)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(839, 104)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Status Asset"
        '
        'pgProgressAsset
        '
        Me.pgProgressAsset.Location = New System.Drawing.Point(7, 59)
        Me.pgProgressAsset.Name = "pgProgressAsset"
        Me.pgProgressAsset.Size = New System.Drawing.Size(826, 23)
        Me.pgProgressAsset.TabIndex = 4
        '
        'lblPercentageAsset
        '
        Me.lblPercentageAsset.AutoSize = True
        Me.lblPercentageAsset.Location = New System.Drawing.Point(707, 22)
        Me.lblPercentageAsset.Name = "lblPercentageAsset"
        Me.lblPercentageAsset.Size = New System.Drawing.Size(126, 20)
        Me.lblPercentageAsset.TabIndex = 3
        Me.lblPercentageAsset.Text = "100 % Complete"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnStart)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox3.Location = New System.Drawing.Point(0, 434)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(839, 68)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(758, 16)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 40)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStart.Location = New System.Drawing.Point(677, 16)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 40)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.pgProgressInventory)
        Me.GroupBox4.Controls.Add(Me.lblPercentageInventory)
        Me.GroupBox4.Controls.Add(Me.lblStatusInventory)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 216)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(839, 104)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Status Inventory"
        '
        'pgProgressInventory
        '
        Me.pgProgressInventory.Location = New System.Drawing.Point(7, 59)
        Me.pgProgressInventory.Name = "pgProgressInventory"
        Me.pgProgressInventory.Size = New System.Drawing.Size(826, 23)
        Me.pgProgressInventory.TabIndex = 4
        '
        'lblPercentageInventory
        '
        Me.lblPercentageInventory.AutoSize = True
        Me.lblPercentageInventory.Location = New System.Drawing.Point(707, 22)
        Me.lblPercentageInventory.Name = "lblPercentageInventory"
        Me.lblPercentageInventory.Size = New System.Drawing.Size(126, 20)
        Me.lblPercentageInventory.TabIndex = 3
        Me.lblPercentageInventory.Text = "100 % Complete"
        '
        'lblStatusInventory
        '
        Me.lblStatusInventory.AutoSize = True
        Me.lblStatusInventory.Location = New System.Drawing.Point(6, 22)
        Me.lblStatusInventory.Name = "lblStatusInventory"
        Me.lblStatusInventory.Size = New System.Drawing.Size(162, 20)
        Me.lblStatusInventory.TabIndex = 2
        Me.lblStatusInventory.Text = "Copying WASP Asset"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.pgProgressCustomer)
        Me.GroupBox5.Controls.Add(Me.lblPercentageCustomer)
        Me.GroupBox5.Controls.Add(Me.lblStatusCustomer)
        Me.GroupBox5.Location = New System.Drawing.Point(0, 326)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(839, 104)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Status Inventory"
        '
        'pgProgressCustomer
        '
        Me.pgProgressCustomer.Location = New System.Drawing.Point(7, 59)
        Me.pgProgressCustomer.Name = "pgProgressCustomer"
        Me.pgProgressCustomer.Size = New System.Drawing.Size(826, 23)
        Me.pgProgressCustomer.TabIndex = 4
        '
        'lblPercentageCustomer
        '
        Me.lblPercentageCustomer.AutoSize = True
        Me.lblPercentageCustomer.Location = New System.Drawing.Point(707, 22)
        Me.lblPercentageCustomer.Name = "lblPercentageCustomer"
        Me.lblPercentageCustomer.Size = New System.Drawing.Size(126, 20)
        Me.lblPercentageCustomer.TabIndex = 3
        Me.lblPercentageCustomer.Text = "100 % Complete"
        '
        'lblStatusCustomer
        '
        Me.lblStatusCustomer.AutoSize = True
        Me.lblStatusCustomer.Location = New System.Drawing.Point(6, 22)
        Me.lblStatusCustomer.Name = "lblStatusCustomer"
        Me.lblStatusCustomer.Size = New System.Drawing.Size(162, 20)
        Me.lblStatusCustomer.TabIndex = 2
        Me.lblStatusCustomer.Text = "Copying WASP Asset"
        '
        'frmImportWASP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 502)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmImportWASP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import WASP"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblStatusAsset As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnWASPInventory As System.Windows.Forms.Button
    Friend WithEvents btnWASPAsset As System.Windows.Forms.Button
    Friend WithEvents txtWASPInventory As System.Windows.Forms.TextBox
    Friend WithEvents txtWASPAsset As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPercentageAsset As System.Windows.Forms.Label
    Friend WithEvents pgProgressAsset As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents pgProgressInventory As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPercentageInventory As System.Windows.Forms.Label
    Friend WithEvents lblStatusInventory As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents pgProgressCustomer As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPercentageCustomer As System.Windows.Forms.Label
    Friend WithEvents lblStatusCustomer As System.Windows.Forms.Label
End Class
