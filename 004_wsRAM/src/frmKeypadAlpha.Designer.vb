<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeypadAlpha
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
        Me.but15 = New System.Windows.Forms.Button
        Me.butTab = New System.Windows.Forms.Button
        Me.but16 = New System.Windows.Forms.Button
        Me.but17 = New System.Windows.Forms.Button
        Me.but18 = New System.Windows.Forms.Button
        Me.but19 = New System.Windows.Forms.Button
        Me.but20 = New System.Windows.Forms.Button
        Me.but21 = New System.Windows.Forms.Button
        Me.but22 = New System.Windows.Forms.Button
        Me.but23 = New System.Windows.Forms.Button
        Me.but24 = New System.Windows.Forms.Button
        Me.but25 = New System.Windows.Forms.Button
        Me.but26 = New System.Windows.Forms.Button
        Me.but27 = New System.Windows.Forms.Button
        Me.butBackspace = New System.Windows.Forms.Button
        Me.but30 = New System.Windows.Forms.Button
        Me.but31 = New System.Windows.Forms.Button
        Me.but32 = New System.Windows.Forms.Button
        Me.but33 = New System.Windows.Forms.Button
        Me.but34 = New System.Windows.Forms.Button
        Me.but35 = New System.Windows.Forms.Button
        Me.but36 = New System.Windows.Forms.Button
        Me.but37 = New System.Windows.Forms.Button
        Me.but38 = New System.Windows.Forms.Button
        Me.but39 = New System.Windows.Forms.Button
        Me.but40 = New System.Windows.Forms.Button
        Me.but41 = New System.Windows.Forms.Button
        Me.but42 = New System.Windows.Forms.Button
        Me.but44 = New System.Windows.Forms.Button
        Me.but45 = New System.Windows.Forms.Button
        Me.but46 = New System.Windows.Forms.Button
        Me.but47 = New System.Windows.Forms.Button
        Me.but48 = New System.Windows.Forms.Button
        Me.but49 = New System.Windows.Forms.Button
        Me.but50 = New System.Windows.Forms.Button
        Me.but51 = New System.Windows.Forms.Button
        Me.but52 = New System.Windows.Forms.Button
        Me.but53 = New System.Windows.Forms.Button
        Me.but54 = New System.Windows.Forms.Button
        Me.butEnter = New System.Windows.Forms.Button
        Me.but57 = New System.Windows.Forms.Button
        Me.but58 = New System.Windows.Forms.Button
        Me.but59 = New System.Windows.Forms.Button
        Me.but60 = New System.Windows.Forms.Button
        Me.but61 = New System.Windows.Forms.Button
        Me.but62 = New System.Windows.Forms.Button
        Me.but63 = New System.Windows.Forms.Button
        Me.but64 = New System.Windows.Forms.Button
        Me.but65 = New System.Windows.Forms.Button
        Me.but66 = New System.Windows.Forms.Button
        Me.but71 = New System.Windows.Forms.Button
        Me.chkCaps = New System.Windows.Forms.CheckBox
        Me.chkLShift = New System.Windows.Forms.CheckBox
        Me.chkRShift = New System.Windows.Forms.CheckBox
        Me.txtText = New System.Windows.Forms.TextBox
        Me.lblPrompt = New System.Windows.Forms.Label
        Me.butDelete = New System.Windows.Forms.Button
        Me.butEscape = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'but15
        '
        Me.but15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but15.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but15.Location = New System.Drawing.Point(10, 72)
        Me.but15.Margin = New System.Windows.Forms.Padding(0)
        Me.but15.Name = "but15"
        Me.but15.Size = New System.Drawing.Size(60, 60)
        Me.but15.TabIndex = 16
        Me.but15.Tag = "15"
        Me.but15.Text = "`"
        Me.but15.UseVisualStyleBackColor = True
        '
        'butTab
        '
        Me.butTab.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butTab.Enabled = False
        Me.butTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab.Location = New System.Drawing.Point(9, 132)
        Me.butTab.Margin = New System.Windows.Forms.Padding(0)
        Me.butTab.Name = "butTab"
        Me.butTab.Size = New System.Drawing.Size(70, 60)
        Me.butTab.TabIndex = 30
        Me.butTab.Tag = "29"
        Me.butTab.Text = "⇥"
        Me.butTab.UseVisualStyleBackColor = True
        '
        'but16
        '
        Me.but16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but16.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but16.Location = New System.Drawing.Point(70, 72)
        Me.but16.Margin = New System.Windows.Forms.Padding(0)
        Me.but16.Name = "but16"
        Me.but16.Size = New System.Drawing.Size(60, 60)
        Me.but16.TabIndex = 17
        Me.but16.Tag = "16"
        Me.but16.Text = "1"
        Me.but16.UseVisualStyleBackColor = True
        '
        'but17
        '
        Me.but17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but17.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but17.Location = New System.Drawing.Point(130, 72)
        Me.but17.Margin = New System.Windows.Forms.Padding(0)
        Me.but17.Name = "but17"
        Me.but17.Size = New System.Drawing.Size(60, 60)
        Me.but17.TabIndex = 18
        Me.but17.Tag = "17"
        Me.but17.Text = "2"
        Me.but17.UseVisualStyleBackColor = True
        '
        'but18
        '
        Me.but18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but18.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but18.Location = New System.Drawing.Point(190, 72)
        Me.but18.Margin = New System.Windows.Forms.Padding(0)
        Me.but18.Name = "but18"
        Me.but18.Size = New System.Drawing.Size(60, 60)
        Me.but18.TabIndex = 19
        Me.but18.Tag = "18"
        Me.but18.Text = "3"
        Me.but18.UseVisualStyleBackColor = True
        '
        'but19
        '
        Me.but19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but19.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but19.Location = New System.Drawing.Point(250, 72)
        Me.but19.Margin = New System.Windows.Forms.Padding(0)
        Me.but19.Name = "but19"
        Me.but19.Size = New System.Drawing.Size(60, 60)
        Me.but19.TabIndex = 20
        Me.but19.Tag = "19"
        Me.but19.Text = "4"
        Me.but19.UseVisualStyleBackColor = True
        '
        'but20
        '
        Me.but20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but20.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but20.Location = New System.Drawing.Point(310, 72)
        Me.but20.Margin = New System.Windows.Forms.Padding(0)
        Me.but20.Name = "but20"
        Me.but20.Size = New System.Drawing.Size(60, 60)
        Me.but20.TabIndex = 21
        Me.but20.Tag = "20"
        Me.but20.Text = "5"
        Me.but20.UseVisualStyleBackColor = True
        '
        'but21
        '
        Me.but21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but21.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but21.Location = New System.Drawing.Point(370, 72)
        Me.but21.Margin = New System.Windows.Forms.Padding(0)
        Me.but21.Name = "but21"
        Me.but21.Size = New System.Drawing.Size(60, 60)
        Me.but21.TabIndex = 22
        Me.but21.Tag = "21"
        Me.but21.Text = "6"
        Me.but21.UseVisualStyleBackColor = True
        '
        'but22
        '
        Me.but22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but22.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but22.Location = New System.Drawing.Point(430, 72)
        Me.but22.Margin = New System.Windows.Forms.Padding(0)
        Me.but22.Name = "but22"
        Me.but22.Size = New System.Drawing.Size(60, 60)
        Me.but22.TabIndex = 23
        Me.but22.Tag = "22"
        Me.but22.Text = "7"
        Me.but22.UseVisualStyleBackColor = True
        '
        'but23
        '
        Me.but23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but23.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but23.Location = New System.Drawing.Point(490, 72)
        Me.but23.Margin = New System.Windows.Forms.Padding(0)
        Me.but23.Name = "but23"
        Me.but23.Size = New System.Drawing.Size(60, 60)
        Me.but23.TabIndex = 24
        Me.but23.Tag = "23"
        Me.but23.Text = "8"
        Me.but23.UseVisualStyleBackColor = True
        '
        'but24
        '
        Me.but24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but24.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but24.Location = New System.Drawing.Point(550, 72)
        Me.but24.Margin = New System.Windows.Forms.Padding(0)
        Me.but24.Name = "but24"
        Me.but24.Size = New System.Drawing.Size(60, 60)
        Me.but24.TabIndex = 25
        Me.but24.Tag = "24"
        Me.but24.Text = "9"
        Me.but24.UseVisualStyleBackColor = True
        '
        'but25
        '
        Me.but25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but25.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but25.Location = New System.Drawing.Point(610, 72)
        Me.but25.Margin = New System.Windows.Forms.Padding(0)
        Me.but25.Name = "but25"
        Me.but25.Size = New System.Drawing.Size(60, 60)
        Me.but25.TabIndex = 26
        Me.but25.Tag = "25"
        Me.but25.Text = "0"
        Me.but25.UseVisualStyleBackColor = True
        '
        'but26
        '
        Me.but26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but26.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but26.Location = New System.Drawing.Point(670, 72)
        Me.but26.Margin = New System.Windows.Forms.Padding(0)
        Me.but26.Name = "but26"
        Me.but26.Size = New System.Drawing.Size(60, 60)
        Me.but26.TabIndex = 27
        Me.but26.Tag = "26"
        Me.but26.Text = "-"
        Me.but26.UseVisualStyleBackColor = True
        '
        'but27
        '
        Me.but27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but27.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but27.Location = New System.Drawing.Point(730, 72)
        Me.but27.Margin = New System.Windows.Forms.Padding(0)
        Me.but27.Name = "but27"
        Me.but27.Size = New System.Drawing.Size(60, 60)
        Me.but27.TabIndex = 28
        Me.but27.Tag = "27"
        Me.but27.Text = "="
        Me.but27.UseVisualStyleBackColor = True
        '
        'butBackspace
        '
        Me.butBackspace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butBackspace.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butBackspace.Location = New System.Drawing.Point(790, 72)
        Me.butBackspace.Margin = New System.Windows.Forms.Padding(0)
        Me.butBackspace.Name = "butBackspace"
        Me.butBackspace.Size = New System.Drawing.Size(92, 60)
        Me.butBackspace.TabIndex = 29
        Me.butBackspace.Tag = "28"
        Me.butBackspace.Text = "←"
        Me.butBackspace.UseVisualStyleBackColor = True
        '
        'but30
        '
        Me.but30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but30.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but30.Location = New System.Drawing.Point(79, 132)
        Me.but30.Margin = New System.Windows.Forms.Padding(0)
        Me.but30.Name = "but30"
        Me.but30.Size = New System.Drawing.Size(60, 60)
        Me.but30.TabIndex = 31
        Me.but30.Tag = "30"
        Me.but30.Text = "q"
        Me.but30.UseVisualStyleBackColor = True
        '
        'but31
        '
        Me.but31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but31.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but31.Location = New System.Drawing.Point(139, 132)
        Me.but31.Margin = New System.Windows.Forms.Padding(0)
        Me.but31.Name = "but31"
        Me.but31.Size = New System.Drawing.Size(60, 60)
        Me.but31.TabIndex = 32
        Me.but31.Tag = "31"
        Me.but31.Text = "w"
        Me.but31.UseVisualStyleBackColor = True
        '
        'but32
        '
        Me.but32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but32.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but32.Location = New System.Drawing.Point(199, 132)
        Me.but32.Margin = New System.Windows.Forms.Padding(0)
        Me.but32.Name = "but32"
        Me.but32.Size = New System.Drawing.Size(60, 60)
        Me.but32.TabIndex = 33
        Me.but32.Tag = "32"
        Me.but32.Text = "e"
        Me.but32.UseVisualStyleBackColor = True
        '
        'but33
        '
        Me.but33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but33.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but33.Location = New System.Drawing.Point(259, 132)
        Me.but33.Margin = New System.Windows.Forms.Padding(0)
        Me.but33.Name = "but33"
        Me.but33.Size = New System.Drawing.Size(60, 60)
        Me.but33.TabIndex = 34
        Me.but33.Tag = "33"
        Me.but33.Text = "r"
        Me.but33.UseVisualStyleBackColor = True
        '
        'but34
        '
        Me.but34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but34.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but34.Location = New System.Drawing.Point(319, 132)
        Me.but34.Margin = New System.Windows.Forms.Padding(0)
        Me.but34.Name = "but34"
        Me.but34.Size = New System.Drawing.Size(60, 60)
        Me.but34.TabIndex = 35
        Me.but34.Tag = "34"
        Me.but34.Text = "t"
        Me.but34.UseVisualStyleBackColor = True
        '
        'but35
        '
        Me.but35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but35.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but35.Location = New System.Drawing.Point(379, 132)
        Me.but35.Margin = New System.Windows.Forms.Padding(0)
        Me.but35.Name = "but35"
        Me.but35.Size = New System.Drawing.Size(60, 60)
        Me.but35.TabIndex = 36
        Me.but35.Tag = "35"
        Me.but35.Text = "y"
        Me.but35.UseVisualStyleBackColor = True
        '
        'but36
        '
        Me.but36.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but36.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but36.Location = New System.Drawing.Point(439, 132)
        Me.but36.Margin = New System.Windows.Forms.Padding(0)
        Me.but36.Name = "but36"
        Me.but36.Size = New System.Drawing.Size(60, 60)
        Me.but36.TabIndex = 37
        Me.but36.Tag = "36"
        Me.but36.Text = "u"
        Me.but36.UseVisualStyleBackColor = True
        '
        'but37
        '
        Me.but37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but37.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but37.Location = New System.Drawing.Point(499, 132)
        Me.but37.Margin = New System.Windows.Forms.Padding(0)
        Me.but37.Name = "but37"
        Me.but37.Size = New System.Drawing.Size(60, 60)
        Me.but37.TabIndex = 38
        Me.but37.Tag = "37"
        Me.but37.Text = "i"
        Me.but37.UseVisualStyleBackColor = True
        '
        'but38
        '
        Me.but38.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but38.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but38.Location = New System.Drawing.Point(559, 132)
        Me.but38.Margin = New System.Windows.Forms.Padding(0)
        Me.but38.Name = "but38"
        Me.but38.Size = New System.Drawing.Size(60, 60)
        Me.but38.TabIndex = 39
        Me.but38.Tag = "38"
        Me.but38.Text = "o"
        Me.but38.UseVisualStyleBackColor = True
        '
        'but39
        '
        Me.but39.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but39.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but39.Location = New System.Drawing.Point(619, 132)
        Me.but39.Margin = New System.Windows.Forms.Padding(0)
        Me.but39.Name = "but39"
        Me.but39.Size = New System.Drawing.Size(60, 60)
        Me.but39.TabIndex = 40
        Me.but39.Tag = "39"
        Me.but39.Text = "p"
        Me.but39.UseVisualStyleBackColor = True
        '
        'but40
        '
        Me.but40.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but40.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but40.Location = New System.Drawing.Point(679, 132)
        Me.but40.Margin = New System.Windows.Forms.Padding(0)
        Me.but40.Name = "but40"
        Me.but40.Size = New System.Drawing.Size(60, 60)
        Me.but40.TabIndex = 41
        Me.but40.Tag = "40"
        Me.but40.Text = "["
        Me.but40.UseVisualStyleBackColor = True
        '
        'but41
        '
        Me.but41.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but41.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but41.Location = New System.Drawing.Point(739, 132)
        Me.but41.Margin = New System.Windows.Forms.Padding(0)
        Me.but41.Name = "but41"
        Me.but41.Size = New System.Drawing.Size(60, 60)
        Me.but41.TabIndex = 42
        Me.but41.Tag = "41"
        Me.but41.Text = "]"
        Me.but41.UseVisualStyleBackColor = True
        '
        'but42
        '
        Me.but42.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but42.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but42.Location = New System.Drawing.Point(799, 132)
        Me.but42.Margin = New System.Windows.Forms.Padding(0)
        Me.but42.Name = "but42"
        Me.but42.Size = New System.Drawing.Size(83, 60)
        Me.but42.TabIndex = 43
        Me.but42.Tag = "42"
        Me.but42.Text = "\"
        Me.but42.UseVisualStyleBackColor = True
        '
        'but44
        '
        Me.but44.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but44.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but44.Location = New System.Drawing.Point(96, 192)
        Me.but44.Margin = New System.Windows.Forms.Padding(0)
        Me.but44.Name = "but44"
        Me.but44.Size = New System.Drawing.Size(60, 60)
        Me.but44.TabIndex = 45
        Me.but44.Tag = "44"
        Me.but44.Text = "a"
        Me.but44.UseVisualStyleBackColor = True
        '
        'but45
        '
        Me.but45.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but45.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but45.Location = New System.Drawing.Point(156, 192)
        Me.but45.Margin = New System.Windows.Forms.Padding(0)
        Me.but45.Name = "but45"
        Me.but45.Size = New System.Drawing.Size(60, 60)
        Me.but45.TabIndex = 46
        Me.but45.Tag = "45"
        Me.but45.Text = "s"
        Me.but45.UseVisualStyleBackColor = True
        '
        'but46
        '
        Me.but46.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but46.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but46.Location = New System.Drawing.Point(216, 192)
        Me.but46.Margin = New System.Windows.Forms.Padding(0)
        Me.but46.Name = "but46"
        Me.but46.Size = New System.Drawing.Size(60, 60)
        Me.but46.TabIndex = 47
        Me.but46.Tag = "46"
        Me.but46.Text = "d"
        Me.but46.UseVisualStyleBackColor = True
        '
        'but47
        '
        Me.but47.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but47.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but47.Location = New System.Drawing.Point(276, 192)
        Me.but47.Margin = New System.Windows.Forms.Padding(0)
        Me.but47.Name = "but47"
        Me.but47.Size = New System.Drawing.Size(60, 60)
        Me.but47.TabIndex = 48
        Me.but47.Tag = "47"
        Me.but47.Text = "f"
        Me.but47.UseVisualStyleBackColor = True
        '
        'but48
        '
        Me.but48.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but48.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but48.Location = New System.Drawing.Point(336, 192)
        Me.but48.Margin = New System.Windows.Forms.Padding(0)
        Me.but48.Name = "but48"
        Me.but48.Size = New System.Drawing.Size(60, 60)
        Me.but48.TabIndex = 49
        Me.but48.Tag = "48"
        Me.but48.Text = "g"
        Me.but48.UseVisualStyleBackColor = True
        '
        'but49
        '
        Me.but49.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but49.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but49.Location = New System.Drawing.Point(396, 192)
        Me.but49.Margin = New System.Windows.Forms.Padding(0)
        Me.but49.Name = "but49"
        Me.but49.Size = New System.Drawing.Size(60, 60)
        Me.but49.TabIndex = 50
        Me.but49.Tag = "49"
        Me.but49.Text = "h"
        Me.but49.UseVisualStyleBackColor = True
        '
        'but50
        '
        Me.but50.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but50.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but50.Location = New System.Drawing.Point(456, 192)
        Me.but50.Margin = New System.Windows.Forms.Padding(0)
        Me.but50.Name = "but50"
        Me.but50.Size = New System.Drawing.Size(60, 60)
        Me.but50.TabIndex = 51
        Me.but50.Tag = "50"
        Me.but50.Text = "j"
        Me.but50.UseVisualStyleBackColor = True
        '
        'but51
        '
        Me.but51.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but51.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but51.Location = New System.Drawing.Point(516, 192)
        Me.but51.Margin = New System.Windows.Forms.Padding(0)
        Me.but51.Name = "but51"
        Me.but51.Size = New System.Drawing.Size(60, 60)
        Me.but51.TabIndex = 52
        Me.but51.Tag = "51"
        Me.but51.Text = "k"
        Me.but51.UseVisualStyleBackColor = True
        '
        'but52
        '
        Me.but52.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but52.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but52.Location = New System.Drawing.Point(576, 192)
        Me.but52.Margin = New System.Windows.Forms.Padding(0)
        Me.but52.Name = "but52"
        Me.but52.Size = New System.Drawing.Size(60, 60)
        Me.but52.TabIndex = 53
        Me.but52.Tag = "52"
        Me.but52.Text = "l"
        Me.but52.UseVisualStyleBackColor = True
        '
        'but53
        '
        Me.but53.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but53.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but53.Location = New System.Drawing.Point(636, 192)
        Me.but53.Margin = New System.Windows.Forms.Padding(0)
        Me.but53.Name = "but53"
        Me.but53.Size = New System.Drawing.Size(60, 60)
        Me.but53.TabIndex = 54
        Me.but53.Tag = "53"
        Me.but53.Text = ";"
        Me.but53.UseVisualStyleBackColor = True
        '
        'but54
        '
        Me.but54.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but54.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but54.Location = New System.Drawing.Point(696, 192)
        Me.but54.Margin = New System.Windows.Forms.Padding(0)
        Me.but54.Name = "but54"
        Me.but54.Size = New System.Drawing.Size(60, 60)
        Me.but54.TabIndex = 55
        Me.but54.Tag = "54"
        Me.but54.Text = "'"
        Me.but54.UseVisualStyleBackColor = True
        '
        'butEnter
        '
        Me.butEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEnter.Location = New System.Drawing.Point(756, 192)
        Me.butEnter.Margin = New System.Windows.Forms.Padding(0)
        Me.butEnter.Name = "butEnter"
        Me.butEnter.Size = New System.Drawing.Size(126, 60)
        Me.butEnter.TabIndex = 56
        Me.butEnter.Tag = "55"
        Me.butEnter.Text = "↩ Enter"
        Me.butEnter.UseVisualStyleBackColor = True
        '
        'but57
        '
        Me.but57.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but57.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but57.Location = New System.Drawing.Point(130, 252)
        Me.but57.Margin = New System.Windows.Forms.Padding(0)
        Me.but57.Name = "but57"
        Me.but57.Size = New System.Drawing.Size(60, 60)
        Me.but57.TabIndex = 58
        Me.but57.Tag = "57"
        Me.but57.Text = "z"
        Me.but57.UseVisualStyleBackColor = True
        '
        'but58
        '
        Me.but58.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but58.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but58.Location = New System.Drawing.Point(190, 252)
        Me.but58.Margin = New System.Windows.Forms.Padding(0)
        Me.but58.Name = "but58"
        Me.but58.Size = New System.Drawing.Size(60, 60)
        Me.but58.TabIndex = 59
        Me.but58.Tag = "58"
        Me.but58.Text = "x"
        Me.but58.UseVisualStyleBackColor = True
        '
        'but59
        '
        Me.but59.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but59.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but59.Location = New System.Drawing.Point(250, 252)
        Me.but59.Margin = New System.Windows.Forms.Padding(0)
        Me.but59.Name = "but59"
        Me.but59.Size = New System.Drawing.Size(60, 60)
        Me.but59.TabIndex = 60
        Me.but59.Tag = "59"
        Me.but59.Text = "c"
        Me.but59.UseVisualStyleBackColor = True
        '
        'but60
        '
        Me.but60.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but60.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but60.Location = New System.Drawing.Point(310, 252)
        Me.but60.Margin = New System.Windows.Forms.Padding(0)
        Me.but60.Name = "but60"
        Me.but60.Size = New System.Drawing.Size(60, 60)
        Me.but60.TabIndex = 61
        Me.but60.Tag = "60"
        Me.but60.Text = "v"
        Me.but60.UseVisualStyleBackColor = True
        '
        'but61
        '
        Me.but61.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but61.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but61.Location = New System.Drawing.Point(370, 252)
        Me.but61.Margin = New System.Windows.Forms.Padding(0)
        Me.but61.Name = "but61"
        Me.but61.Size = New System.Drawing.Size(60, 60)
        Me.but61.TabIndex = 62
        Me.but61.Tag = "61"
        Me.but61.Text = "b"
        Me.but61.UseVisualStyleBackColor = True
        '
        'but62
        '
        Me.but62.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but62.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but62.Location = New System.Drawing.Point(430, 252)
        Me.but62.Margin = New System.Windows.Forms.Padding(0)
        Me.but62.Name = "but62"
        Me.but62.Size = New System.Drawing.Size(60, 60)
        Me.but62.TabIndex = 63
        Me.but62.Tag = "62"
        Me.but62.Text = "n"
        Me.but62.UseVisualStyleBackColor = True
        '
        'but63
        '
        Me.but63.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but63.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but63.Location = New System.Drawing.Point(490, 252)
        Me.but63.Margin = New System.Windows.Forms.Padding(0)
        Me.but63.Name = "but63"
        Me.but63.Size = New System.Drawing.Size(60, 60)
        Me.but63.TabIndex = 64
        Me.but63.Tag = "63"
        Me.but63.Text = "m"
        Me.but63.UseVisualStyleBackColor = True
        '
        'but64
        '
        Me.but64.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but64.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but64.Location = New System.Drawing.Point(550, 252)
        Me.but64.Margin = New System.Windows.Forms.Padding(0)
        Me.but64.Name = "but64"
        Me.but64.Size = New System.Drawing.Size(60, 60)
        Me.but64.TabIndex = 65
        Me.but64.Tag = "64"
        Me.but64.Text = ","
        Me.but64.UseVisualStyleBackColor = True
        '
        'but65
        '
        Me.but65.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but65.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but65.Location = New System.Drawing.Point(610, 252)
        Me.but65.Margin = New System.Windows.Forms.Padding(0)
        Me.but65.Name = "but65"
        Me.but65.Size = New System.Drawing.Size(60, 60)
        Me.but65.TabIndex = 66
        Me.but65.Tag = "65"
        Me.but65.Text = "."
        Me.but65.UseVisualStyleBackColor = True
        '
        'but66
        '
        Me.but66.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but66.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but66.Location = New System.Drawing.Point(670, 252)
        Me.but66.Margin = New System.Windows.Forms.Padding(0)
        Me.but66.Name = "but66"
        Me.but66.Size = New System.Drawing.Size(60, 60)
        Me.but66.TabIndex = 67
        Me.but66.Tag = "66"
        Me.but66.Text = "/"
        Me.but66.UseVisualStyleBackColor = True
        '
        'but71
        '
        Me.but71.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but71.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but71.Location = New System.Drawing.Point(159, 312)
        Me.but71.Margin = New System.Windows.Forms.Padding(0)
        Me.but71.Name = "but71"
        Me.but71.Size = New System.Drawing.Size(551, 60)
        Me.but71.TabIndex = 72
        Me.but71.Tag = "71"
        Me.but71.Text = " "
        Me.but71.UseVisualStyleBackColor = True
        '
        'chkCaps
        '
        Me.chkCaps.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCaps.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCaps.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCaps.Location = New System.Drawing.Point(10, 192)
        Me.chkCaps.Margin = New System.Windows.Forms.Padding(0)
        Me.chkCaps.Name = "chkCaps"
        Me.chkCaps.Size = New System.Drawing.Size(86, 60)
        Me.chkCaps.TabIndex = 44
        Me.chkCaps.Tag = "43"
        Me.chkCaps.Text = "CAPS"
        Me.chkCaps.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCaps.UseVisualStyleBackColor = True
        '
        'chkLShift
        '
        Me.chkLShift.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLShift.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkLShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLShift.Location = New System.Drawing.Point(10, 252)
        Me.chkLShift.Margin = New System.Windows.Forms.Padding(0)
        Me.chkLShift.Name = "chkLShift"
        Me.chkLShift.Size = New System.Drawing.Size(120, 60)
        Me.chkLShift.TabIndex = 57
        Me.chkLShift.Tag = "56"
        Me.chkLShift.Text = "SHIFT"
        Me.chkLShift.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkLShift.UseVisualStyleBackColor = True
        '
        'chkRShift
        '
        Me.chkRShift.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkRShift.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRShift.Location = New System.Drawing.Point(730, 252)
        Me.chkRShift.Margin = New System.Windows.Forms.Padding(0)
        Me.chkRShift.Name = "chkRShift"
        Me.chkRShift.Size = New System.Drawing.Size(152, 60)
        Me.chkRShift.TabIndex = 68
        Me.chkRShift.Tag = "67"
        Me.chkRShift.Text = "SHIFT"
        Me.chkRShift.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRShift.UseVisualStyleBackColor = True
        '
        'txtText
        '
        Me.txtText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtText.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtText.Location = New System.Drawing.Point(9, 14)
        Me.txtText.Margin = New System.Windows.Forms.Padding(0)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(873, 44)
        Me.txtText.TabIndex = 0
        '
        'lblPrompt
        '
        Me.lblPrompt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.Location = New System.Drawing.Point(12, 134)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(867, 29)
        Me.lblPrompt.TabIndex = 94
        '
        'butDelete
        '
        Me.butDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDelete.Location = New System.Drawing.Point(710, 312)
        Me.butDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(172, 60)
        Me.butDelete.TabIndex = 15
        Me.butDelete.Tag = "14"
        Me.butDelete.Text = "Del"
        Me.butDelete.UseVisualStyleBackColor = True
        '
        'butEscape
        '
        Me.butEscape.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butEscape.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEscape.Location = New System.Drawing.Point(10, 312)
        Me.butEscape.Margin = New System.Windows.Forms.Padding(0)
        Me.butEscape.Name = "butEscape"
        Me.butEscape.Size = New System.Drawing.Size(146, 60)
        Me.butEscape.TabIndex = 95
        Me.butEscape.Tag = "0"
        Me.butEscape.Text = "Esc"
        Me.butEscape.UseVisualStyleBackColor = True
        '
        'frmKeypadAlpha
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(891, 376)
        Me.ControlBox = False
        Me.Controls.Add(Me.butEscape)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.chkRShift)
        Me.Controls.Add(Me.chkLShift)
        Me.Controls.Add(Me.chkCaps)
        Me.Controls.Add(Me.butDelete)
        Me.Controls.Add(Me.but71)
        Me.Controls.Add(Me.but66)
        Me.Controls.Add(Me.but65)
        Me.Controls.Add(Me.but64)
        Me.Controls.Add(Me.but63)
        Me.Controls.Add(Me.but62)
        Me.Controls.Add(Me.but61)
        Me.Controls.Add(Me.but60)
        Me.Controls.Add(Me.but59)
        Me.Controls.Add(Me.but58)
        Me.Controls.Add(Me.but57)
        Me.Controls.Add(Me.butEnter)
        Me.Controls.Add(Me.but54)
        Me.Controls.Add(Me.but53)
        Me.Controls.Add(Me.but52)
        Me.Controls.Add(Me.but51)
        Me.Controls.Add(Me.but50)
        Me.Controls.Add(Me.but49)
        Me.Controls.Add(Me.but48)
        Me.Controls.Add(Me.but47)
        Me.Controls.Add(Me.but46)
        Me.Controls.Add(Me.but45)
        Me.Controls.Add(Me.but44)
        Me.Controls.Add(Me.but42)
        Me.Controls.Add(Me.but41)
        Me.Controls.Add(Me.but40)
        Me.Controls.Add(Me.but39)
        Me.Controls.Add(Me.but38)
        Me.Controls.Add(Me.but37)
        Me.Controls.Add(Me.but36)
        Me.Controls.Add(Me.but35)
        Me.Controls.Add(Me.but34)
        Me.Controls.Add(Me.but33)
        Me.Controls.Add(Me.but32)
        Me.Controls.Add(Me.but31)
        Me.Controls.Add(Me.but30)
        Me.Controls.Add(Me.butBackspace)
        Me.Controls.Add(Me.but27)
        Me.Controls.Add(Me.but26)
        Me.Controls.Add(Me.but25)
        Me.Controls.Add(Me.but24)
        Me.Controls.Add(Me.but23)
        Me.Controls.Add(Me.but22)
        Me.Controls.Add(Me.but21)
        Me.Controls.Add(Me.but20)
        Me.Controls.Add(Me.but19)
        Me.Controls.Add(Me.but18)
        Me.Controls.Add(Me.but17)
        Me.Controls.Add(Me.but16)
        Me.Controls.Add(Me.butTab)
        Me.Controls.Add(Me.but15)
        Me.Controls.Add(Me.lblPrompt)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeypadAlpha"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Keyboard"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents but15 As System.Windows.Forms.Button
    Friend WithEvents butTab As System.Windows.Forms.Button
    Friend WithEvents but16 As System.Windows.Forms.Button
    Friend WithEvents but17 As System.Windows.Forms.Button
    Friend WithEvents but18 As System.Windows.Forms.Button
    Friend WithEvents but19 As System.Windows.Forms.Button
    Friend WithEvents but20 As System.Windows.Forms.Button
    Friend WithEvents but21 As System.Windows.Forms.Button
    Friend WithEvents but22 As System.Windows.Forms.Button
    Friend WithEvents but23 As System.Windows.Forms.Button
    Friend WithEvents but24 As System.Windows.Forms.Button
    Friend WithEvents but25 As System.Windows.Forms.Button
    Friend WithEvents but26 As System.Windows.Forms.Button
    Friend WithEvents but27 As System.Windows.Forms.Button
    Friend WithEvents butBackspace As System.Windows.Forms.Button
    Friend WithEvents but30 As System.Windows.Forms.Button
    Friend WithEvents but31 As System.Windows.Forms.Button
    Friend WithEvents but32 As System.Windows.Forms.Button
    Friend WithEvents but33 As System.Windows.Forms.Button
    Friend WithEvents but34 As System.Windows.Forms.Button
    Friend WithEvents but35 As System.Windows.Forms.Button
    Friend WithEvents but36 As System.Windows.Forms.Button
    Friend WithEvents but37 As System.Windows.Forms.Button
    Friend WithEvents but38 As System.Windows.Forms.Button
    Friend WithEvents but39 As System.Windows.Forms.Button
    Friend WithEvents but40 As System.Windows.Forms.Button
    Friend WithEvents but41 As System.Windows.Forms.Button
    Friend WithEvents but42 As System.Windows.Forms.Button
    Friend WithEvents but44 As System.Windows.Forms.Button
    Friend WithEvents but45 As System.Windows.Forms.Button
    Friend WithEvents but46 As System.Windows.Forms.Button
    Friend WithEvents but47 As System.Windows.Forms.Button
    Friend WithEvents but48 As System.Windows.Forms.Button
    Friend WithEvents but49 As System.Windows.Forms.Button
    Friend WithEvents but50 As System.Windows.Forms.Button
    Friend WithEvents but51 As System.Windows.Forms.Button
    Friend WithEvents but52 As System.Windows.Forms.Button
    Friend WithEvents but53 As System.Windows.Forms.Button
    Friend WithEvents but54 As System.Windows.Forms.Button
    Friend WithEvents butEnter As System.Windows.Forms.Button
    Friend WithEvents but57 As System.Windows.Forms.Button
    Friend WithEvents but58 As System.Windows.Forms.Button
    Friend WithEvents but59 As System.Windows.Forms.Button
    Friend WithEvents but60 As System.Windows.Forms.Button
    Friend WithEvents but61 As System.Windows.Forms.Button
    Friend WithEvents but62 As System.Windows.Forms.Button
    Friend WithEvents but63 As System.Windows.Forms.Button
    Friend WithEvents but64 As System.Windows.Forms.Button
    Friend WithEvents but65 As System.Windows.Forms.Button
    Friend WithEvents but66 As System.Windows.Forms.Button
    Friend WithEvents but71 As System.Windows.Forms.Button
    Friend WithEvents chkCaps As System.Windows.Forms.CheckBox
    Friend WithEvents chkLShift As System.Windows.Forms.CheckBox
    Friend WithEvents chkRShift As System.Windows.Forms.CheckBox
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents butEscape As System.Windows.Forms.Button
End Class
