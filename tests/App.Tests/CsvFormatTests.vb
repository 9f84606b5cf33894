Imports System.IO
Imports Xunit

Public Class CsvFormatTests

    ' Label printing's CSV: a file name without a folder lands in the working folder, and a double
    ' quote inside a value is doubled within its quoted field.
    <Fact>
    Public Sub WriteData_PlainFileName_DoublesQuotesInValues()
        Dim strOldFolder As String = Directory.GetCurrentDirectory()
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "csv-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strFolder)
        Try
            Directory.SetCurrentDirectory(strFolder)
            Dim dsLabel As New DataSet
            dsLabel.Tables.Add("eaAsset").Columns.Add("AssetNo")
            dsLabel.Tables(0).Columns.Add("Description")
            dsLabel.Tables(0).Rows.Add("P-1", "12"" pipe")

            Assert.True(New clsCSVFormat(dsLabel, "labels.csv").writeData())
            Assert.Equal({"AssetNo,Description", """P-1"",""12"""" pipe"""}, File.ReadAllLines(Path.Combine(strFolder, "labels.csv")))
        Finally
            Directory.SetCurrentDirectory(strOldFolder)
            File.Delete(Path.Combine(strFolder, "labels.csv"))
            Directory.Delete(strFolder)
        End Try
    End Sub

End Class
