''' <summary>
''' Raised before a request or submission is received; a handler clears Accept to refuse it, which
''' answers the device with a Nak. Accepted unless a handler says otherwise.
''' </summary>
Public Class DataStartingEventArgs
    Inherits EventArgs

    Public ReadOnly Property ResourceName As String
    Public Property Accept As Boolean

    Friend Sub New(strResourceName As String)
        Me.ResourceName = strResourceName

        Me.Accept = True
    End Sub
End Class
