<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetSynchConnections_V2_HQ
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
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetSynchConnections_V2_HQ))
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.lblLocal8 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnLocal8 = New System.Windows.Forms.Button()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.lblLocal1 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnLocal1 = New System.Windows.Forms.Button()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.lblLocal5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnLocal5 = New System.Windows.Forms.Button()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.lblLocal2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnLocal2 = New System.Windows.Forms.Button()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.lblLocal7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnLocal7 = New System.Windows.Forms.Button()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.lblLocal3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel23 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnLocal3 = New System.Windows.Forms.Button()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.lblLocal4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel25 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnLocal4 = New System.Windows.Forms.Button()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.lblLocal6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel27 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnLocal6 = New System.Windows.Forms.Button()
        Me.btnSetHQConnectionString = New System.Windows.Forms.Button()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblHQConnectionString = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblRemote1)
        Me.GroupBox1.Controls.Add(Me.UltraLabel3)
        Me.GroupBox1.Controls.Add(Me.btnRemote1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 63)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'lblRemote1
        '
        Appearance1.ForeColor = System.Drawing.Color.Blue
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblRemote1.Appearance = Appearance1
        Me.lblRemote1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote1.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote1.Name = "lblRemote1"
        Me.lblRemote1.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote1.TabIndex = 2
        Me.lblRemote1.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel3
        '
        Appearance2.ForeColor = System.Drawing.Color.Blue
        Appearance2.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance2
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
        Me.GroupBox4.Location = New System.Drawing.Point(6, 120)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'lblRemote2
        '
        Appearance3.ForeColor = System.Drawing.Color.Blue
        Appearance3.TextVAlignAsString = "Middle"
        Me.lblRemote2.Appearance = Appearance3
        Me.lblRemote2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote2.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote2.Name = "lblRemote2"
        Me.lblRemote2.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote2.TabIndex = 2
        Me.lblRemote2.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel5
        '
        Appearance4.ForeColor = System.Drawing.Color.Blue
        Appearance4.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance4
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
        Me.GroupBox5.Location = New System.Drawing.Point(6, 177)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        '
        'lblRemote3
        '
        Appearance5.ForeColor = System.Drawing.Color.Blue
        Appearance5.TextVAlignAsString = "Middle"
        Me.lblRemote3.Appearance = Appearance5
        Me.lblRemote3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote3.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote3.Name = "lblRemote3"
        Me.lblRemote3.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote3.TabIndex = 2
        Me.lblRemote3.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel7
        '
        Appearance6.ForeColor = System.Drawing.Color.Blue
        Appearance6.TextVAlignAsString = "Middle"
        Me.UltraLabel7.Appearance = Appearance6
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
        Me.GroupBox6.Location = New System.Drawing.Point(6, 234)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        '
        'lblRemote4
        '
        Appearance7.ForeColor = System.Drawing.Color.Blue
        Appearance7.TextVAlignAsString = "Middle"
        Me.lblRemote4.Appearance = Appearance7
        Me.lblRemote4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote4.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote4.Name = "lblRemote4"
        Me.lblRemote4.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote4.TabIndex = 2
        Me.lblRemote4.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel9
        '
        Appearance8.ForeColor = System.Drawing.Color.Blue
        Appearance8.TextVAlignAsString = "Middle"
        Me.UltraLabel9.Appearance = Appearance8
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
        Me.GroupBox7.Location = New System.Drawing.Point(6, 291)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        '
        'lblRemote5
        '
        Appearance9.ForeColor = System.Drawing.Color.Blue
        Appearance9.TextVAlignAsString = "Middle"
        Me.lblRemote5.Appearance = Appearance9
        Me.lblRemote5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote5.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote5.Name = "lblRemote5"
        Me.lblRemote5.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote5.TabIndex = 2
        Me.lblRemote5.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel11
        '
        Appearance10.ForeColor = System.Drawing.Color.Blue
        Appearance10.TextVAlignAsString = "Middle"
        Me.UltraLabel11.Appearance = Appearance10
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
        Me.GroupBox8.Location = New System.Drawing.Point(6, 462)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox8.TabIndex = 8
        Me.GroupBox8.TabStop = False
        '
        'lblRemote8
        '
        Appearance11.ForeColor = System.Drawing.Color.Blue
        Appearance11.TextVAlignAsString = "Middle"
        Me.lblRemote8.Appearance = Appearance11
        Me.lblRemote8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote8.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote8.Name = "lblRemote8"
        Me.lblRemote8.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote8.TabIndex = 2
        Me.lblRemote8.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel13
        '
        Appearance12.ForeColor = System.Drawing.Color.Blue
        Appearance12.TextVAlignAsString = "Middle"
        Me.UltraLabel13.Appearance = Appearance12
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
        Me.GroupBox9.Location = New System.Drawing.Point(6, 405)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox9.TabIndex = 9
        Me.GroupBox9.TabStop = False
        '
        'lblRemote7
        '
        Appearance13.ForeColor = System.Drawing.Color.Blue
        Appearance13.TextVAlignAsString = "Middle"
        Me.lblRemote7.Appearance = Appearance13
        Me.lblRemote7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote7.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote7.Name = "lblRemote7"
        Me.lblRemote7.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote7.TabIndex = 2
        Me.lblRemote7.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel15
        '
        Appearance14.ForeColor = System.Drawing.Color.Blue
        Appearance14.TextVAlignAsString = "Middle"
        Me.UltraLabel15.Appearance = Appearance14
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
        Me.GroupBox10.Location = New System.Drawing.Point(6, 348)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        '
        'lblRemote6
        '
        Appearance15.ForeColor = System.Drawing.Color.Blue
        Appearance15.TextVAlignAsString = "Middle"
        Me.lblRemote6.Appearance = Appearance15
        Me.lblRemote6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote6.Location = New System.Drawing.Point(193, 20)
        Me.lblRemote6.Name = "lblRemote6"
        Me.lblRemote6.Size = New System.Drawing.Size(708, 21)
        Me.lblRemote6.TabIndex = 2
        Me.lblRemote6.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel17
        '
        Appearance16.ForeColor = System.Drawing.Color.Blue
        Appearance16.TextVAlignAsString = "Middle"
        Me.UltraLabel17.Appearance = Appearance16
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
        Appearance17.TextVAlignAsString = "Middle"
        Me.lblInstruction.Appearance = Appearance17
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
        Me.GroupBox2.Location = New System.Drawing.Point(0, 575)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1038, 57)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1015, 563)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1007, 537)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Remote Connection"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox12)
        Me.TabPage2.Controls.Add(Me.GroupBox13)
        Me.TabPage2.Controls.Add(Me.GroupBox14)
        Me.TabPage2.Controls.Add(Me.GroupBox15)
        Me.TabPage2.Controls.Add(Me.GroupBox16)
        Me.TabPage2.Controls.Add(Me.GroupBox17)
        Me.TabPage2.Controls.Add(Me.GroupBox18)
        Me.TabPage2.Controls.Add(Me.GroupBox19)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1007, 537)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Local Connection"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.lblLocal8)
        Me.GroupBox12.Controls.Add(Me.UltraLabel8)
        Me.GroupBox12.Controls.Add(Me.btnLocal8)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 405)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox12.TabIndex = 17
        Me.GroupBox12.TabStop = False
        '
        'lblLocal8
        '
        Appearance18.ForeColor = System.Drawing.Color.Blue
        Appearance18.TextVAlignAsString = "Middle"
        Me.lblLocal8.Appearance = Appearance18
        Me.lblLocal8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocal8.Location = New System.Drawing.Point(193, 20)
        Me.lblLocal8.Name = "lblLocal8"
        Me.lblLocal8.Size = New System.Drawing.Size(708, 21)
        Me.lblLocal8.TabIndex = 2
        Me.lblLocal8.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel8
        '
        Appearance19.ForeColor = System.Drawing.Color.Blue
        Appearance19.TextVAlignAsString = "Middle"
        Me.UltraLabel8.Appearance = Appearance19
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel8.TabIndex = 1
        Me.UltraLabel8.Text = "Remote Site 8 :"
        '
        'btnLocal8
        '
        Me.btnLocal8.Location = New System.Drawing.Point(907, 12)
        Me.btnLocal8.Name = "btnLocal8"
        Me.btnLocal8.Size = New System.Drawing.Size(75, 39)
        Me.btnLocal8.TabIndex = 0
        Me.btnLocal8.Text = "Local 8"
        Me.btnLocal8.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.lblLocal1)
        Me.GroupBox13.Controls.Add(Me.UltraLabel12)
        Me.GroupBox13.Controls.Add(Me.btnLocal1)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox13.TabIndex = 11
        Me.GroupBox13.TabStop = False
        '
        'lblLocal1
        '
        Appearance20.ForeColor = System.Drawing.Color.Blue
        Appearance20.TextVAlignAsString = "Middle"
        Me.lblLocal1.Appearance = Appearance20
        Me.lblLocal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocal1.Location = New System.Drawing.Point(193, 20)
        Me.lblLocal1.Name = "lblLocal1"
        Me.lblLocal1.Size = New System.Drawing.Size(708, 21)
        Me.lblLocal1.TabIndex = 2
        Me.lblLocal1.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel12
        '
        Appearance21.ForeColor = System.Drawing.Color.Blue
        Appearance21.TextVAlignAsString = "Middle"
        Me.UltraLabel12.Appearance = Appearance21
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel12.TabIndex = 1
        Me.UltraLabel12.Text = "Remote Site 1 :"
        '
        'btnLocal1
        '
        Me.btnLocal1.Location = New System.Drawing.Point(907, 12)
        Me.btnLocal1.Name = "btnLocal1"
        Me.btnLocal1.Size = New System.Drawing.Size(75, 39)
        Me.btnLocal1.TabIndex = 0
        Me.btnLocal1.Text = "Local 1"
        Me.btnLocal1.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.lblLocal5)
        Me.GroupBox14.Controls.Add(Me.UltraLabel16)
        Me.GroupBox14.Controls.Add(Me.btnLocal5)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 234)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox14.TabIndex = 14
        Me.GroupBox14.TabStop = False
        '
        'lblLocal5
        '
        Appearance22.ForeColor = System.Drawing.Color.Blue
        Appearance22.TextVAlignAsString = "Middle"
        Me.lblLocal5.Appearance = Appearance22
        Me.lblLocal5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocal5.Location = New System.Drawing.Point(193, 20)
        Me.lblLocal5.Name = "lblLocal5"
        Me.lblLocal5.Size = New System.Drawing.Size(708, 21)
        Me.lblLocal5.TabIndex = 2
        Me.lblLocal5.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel16
        '
        Appearance23.ForeColor = System.Drawing.Color.Blue
        Appearance23.TextVAlignAsString = "Middle"
        Me.UltraLabel16.Appearance = Appearance23
        Me.UltraLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel16.TabIndex = 1
        Me.UltraLabel16.Text = "Remote Site 5 :"
        '
        'btnLocal5
        '
        Me.btnLocal5.Location = New System.Drawing.Point(907, 12)
        Me.btnLocal5.Name = "btnLocal5"
        Me.btnLocal5.Size = New System.Drawing.Size(75, 39)
        Me.btnLocal5.TabIndex = 0
        Me.btnLocal5.Text = "Local 5"
        Me.btnLocal5.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.lblLocal2)
        Me.GroupBox15.Controls.Add(Me.UltraLabel19)
        Me.GroupBox15.Controls.Add(Me.btnLocal2)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 63)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox15.TabIndex = 12
        Me.GroupBox15.TabStop = False
        '
        'lblLocal2
        '
        Appearance24.ForeColor = System.Drawing.Color.Blue
        Appearance24.TextVAlignAsString = "Middle"
        Me.lblLocal2.Appearance = Appearance24
        Me.lblLocal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocal2.Location = New System.Drawing.Point(193, 20)
        Me.lblLocal2.Name = "lblLocal2"
        Me.lblLocal2.Size = New System.Drawing.Size(708, 21)
        Me.lblLocal2.TabIndex = 2
        Me.lblLocal2.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel19
        '
        Appearance25.ForeColor = System.Drawing.Color.Blue
        Appearance25.TextVAlignAsString = "Middle"
        Me.UltraLabel19.Appearance = Appearance25
        Me.UltraLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel19.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel19.TabIndex = 1
        Me.UltraLabel19.Text = "Remote Site 2 : "
        '
        'btnLocal2
        '
        Me.btnLocal2.Location = New System.Drawing.Point(907, 12)
        Me.btnLocal2.Name = "btnLocal2"
        Me.btnLocal2.Size = New System.Drawing.Size(75, 39)
        Me.btnLocal2.TabIndex = 0
        Me.btnLocal2.Text = "Local 2"
        Me.btnLocal2.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.lblLocal7)
        Me.GroupBox16.Controls.Add(Me.UltraLabel21)
        Me.GroupBox16.Controls.Add(Me.btnLocal7)
        Me.GroupBox16.Location = New System.Drawing.Point(6, 348)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox16.TabIndex = 18
        Me.GroupBox16.TabStop = False
        '
        'lblLocal7
        '
        Appearance26.ForeColor = System.Drawing.Color.Blue
        Appearance26.TextVAlignAsString = "Middle"
        Me.lblLocal7.Appearance = Appearance26
        Me.lblLocal7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocal7.Location = New System.Drawing.Point(193, 20)
        Me.lblLocal7.Name = "lblLocal7"
        Me.lblLocal7.Size = New System.Drawing.Size(708, 21)
        Me.lblLocal7.TabIndex = 2
        Me.lblLocal7.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel21
        '
        Appearance27.ForeColor = System.Drawing.Color.Blue
        Appearance27.TextVAlignAsString = "Middle"
        Me.UltraLabel21.Appearance = Appearance27
        Me.UltraLabel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel21.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel21.Name = "UltraLabel21"
        Me.UltraLabel21.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel21.TabIndex = 1
        Me.UltraLabel21.Text = "Remote Site 7 :"
        '
        'btnLocal7
        '
        Me.btnLocal7.Location = New System.Drawing.Point(907, 12)
        Me.btnLocal7.Name = "btnLocal7"
        Me.btnLocal7.Size = New System.Drawing.Size(75, 39)
        Me.btnLocal7.TabIndex = 0
        Me.btnLocal7.Text = "Local 7"
        Me.btnLocal7.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.lblLocal3)
        Me.GroupBox17.Controls.Add(Me.UltraLabel23)
        Me.GroupBox17.Controls.Add(Me.btnLocal3)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 120)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox17.TabIndex = 13
        Me.GroupBox17.TabStop = False
        '
        'lblLocal3
        '
        Appearance28.ForeColor = System.Drawing.Color.Blue
        Appearance28.TextVAlignAsString = "Middle"
        Me.lblLocal3.Appearance = Appearance28
        Me.lblLocal3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocal3.Location = New System.Drawing.Point(193, 20)
        Me.lblLocal3.Name = "lblLocal3"
        Me.lblLocal3.Size = New System.Drawing.Size(708, 21)
        Me.lblLocal3.TabIndex = 2
        Me.lblLocal3.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel23
        '
        Appearance29.ForeColor = System.Drawing.Color.Blue
        Appearance29.TextVAlignAsString = "Middle"
        Me.UltraLabel23.Appearance = Appearance29
        Me.UltraLabel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel23.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel23.Name = "UltraLabel23"
        Me.UltraLabel23.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel23.TabIndex = 1
        Me.UltraLabel23.Text = "Remote Site 3 :"
        '
        'btnLocal3
        '
        Me.btnLocal3.Location = New System.Drawing.Point(907, 12)
        Me.btnLocal3.Name = "btnLocal3"
        Me.btnLocal3.Size = New System.Drawing.Size(75, 39)
        Me.btnLocal3.TabIndex = 0
        Me.btnLocal3.Text = "Local 3"
        Me.btnLocal3.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.lblLocal4)
        Me.GroupBox18.Controls.Add(Me.UltraLabel25)
        Me.GroupBox18.Controls.Add(Me.btnLocal4)
        Me.GroupBox18.Location = New System.Drawing.Point(6, 177)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox18.TabIndex = 15
        Me.GroupBox18.TabStop = False
        '
        'lblLocal4
        '
        Appearance30.ForeColor = System.Drawing.Color.Blue
        Appearance30.TextVAlignAsString = "Middle"
        Me.lblLocal4.Appearance = Appearance30
        Me.lblLocal4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocal4.Location = New System.Drawing.Point(193, 20)
        Me.lblLocal4.Name = "lblLocal4"
        Me.lblLocal4.Size = New System.Drawing.Size(708, 21)
        Me.lblLocal4.TabIndex = 2
        Me.lblLocal4.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel25
        '
        Appearance31.ForeColor = System.Drawing.Color.Blue
        Appearance31.TextVAlignAsString = "Middle"
        Me.UltraLabel25.Appearance = Appearance31
        Me.UltraLabel25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel25.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel25.Name = "UltraLabel25"
        Me.UltraLabel25.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel25.TabIndex = 1
        Me.UltraLabel25.Text = "Remote Site 4 :"
        '
        'btnLocal4
        '
        Me.btnLocal4.Location = New System.Drawing.Point(907, 12)
        Me.btnLocal4.Name = "btnLocal4"
        Me.btnLocal4.Size = New System.Drawing.Size(75, 39)
        Me.btnLocal4.TabIndex = 0
        Me.btnLocal4.Text = "Local 4"
        Me.btnLocal4.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.lblLocal6)
        Me.GroupBox19.Controls.Add(Me.UltraLabel27)
        Me.GroupBox19.Controls.Add(Me.btnLocal6)
        Me.GroupBox19.Location = New System.Drawing.Point(6, 291)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox19.TabIndex = 16
        Me.GroupBox19.TabStop = False
        '
        'lblLocal6
        '
        Appearance32.ForeColor = System.Drawing.Color.Blue
        Appearance32.TextVAlignAsString = "Middle"
        Me.lblLocal6.Appearance = Appearance32
        Me.lblLocal6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocal6.Location = New System.Drawing.Point(193, 20)
        Me.lblLocal6.Name = "lblLocal6"
        Me.lblLocal6.Size = New System.Drawing.Size(708, 21)
        Me.lblLocal6.TabIndex = 2
        Me.lblLocal6.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'UltraLabel27
        '
        Appearance33.ForeColor = System.Drawing.Color.Blue
        Appearance33.TextVAlignAsString = "Middle"
        Me.UltraLabel27.Appearance = Appearance33
        Me.UltraLabel27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel27.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel27.Name = "UltraLabel27"
        Me.UltraLabel27.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel27.TabIndex = 1
        Me.UltraLabel27.Text = "Remote Site 6 :"
        '
        'btnLocal6
        '
        Me.btnLocal6.Location = New System.Drawing.Point(907, 12)
        Me.btnLocal6.Name = "btnLocal6"
        Me.btnLocal6.Size = New System.Drawing.Size(75, 39)
        Me.btnLocal6.TabIndex = 0
        Me.btnLocal6.Text = "Local 6"
        Me.btnLocal6.UseVisualStyleBackColor = True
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
        'UltraLabel1
        '
        Appearance34.ForeColor = System.Drawing.Color.Red
        Appearance34.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance34
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 19)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(175, 21)
        Me.UltraLabel1.TabIndex = 1
        Me.UltraLabel1.Text = "HQ Connection String : "
        '
        'lblHQConnectionString
        '
        Appearance35.ForeColor = System.Drawing.Color.Red
        Appearance35.TextVAlignAsString = "Middle"
        Me.lblHQConnectionString.Appearance = Appearance35
        Me.lblHQConnectionString.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHQConnectionString.Location = New System.Drawing.Point(193, 20)
        Me.lblHQConnectionString.Name = "lblHQConnectionString"
        Me.lblHQConnectionString.Size = New System.Drawing.Size(708, 21)
        Me.lblHQConnectionString.TabIndex = 2
        Me.lblHQConnectionString.Text = "Data Source=dbserver.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableManag" & _
    "er_APP;Persist Security Info=True;User ID=sa;Password=<PASSWORD>"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblHQConnectionString)
        Me.GroupBox3.Controls.Add(Me.UltraLabel1)
        Me.GroupBox3.Controls.Add(Me.btnSetHQConnectionString)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(994, 57)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'frmSetSynchConnections_V2_HQ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1038, 632)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetSynchConnections_V2_HQ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set Synch Connections"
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
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRemote1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRemote2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRemote3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRemote4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRemote5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRemote8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote8 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRemote7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote7 As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRemote6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnRemote6 As System.Windows.Forms.Button
    Friend WithEvents lblInstruction As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHQConnectionString As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnSetHQConnectionString As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLocal8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnLocal8 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLocal1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnLocal1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLocal5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnLocal5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLocal2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnLocal2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLocal7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel21 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnLocal7 As System.Windows.Forms.Button
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLocal3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel23 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnLocal3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLocal4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel25 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnLocal4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLocal6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel27 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnLocal6 As System.Windows.Forms.Button
End Class
