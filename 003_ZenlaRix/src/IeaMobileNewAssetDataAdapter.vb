''' <summary>
''' Interface for an eaMobileNewAssetDataSet adapter. It covers counting, paging, filling and
''' updating, where Update accepts any DataSet, plus a lookup by a Long mobileNewAssetID offered
''' both as a Boolean-returning method and as an Integer-returning Fill overload.
''' </summary>
Public Interface IeaMobileNewAssetDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaMobileNewAssetDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByMobileNewAssetID(ByVal dataSet As eaMobileNewAssetDataSet, _
        ByVal mobileNewAssetID As Long) As Boolean

    Function Fill(ByVal dataSet As eaMobileNewAssetDataSet) As Integer

    Function Fill(ByVal dataSet As eaMobileNewAssetDataSet, _
        ByVal mobileNewAssetID As Long) As Integer

#End Region

End Interface 'IeaMobileNewAssetDataAdapter
