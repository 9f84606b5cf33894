''' <summary>
''' Asks for one date. CurrentDate holds it when the dialog returns OK.
''' </summary>
Public Class frmDatePicker

    ''' <summary>
    ''' Defaults to today. A caller can set it before showing the form so that Load preselects that
    ''' date.
    ''' </summary>
    Public Property CurrentDate As Date = Date.Today

    Private Sub frmDatePicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        calDate.SetDate(CurrentDate)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' .Date drops the time, so the result is midnight of the chosen day. Cancel leaves
        ' CurrentDate unchanged.
        CurrentDate = calDate.SelectionStart.Date
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
