''' <summary>
''' Data-access contract for eaMobileCheckOutDataSet with a second way to select rows besides the
''' mobileCheckOutID key. The count, page and full-fill shapes each appear once unfiltered and once
''' restricted to a Long contactID. Update takes a general DataSet rather than the typed one.
''' </summary>
Public Interface IeaMobileCheckOutDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaMobileCheckOutDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Select By Methods"

    ''' <summary>
    ''' The three ContactID members keep the parameter order of their unfiltered versions. contactID
    ''' goes straight after the dataset, or stands alone in the count.
    ''' </summary>
    Function GetRecordCountByContactID(ByVal contactID As Long) As Integer

    Function FillPageByContactID(ByVal dataSet As eaMobileCheckOutDataSet, _
        ByVal contactID As Long, ByVal startRow As Integer, ByVal maxRows As _
            Integer) As Integer

    Function FillByContactID(ByVal dataSet As eaMobileCheckOutDataSet, _
        ByVal contactID As Long) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByMobileCheckOutID(ByVal dataSet As eaMobileCheckOutDataSet, _
        ByVal mobileCheckOutID As Long) As Boolean

    Function Fill(ByVal dataSet As eaMobileCheckOutDataSet) As Integer

    Function Fill(ByVal dataSet As eaMobileCheckOutDataSet, _
        ByVal mobileCheckOutID As Long) As Integer

#End Region

End Interface 'IeaMobileCheckOutDataAdapter
