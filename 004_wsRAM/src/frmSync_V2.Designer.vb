<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSync_V2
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pbProducts = New System.Windows.Forms.ProgressBar()
        Me.lblProductPercentage = New System.Windows.Forms.Label()
        Me.lblProductStatus = New System.Windows.Forms.Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pbProducts)
        Me.GroupBox1.Controls.Add(Me.lblProductPercentage)
        Me.GroupBox1.Controls.Add(Me.lblProductStatus)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(782, 100)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SYNC"
        '
        'pbProducts
        '
        Me.pbProducts.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbProducts.Location = New System.Drawing.Point(3, 67)
        Me.pbProducts.Name = "pbProducts"
        Me.pbProducts.Size = New System.Drawing.Size(776, 30)
        Me.pbProducts.TabIndex = 1
        '
        'lblProductPercentage
        '
        Me.lblProductPercentage.AutoSize = True
        Me.lblProductPercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductPercentage.Location = New System.Drawing.Point(623, 35)
        Me.lblProductPercentage.Name = "lblProductPercentage"
        Me.lblProductPercentage.Size = New System.Drawing.Size(120, 20)
        Me.lblProductPercentage.TabIndex = 3
        Me.lblProductPercentage.Text = "0 % Complete"
        '
        'lblProductStatus
        '
        Me.lblProductStatus.AutoSize = True
        Me.lblProductStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductStatus.Location = New System.Drawing.Point(6, 35)
        Me.lblProductStatus.Name = "lblProductStatus"
        Me.lblProductStatus.Size = New System.Drawing.Size(129, 20)
        Me.lblProductStatus.TabIndex = 2
        Me.lblProductStatus.Text = "Product Status"
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(0, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(249, 25)
        Me.lblMsg.TabIndex = 6
        Me.lblMsg.Text = "Please wait syncing ..."
        '
        'frmSync
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 146)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblMsg)
        Me.Name = "frmSync"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sync"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pbProducts As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProductPercentage As System.Windows.Forms.Label
    Friend WithEvents lblProductStatus As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
End Class
