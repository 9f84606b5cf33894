''' <summary>
''' Contract for an eaMobileDisposeDataSet adapter. A Long reasonID filter sits beside the
''' unfiltered count, paged fill and full fill, while single rows are fetched by mobileDisposeID.
''' Saving goes through an Update that accepts any DataSet.
''' </summary>
Public Interface IeaMobileDisposeDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaMobileDisposeDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Select By Methods"

    ''' <summary>
    ''' The reasonID group follows the same count, page, fill pattern as the unfiltered members.
    ''' Paging arguments come after reasonID, so startRow and maxRows stay last.
    ''' </summary>
    Function GetRecordCountByReasonID(ByVal reasonID As Long) As Integer

    Function FillPageByReasonID(ByVal dataSet As eaMobileDisposeDataSet, _
        ByVal reasonID As Long, ByVal startRow As Integer, ByVal maxRows As _
            Integer) As Integer

    Function FillByReasonID(ByVal dataSet As eaMobileDisposeDataSet, _
        ByVal reasonID As Long) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByMobileDisposeID(ByVal dataSet As eaMobileDisposeDataSet, _
        ByVal mobileDisposeID As Long) As Boolean

    Function Fill(ByVal dataSet As eaMobileDisposeDataSet) As Integer

    Function Fill(ByVal dataSet As eaMobileDisposeDataSet, _
        ByVal mobileDisposeID As Long) As Integer

#End Region

End Interface 'IeaMobileDisposeDataAdapter
