Imports Xunit
Imports Valtatia.BinarySerialization
<Collection("SyncServers")>
Public Class ScratchTests
    Private ReadOnly m_servers As SyncServers
    Public Sub New(ByVal servers As SyncServers)
        m_servers = servers
    End Sub
    <Fact>
    Public Sub Scratch()
        m_servers.Execute(m_servers.ConnectionString, "INSERT INTO eaCondition (ConditionDescription, ConditionIsActive) VALUES (N'Good', 1), (N'Retired', 0)")
        Using c As New System.Data.SqlClient.SqlConnection(m_servers.ConnectionString)
            c.Open()
            Dim l = DbCondition.LoadAll(c, Nothing)
            Dim s = String.Join(",", l.Select(Function(x) x.ConditionDescription & "=" & x.ConditionIsActive))
            Dim b = BinarySerializer.Serialize(l)
            Dim l2 = BinarySerializer.Deserialize(Of DbCondition)(b)
            Assert.Equal("", s & " / " & b.Length & " / " & String.Join(",", l2.Select(Function(x) x.ConditionDescription & "=" & x.ConditionIsActive)))
        End Using
    End Sub
End Class
