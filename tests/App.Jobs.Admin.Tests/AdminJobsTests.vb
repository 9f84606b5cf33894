Imports Xunit

<Collection("AdminDatabase")>
Public Class AdminJobsTests

    Private ReadOnly m_db As AdminDatabase

    Public Sub New(ByVal db As AdminDatabase)
        m_db = db
    End Sub

End Class
