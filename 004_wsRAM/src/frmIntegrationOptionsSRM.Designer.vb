<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIntegrationOptionsSRM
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbEnable = New System.Windows.Forms.RadioButton
        Me.rbDisable = New System.Windows.Forms.RadioButton
        Me.grbConnectionString = New System.Windows.Forms.GroupBox
        Me.cboODBCDriver = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDatabaseName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtServerPort = New System.Windows.Forms.TextBox
        Me.txtServerName = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSynchData = New System.Windows.Forms.Button
        Me.btnTestConn = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.grbConnectionString.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbEnable)
        Me.GroupBox1.Controls.Add(Me.rbDisable)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(99, 158)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options"
        '
        'rbEnable
        '
        Me.rbEnable.AutoSize = True
        Me.rbEnable.Location = New System.Drawing.Point(13, 52)
        Me.rbEnable.Name = "rbEnable"
        Me.rbEnable.Size = New System.Drawing.Size(58, 17)
        Me.rbEnable.TabIndex = 1
        Me.rbEnable.Text = "Enable"
        Me.rbEnable.UseVisualStyleBackColor = True
        '
        'rbDisable
        '
        Me.rbDisable.AutoSize = True
        Me.rbDisable.Location = New System.Drawing.Point(13, 19)
        Me.rbDisable.Name = "rbDisable"
        Me.rbDisable.Size = New System.Drawing.Size(60, 17)
        Me.rbDisable.TabIndex = 0
        Me.rbDisable.Text = "Disable"
        Me.rbDisable.UseVisualStyleBackColor = True
        '
        'grbConnectionString
        '
        Me.grbConnectionString.Controls.Add(Me.cboODBCDriver)
        Me.grbConnectionString.Controls.Add(Me.Label3)
        Me.grbConnectionString.Controls.Add(Me.txtPassword)
        Me.grbConnectionString.Controls.Add(Me.Label4)
        Me.grbConnectionString.Controls.Add(Me.txtUserName)
        Me.grbConnectionString.Controls.Add(Me.Label2)
        Me.grbConnectionString.Controls.Add(Me.txtDatabaseName)
        Me.grbConnectionString.Controls.Add(Me.Label5)
        Me.grbConnectionString.Controls.Add(Me.Label6)
        Me.grbConnectionString.Controls.Add(Me.Label1)
        Me.grbConnectionString.Controls.Add(Me.txtServerPort)
        Me.grbConnectionString.Controls.Add(Me.txtServerName)
        Me.grbConnectionString.Location = New System.Drawing.Point(117, 12)
        Me.grbConnectionString.Name = "grbConnectionString"
        Me.grbConnectionString.Size = New System.Drawing.Size(515, 158)
        Me.grbConnectionString.TabIndex = 1
        Me.grbConnectionString.TabStop = False
        Me.grbConnectionString.Text = "Connection String"
        '
        'cboODBCDriver
        '
        Me.cboODBCDriver.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboODBCDriver.FormattingEnabled = True
        Me.cboODBCDriver.Items.AddRange(New Object() {"{PostgreSQL ANSI}", "{PostgreSQL ANSI(x64)}"})
        Me.cboODBCDriver.Location = New System.Drawing.Point(101, 23)
        Me.cboODBCDriver.Name = "cboODBCDriver"
        Me.cboODBCDriver.Size = New System.Drawing.Size(391, 21)
        Me.cboODBCDriver.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(101, 129)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(391, 20)
        Me.txtPassword.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "User Name :"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(101, 103)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(391, 20)
        Me.txtUserName.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Database Name :"
        '
        'txtDatabaseName
        '
        Me.txtDatabaseName.Location = New System.Drawing.Point(101, 77)
        Me.txtDatabaseName.Name = "txtDatabaseName"
        Me.txtDatabaseName.Size = New System.Drawing.Size(391, 20)
        Me.txtDatabaseName.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "ODBC Driver:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(306, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Port: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Server Name :"
        '
        'txtServerPort
        '
        Me.txtServerPort.Location = New System.Drawing.Point(347, 52)
        Me.txtServerPort.Name = "txtServerPort"
        Me.txtServerPort.Size = New System.Drawing.Size(145, 20)
        Me.txtServerPort.TabIndex = 2
        '
        'txtServerName
        '
        Me.txtServerName.Location = New System.Drawing.Point(101, 51)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(145, 20)
        Me.txtServerName.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(471, 176)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 30)
        Me.btnSave.TabIndex = 6
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "Save \ Exit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.AutoSize = True
        Me.btnExit.Location = New System.Drawing.Point(552, 176)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 30)
        Me.btnExit.TabIndex = 7
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "Cancel \ Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSynchData
        '
        Me.btnSynchData.AutoSize = True
        Me.btnSynchData.Location = New System.Drawing.Point(12, 176)
        Me.btnSynchData.Name = "btnSynchData"
        Me.btnSynchData.Size = New System.Drawing.Size(116, 30)
        Me.btnSynchData.TabIndex = 8
        Me.btnSynchData.TabStop = False
        Me.btnSynchData.Text = "Synch Data with Exo"
        Me.btnSynchData.UseVisualStyleBackColor = True
        Me.btnSynchData.Visible = False
        '
        'btnTestConn
        '
        Me.btnTestConn.Location = New System.Drawing.Point(385, 176)
        Me.btnTestConn.Name = "btnTestConn"
        Me.btnTestConn.Size = New System.Drawing.Size(80, 30)
        Me.btnTestConn.TabIndex = 6
        Me.btnTestConn.TabStop = False
        Me.btnTestConn.Text = "Test Conn"
        Me.btnTestConn.UseVisualStyleBackColor = True
        '
        'frmIntegrationOptionsSRM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 214)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSynchData)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnTestConn)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grbConnectionString)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmIntegrationOptionsSRM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Intgration Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grbConnectionString.ResumeLayout(False)
        Me.grbConnectionString.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEnable As System.Windows.Forms.RadioButton
    Friend WithEvents rbDisable As System.Windows.Forms.RadioButton
    Friend WithEvents grbConnectionString As System.Windows.Forms.GroupBox
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSynchData As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtServerPort As System.Windows.Forms.TextBox
    Friend WithEvents cboODBCDriver As System.Windows.Forms.ComboBox
    Friend WithEvents btnTestConn As System.Windows.Forms.Button
End Class
