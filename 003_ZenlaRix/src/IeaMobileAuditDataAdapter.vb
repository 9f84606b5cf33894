''' <summary>
''' Declares the operations an eaMobileAuditDataSet adapter exposes: count, page by startRow and
''' maxRows, fill, save through an Update that takes any DataSet, and find by a Long mobileAuditID.
''' The find comes in a Boolean-returning form and an Integer-returning form.
''' </summary>
Public Interface IeaMobileAuditDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaMobileAuditDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByMobileAuditID(ByVal dataSet As eaMobileAuditDataSet, _
        ByVal mobileAuditID As Long) As Boolean

    Function Fill(ByVal dataSet As eaMobileAuditDataSet) As Integer

    Function Fill(ByVal dataSet As eaMobileAuditDataSet, _
        ByVal mobileAuditID As Long) As Integer

#End Region

End Interface 'IeaMobileAuditDataAdapter
