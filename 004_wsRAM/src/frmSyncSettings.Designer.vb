<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSyncSettings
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDefaultRegion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDefaultZone = New System.Windows.Forms.TextBox()
        Me.txtDefaultSite = New System.Windows.Forms.TextBox()
        Me.chkEnableSync = New System.Windows.Forms.CheckBox()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkSyncContacts = New System.Windows.Forms.CheckBox()
        Me.chkSyncUsers = New System.Windows.Forms.CheckBox()
        Me.chkSyncWhenAppStart = New System.Windows.Forms.CheckBox()
        Me.txtSyncInterval = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(743, 51)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtSyncInterval)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.chkSyncWhenAppStart)
        Me.GroupBox2.Controls.Add(Me.chkSyncUsers)
        Me.GroupBox2.Controls.Add(Me.chkSyncContacts)
        Me.GroupBox2.Controls.Add(Me.txtURL)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.chkEnableSync)
        Me.GroupBox2.Controls.Add(Me.txtDefaultSite)
        Me.GroupBox2.Controls.Add(Me.txtDefaultZone)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtDefaultRegion)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 51)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(743, 267)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(6, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 32)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(96, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 32)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Default Region :"
        '
        'txtDefaultRegion
        '
        Me.txtDefaultRegion.Location = New System.Drawing.Point(125, 89)
        Me.txtDefaultRegion.Name = "txtDefaultRegion"
        Me.txtDefaultRegion.Size = New System.Drawing.Size(219, 20)
        Me.txtDefaultRegion.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Default Zone :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Default Site :"
        '
        'txtDefaultZone
        '
        Me.txtDefaultZone.Location = New System.Drawing.Point(125, 115)
        Me.txtDefaultZone.Name = "txtDefaultZone"
        Me.txtDefaultZone.Size = New System.Drawing.Size(219, 20)
        Me.txtDefaultZone.TabIndex = 4
        '
        'txtDefaultSite
        '
        Me.txtDefaultSite.Location = New System.Drawing.Point(125, 141)
        Me.txtDefaultSite.Name = "txtDefaultSite"
        Me.txtDefaultSite.Size = New System.Drawing.Size(219, 20)
        Me.txtDefaultSite.TabIndex = 5
        '
        'chkEnableSync
        '
        Me.chkEnableSync.AutoSize = True
        Me.chkEnableSync.Location = New System.Drawing.Point(125, 168)
        Me.chkEnableSync.Name = "chkEnableSync"
        Me.chkEnableSync.Size = New System.Drawing.Size(86, 17)
        Me.chkEnableSync.TabIndex = 6
        Me.chkEnableSync.Text = "Enable Sync"
        Me.chkEnableSync.UseVisualStyleBackColor = True
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(125, 191)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(609, 20)
        Me.txtURL.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "HQ URL :"
        '
        'chkSyncContacts
        '
        Me.chkSyncContacts.AutoSize = True
        Me.chkSyncContacts.Location = New System.Drawing.Point(125, 217)
        Me.chkSyncContacts.Name = "chkSyncContacts"
        Me.chkSyncContacts.Size = New System.Drawing.Size(95, 17)
        Me.chkSyncContacts.TabIndex = 9
        Me.chkSyncContacts.Text = "Sync Contacts"
        Me.chkSyncContacts.UseVisualStyleBackColor = True
        '
        'chkSyncUsers
        '
        Me.chkSyncUsers.AutoSize = True
        Me.chkSyncUsers.Location = New System.Drawing.Point(125, 240)
        Me.chkSyncUsers.Name = "chkSyncUsers"
        Me.chkSyncUsers.Size = New System.Drawing.Size(80, 17)
        Me.chkSyncUsers.TabIndex = 10
        Me.chkSyncUsers.Text = "Sync Users"
        Me.chkSyncUsers.UseVisualStyleBackColor = True
        '
        'chkSyncWhenAppStart
        '
        Me.chkSyncWhenAppStart.AutoSize = True
        Me.chkSyncWhenAppStart.Location = New System.Drawing.Point(125, 19)
        Me.chkSyncWhenAppStart.Name = "chkSyncWhenAppStart"
        Me.chkSyncWhenAppStart.Size = New System.Drawing.Size(179, 17)
        Me.chkSyncWhenAppStart.TabIndex = 11
        Me.chkSyncWhenAppStart.Text = "Sync When Application Start Up"
        Me.chkSyncWhenAppStart.UseVisualStyleBackColor = True
        '
        'txtSyncInterval
        '
        Me.txtSyncInterval.Location = New System.Drawing.Point(125, 42)
        Me.txtSyncInterval.Name = "txtSyncInterval"
        Me.txtSyncInterval.Size = New System.Drawing.Size(219, 20)
        Me.txtSyncInterval.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Sync Interval :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(350, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Minutes"
        '
        'frmSyncSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(743, 318)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmSyncSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sync Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDefaultRegion As System.Windows.Forms.TextBox
    Friend WithEvents txtDefaultSite As System.Windows.Forms.TextBox
    Friend WithEvents txtDefaultZone As System.Windows.Forms.TextBox
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkEnableSync As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncUsers As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncContacts As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSyncInterval As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkSyncWhenAppStart As System.Windows.Forms.CheckBox
End Class
