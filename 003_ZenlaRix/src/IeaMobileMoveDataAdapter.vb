''' <summary>
''' Declares the eaMobileMoveDataSet adapter operations: count, page by startRow and maxRows, fill,
''' and Update over any DataSet. A lookup by a Long eaMobileMoveID appears both as
''' FillByeaMobileMoveID returning Boolean and as a two-argument Fill returning Integer.
''' </summary>
Public Interface IeaMobileMoveDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaMobileMoveDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByeaMobileMoveID(ByVal dataSet As eaMobileMoveDataSet, _
        ByVal eaMobileMoveID As Long) As Boolean

    Function Fill(ByVal dataSet As eaMobileMoveDataSet) As Integer

    Function Fill(ByVal dataSet As eaMobileMoveDataSet, _
        ByVal eaMobileMoveID As Long) As Integer

#End Region

End Interface 'IeaMobileMoveDataAdapter
