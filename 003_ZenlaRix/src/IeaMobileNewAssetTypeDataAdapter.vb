''' <summary>
''' Adapter contract for eaMobileNewAssetTypeDataSet. Alongside unfiltered counting, paging,
''' filling, Update and the mobileNewAssetTypeID lookups, it adds the same count, page and fill
''' members restricted to one Long assetCategoryID.
''' </summary>
Public Interface IeaMobileNewAssetTypeDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaMobileNewAssetTypeDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Select By Methods"

    ''' <summary>
    ''' The assetCategoryID group mirrors the unfiltered members, placing the category right after
    ''' the dataset and before startRow and maxRows, or alone in the count.
    ''' </summary>
    Function GetRecordCountByAssetCategoryID(ByVal assetCategoryID As Long) As Integer

    Function FillPageByAssetCategoryID(ByVal dataSet As eaMobileNewAssetTypeDataSet, _
        ByVal assetCategoryID As Long, ByVal startRow As Integer, ByVal maxRows As _
            Integer) As Integer

    Function FillByAssetCategoryID(ByVal dataSet As eaMobileNewAssetTypeDataSet, _
        ByVal assetCategoryID As Long) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByMobileNewAssetTypeID(ByVal dataSet As eaMobileNewAssetTypeDataSet, _
        ByVal mobileNewAssetTypeID As Long) As Boolean

    Function Fill(ByVal dataSet As eaMobileNewAssetTypeDataSet) As Integer

    Function Fill(ByVal dataSet As eaMobileNewAssetTypeDataSet, _
        ByVal mobileNewAssetTypeID As Long) As Integer

#End Region

End Interface 'IeaMobileNewAssetTypeDataAdapter
