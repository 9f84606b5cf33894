''' <summary>
''' Exports the first table of a DataSet to a comma-separated text file, creating the target folder
''' when the object is built. Each writeData call writes a header row of column names only when the
''' file is absent at write time, then one line per data row with every value wrapped in double
''' quotes. Values in four named columns are read as minute counts and written as hours with two
''' decimals; all other values are written as text with embedded quotes doubled. Both overloads
''' share the trimmed path from the constructor or setFilePath. They report errors in a message box
''' and return False instead of throwing.
''' </summary>
Public Class clsCSVFormat

    ''' <summary>
    ''' Only Tables(0) of this DataSet is ever read; the empty DataSet created here is replaced by
    ''' the one passed to the constructor.
    ''' </summary>
    Private dsDataToExport As DataSet = New DataSet
    Private strFilePath As String

    Sub New(ByVal dsIn As DataSet, ByVal inFilePath As String)
        dsDataToExport = dsIn
        strFilePath = inFilePath.Trim

        ' A bare file name such as "out.csv" gives an empty directory and a root path gives
        ' Nothing, which VB compares equal to "", so in both cases no folder is created.
        Dim strDirectoryPath As String = System.IO.Path.GetDirectoryName(strFilePath)

        If strDirectoryPath <> "" AndAlso Not System.IO.Directory.Exists(strDirectoryPath) Then
            System.IO.Directory.CreateDirectory(strDirectoryPath)
        End If

    End Sub

    ''' <summary>
    ''' Unlike the constructor, this does not create a missing folder for the new path.
    ''' </summary>
    Public Sub setFilePath(ByVal infilepath As String)
        strFilePath = infilepath.Trim
    End Sub

    Public Function writeData() As Boolean

        Dim WriteCsvRet As Boolean = True

        ''Declare File Writer
        Dim sw As System.IO.StreamWriter = Nothing

        Try

            '' Create a NEW row
            dsDataToExport.Tables(0).NewRow()


            '' No of Columns
            Dim iNoOfColumns As Integer = dsDataToExport.Tables(0).Columns.Count
            Dim iColumnCounter As Integer = 0

            '' Remove file ir necessary
            If System.IO.File.Exists(strFilePath) = True Then
                System.IO.File.Delete(strFilePath)
                System.Threading.Thread.Sleep(100)
                System.Windows.Forms.Application.DoEvents()
            End If


            '' Create CSV File
            If Not System.IO.File.Exists(strFilePath) Then
                ' The file is created empty and closed, then reopened for appending so both
                ' branches write through an append writer.
                sw = System.IO.File.CreateText(strFilePath)
                sw.Close()

                sw = System.IO.File.AppendText(strFilePath)


                '' Create Header Row
                For iColumnCounter = 0 To iNoOfColumns - 1


                    ' A comma goes before every column but the first, so lines have no trailing
                    ' separator.
                    If iColumnCounter <> 0 Then
                        sw.Write(",")
                    End If
                    ' Header names are written without quotes or escaping, unlike the data values.
                    sw.Write(dsDataToExport.Tables(0).Columns(iColumnCounter).ColumnName)

                Next
                sw.WriteLine()

            Else
                sw = System.IO.File.AppendText(strFilePath)

            End If

            '' Write data to file
            iColumnCounter = 0
            For Each dr As DataRow In dsDataToExport.Tables(0).Rows
                For iColumnCounter = 0 To iNoOfColumns - 1

                    If iColumnCounter <> 0 Then
                        sw.Write(",")
                    End If
                    ' Every value, including the converted hour values, is enclosed in double
                    ' quotes.
                    sw.Write(""""c)

                    '' Write specific formatting for converstion to CSV
                    Select Case dsDataToExport.Tables(0).Columns(iColumnCounter).ColumnName
                        Case "Normal_Hours"     '' Convert Minutes to hours
                            ' Minutes become hours rounded to two places, for example 135 gives
                            ' "2.25" and 100 gives 1.666... rounded to "1.67"; a DBNull value here
                            ' raises an error that ends the write and returns False.
                            sw.Write(Format(Math.Round(dr(iColumnCounter) / 60, 2), "0.00"))
                        Case "Time_And_Half"    '' Convert Minutes to hours
                            sw.Write(Format(Math.Round(dr(iColumnCounter) / 60, 2), "0.00"))
                        Case "Double_Time"      '' Convert Minutes to hours
                            sw.Write(Format(Math.Round(dr(iColumnCounter) / 60, 2), "0.00"))
                        Case "Double_Time_And_Half"     '' Convert Minutes to hours
                            sw.Write(Format(Math.Round(dr(iColumnCounter) / 60, 2), "0.00"))
                        Case Else
                            ' Other values are written in their default string form, with any double quote doubled.
                            sw.Write(Convert.ToString(dr(iColumnCounter)).Replace("""", """"""))

                    End Select

                    sw.Write(""""c)


                Next

                ' Ends the data row; a table with no rows leaves only the header line in a new
                ' file.
                sw.WriteLine()


            Next

            sw.Flush()
            sw.Close()


        Catch ex As Exception
            ' Failures are shown to the user and are not rethrown; they return False.
            MsgBox("writeData() : " & ex.ToString)
            WriteCsvRet = False
        Finally
            ' Closes the writer when an exception skipped the close above; on success the writer
            ' is already closed and this second close has no further effect.
            If sw IsNot Nothing Then sw.Close()
        End Try

        Return WriteCsvRet


    End Function


    ''' <summary>
    ''' With blnAppend True an existing file is kept and rows are added after its current contents
    ''' with no new header, so the table's column order must match that file's header.
    ''' </summary>
    Public Function writeData(ByVal blnAppend As Boolean) As Boolean

        Dim WriteCsvRet As Boolean = True

        ''Declare File Writer
        Dim sw As System.IO.StreamWriter = Nothing

        Try

            '' Create a NEW row
            dsDataToExport.Tables(0).NewRow()


            '' No of Columns
            Dim iNoOfColumns As Integer = dsDataToExport.Tables(0).Columns.Count
            Dim iColumnCounter As Integer = 0

            '' Remove file ir necessary
            If blnAppend = False Then
                If System.IO.File.Exists(strFilePath) = True Then
                    System.IO.File.Delete(strFilePath)
                    System.Threading.Thread.Sleep(100)
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If


            '' Create CSV File
            If Not System.IO.File.Exists(strFilePath) Then
                sw = System.IO.File.CreateText(strFilePath)
                sw.Close()

                sw = System.IO.File.AppendText(strFilePath)


                '' Create Header Row
                For iColumnCounter = 0 To iNoOfColumns - 1


                    If iColumnCounter <> 0 Then
                        sw.Write(",")
                    End If
                    sw.Write(dsDataToExport.Tables(0).Columns(iColumnCounter).ColumnName)

                Next
                sw.WriteLine()

            Else
                ' The file already exists, so data rows go straight after its last line.
                sw = System.IO.File.AppendText(strFilePath)

            End If

            '' Write data to file
            iColumnCounter = 0
            For Each dr As DataRow In dsDataToExport.Tables(0).Rows
                For iColumnCounter = 0 To iNoOfColumns - 1

                    If iColumnCounter <> 0 Then
                        sw.Write(",")
                    End If
                    sw.Write(""""c)

                    '' Write specific formatting for converstion to CSV
                    Select Case dsDataToExport.Tables(0).Columns(iColumnCounter).ColumnName
                        Case "Normal_Hours"     '' Convert Minutes to hours
                            sw.Write(Format(Math.Round(dr(iColumnCounter) / 60, 2), "0.00"))
                        Case "Time_And_Half"    '' Convert Minutes to hours
                            sw.Write(Format(Math.Round(dr(iColumnCounter) / 60, 2), "0.00"))
                        Case "Double_Time"      '' Convert Minutes to hours
                            sw.Write(Format(Math.Round(dr(iColumnCounter) / 60, 2), "0.00"))
                        Case "Double_Time_And_Half"     '' Convert Minutes to hours
                            sw.Write(Format(Math.Round(dr(iColumnCounter) / 60, 2), "0.00"))
                        Case Else
                            sw.Write(Convert.ToString(dr(iColumnCounter)).Replace("""", """"""))

                    End Select

                    sw.Write(""""c)


                Next

                sw.WriteLine()


            Next

            sw.Flush()
            sw.Close()


        Catch ex As Exception
            MsgBox("writeData() : " & ex.ToString)
            WriteCsvRet = False
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try

        Return WriteCsvRet


    End Function

End Class
