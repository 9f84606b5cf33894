<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetSynchConnections_V2_Client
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
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetSynchConnections_V2_Client))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblHQConnectionString = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnSetHQConnectionString = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblRemote1 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRemote1 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblRemote2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRemote2 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblRemote3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRemote3 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblRemote4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRemote4 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lblRemote5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRemote5 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.lblRemote8 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRemote8 = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.lblRemote7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRemote7 = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lblRemote6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRemote6 = New System.Windows.Forms.Button()
        Me.lblInstruction = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblHQConnectionString)
        Me.GroupBox3.Controls.Add(Me.UltraLabel1)
        Me.GroupBox3.Controls.Add(Me.btnSetHQConnectionString)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'lblHQConnectionString
        '
        Appearance1.ForeColor = System.Drawing.Color.Red
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblHQConnectionString.Appearance = Appearance1
        Me.lblHQConnectionString.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHQConnectionString.Location = New System.Drawing.Point(193, 20)
        Me.lblHQConnectionString.Name = "lblHQConnectionString"
        Me.lblHQConnectionString.Size = New System.Drawing.Size(708, 21)
        Me.lblHQConnectionString.TabIndex = 2
        Me.lblHQConnectionString.Text = "Data Source=DBSERVER01\SQLEXPRESS;Initial Catalog=SampleCatalog;Persist Security Info=True;User ID=sa;Password=<password>"
        '
        'UltraLabel1
        '
        Appearance2.ForeColor = System.Drawing.Color.Red
        Appearance2.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance2
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel1.TabIndex = 1
        Me.UltraLabel1.Text = "HQ Connection String : "
        '
        'btnSetHQConnectionString
        '
        Me.btnSetHQConnectionString.Location = New System.Drawing.Point(907, 12)
        Me.btnSetHQConnectionString.Name = "btnSetHQConnectionString"
        Me.btnSetHQConnectionString.Size = New System.Drawing.Size(75, 39)
        Me.btnSetHQConnectionString.TabIndex = 0
        Me.btnSetHQConnectionString.Text = "Set HQ"
        Me.btnSetHQConnectionString.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblRemote1)
        Me.GroupBox1.Controls.Add(Me.UltraLabel3)
        Me.GroupBox1.Controls.Add(Me.btnRemote1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'lblRemote1
        '
        Appearance3.ForeColor = System.Drawing.Color.Blue
        Appearance3.TextVAlignAsString = "Middle"
        Me.lblRemote1.Appearance = Appearance3
        Me.lblRemote1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote1.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote1.Name = "lblRemote1"
        Me.lblRemote1.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote1.TabIndex = 2
        Me.lblRemote1.Text = "Data Source=DBSERVER01\SQLEXPRESS;Initial Catalog=SampleCatalog;Persist Security Info=True;User ID=sa;Password=<password>"
        '
        'UltraLabel3
        '
        Appearance4.ForeColor = System.Drawing.Color.Blue
        Appearance4.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance4
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel3.TabIndex = 1
        Me.UltraLabel3.Text = "Remote Site 1 :"
        '
        'btnRemote1
        '
        Me.btnRemote1.Location = New System.Drawing.Point(907, 12)
        Me.btnRemote1.Name = "btnRemote1"
        Me.btnRemote1.Size = New System.Drawing.Size(75, 39)
        Me.btnRemote1.TabIndex = 0
        Me.btnRemote1.Text = "Remote 1"
        Me.btnRemote1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblRemote2)
        Me.GroupBox4.Controls.Add(Me.UltraLabel5)
        Me.GroupBox4.Controls.Add(Me.btnRemote2)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 114)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'lblRemote2
        '
        Appearance5.ForeColor = System.Drawing.Color.Blue
        Appearance5.TextVAlignAsString = "Middle"
        Me.lblRemote2.Appearance = Appearance5
        Me.lblRemote2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote2.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote2.Name = "lblRemote2"
        Me.lblRemote2.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote2.TabIndex = 2
        Me.lblRemote2.Text = "Data Source=DBSERVER01\SQLEXPRESS;Initial Catalog=SampleCatalog;Persist Security Info=True;User ID=sa;Password=<password>"
        '
        'UltraLabel5
        '
        Appearance6.ForeColor = System.Drawing.Color.Blue
        Appearance6.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance6
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel5.TabIndex = 1
        Me.UltraLabel5.Text = "Remote Site 2 : "
        '
        'btnRemote2
        '
        Me.btnRemote2.Location = New System.Drawing.Point(907, 12)
        Me.btnRemote2.Name = "btnRemote2"
        Me.btnRemote2.Size = New System.Drawing.Size(75, 39)
        Me.btnRemote2.TabIndex = 0
        Me.btnRemote2.Text = "Remote 2"
        Me.btnRemote2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblRemote3)
        Me.GroupBox5.Controls.Add(Me.UltraLabel7)
        Me.GroupBox5.Controls.Add(Me.btnRemote3)
        Me.GroupBox5.Location = New System.Drawing.Point(0, 171)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        '
        'lblRemote3
        '
        Appearance7.ForeColor = System.Drawing.Color.Blue
        Appearance7.TextVAlignAsString = "Middle"
        Me.lblRemote3.Appearance = Appearance7
        Me.lblRemote3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote3.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote3.Name = "lblRemote3"
        Me.lblRemote3.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote3.TabIndex = 2
        Me.lblRemote3.Text = "Data Source=DBSERVER01\SQLEXPRESS;Initial Catalog=SampleCatalog;Persist Security Info=True;User ID=sa;Password=<password>"
        '
        'UltraLabel7
        '
        Appearance8.ForeColor = System.Drawing.Color.Blue
        Appearance8.TextVAlignAsString = "Middle"
        Me.UltraLabel7.Appearance = Appearance8
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel7.TabIndex = 1
        Me.UltraLabel7.Text = "Remote Site 3 :"
        '
        'btnRemote3
        '
        Me.btnRemote3.Location = New System.Drawing.Point(907, 12)
        Me.btnRemote3.Name = "btnRemote3"
        Me.btnRemote3.Size = New System.Drawing.Size(75, 39)
        Me.btnRemote3.TabIndex = 0
        Me.btnRemote3.Text = "Remote 3"
        Me.btnRemote3.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblRemote4)
        Me.GroupBox6.Controls.Add(Me.UltraLabel9)
        Me.GroupBox6.Controls.Add(Me.btnRemote4)
        Me.GroupBox6.Location = New System.Drawing.Point(0, 228)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        '
        'lblRemote4
        '
        Appearance9.ForeColor = System.Drawing.Color.Blue
        Appearance9.TextVAlignAsString = "Middle"
        Me.lblRemote4.Appearance = Appearance9
        Me.lblRemote4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote4.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote4.Name = "lblRemote4"
        Me.lblRemote4.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote4.TabIndex = 2
        Me.lblRemote4.Text = "Data Source=DBSERVER01\SQLEXPRESS;Initial Catalog=SampleCatalog;Persist Security Info=True;User ID=sa;Password=<password>"
        '
        'UltraLabel9
        '
        Appearance10.ForeColor = System.Drawing.Color.Blue
        Appearance10.TextVAlignAsString = "Middle"
        Me.UltraLabel9.Appearance = Appearance10
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel9.TabIndex = 1
        Me.UltraLabel9.Text = "Remote Site 4 :"
        '
        'btnRemote4
        '
        Me.btnRemote4.Location = New System.Drawing.Point(907, 12)
        Me.btnRemote4.Name = "btnRemote4"
        Me.btnRemote4.Size = New System.Drawing.Size(75, 39)
        Me.btnRemote4.TabIndex = 0
        Me.btnRemote4.Text = "Remote 4"
        Me.btnRemote4.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblRemote5)
        Me.GroupBox7.Controls.Add(Me.UltraLabel11)
        Me.GroupBox7.Controls.Add(Me.btnRemote5)
        Me.GroupBox7.Location = New System.Drawing.Point(0, 285)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        '
        'lblRemote5
        '
        Appearance11.ForeColor = System.Drawing.Color.Blue
        Appearance11.TextVAlignAsString = "Middle"
        Me.lblRemote5.Appearance = Appearance11
        Me.lblRemote5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote5.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote5.Name = "lblRemote5"
        Me.lblRemote5.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote5.TabIndex = 2
        Me.lblRemote5.Text = "Data Source=DBSERVER01\SQLEXPRESS;Initial Catalog=SampleCatalog;Persist Security Info=True;User ID=sa;Password=<password>"
        '
        'UltraLabel11
        '
        Appearance12.ForeColor = System.Drawing.Color.Blue
        Appearance12.TextVAlignAsString = "Middle"
        Me.UltraLabel11.Appearance = Appearance12
        Me.UltraLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel11.TabIndex = 1
        Me.UltraLabel11.Text = "Remote Site 5 :"
        '
        'btnRemote5
        '
        Me.btnRemote5.Location = New System.Drawing.Point(907, 12)
        Me.btnRemote5.Name = "btnRemote5"
        Me.btnRemote5.Size = New System.Drawing.Size(75, 39)
        Me.btnRemote5.TabIndex = 0
        Me.btnRemote5.Text = "Remote 5"
        Me.btnRemote5.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblRemote8)
        Me.GroupBox8.Controls.Add(Me.UltraLabel13)
        Me.GroupBox8.Controls.Add(Me.btnRemote8)
        Me.GroupBox8.Location = New System.Drawing.Point(0, 456)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox8.TabIndex = 8
        Me.GroupBox8.TabStop = False
        '
        'lblRemote8
        '
        Appearance13.ForeColor = System.Drawing.Color.Blue
        Appearance13.TextVAlignAsString = "Middle"
        Me.lblRemote8.Appearance = Appearance13
        Me.lblRemote8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote8.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote8.Name = "lblRemote8"
        Me.lblRemote8.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote8.TabIndex = 2
        Me.lblRemote8.Text = "Data Source=DBSERVER01\SQLEXPRESS;Initial Catalog=SampleCatalog;Persist Security Info=True;User ID=sa;Password=<password>"
        '
        'UltraLabel13
        '
        Appearance14.ForeColor = System.Drawing.Color.Blue
        Appearance14.TextVAlignAsString = "Middle"
        Me.UltraLabel13.Appearance = Appearance14
        Me.UltraLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel13.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel13.TabIndex = 1
        Me.UltraLabel13.Text = "Remote Site 8 :"
        '
        'btnRemote8
        '
        Me.btnRemote8.Location = New System.Drawing.Point(907, 12)
        Me.btnRemote8.Name = "btnRemote8"
        Me.btnRemote8.Size = New System.Drawing.Size(75, 39)
        Me.btnRemote8.TabIndex = 0
        Me.btnRemote8.Text = "Remote 8"
        Me.btnRemote8.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblRemote7)
        Me.GroupBox9.Controls.Add(Me.UltraLabel15)
        Me.GroupBox9.Controls.Add(Me.btnRemote7)
        Me.GroupBox9.Location = New System.Drawing.Point(0, 399)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox9.TabIndex = 9
        Me.GroupBox9.TabStop = False
        '
        'lblRemote7
        '
        Appearance15.ForeColor = System.Drawing.Color.Blue
        Appearance15.TextVAlignAsString = "Middle"
        Me.lblRemote7.Appearance = Appearance15
        Me.lblRemote7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote7.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote7.Name = "lblRemote7"
        Me.lblRemote7.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote7.TabIndex = 2
        Me.lblRemote7.Text = "Data Source=DBSERVER01\SQLEXPRESS;Initial Catalog=SampleCatalog;Persist Security Info=True;User ID=sa;Password=<password>"
        '
        'UltraLabel15
        '
        Appearance16.ForeColor = System.Drawing.Color.Blue
        Appearance16.TextVAlignAsString = "Middle"
        Me.UltraLabel15.Appearance = Appearance16
        Me.UltraLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel15.TabIndex = 1
        Me.UltraLabel15.Text = "Remote Site 7 :"
        '
        'btnRemote7
        '
        Me.btnRemote7.Location = New System.Drawing.Point(907, 12)
        Me.btnRemote7.Name = "btnRemote7"
        Me.btnRemote7.Size = New System.Drawing.Size(75, 39)
        Me.btnRemote7.TabIndex = 0
        Me.btnRemote7.Text = "Remote 7"
        Me.btnRemote7.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblRemote6)
        Me.GroupBox10.Controls.Add(Me.UltraLabel17)
        Me.GroupBox10.Controls.Add(Me.btnRemote6)
        Me.GroupBox10.Location = New System.Drawing.Point(0, 342)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        '
        'lblRemote6
        '
        Appearance17.ForeColor = System.Drawing.Color.Blue
        Appearance17.TextVAlignAsString = "Middle"
        Me.lblRemote6.Appearance = Appearance17
        Me.lblRemote6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote6.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote6.Name = "lblRemote6"
        Me.lblRemote6.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote6.TabIndex = 2
        Me.lblRemote6.Text = "Data Source=DBSERVER01\SQLEXPRESS;Initial Catalog=SampleCatalog;Persist Security Info=True;User ID=sa;Password=<password>"
        '
        'UltraLabel17
        '
        Appearance18.ForeColor = System.Drawing.Color.Blue
        Appearance18.TextVAlignAsString = "Middle"
        Me.UltraLabel17.Appearance = Appearance18
        Me.UltraLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel17.TabIndex = 1
        Me.UltraLabel17.Text = "Remote Site 6 :"
        '
        'btnRemote6
        '
        Me.btnRemote6.Location = New System.Drawing.Point(907, 12)
        Me.btnRemote6.Name = "btnRemote6"
        Me.btnRemote6.Size = New System.Drawing.Size(75, 39)
        Me.btnRemote6.TabIndex = 0
        Me.btnRemote6.Text = "Remote 6"
        Me.btnRemote6.UseVisualStyleBackColor = True
        '
        'lblInstruction
        '
        Appearance19.TextVAlignAsString = "Middle"
        Me.lblInstruction.Appearance = Appearance19
        Me.lblInstruction.AutoSize = True
        Me.lblInstruction.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstruction.Location = New System.Drawing.Point(12, 19)
        Me.lblInstruction.Name = "lblInstruction"
        Me.lblInstruction.Size = New System.Drawing.Size(699, 21)
        Me.lblInstruction.TabIndex = 0
        Me.lblInstruction.Text = "Double click on row to edit connection string... If remote site only ONE connecti" & _
    "on back to HQ..."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblInstruction)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 513)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'frmSetSynchConnections_V2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 570)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetSynchConnections_V2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set Synch Connections"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnSetHQConnectionString As Button
    Friend WithEvents lblHQConnectionString As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblRemote1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote1 As Button
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents lblRemote2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote2 As Button
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents lblRemote3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote3 As Button
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents lblRemote4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote4 As Button
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents lblRemote5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote5 As Button
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents lblRemote8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote8 As Button
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents lblRemote7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote7 As Button
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents lblRemote6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote6 As Button
    Friend WithEvents lblInstruction As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBox2 As GroupBox
End Class
