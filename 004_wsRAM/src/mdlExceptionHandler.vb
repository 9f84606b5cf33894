''' <summary>
''' Turns an exception into a message string for the user. SqlExceptions are routed by error number
''' to fixed or reworded text, and every other exception yields its own Message. None of these
''' functions declares a return type, so callers receive the string typed as Object.
''' </summary>
Module mdlExceptionHandler

    Public Function HandleExceptions(ByVal ex As Exception)
        If TypeOf ex Is Data.SqlClient.SqlException Then
            Return HandleSQLExceptions(CType(ex, Data.SqlClient.SqlException))
        Else
            Return HandleException(ex)
        End If
    End Function

    Private Function HandleException(ex As Exception)
        Return ex.Message
    End Function

    Private Function HandleSQLExceptions(ByVal ex As Data.SqlClient.SqlException)
        Select Case ex.Number
            Case 2628
                Return HandleTruncatedError(ex.Message)
            Case 8152
                Return "Insert into column exceeds the columns maximum length!"
            Case Else
        End Select
        Return ex.Message
    End Function

    Private Function HandleTruncatedError(ByVal strMessage As String)
        ' Removes the fixed prefix and the trailing sentence from the message for error 2628,
        ' leaving the table and column detail. If the prefix differs, the message passes through
        ' apart from trimming.
        Dim strTable As String = strMessage.Replace("String or binary data would be truncated in table ", "").Replace("The statement has been terminated.", "").Trim
        Return String.Format("Insert into table exceeds the maximum column length: {0}!", strTable)
    End Function

End Module
