''' <summary>
''' Adapter contract for eaMobileMaintenanceDataSet with two independent filters, a Long contactID
''' and a Long conditionID. Each filter has its own count, paged fill and full fill next to the
''' unfiltered versions. A single record is found by mobileMaintenanceID, returning either Boolean
''' or Integer. Update accepts a plain DataSet.
''' </summary>
Public Interface IeaMobileMaintenanceDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaMobileMaintenanceDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Select By Methods"

    ''' <summary>
    ''' The contactID trio: in each member, contactID comes before startRow and maxRows, or stands
    ''' alone in the count.
    ''' </summary>
    Function GetRecordCountByContactID(ByVal contactID As Long) As Integer

    Function FillPageByContactID(ByVal dataSet As eaMobileMaintenanceDataSet, _
        ByVal contactID As Long, ByVal startRow As Integer, ByVal maxRows As _
            Integer) As Integer

    Function FillByContactID(ByVal dataSet As eaMobileMaintenanceDataSet, _
        ByVal contactID As Long) As Integer

    ''' <summary>
    ''' The conditionID trio matches the contactID trio exactly, with conditionID in the same
    ''' position. The contract has no member that filters by both values at once.
    ''' </summary>
    Function GetRecordCountByConditionID(ByVal conditionID As Long) As Integer

    Function FillPageByConditionID(ByVal dataSet As eaMobileMaintenanceDataSet, _
        ByVal conditionID As Long, ByVal startRow As Integer, ByVal maxRows As _
            Integer) As Integer

    Function FillByConditionID(ByVal dataSet As eaMobileMaintenanceDataSet, _
        ByVal conditionID As Long) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByMobileMaintenanceID(ByVal dataSet As eaMobileMaintenanceDataSet, _
        ByVal mobileMaintenanceID As Long) As Boolean

    Function Fill(ByVal dataSet As eaMobileMaintenanceDataSet) As Integer

    Function Fill(ByVal dataSet As eaMobileMaintenanceDataSet, _
        ByVal mobileMaintenanceID As Long) As Integer

#End Region

End Interface 'IeaMobileMaintenanceDataAdapter
