''' <summary>
''' Contract for reading and saving eaMobileNewLocationsDataSet rows. It offers unfiltered and
''' siteID-filtered count, page and full-fill members, plus lookups by a Long mobileNewLocationID
''' that return Boolean or Integer. Update takes a general DataSet.
''' </summary>
Public Interface IeaMobileNewLocationsDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaMobileNewLocationsDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Select By Methods"

    ''' <summary>
    ''' The siteID members repeat the unfiltered signatures with siteID added, keeping startRow and
    ''' maxRows as the last two arguments of the paged fill.
    ''' </summary>
    Function GetRecordCountBySiteID(ByVal siteID As Long) As Integer

    Function FillPageBySiteID(ByVal dataSet As eaMobileNewLocationsDataSet, _
        ByVal siteID As Long, ByVal startRow As Integer, ByVal maxRows As _
            Integer) As Integer

    Function FillBySiteID(ByVal dataSet As eaMobileNewLocationsDataSet, _
        ByVal siteID As Long) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByMobileNewLocationID(ByVal dataSet As eaMobileNewLocationsDataSet, _
        ByVal mobileNewLocationID As Long) As Boolean

    Function Fill(ByVal dataSet As eaMobileNewLocationsDataSet) As Integer

    Function Fill(ByVal dataSet As eaMobileNewLocationsDataSet, _
        ByVal mobileNewLocationID As Long) As Integer

#End Region

End Interface 'IeaMobileNewLocationsDataAdapter
