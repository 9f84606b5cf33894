''' <summary>
''' Declares the eaTransferTempDataSet adapter members: count, paged fill by startRow and maxRows,
''' full fill, and Update over any DataSet. A Long eaTranferTempID lookup exists both as
''' FillByeaTranferTempID returning Boolean and as a two-argument Fill returning Integer.
''' </summary>
Public Interface IeaTransferTempDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaTransferTempDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByeaTranferTempID(ByVal dataSet As eaTransferTempDataSet, _
        ByVal eaTranferTempID As Long) As Boolean

    Function Fill(ByVal dataSet As eaTransferTempDataSet) As Integer

    Function Fill(ByVal dataSet As eaTransferTempDataSet, _
        ByVal eaTranferTempID As Long) As Integer

#End Region

End Interface 'IeaTransferTempDataAdapter
