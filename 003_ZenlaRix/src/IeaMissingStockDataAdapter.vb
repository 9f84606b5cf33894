''' <summary>
''' Adapter contract for eaMissingStockDataSet. Besides the unfiltered count, paged and full fills,
''' Update and the missingStockID lookups, it lets callers count, page or fill by one Long assetID.
''' </summary>
Public Interface IeaMissingStockDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaMissingStockDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Select By Methods"

    ''' <summary>
    ''' Each AssetID member copies the signature of its unfiltered counterpart, adding assetID right
    ''' after the dataset, or as the only argument in the count.
    ''' </summary>
    Function GetRecordCountByAssetID(ByVal assetID As Long) As Integer

    Function FillPageByAssetID(ByVal dataSet As eaMissingStockDataSet, _
        ByVal assetID As Long, ByVal startRow As Integer, ByVal maxRows As _
            Integer) As Integer

    Function FillByAssetID(ByVal dataSet As eaMissingStockDataSet, _
        ByVal assetID As Long) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByMissingStockID(ByVal dataSet As eaMissingStockDataSet, _
        ByVal missingStockID As Long) As Boolean

    Function Fill(ByVal dataSet As eaMissingStockDataSet) As Integer

    Function Fill(ByVal dataSet As eaMissingStockDataSet, _
        ByVal missingStockID As Long) As Integer

#End Region

End Interface 'IeaMissingStockDataAdapter
