<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeyboard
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
        Me.btn7 = New System.Windows.Forms.Button()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btnY = New System.Windows.Forms.Button()
        Me.btnT = New System.Windows.Forms.Button()
        Me.btnR = New System.Windows.Forms.Button()
        Me.btnE = New System.Windows.Forms.Button()
        Me.btnW = New System.Windows.Forms.Button()
        Me.btnQ = New System.Windows.Forms.Button()
        Me.btnO = New System.Windows.Forms.Button()
        Me.btnI = New System.Windows.Forms.Button()
        Me.btnU = New System.Windows.Forms.Button()
        Me.btnP = New System.Windows.Forms.Button()
        Me.btnL = New System.Windows.Forms.Button()
        Me.btnK = New System.Windows.Forms.Button()
        Me.btnJ = New System.Windows.Forms.Button()
        Me.btnH = New System.Windows.Forms.Button()
        Me.btnG = New System.Windows.Forms.Button()
        Me.btnF = New System.Windows.Forms.Button()
        Me.btnD = New System.Windows.Forms.Button()
        Me.btnS = New System.Windows.Forms.Button()
        Me.btnA = New System.Windows.Forms.Button()
        Me.btnM = New System.Windows.Forms.Button()
        Me.btnN = New System.Windows.Forms.Button()
        Me.btnB = New System.Windows.Forms.Button()
        Me.btnV = New System.Windows.Forms.Button()
        Me.btnC = New System.Windows.Forms.Button()
        Me.btnX = New System.Windows.Forms.Button()
        Me.btnZ = New System.Windows.Forms.Button()
        Me.btnBSPC = New System.Windows.Forms.Button()
        Me.btnSYMBOLS = New System.Windows.Forms.Button()
        Me.btnSPACE = New System.Windows.Forms.Button()
        Me.btnENTER = New System.Windows.Forms.Button()
        Me.btnCLEAR = New System.Windows.Forms.Button()
        Me.btnSym8 = New System.Windows.Forms.Button()
        Me.btnSym9 = New System.Windows.Forms.Button()
        Me.btnSym7 = New System.Windows.Forms.Button()
        Me.btnSym6 = New System.Windows.Forms.Button()
        Me.btnSym5 = New System.Windows.Forms.Button()
        Me.btnSym4 = New System.Windows.Forms.Button()
        Me.btnSym3 = New System.Windows.Forms.Button()
        Me.btnSym2 = New System.Windows.Forms.Button()
        Me.btnSym1 = New System.Windows.Forms.Button()
        Me.btnSym12 = New System.Windows.Forms.Button()
        Me.btnSym11 = New System.Windows.Forms.Button()
        Me.btnSym23 = New System.Windows.Forms.Button()
        Me.btnSym24 = New System.Windows.Forms.Button()
        Me.btnSym10 = New System.Windows.Forms.Button()
        Me.btnSym14 = New System.Windows.Forms.Button()
        Me.btnSym13 = New System.Windows.Forms.Button()
        Me.btnSym28 = New System.Windows.Forms.Button()
        Me.btnSym29 = New System.Windows.Forms.Button()
        Me.btnSym27 = New System.Windows.Forms.Button()
        Me.btnSym26 = New System.Windows.Forms.Button()
        Me.btnSym25 = New System.Windows.Forms.Button()
        Me.btnSym18 = New System.Windows.Forms.Button()
        Me.btnSym17 = New System.Windows.Forms.Button()
        Me.btnSym16 = New System.Windows.Forms.Button()
        Me.btnSym15 = New System.Windows.Forms.Button()
        Me.btnSym22 = New System.Windows.Forms.Button()
        Me.btnSym21 = New System.Windows.Forms.Button()
        Me.btnSym30 = New System.Windows.Forms.Button()
        Me.btnSym20 = New System.Windows.Forms.Button()
        Me.btnSym19 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(498, 50)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(75, 44)
        Me.btn7.TabIndex = 0
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'txtData
        '
        Me.txtData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtData.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtData.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtData.Location = New System.Drawing.Point(0, 0)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(831, 44)
        Me.txtData.TabIndex = 1
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(579, 50)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(75, 44)
        Me.btn8.TabIndex = 2
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(660, 50)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(75, 44)
        Me.btn9.TabIndex = 3
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(255, 50)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(75, 44)
        Me.btn4.TabIndex = 4
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(336, 50)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(75, 44)
        Me.btn5.TabIndex = 5
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(417, 50)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(75, 44)
        Me.btn6.TabIndex = 6
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(12, 50)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(75, 44)
        Me.btn1.TabIndex = 7
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(93, 50)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(75, 44)
        Me.btn2.TabIndex = 8
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(174, 50)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(75, 44)
        Me.btn3.TabIndex = 9
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(741, 50)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(75, 44)
        Me.btn0.TabIndex = 10
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btnY
        '
        Me.btnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnY.Location = New System.Drawing.Point(417, 100)
        Me.btnY.Name = "btnY"
        Me.btnY.Size = New System.Drawing.Size(75, 44)
        Me.btnY.TabIndex = 18
        Me.btnY.Text = "Y"
        Me.btnY.UseVisualStyleBackColor = True
        '
        'btnT
        '
        Me.btnT.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnT.Location = New System.Drawing.Point(336, 100)
        Me.btnT.Name = "btnT"
        Me.btnT.Size = New System.Drawing.Size(75, 44)
        Me.btnT.TabIndex = 17
        Me.btnT.Text = "T"
        Me.btnT.UseVisualStyleBackColor = True
        '
        'btnR
        '
        Me.btnR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnR.Location = New System.Drawing.Point(255, 100)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(75, 44)
        Me.btnR.TabIndex = 16
        Me.btnR.Text = "R"
        Me.btnR.UseVisualStyleBackColor = True
        '
        'btnE
        '
        Me.btnE.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnE.Location = New System.Drawing.Point(174, 100)
        Me.btnE.Name = "btnE"
        Me.btnE.Size = New System.Drawing.Size(75, 44)
        Me.btnE.TabIndex = 15
        Me.btnE.Text = "E"
        Me.btnE.UseVisualStyleBackColor = True
        '
        'btnW
        '
        Me.btnW.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnW.Location = New System.Drawing.Point(93, 100)
        Me.btnW.Name = "btnW"
        Me.btnW.Size = New System.Drawing.Size(75, 44)
        Me.btnW.TabIndex = 14
        Me.btnW.Text = "W"
        Me.btnW.UseVisualStyleBackColor = True
        '
        'btnQ
        '
        Me.btnQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQ.Location = New System.Drawing.Point(12, 100)
        Me.btnQ.Name = "btnQ"
        Me.btnQ.Size = New System.Drawing.Size(75, 44)
        Me.btnQ.TabIndex = 13
        Me.btnQ.Text = "Q"
        Me.btnQ.UseVisualStyleBackColor = True
        '
        'btnO
        '
        Me.btnO.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnO.Location = New System.Drawing.Point(660, 100)
        Me.btnO.Name = "btnO"
        Me.btnO.Size = New System.Drawing.Size(75, 44)
        Me.btnO.TabIndex = 21
        Me.btnO.Text = "O"
        Me.btnO.UseVisualStyleBackColor = True
        '
        'btnI
        '
        Me.btnI.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnI.Location = New System.Drawing.Point(579, 100)
        Me.btnI.Name = "btnI"
        Me.btnI.Size = New System.Drawing.Size(75, 44)
        Me.btnI.TabIndex = 20
        Me.btnI.Text = "I"
        Me.btnI.UseVisualStyleBackColor = True
        '
        'btnU
        '
        Me.btnU.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnU.Location = New System.Drawing.Point(498, 100)
        Me.btnU.Name = "btnU"
        Me.btnU.Size = New System.Drawing.Size(75, 44)
        Me.btnU.TabIndex = 19
        Me.btnU.Text = "U"
        Me.btnU.UseVisualStyleBackColor = True
        '
        'btnP
        '
        Me.btnP.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnP.Location = New System.Drawing.Point(741, 100)
        Me.btnP.Name = "btnP"
        Me.btnP.Size = New System.Drawing.Size(75, 44)
        Me.btnP.TabIndex = 22
        Me.btnP.Text = "P"
        Me.btnP.UseVisualStyleBackColor = True
        '
        'btnL
        '
        Me.btnL.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnL.Location = New System.Drawing.Point(702, 150)
        Me.btnL.Name = "btnL"
        Me.btnL.Size = New System.Drawing.Size(75, 44)
        Me.btnL.TabIndex = 31
        Me.btnL.Text = "L"
        Me.btnL.UseVisualStyleBackColor = True
        '
        'btnK
        '
        Me.btnK.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK.Location = New System.Drawing.Point(621, 150)
        Me.btnK.Name = "btnK"
        Me.btnK.Size = New System.Drawing.Size(75, 44)
        Me.btnK.TabIndex = 30
        Me.btnK.Text = "K"
        Me.btnK.UseVisualStyleBackColor = True
        '
        'btnJ
        '
        Me.btnJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJ.Location = New System.Drawing.Point(540, 150)
        Me.btnJ.Name = "btnJ"
        Me.btnJ.Size = New System.Drawing.Size(75, 44)
        Me.btnJ.TabIndex = 29
        Me.btnJ.Text = "J"
        Me.btnJ.UseVisualStyleBackColor = True
        '
        'btnH
        '
        Me.btnH.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnH.Location = New System.Drawing.Point(459, 150)
        Me.btnH.Name = "btnH"
        Me.btnH.Size = New System.Drawing.Size(75, 44)
        Me.btnH.TabIndex = 28
        Me.btnH.Text = "H"
        Me.btnH.UseVisualStyleBackColor = True
        '
        'btnG
        '
        Me.btnG.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnG.Location = New System.Drawing.Point(378, 150)
        Me.btnG.Name = "btnG"
        Me.btnG.Size = New System.Drawing.Size(75, 44)
        Me.btnG.TabIndex = 27
        Me.btnG.Text = "G"
        Me.btnG.UseVisualStyleBackColor = True
        '
        'btnF
        '
        Me.btnF.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF.Location = New System.Drawing.Point(297, 150)
        Me.btnF.Name = "btnF"
        Me.btnF.Size = New System.Drawing.Size(75, 44)
        Me.btnF.TabIndex = 26
        Me.btnF.Text = "F"
        Me.btnF.UseVisualStyleBackColor = True
        '
        'btnD
        '
        Me.btnD.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnD.Location = New System.Drawing.Point(216, 150)
        Me.btnD.Name = "btnD"
        Me.btnD.Size = New System.Drawing.Size(75, 44)
        Me.btnD.TabIndex = 25
        Me.btnD.Text = "D"
        Me.btnD.UseVisualStyleBackColor = True
        '
        'btnS
        '
        Me.btnS.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnS.Location = New System.Drawing.Point(135, 150)
        Me.btnS.Name = "btnS"
        Me.btnS.Size = New System.Drawing.Size(75, 44)
        Me.btnS.TabIndex = 24
        Me.btnS.Text = "S"
        Me.btnS.UseVisualStyleBackColor = True
        '
        'btnA
        '
        Me.btnA.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnA.Location = New System.Drawing.Point(54, 150)
        Me.btnA.Name = "btnA"
        Me.btnA.Size = New System.Drawing.Size(75, 44)
        Me.btnA.TabIndex = 23
        Me.btnA.Text = "A"
        Me.btnA.UseVisualStyleBackColor = True
        '
        'btnM
        '
        Me.btnM.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM.Location = New System.Drawing.Point(579, 200)
        Me.btnM.Name = "btnM"
        Me.btnM.Size = New System.Drawing.Size(75, 44)
        Me.btnM.TabIndex = 38
        Me.btnM.Text = "M"
        Me.btnM.UseVisualStyleBackColor = True
        '
        'btnN
        '
        Me.btnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN.Location = New System.Drawing.Point(498, 200)
        Me.btnN.Name = "btnN"
        Me.btnN.Size = New System.Drawing.Size(75, 44)
        Me.btnN.TabIndex = 37
        Me.btnN.Text = "N"
        Me.btnN.UseVisualStyleBackColor = True
        '
        'btnB
        '
        Me.btnB.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnB.Location = New System.Drawing.Point(417, 200)
        Me.btnB.Name = "btnB"
        Me.btnB.Size = New System.Drawing.Size(75, 44)
        Me.btnB.TabIndex = 36
        Me.btnB.Text = "B"
        Me.btnB.UseVisualStyleBackColor = True
        '
        'btnV
        '
        Me.btnV.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnV.Location = New System.Drawing.Point(336, 200)
        Me.btnV.Name = "btnV"
        Me.btnV.Size = New System.Drawing.Size(75, 44)
        Me.btnV.TabIndex = 35
        Me.btnV.Text = "V"
        Me.btnV.UseVisualStyleBackColor = True
        '
        'btnC
        '
        Me.btnC.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC.Location = New System.Drawing.Point(255, 200)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(75, 44)
        Me.btnC.TabIndex = 34
        Me.btnC.Text = "C"
        Me.btnC.UseVisualStyleBackColor = True
        '
        'btnX
        '
        Me.btnX.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnX.Location = New System.Drawing.Point(174, 200)
        Me.btnX.Name = "btnX"
        Me.btnX.Size = New System.Drawing.Size(75, 44)
        Me.btnX.TabIndex = 33
        Me.btnX.Text = "X"
        Me.btnX.UseVisualStyleBackColor = True
        '
        'btnZ
        '
        Me.btnZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZ.Location = New System.Drawing.Point(93, 200)
        Me.btnZ.Name = "btnZ"
        Me.btnZ.Size = New System.Drawing.Size(75, 44)
        Me.btnZ.TabIndex = 32
        Me.btnZ.Text = "Z"
        Me.btnZ.UseVisualStyleBackColor = True
        '
        'btnBSPC
        '
        Me.btnBSPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBSPC.Location = New System.Drawing.Point(660, 200)
        Me.btnBSPC.Name = "btnBSPC"
        Me.btnBSPC.Size = New System.Drawing.Size(156, 44)
        Me.btnBSPC.TabIndex = 39
        Me.btnBSPC.Text = "<-"
        Me.btnBSPC.UseVisualStyleBackColor = True
        '
        'btnSYMBOLS
        '
        Me.btnSYMBOLS.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSYMBOLS.Location = New System.Drawing.Point(12, 262)
        Me.btnSYMBOLS.Name = "btnSYMBOLS"
        Me.btnSYMBOLS.Size = New System.Drawing.Size(156, 44)
        Me.btnSYMBOLS.TabIndex = 40
        Me.btnSYMBOLS.Text = "SYMBOLS"
        Me.btnSYMBOLS.UseVisualStyleBackColor = True
        '
        'btnSPACE
        '
        Me.btnSPACE.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSPACE.Location = New System.Drawing.Point(174, 262)
        Me.btnSPACE.Name = "btnSPACE"
        Me.btnSPACE.Size = New System.Drawing.Size(237, 44)
        Me.btnSPACE.TabIndex = 41
        Me.btnSPACE.Text = "SPACE"
        Me.btnSPACE.UseVisualStyleBackColor = True
        '
        'btnENTER
        '
        Me.btnENTER.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnENTER.Location = New System.Drawing.Point(417, 262)
        Me.btnENTER.Name = "btnENTER"
        Me.btnENTER.Size = New System.Drawing.Size(237, 44)
        Me.btnENTER.TabIndex = 43
        Me.btnENTER.Text = "ENTER"
        Me.btnENTER.UseVisualStyleBackColor = True
        '
        'btnCLEAR
        '
        Me.btnCLEAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLEAR.Location = New System.Drawing.Point(660, 262)
        Me.btnCLEAR.Name = "btnCLEAR"
        Me.btnCLEAR.Size = New System.Drawing.Size(156, 44)
        Me.btnCLEAR.TabIndex = 44
        Me.btnCLEAR.Text = "CLEAR"
        Me.btnCLEAR.UseVisualStyleBackColor = True
        '
        'btnSym8
        '
        Me.btnSym8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym8.Location = New System.Drawing.Point(579, 100)
        Me.btnSym8.Name = "btnSym8"
        Me.btnSym8.Size = New System.Drawing.Size(75, 44)
        Me.btnSym8.TabIndex = 45
        Me.btnSym8.Text = "&&"
        Me.btnSym8.UseVisualStyleBackColor = True
        '
        'btnSym9
        '
        Me.btnSym9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym9.Location = New System.Drawing.Point(660, 100)
        Me.btnSym9.Name = "btnSym9"
        Me.btnSym9.Size = New System.Drawing.Size(75, 44)
        Me.btnSym9.TabIndex = 46
        Me.btnSym9.Text = "*"
        Me.btnSym9.UseVisualStyleBackColor = True
        '
        'btnSym7
        '
        Me.btnSym7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym7.Location = New System.Drawing.Point(498, 100)
        Me.btnSym7.Name = "btnSym7"
        Me.btnSym7.Size = New System.Drawing.Size(75, 44)
        Me.btnSym7.TabIndex = 56
        Me.btnSym7.Text = "^"
        Me.btnSym7.UseVisualStyleBackColor = True
        '
        'btnSym6
        '
        Me.btnSym6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym6.Location = New System.Drawing.Point(417, 100)
        Me.btnSym6.Name = "btnSym6"
        Me.btnSym6.Size = New System.Drawing.Size(75, 44)
        Me.btnSym6.TabIndex = 55
        Me.btnSym6.Text = "%"
        Me.btnSym6.UseVisualStyleBackColor = True
        '
        'btnSym5
        '
        Me.btnSym5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym5.Location = New System.Drawing.Point(336, 100)
        Me.btnSym5.Name = "btnSym5"
        Me.btnSym5.Size = New System.Drawing.Size(75, 44)
        Me.btnSym5.TabIndex = 54
        Me.btnSym5.Text = "$"
        Me.btnSym5.UseVisualStyleBackColor = True
        '
        'btnSym4
        '
        Me.btnSym4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym4.Location = New System.Drawing.Point(255, 100)
        Me.btnSym4.Name = "btnSym4"
        Me.btnSym4.Size = New System.Drawing.Size(75, 44)
        Me.btnSym4.TabIndex = 53
        Me.btnSym4.Text = "#"
        Me.btnSym4.UseVisualStyleBackColor = True
        '
        'btnSym3
        '
        Me.btnSym3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym3.Location = New System.Drawing.Point(174, 100)
        Me.btnSym3.Name = "btnSym3"
        Me.btnSym3.Size = New System.Drawing.Size(75, 44)
        Me.btnSym3.TabIndex = 52
        Me.btnSym3.Text = "@"
        Me.btnSym3.UseVisualStyleBackColor = True
        '
        'btnSym2
        '
        Me.btnSym2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym2.Location = New System.Drawing.Point(93, 100)
        Me.btnSym2.Name = "btnSym2"
        Me.btnSym2.Size = New System.Drawing.Size(75, 44)
        Me.btnSym2.TabIndex = 51
        Me.btnSym2.Text = "!"
        Me.btnSym2.UseVisualStyleBackColor = True
        '
        'btnSym1
        '
        Me.btnSym1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym1.Location = New System.Drawing.Point(12, 100)
        Me.btnSym1.Name = "btnSym1"
        Me.btnSym1.Size = New System.Drawing.Size(75, 44)
        Me.btnSym1.TabIndex = 50
        Me.btnSym1.Text = "~"
        Me.btnSym1.UseVisualStyleBackColor = True
        '
        'btnSym12
        '
        Me.btnSym12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym12.Location = New System.Drawing.Point(93, 150)
        Me.btnSym12.Name = "btnSym12"
        Me.btnSym12.Size = New System.Drawing.Size(75, 44)
        Me.btnSym12.TabIndex = 49
        Me.btnSym12.Text = "\"
        Me.btnSym12.UseVisualStyleBackColor = True
        '
        'btnSym11
        '
        Me.btnSym11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym11.Location = New System.Drawing.Point(12, 150)
        Me.btnSym11.Name = "btnSym11"
        Me.btnSym11.Size = New System.Drawing.Size(75, 44)
        Me.btnSym11.TabIndex = 48
        Me.btnSym11.Text = "/"
        Me.btnSym11.UseVisualStyleBackColor = True
        '
        'btnSym23
        '
        Me.btnSym23.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym23.Location = New System.Drawing.Point(174, 200)
        Me.btnSym23.Name = "btnSym23"
        Me.btnSym23.Size = New System.Drawing.Size(75, 44)
        Me.btnSym23.TabIndex = 47
        Me.btnSym23.Text = "+"
        Me.btnSym23.UseVisualStyleBackColor = True
        '
        'btnSym24
        '
        Me.btnSym24.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym24.Location = New System.Drawing.Point(255, 200)
        Me.btnSym24.Name = "btnSym24"
        Me.btnSym24.Size = New System.Drawing.Size(75, 44)
        Me.btnSym24.TabIndex = 57
        Me.btnSym24.Text = "-"
        Me.btnSym24.UseVisualStyleBackColor = True
        '
        'btnSym10
        '
        Me.btnSym10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym10.Location = New System.Drawing.Point(741, 100)
        Me.btnSym10.Name = "btnSym10"
        Me.btnSym10.Size = New System.Drawing.Size(75, 44)
        Me.btnSym10.TabIndex = 60
        Me.btnSym10.Text = "_"
        Me.btnSym10.UseVisualStyleBackColor = True
        '
        'btnSym14
        '
        Me.btnSym14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym14.Location = New System.Drawing.Point(255, 150)
        Me.btnSym14.Name = "btnSym14"
        Me.btnSym14.Size = New System.Drawing.Size(75, 44)
        Me.btnSym14.TabIndex = 59
        Me.btnSym14.Text = ")"
        Me.btnSym14.UseVisualStyleBackColor = True
        '
        'btnSym13
        '
        Me.btnSym13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym13.Location = New System.Drawing.Point(174, 150)
        Me.btnSym13.Name = "btnSym13"
        Me.btnSym13.Size = New System.Drawing.Size(75, 44)
        Me.btnSym13.TabIndex = 58
        Me.btnSym13.Text = "("
        Me.btnSym13.UseVisualStyleBackColor = True
        '
        'btnSym28
        '
        Me.btnSym28.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym28.Location = New System.Drawing.Point(579, 200)
        Me.btnSym28.Name = "btnSym28"
        Me.btnSym28.Size = New System.Drawing.Size(75, 44)
        Me.btnSym28.TabIndex = 64
        Me.btnSym28.Text = ","
        Me.btnSym28.UseVisualStyleBackColor = True
        '
        'btnSym29
        '
        Me.btnSym29.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym29.Location = New System.Drawing.Point(660, 200)
        Me.btnSym29.Name = "btnSym29"
        Me.btnSym29.Size = New System.Drawing.Size(75, 44)
        Me.btnSym29.TabIndex = 65
        Me.btnSym29.Text = "."
        Me.btnSym29.UseVisualStyleBackColor = True
        '
        'btnSym27
        '
        Me.btnSym27.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym27.Location = New System.Drawing.Point(498, 200)
        Me.btnSym27.Name = "btnSym27"
        Me.btnSym27.Size = New System.Drawing.Size(75, 44)
        Me.btnSym27.TabIndex = 76
        Me.btnSym27.Text = ";"
        Me.btnSym27.UseVisualStyleBackColor = True
        '
        'btnSym26
        '
        Me.btnSym26.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym26.Location = New System.Drawing.Point(417, 200)
        Me.btnSym26.Name = "btnSym26"
        Me.btnSym26.Size = New System.Drawing.Size(75, 44)
        Me.btnSym26.TabIndex = 75
        Me.btnSym26.Text = ":"
        Me.btnSym26.UseVisualStyleBackColor = True
        '
        'btnSym25
        '
        Me.btnSym25.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym25.Location = New System.Drawing.Point(336, 200)
        Me.btnSym25.Name = "btnSym25"
        Me.btnSym25.Size = New System.Drawing.Size(75, 44)
        Me.btnSym25.TabIndex = 74
        Me.btnSym25.Text = "="
        Me.btnSym25.UseVisualStyleBackColor = True
        '
        'btnSym18
        '
        Me.btnSym18.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym18.Location = New System.Drawing.Point(579, 150)
        Me.btnSym18.Name = "btnSym18"
        Me.btnSym18.Size = New System.Drawing.Size(75, 44)
        Me.btnSym18.TabIndex = 73
        Me.btnSym18.Text = "]"
        Me.btnSym18.UseVisualStyleBackColor = True
        '
        'btnSym17
        '
        Me.btnSym17.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym17.Location = New System.Drawing.Point(498, 150)
        Me.btnSym17.Name = "btnSym17"
        Me.btnSym17.Size = New System.Drawing.Size(75, 44)
        Me.btnSym17.TabIndex = 72
        Me.btnSym17.Text = "["
        Me.btnSym17.UseVisualStyleBackColor = True
        '
        'btnSym16
        '
        Me.btnSym16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym16.Location = New System.Drawing.Point(417, 150)
        Me.btnSym16.Name = "btnSym16"
        Me.btnSym16.Size = New System.Drawing.Size(75, 44)
        Me.btnSym16.TabIndex = 71
        Me.btnSym16.Text = "}"
        Me.btnSym16.UseVisualStyleBackColor = True
        '
        'btnSym15
        '
        Me.btnSym15.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym15.Location = New System.Drawing.Point(336, 150)
        Me.btnSym15.Name = "btnSym15"
        Me.btnSym15.Size = New System.Drawing.Size(75, 44)
        Me.btnSym15.TabIndex = 70
        Me.btnSym15.Text = "{"
        Me.btnSym15.UseVisualStyleBackColor = True
        '
        'btnSym22
        '
        Me.btnSym22.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym22.Location = New System.Drawing.Point(93, 200)
        Me.btnSym22.Name = "btnSym22"
        Me.btnSym22.Size = New System.Drawing.Size(75, 44)
        Me.btnSym22.TabIndex = 69
        Me.btnSym22.Text = "'"
        Me.btnSym22.UseVisualStyleBackColor = True
        '
        'btnSym21
        '
        Me.btnSym21.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym21.Location = New System.Drawing.Point(12, 200)
        Me.btnSym21.Name = "btnSym21"
        Me.btnSym21.Size = New System.Drawing.Size(75, 44)
        Me.btnSym21.TabIndex = 68
        Me.btnSym21.Text = """"
        Me.btnSym21.UseVisualStyleBackColor = True
        '
        'btnSym30
        '
        Me.btnSym30.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym30.Location = New System.Drawing.Point(741, 200)
        Me.btnSym30.Name = "btnSym30"
        Me.btnSym30.Size = New System.Drawing.Size(75, 44)
        Me.btnSym30.TabIndex = 67
        Me.btnSym30.Text = "?"
        Me.btnSym30.UseVisualStyleBackColor = True
        '
        'btnSym20
        '
        Me.btnSym20.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym20.Location = New System.Drawing.Point(741, 150)
        Me.btnSym20.Name = "btnSym20"
        Me.btnSym20.Size = New System.Drawing.Size(75, 44)
        Me.btnSym20.TabIndex = 78
        Me.btnSym20.Text = ">"
        Me.btnSym20.UseVisualStyleBackColor = True
        '
        'btnSym19
        '
        Me.btnSym19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSym19.Location = New System.Drawing.Point(660, 150)
        Me.btnSym19.Name = "btnSym19"
        Me.btnSym19.Size = New System.Drawing.Size(75, 44)
        Me.btnSym19.TabIndex = 77
        Me.btnSym19.Text = "<"
        Me.btnSym19.UseVisualStyleBackColor = True
        '
        'frmKeyboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 321)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSym1)
        Me.Controls.Add(Me.btnBSPC)
        Me.Controls.Add(Me.btnSym20)
        Me.Controls.Add(Me.btnQ)
        Me.Controls.Add(Me.btnSym8)
        Me.Controls.Add(Me.btnW)
        Me.Controls.Add(Me.btnSym19)
        Me.Controls.Add(Me.btnSym9)
        Me.Controls.Add(Me.btnE)
        Me.Controls.Add(Me.btnSym27)
        Me.Controls.Add(Me.btnCLEAR)
        Me.Controls.Add(Me.btnSym23)
        Me.Controls.Add(Me.btnR)
        Me.Controls.Add(Me.btnSym26)
        Me.Controls.Add(Me.btnENTER)
        Me.Controls.Add(Me.btnSym11)
        Me.Controls.Add(Me.btnT)
        Me.Controls.Add(Me.btnSym25)
        Me.Controls.Add(Me.btnSPACE)
        Me.Controls.Add(Me.btnSym12)
        Me.Controls.Add(Me.btnY)
        Me.Controls.Add(Me.btnSym18)
        Me.Controls.Add(Me.btnSYMBOLS)
        Me.Controls.Add(Me.btnSym2)
        Me.Controls.Add(Me.btnM)
        Me.Controls.Add(Me.btnSym17)
        Me.Controls.Add(Me.btn0)
        Me.Controls.Add(Me.btnSym3)
        Me.Controls.Add(Me.btnU)
        Me.Controls.Add(Me.btnSym16)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btnSym4)
        Me.Controls.Add(Me.btnN)
        Me.Controls.Add(Me.btnSym15)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btnSym5)
        Me.Controls.Add(Me.btnI)
        Me.Controls.Add(Me.btnSym22)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.btnSym6)
        Me.Controls.Add(Me.btnB)
        Me.Controls.Add(Me.btnSym21)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btnSym7)
        Me.Controls.Add(Me.btnO)
        Me.Controls.Add(Me.btnSym30)
        Me.Controls.Add(Me.btnSym24)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btnSym29)
        Me.Controls.Add(Me.btnV)
        Me.Controls.Add(Me.btnSym13)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btnSym28)
        Me.Controls.Add(Me.btnP)
        Me.Controls.Add(Me.btnSym14)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btnSym10)
        Me.Controls.Add(Me.btnC)
        Me.Controls.Add(Me.btn8)
        Me.Controls.Add(Me.btnA)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.btnX)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.btnS)
        Me.Controls.Add(Me.btnH)
        Me.Controls.Add(Me.btnZ)
        Me.Controls.Add(Me.btnJ)
        Me.Controls.Add(Me.btnD)
        Me.Controls.Add(Me.btnG)
        Me.Controls.Add(Me.btnL)
        Me.Controls.Add(Me.btnK)
        Me.Controls.Add(Me.btnF)
        Me.Name = "frmKeyboard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Keyboard"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btnY As System.Windows.Forms.Button
    Friend WithEvents btnT As System.Windows.Forms.Button
    Friend WithEvents btnR As System.Windows.Forms.Button
    Friend WithEvents btnE As System.Windows.Forms.Button
    Friend WithEvents btnW As System.Windows.Forms.Button
    Friend WithEvents btnQ As System.Windows.Forms.Button
    Friend WithEvents btnO As System.Windows.Forms.Button
    Friend WithEvents btnI As System.Windows.Forms.Button
    Friend WithEvents btnU As System.Windows.Forms.Button
    Friend WithEvents btnP As System.Windows.Forms.Button
    Friend WithEvents btnL As System.Windows.Forms.Button
    Friend WithEvents btnK As System.Windows.Forms.Button
    Friend WithEvents btnJ As System.Windows.Forms.Button
    Friend WithEvents btnH As System.Windows.Forms.Button
    Friend WithEvents btnG As System.Windows.Forms.Button
    Friend WithEvents btnF As System.Windows.Forms.Button
    Friend WithEvents btnD As System.Windows.Forms.Button
    Friend WithEvents btnS As System.Windows.Forms.Button
    Friend WithEvents btnA As System.Windows.Forms.Button
    Friend WithEvents btnM As System.Windows.Forms.Button
    Friend WithEvents btnN As System.Windows.Forms.Button
    Friend WithEvents btnB As System.Windows.Forms.Button
    Friend WithEvents btnV As System.Windows.Forms.Button
    Friend WithEvents btnC As System.Windows.Forms.Button
    Friend WithEvents btnX As System.Windows.Forms.Button
    Friend WithEvents btnZ As System.Windows.Forms.Button
    Friend WithEvents btnBSPC As System.Windows.Forms.Button
    Friend WithEvents btnSYMBOLS As System.Windows.Forms.Button
    Friend WithEvents btnSPACE As System.Windows.Forms.Button
    Friend WithEvents btnENTER As System.Windows.Forms.Button
    Friend WithEvents btnCLEAR As System.Windows.Forms.Button
    Friend WithEvents btnSym8 As System.Windows.Forms.Button
    Friend WithEvents btnSym9 As System.Windows.Forms.Button
    Friend WithEvents btnSym7 As System.Windows.Forms.Button
    Friend WithEvents btnSym6 As System.Windows.Forms.Button
    Friend WithEvents btnSym5 As System.Windows.Forms.Button
    Friend WithEvents btnSym4 As System.Windows.Forms.Button
    Friend WithEvents btnSym3 As System.Windows.Forms.Button
    Friend WithEvents btnSym2 As System.Windows.Forms.Button
    Friend WithEvents btnSym1 As System.Windows.Forms.Button
    Friend WithEvents btnSym12 As System.Windows.Forms.Button
    Friend WithEvents btnSym11 As System.Windows.Forms.Button
    Friend WithEvents btnSym23 As System.Windows.Forms.Button
    Friend WithEvents btnSym24 As System.Windows.Forms.Button
    Friend WithEvents btnSym10 As System.Windows.Forms.Button
    Friend WithEvents btnSym14 As System.Windows.Forms.Button
    Friend WithEvents btnSym13 As System.Windows.Forms.Button
    Friend WithEvents btnSym28 As System.Windows.Forms.Button
    Friend WithEvents btnSym29 As System.Windows.Forms.Button
    Friend WithEvents btnSym27 As System.Windows.Forms.Button
    Friend WithEvents btnSym26 As System.Windows.Forms.Button
    Friend WithEvents btnSym25 As System.Windows.Forms.Button
    Friend WithEvents btnSym18 As System.Windows.Forms.Button
    Friend WithEvents btnSym17 As System.Windows.Forms.Button
    Friend WithEvents btnSym16 As System.Windows.Forms.Button
    Friend WithEvents btnSym15 As System.Windows.Forms.Button
    Friend WithEvents btnSym22 As System.Windows.Forms.Button
    Friend WithEvents btnSym21 As System.Windows.Forms.Button
    Friend WithEvents btnSym30 As System.Windows.Forms.Button
    Friend WithEvents btnSym20 As System.Windows.Forms.Button
    Friend WithEvents btnSym19 As System.Windows.Forms.Button
End Class
