<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactAddEdit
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
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.cmbCompany = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtFirstName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtLastName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtPhone = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtMobile = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtEmail = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtNote = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.chkIsActive = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.btnSaveExit = New Infragistics.Win.Misc.UltraButton()
        Me.btnExit = New Infragistics.Win.Misc.UltraButton()
        Me.SuspendLayout()
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 15)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(127, 23)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Company :"
        '
        'cmbCompany
        '
        Me.cmbCompany.Location = New System.Drawing.Point(145, 12)
        Me.cmbCompany.Name = "cmbCompany"
        Me.cmbCompany.Size = New System.Drawing.Size(282, 21)
        Me.cmbCompany.TabIndex = 1
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Location = New System.Drawing.Point(12, 42)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(127, 23)
        Me.UltraLabel2.TabIndex = 2
        Me.UltraLabel2.Text = "Code :"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(145, 39)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(282, 21)
        Me.txtCode.TabIndex = 3
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Location = New System.Drawing.Point(12, 69)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(127, 23)
        Me.UltraLabel3.TabIndex = 4
        Me.UltraLabel3.Text = "First Name :"
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(145, 66)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(282, 21)
        Me.txtFirstName.TabIndex = 5
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Location = New System.Drawing.Point(12, 96)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(127, 23)
        Me.UltraLabel4.TabIndex = 6
        Me.UltraLabel4.Text = "Last Name :"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(145, 93)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(282, 21)
        Me.txtLastName.TabIndex = 7
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Location = New System.Drawing.Point(12, 123)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(127, 23)
        Me.UltraLabel5.TabIndex = 8
        Me.UltraLabel5.Text = "Phone :"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(145, 120)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(282, 21)
        Me.txtPhone.TabIndex = 9
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Location = New System.Drawing.Point(12, 150)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(127, 23)
        Me.UltraLabel6.TabIndex = 10
        Me.UltraLabel6.Text = "Mobile :"
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(145, 147)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(282, 21)
        Me.txtMobile.TabIndex = 11
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Location = New System.Drawing.Point(12, 177)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(127, 23)
        Me.UltraLabel7.TabIndex = 12
        Me.UltraLabel7.Text = "Email :"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(145, 174)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(282, 21)
        Me.txtEmail.TabIndex = 13
        '
        'UltraLabel8
        '
        Me.UltraLabel8.Location = New System.Drawing.Point(12, 204)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(127, 23)
        Me.UltraLabel8.TabIndex = 14
        Me.UltraLabel8.Text = "Note :"
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(145, 201)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(282, 50)
        Me.txtNote.TabIndex = 15
        Me.txtNote.Multiline = True
        '
        'chkIsActive
        '
        Me.chkIsActive.Location = New System.Drawing.Point(145, 257)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(120, 20)
        Me.chkIsActive.TabIndex = 16
        Me.chkIsActive.Text = "Is Active"
        Me.chkIsActive.Checked = True
        '
        'btnSaveExit
        '
        Me.btnSaveExit.Location = New System.Drawing.Point(276, 282)
        Me.btnSaveExit.Name = "btnSaveExit"
        Me.btnSaveExit.Size = New System.Drawing.Size(75, 40)
        Me.btnSaveExit.TabIndex = 17
        Me.btnSaveExit.Text = "Save/Exit"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(352, 282)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 40)
        Me.btnExit.TabIndex = 18
        Me.btnExit.Text = "Exit"
        '
        'frmContactAddEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 330)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSaveExit)
        Me.Controls.Add(Me.chkIsActive)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.UltraLabel8)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.UltraLabel7)
        Me.Controls.Add(Me.txtMobile)
        Me.Controls.Add(Me.UltraLabel6)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.UltraLabel5)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.UltraLabel4)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.UltraLabel3)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.cmbCompany)
        Me.Controls.Add(Me.UltraLabel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContactAddEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contact Edit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmbCompany As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtFirstName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtLastName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPhone As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtMobile As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtEmail As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtNote As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents chkIsActive As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents btnSaveExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExit As Infragistics.Win.Misc.UltraButton
End Class
