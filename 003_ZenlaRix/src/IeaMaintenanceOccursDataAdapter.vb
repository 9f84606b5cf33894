''' <summary>
''' Contract for loading and saving eaMaintenanceOccursDataSet rows. It covers a record count, a
''' paged fill driven by startRow and maxRows, untyped and typed whole fills, and an Update taking
''' any DataSet. A Long-keyed lookup is offered with both a Boolean and an Integer result.
''' </summary>
Public Interface IeaMaintenanceOccursDataAdapter

#Region "Dynamic Query Support Methods"

    Function Update(ByVal dataSet As DataSet) As Integer

    Function GetRecordCount() As Integer

    Function FillPage(ByVal dataSet As eaMaintenanceOccursDataSet, ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer

    Function Fill(ByVal dataSet As DataSet) As Integer

#End Region

#Region "Fill/Find Methods"

    Function FillByMaintenanceOccursID(ByVal dataSet As eaMaintenanceOccursDataSet, _
        ByVal maintenanceOccursID As Long) As Boolean

    Function Fill(ByVal dataSet As eaMaintenanceOccursDataSet) As Integer

    Function Fill(ByVal dataSet As eaMaintenanceOccursDataSet, _
        ByVal maintenanceOccursID As Long) As Integer

#End Region

End Interface 'IeaMaintenanceOccursDataAdapter
