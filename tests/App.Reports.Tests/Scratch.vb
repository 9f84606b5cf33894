Imports Xunit
Public Class ScratchTests
    Implements IClassFixture(Of ReportsDatabase)
    Private ReadOnly m_db As ReportsDatabase
    Public Sub New(ByVal db As ReportsDatabase)
        m_db = db
    End Sub
    <Fact>
    Public Sub Scratch()
        Dim sb As New Text.StringBuilder
        Try
            Dim ds = clsDatabaseFunctions.AssetGetDataset("", False)
            sb.AppendLine("tables " & ds.Tables.Count & " cols " & ds.Tables(0).Columns.Count & " rows " & ds.Tables(0).Rows.Count)
        Catch ex As Exception
            sb.AppendLine(ex.ToString())
        End Try
        IO.File.WriteAllText("/tmp/rep/scratch.txt", sb.ToString())
    End Sub
End Class
