Namespace ucGridNavigation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGridNavigation
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnGridStart = New Infragistics.Win.Misc.UltraButton()
        Me.btnGridPrevious = New Infragistics.Win.Misc.UltraButton()
        Me.txtGridLocation = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.btnGridNext = New Infragistics.Win.Misc.UltraButton()
        Me.btnGridFinalRecord = New Infragistics.Win.Misc.UltraButton()
        Me.SuspendLayout()
        '
        'btnGridStart
        '
        Me.btnGridStart.Location = New System.Drawing.Point(0, 3)
        Me.btnGridStart.Name = "btnGridStart"
        Me.btnGridStart.Size = New System.Drawing.Size(40, 34)
        Me.btnGridStart.TabIndex = 0
        Me.btnGridStart.Text = "|<"
        '
        'btnGridPrevious
        '
        Me.btnGridPrevious.Location = New System.Drawing.Point(42, 3)
        Me.btnGridPrevious.Name = "btnGridPrevious"
        Me.btnGridPrevious.Size = New System.Drawing.Size(40, 34)
        Me.btnGridPrevious.TabIndex = 1
        Me.btnGridPrevious.Text = "<"
        '
        'txtGridLocation
        '
        Me.txtGridLocation.Location = New System.Drawing.Point(84, 10)
        Me.txtGridLocation.Name = "txtGridLocation"
        Me.txtGridLocation.Size = New System.Drawing.Size(120, 21)
        Me.txtGridLocation.TabIndex = 2
        Me.txtGridLocation.ReadOnly = True
        '
        'btnGridNext
        '
        Me.btnGridNext.Location = New System.Drawing.Point(206, 3)
        Me.btnGridNext.Name = "btnGridNext"
        Me.btnGridNext.Size = New System.Drawing.Size(40, 34)
        Me.btnGridNext.TabIndex = 3
        Me.btnGridNext.Text = ">"
        '
        'btnGridFinalRecord
        '
        Me.btnGridFinalRecord.Location = New System.Drawing.Point(248, 3)
        Me.btnGridFinalRecord.Name = "btnGridFinalRecord"
        Me.btnGridFinalRecord.Size = New System.Drawing.Size(40, 34)
        Me.btnGridFinalRecord.TabIndex = 4
        Me.btnGridFinalRecord.Text = ">|"
        '
        'ucGridNavigation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Size = New System.Drawing.Size(290, 40)
        Me.Controls.Add(Me.btnGridFinalRecord)
        Me.Controls.Add(Me.btnGridNext)
        Me.Controls.Add(Me.txtGridLocation)
        Me.Controls.Add(Me.btnGridPrevious)
        Me.Controls.Add(Me.btnGridStart)
        Me.Name = "ucGridNavigation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnGridStart As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGridPrevious As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtGridLocation As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnGridNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGridFinalRecord As Infragistics.Win.Misc.UltraButton
End Class

End Namespace
