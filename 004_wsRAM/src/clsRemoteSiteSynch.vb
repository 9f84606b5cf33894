' SynchContacts has no statements, so every call returns Integer's default of 0.
Imports System.Data.SqlClient

Public Class clsRemoteSiteSynch

    Friend Shared Function SynchContacts() As Integer


    End Function

End Class
