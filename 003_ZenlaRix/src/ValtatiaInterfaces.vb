' Declares 47 data-adapter contracts, one per typed dataset, so callers can load rows into that
' dataset without depending on a concrete adapter class. Every contract has the same core: Fill
' and FillPage over its own typed dataset, the same pair over System.Data.DataSet, a
' GetRecordCount function and a read-write Filter string. Thirty-eight contracts also add filtered
' GetRecordCount, FillPage and Fill overloads that take the same filter arguments in the same
' order. One set of values can therefore count rows and then load a page of the same selection.
' The other nine expose only a parameterless GetRecordCount, and any class implementing a contract
' must supply every member it declares.
Imports DeKlaritLibrary

''' <summary>
''' Contract for loading sAssetTypeDataSet rows filtered by supplier name, category description and
''' type name. It sets the layout that each parameterised contract below repeats with its own
''' dataset type and filter arguments. A class implementing this interface must supply every member,
''' so adding a member here or changing a signature breaks each implementing class until that class
''' is updated.
''' </summary>
Public Interface IsAssetTypeDataAdapter
    ''' <summary>
    ''' Paged load into the typed dataset with no filter arguments, so only startRow and maxRows
    ''' bound the call. If sAssetTypeDataSet derives from System.Data.DataSet, an argument declared
    ''' as sAssetTypeDataSet binds to this overload rather than the DataSet one, because Visual
    ''' Basic picks the most specific overload at compile time.
    ''' </summary>
    Function FillPage(ByVal dataSet As sAssetTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    ''' <summary>
    ''' Unpaged, unfiltered counterpart of the FillPage above. Its Integer result is the only value
    ''' the contract hands back to the caller.
    ''' </summary>
    Function Fill(ByVal dataSet As sAssetTypeDataSet) As Integer
    ''' <summary>
    ''' Overload taking the base System.Data.DataSet, for code that holds only a general DataSet
    ''' reference. The overload is chosen from the declared type of the argument, not the runtime
    ''' object. A typed dataset held in a variable declared As DataSet therefore calls this
    ''' overload, not the typed one.
    ''' </summary>
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    ''' <summary>
    ''' Unpaged counterpart for a general DataSet. No filtered overload takes System.Data.DataSet,
    ''' so a filtered load needs a reference declared as the typed dataset.
    ''' </summary>
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    ''' <summary>
    ''' Counts rows for the same three filter strings that the filtered Fill and FillPage take, in
    ''' the same order. A pager can call this first, then call FillPage with identical arguments to
    ''' fetch one page. Worked example, if startRow is a zero-based offset: a count of 45 with
    ''' maxRows 20 gives three pages, requested with startRow 0, 20 and 40, and the last page would
    ''' hold five rows. String is a reference type, so Nothing compiles for any filter argument.
    ''' </summary>
    Function GetRecordCount(ByVal strSupplierName As String, ByVal strCategoryDescription As String, ByVal strTypeName As String) As Integer
    ''' <summary>
    ''' Filtered, paged load; the three filter strings sit between the dataset and the paging pair.
    ''' All five trailing arguments are positional, and three of them share the String type.
    ''' Swapping strSupplierName and strTypeName still compiles and passes each value to the other
    ''' parameter. Named arguments such as strTypeName:=value make a misplaced value fail to compile
    ''' instead.
    ''' </summary>
    Function FillPage(ByVal dataSet As sAssetTypeDataSet, ByVal strSupplierName As String, ByVal strCategoryDescription As String, ByVal strTypeName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    ''' <summary>
    ''' Filtered load without paging, taking the filter strings in the same order as GetRecordCount
    ''' and the filtered FillPage above.
    ''' </summary>
    Function Fill(ByVal dataSet As sAssetTypeDataSet, ByVal strSupplierName As String, ByVal strCategoryDescription As String, ByVal strTypeName As String) As Integer
    ''' <summary>
    ''' Read-write filter text, declared the same way in every contract in this file. The
    ''' declaration fixes only that it is a String that can be read and set.
    ''' </summary>
    Property Filter() As String
End Interface

''' <summary>
''' Contract for sAssetViewDataSet, filtered by seven strings and one Boolean. Its filter list
''' matches IsDisposeDataAdapter's name for name and in the same order. An argument list written for
''' one therefore fits the other once the dataset type is changed.
''' </summary>
Public Interface IsAssetViewDataAdapter
    Function FillPage(ByVal dataSet As sAssetViewDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sAssetViewDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    ''' <summary>
    ''' boolIsDisposed is a value-type Boolean, so every count or load must pick True or False. No
    ''' argument value asks for both disposed and not-disposed rows together. The seven arguments
    ''' before it are all String, so a transposed pair among them still compiles.
    ''' </summary>
    Function GetRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer
    Function FillPage(ByVal dataSet As sAssetViewDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sAssetViewDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for sAttachmentDataSet with no filtered overloads; through its own parameters, only
''' paging narrows a load. GetRecordCount takes nothing, so it can be paired only with the
''' unfiltered FillPage. It is one of nine contracts built this way, each declaring GetRecordCount
''' first. That order has no effect on implementers, because member order in a Visual Basic
''' interface carries no meaning.
''' </summary>
Public Interface IsAttachmentDataAdapter
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As sAttachmentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sAttachmentDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for sCheckedOutDataSet, filtered by seven strings and then two Booleans,
''' boolIsCheckedOut followed by boolIsDisposed. The two flags are adjacent and of the same type, so
''' exchanging them compiles silently. Its seven strings follow the same order as those of
''' IsMaintenanceEntryDataAdapter and IsMoveDataAdapter, each of which keeps only one of the two
''' flags.
''' </summary>
Public Interface IsCheckedOutDataAdapter
    Function FillPage(ByVal dataSet As sCheckedOutDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sCheckedOutDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    ''' <summary>
    ''' None of the nine filter values is optional, so every call supplies all of them. A count
    ''' describes the same selection as a later FillPage only if all nine values match that call
    ''' exactly.
    ''' </summary>
    Function GetRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean, ByVal boolIsDisposed As Boolean) As Integer
    Function FillPage(ByVal dataSet As sCheckedOutDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sCheckedOutDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean, ByVal boolIsDisposed As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for sCompaniesDataSet with a two-string filter, strCode then strName. Both are String,
''' so passing them in reverse order compiles and passes the name where the code is expected.
''' </summary>
Public Interface IsCompaniesDataAdapter
    Function FillPage(ByVal dataSet As sCompaniesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sCompaniesDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strCode As String, ByVal strName As String) As Integer
    Function FillPage(ByVal dataSet As sCompaniesDataSet, ByVal strCode As String, ByVal strName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sCompaniesDataSet, ByVal strCode As String, ByVal strName As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for sDisposeDataSet. Its filter arguments, including the trailing boolIsDisposed, match
''' IsAssetViewDataAdapter's exactly, so one argument list serves both and only the dataset type
''' differs.
''' </summary>
Public Interface IsDisposeDataAdapter
    Function FillPage(ByVal dataSet As sDisposeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sDisposeDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer
    Function FillPage(ByVal dataSet As sDisposeDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sDisposeDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for sMaintenanceDataSet, filtered by a single Integer, intOccursID. That key is an
''' Integer like the paging arguments, so the filtered and unfiltered overloads differ only in
''' argument count. The FillPage overloads below show how a positional call can bind to the wrong
''' one.
''' </summary>
Public Interface IsMaintenanceDataAdapter
    Function FillPage(ByVal dataSet As sMaintenanceDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sMaintenanceDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal intOccursID As Integer) As Integer
    ''' <summary>
    ''' Filtered paged load taking four arguments. FillPage(ds, 7, 0), written for intOccursID 7 but
    ''' missing maxRows, has three arguments. It still compiles, binding to the unfiltered FillPage
    ''' with startRow 7 and maxRows 0. Writing intOccursID:=7 makes such a call fail to compile
    ''' whenever an argument is missing.
    ''' </summary>
    Function FillPage(ByVal dataSet As sMaintenanceDataSet, ByVal intOccursID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    ''' <summary>
    ''' Filtered load without paging; its two arguments are the dataset and the Integer key.
    ''' </summary>
    Function Fill(ByVal dataSet As sMaintenanceDataSet, ByVal intOccursID As Integer) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for sMaintenanceEntryDataSet. Its filter list matches the first eight arguments of
''' IsCheckedOutDataAdapter's and ends at boolIsCheckedOut, with no disposed flag. Code copied from
''' the checked-out contract must drop the ninth value.
''' </summary>
Public Interface IsMaintenanceEntryDataAdapter
    Function FillPage(ByVal dataSet As sMaintenanceEntryDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sMaintenanceEntryDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean) As Integer
    Function FillPage(ByVal dataSet As sMaintenanceEntryDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sMaintenanceEntryDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for sMoveDataSet. Its seven strings match IsCheckedOutDataAdapter's, but its single
''' Boolean is boolIsDisposed rather than boolIsCheckedOut. A Boolean carried over from
''' maintenance-entry code lands in the same position but on a different flag.
''' </summary>
Public Interface IsMoveDataAdapter
    Function FillPage(ByVal dataSet As sMoveDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sMoveDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsDisposed As Boolean) As Integer
    Function FillPage(ByVal dataSet As sMoveDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As sMoveDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsDisposed As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwAssetAttachmentDataSet, filtered by one Integer, intAssetID. As in the other
''' single-Integer contracts, a three-argument FillPage call binds to the unfiltered overload as
''' startRow and maxRows. Passing the key by name, intAssetID:=value, keeps that mistake from
''' compiling.
''' </summary>
Public Interface IvwAssetAttachmentDataAdapter
    Function FillPage(ByVal dataSet As vwAssetAttachmentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetAttachmentDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal intAssetID As Integer) As Integer
    Function FillPage(ByVal dataSet As vwAssetAttachmentDataSet, ByVal intAssetID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetAttachmentDataSet, ByVal intAssetID As Integer) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwAssetCategoryDataSet, filtered by a description string and boolIsActive. Because
''' boolIsActive is a non-nullable Boolean, each call asks for exactly one state.
''' IvwConditionDataAdapter uses the same String-then-Boolean shape.
''' </summary>
Public Interface IvwAssetCategoryDataAdapter
    Function FillPage(ByVal dataSet As vwAssetCategoryDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetCategoryDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strAssetCategoryDescription As String, ByVal boolIsActive As Boolean) As Integer
    Function FillPage(ByVal dataSet As vwAssetCategoryDataSet, ByVal strAssetCategoryDescription As String, ByVal boolIsActive As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetCategoryDataSet, ByVal strAssetCategoryDescription As String, ByVal boolIsActive As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwAssetDataSet, filtered by strAssetNo and boolIsDisposed. The same two parameters
''' end the filter lists of the sAssetView and sDispose contracts; here they stand alone.
''' </summary>
Public Interface IvwAssetDataAdapter
    Function FillPage(ByVal dataSet As vwAssetDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer
    Function FillPage(ByVal dataSet As vwAssetDataSet, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetDataSet, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwAssetIsCheckedOutDataSet. Its nine filters overlap IsCheckedOutDataAdapter's but
''' come in a different order: boolIsCheckedOut is first and strAssetNo second. It also takes
''' strConditionDescription where that contract takes strAssetTypeDescription. Argument lists cannot
''' be copied between the two without reordering.
''' </summary>
Public Interface IvwAssetIsCheckedOutDataAdapter
    Function FillPage(ByVal dataSet As vwAssetIsCheckedOutDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetIsCheckedOutDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    ''' <summary>
    ''' The two Booleans sit at opposite ends, boolIsCheckedOut first and boolIsDisposed last, with
    ''' seven Strings between them. A pager pairing this count with FillPage must send all nine
    ''' values in this order.
    ''' </summary>
    Function GetRecordCount(ByVal boolIsCheckedOut As Boolean, ByVal strAssetNo As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal boolIsDisposed As Boolean) As Integer
    Function FillPage(ByVal dataSet As vwAssetIsCheckedOutDataSet, ByVal boolIsCheckedOut As Boolean, ByVal strAssetNo As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetIsCheckedOutDataSet, ByVal boolIsCheckedOut As Boolean, ByVal strAssetNo As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal boolIsDisposed As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwAssetTypeDataSet, filtered by type name and type description. Both are String, so
''' reversing them compiles. Apart from the dataset type, its signatures are the same member for
''' member as IvwAssetTypeMobileDataAdapter's.
''' </summary>
Public Interface IvwAssetTypeDataAdapter
    Function FillPage(ByVal dataSet As vwAssetTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetTypeDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Integer
    Function FillPage(ByVal dataSet As vwAssetTypeDataSet, ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetTypeDataSet, ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwAssetTypeMobileDataSet, with the same filter arguments as
''' IvwAssetTypeDataAdapter. A class serving both must implement the typed overloads once per
''' dataset class. The System.Data.DataSet overloads have identical signatures in both, so one
''' method can implement the matching pair through a combined Implements clause.
''' </summary>
Public Interface IvwAssetTypeMobileDataAdapter
    Function FillPage(ByVal dataSet As vwAssetTypeMobileDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetTypeMobileDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Integer
    Function FillPage(ByVal dataSet As vwAssetTypeMobileDataSet, ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAssetTypeMobileDataSet, ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwAuditReportDataSet, with only the four unfiltered loads and a parameterless
''' GetRecordCount. The count therefore pairs only with the unfiltered FillPage.
''' </summary>
Public Interface IvwAuditReportDataAdapter
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As vwAuditReportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwAuditReportDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwCommsAssetDataSet, filtered by four code strings (site, location, department,
''' asset type) plus boolIsDisposed. It takes codes where the sAssetView contract takes names, and
''' it puts site before location while that contract puts location first.
''' </summary>
Public Interface IvwCommsAssetDataAdapter
    Function FillPage(ByVal dataSet As vwCommsAssetDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwCommsAssetDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal boolIsDisposed As Boolean) As Integer
    Function FillPage(ByVal dataSet As vwCommsAssetDataSet, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwCommsAssetDataSet, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal boolIsDisposed As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwCommsAssetTypeDataSet, one of the contracts with a parameterless count. Paging
''' arguments and the Filter property are the only inputs its members accept.
''' </summary>
Public Interface IvwCommsAssetTypeDataAdapter
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As vwCommsAssetTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwCommsAssetTypeDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwCommsContactsDataSet. Its unfiltered layout is the same as that of
''' IvwCommsAssetTypeDataAdapter and IvwCommsLocationDataAdapter; only the dataset type changes
''' among the three.
''' </summary>
Public Interface IvwCommsContactsDataAdapter
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As vwCommsContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwCommsContactsDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwCommsLocationDataSet. No member takes a location argument, so its parameters
''' cannot narrow a load to one location.
''' </summary>
Public Interface IvwCommsLocationDataAdapter
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As vwCommsLocationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwCommsLocationDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwCompanyTypesDataSet, filtered by strCompanyType and blnShow. blnShow is a plain
''' Boolean, so each call names one state. It uses the bln prefix where neighbouring contracts use
''' bool, and that difference matters to callers using named arguments.
''' </summary>
Public Interface IvwCompanyTypesDataAdapter
    Function FillPage(ByVal dataSet As vwCompanyTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwCompanyTypesDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strCompanyType As String, ByVal blnShow As Boolean) As Integer
    Function FillPage(ByVal dataSet As vwCompanyTypesDataSet, ByVal strCompanyType As String, ByVal blnShow As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwCompanyTypesDataSet, ByVal strCompanyType As String, ByVal blnShow As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwConditionDataSet. Its String-then-Boolean filter has the same shape as
''' IvwAssetCategoryDataAdapter's, but the string is named strDescription here. Named-argument calls
''' written for the category contract need renaming to compile.
''' </summary>
Public Interface IvwConditionDataAdapter
    Function FillPage(ByVal dataSet As vwConditionDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwConditionDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strDescription As String, ByVal boolIsActive As Boolean) As Integer
    Function FillPage(ByVal dataSet As vwConditionDataSet, ByVal strDescription As String, ByVal boolIsActive As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwConditionDataSet, ByVal strDescription As String, ByVal boolIsActive As Boolean) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwContactAttachmentDataSet, filtered by one Integer, intContactAttachmentID. As
''' with the other single-Integer contracts, the four-argument FillPage is the filtered form and the
''' three-argument one is unfiltered.
''' </summary>
Public Interface IvwContactAttachmentDataAdapter
    Function FillPage(ByVal dataSet As vwContactAttachmentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwContactAttachmentDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal intContactAttachmentID As Integer) As Integer
    Function FillPage(ByVal dataSet As vwContactAttachmentDataSet, ByVal intContactAttachmentID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwContactAttachmentDataSet, ByVal intContactAttachmentID As Integer) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwContactAttachmentTypeDataSet, filtered by the single String
''' strAttachmentTypeDescription. That string comes directly after the dataset in the filtered loads
''' and is the only argument to the count.
''' </summary>
Public Interface IvwContactAttachmentTypeDataAdapter
    Function FillPage(ByVal dataSet As vwContactAttachmentTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwContactAttachmentTypeDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strAttachmentTypeDescription As String) As Integer
    Function FillPage(ByVal dataSet As vwContactAttachmentTypeDataSet, ByVal strAttachmentTypeDescription As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwContactAttachmentTypeDataSet, ByVal strAttachmentTypeDescription As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwCustomerContactsDataSet, filtered by first name, last name, company name and
''' company type. All four share the String type, so any permutation compiles.
''' IvwEmployeeFilterByNameDataAdapter reuses the strFirstName, strLastName pair in the same order.
''' </summary>
Public Interface IvwCustomerContactsDataAdapter
    Function FillPage(ByVal dataSet As vwCustomerContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwCustomerContactsDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompanyName As String, ByVal strCompanyType As String) As Integer
    Function FillPage(ByVal dataSet As vwCustomerContactsDataSet, ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompanyName As String, ByVal strCompanyType As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwCustomerContactsDataSet, ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompanyName As String, ByVal strCompanyType As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwDefaultsDataSet, filtered by strKey alone. IvwLicensesDataAdapter begins with the
''' same strKey parameter and adds strValue.
''' </summary>
Public Interface IvwDefaultsDataAdapter
    Function FillPage(ByVal dataSet As vwDefaultsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwDefaultsDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strKey As String) As Integer
    Function FillPage(ByVal dataSet As vwDefaultsDataSet, ByVal strKey As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwDefaultsDataSet, ByVal strKey As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwDepreciationByAssetNoDataSet, filtered by intAssetID, an Integer, while the
''' strAssetNo filters in other contracts are String. Under Option Strict On, a String asset number
''' will not convert implicitly to this parameter.
''' </summary>
Public Interface IvwDepreciationByAssetNoDataAdapter
    Function FillPage(ByVal dataSet As vwDepreciationByAssetNoDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwDepreciationByAssetNoDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal intAssetID As Integer) As Integer
    Function FillPage(ByVal dataSet As vwDepreciationByAssetNoDataSet, ByVal intAssetID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwDepreciationByAssetNoDataSet, ByVal intAssetID As Integer) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwDiscrepancyDataSet, filtered by intLocationID, strDiscrepancyAssetNo and
''' strStatusDescription. The Integer key comes first, so both FillPage overloads begin with an
''' Integer after the dataset. Only argument count and the two Strings tell them apart.
''' </summary>
Public Interface IvwDiscrepancyDataAdapter
    Function FillPage(ByVal dataSet As vwDiscrepancyDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwDiscrepancyDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal intLocationID As Integer, ByVal strDiscrepancyAssetNo As String, ByVal strStatusDescription As String) As Integer
    Function FillPage(ByVal dataSet As vwDiscrepancyDataSet, ByVal intLocationID As Integer, ByVal strDiscrepancyAssetNo As String, ByVal strStatusDescription As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwDiscrepancyDataSet, ByVal intLocationID As Integer, ByVal strDiscrepancyAssetNo As String, ByVal strStatusDescription As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwEmployeeFilterByNameDataSet, filtered by strFirstName then strLastName. Both are
''' String, so passing the parts of a name in reverse order compiles.
''' </summary>
Public Interface IvwEmployeeFilterByNameDataAdapter
    Function FillPage(ByVal dataSet As vwEmployeeFilterByNameDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwEmployeeFilterByNameDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strFirstName As String, ByVal strLastName As String) As Integer
    Function FillPage(ByVal dataSet As vwEmployeeFilterByNameDataSet, ByVal strFirstName As String, ByVal strLastName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwEmployeeFilterByNameDataSet, ByVal strFirstName As String, ByVal strLastName As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwLicensesDataSet, filtered by strKey and strValue. Both are String, so exchanging
''' them compiles and passes the key text as the value.
''' </summary>
Public Interface IvwLicensesDataAdapter
    Function FillPage(ByVal dataSet As vwLicensesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwLicensesDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strKey As String, ByVal strValue As String) As Integer
    Function FillPage(ByVal dataSet As vwLicensesDataSet, ByVal strKey As String, ByVal strValue As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwLicensesDataSet, ByVal strKey As String, ByVal strValue As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwLocationAllDataSet, filtered by strLocationName only. The other name-based
''' location filters in this file use the same parameter name, so named-argument calls carry over.
''' </summary>
Public Interface IvwLocationAllDataAdapter
    Function FillPage(ByVal dataSet As vwLocationAllDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwLocationAllDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strLocationName As String) As Integer
    Function FillPage(ByVal dataSet As vwLocationAllDataSet, ByVal strLocationName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwLocationAllDataSet, ByVal strLocationName As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwLocationMobileDataSet, one of the nine with no filtered overloads. Unlike
''' IvwLocationAllDataAdapter, it accepts no location name.
''' </summary>
Public Interface IvwLocationMobileDataAdapter
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As vwLocationMobileDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwLocationMobileDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwMaintenanceDataSet, filtered by intMaintenanceID. IsMaintenanceDataAdapter
''' filters its own dataset by intOccursID instead. Both keys are Integers, so any Integer compiles
''' in either position, but named arguments catch a swapped key.
''' </summary>
Public Interface IvwMaintenanceDataAdapter
    Function FillPage(ByVal dataSet As vwMaintenanceDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMaintenanceDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal intMaintenanceID As Integer) As Integer
    Function FillPage(ByVal dataSet As vwMaintenanceDataSet, ByVal intMaintenanceID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMaintenanceDataSet, ByVal intMaintenanceID As Integer) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwMaintenanceOccursDataSet, filtered by the String strDescription.
''' IvwConditionDataAdapter uses the same parameter name, so a named argument for it compiles
''' against either contract.
''' </summary>
Public Interface IvwMaintenanceOccursDataAdapter
    Function FillPage(ByVal dataSet As vwMaintenanceOccursDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMaintenanceOccursDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strDescription As String) As Integer
    Function FillPage(ByVal dataSet As vwMaintenanceOccursDataSet, ByVal strDescription As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMaintenanceOccursDataSet, ByVal strDescription As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwMaintenanceOverdueDataSet, with only unfiltered loads. Its GetRecordCount takes
''' no arguments, so a pager pairs it with FillPage(vwMaintenanceOverdueDataSet, startRow, maxRows).
''' </summary>
Public Interface IvwMaintenanceOverdueDataAdapter
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As vwMaintenanceOverdueDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMaintenanceOverdueDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwMaintenanceReportDataSet, with the same unfiltered layout as
''' IvwMaintenanceOverdueDataAdapter; no member accepts a maintenance key.
''' </summary>
Public Interface IvwMaintenanceReportDataAdapter
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As vwMaintenanceReportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMaintenanceReportDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwMissingStockByLocationDataSet, filtered by intLocationID, the key name that
''' IvwDiscrepancyDataAdapter puts first. Here it is the only filter, so the split between the
''' four-argument and three-argument FillPage applies.
''' </summary>
Public Interface IvwMissingStockByLocationDataAdapter
    Function FillPage(ByVal dataSet As vwMissingStockByLocationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMissingStockByLocationDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal intLocationID As Integer) As Integer
    Function FillPage(ByVal dataSet As vwMissingStockByLocationDataSet, ByVal intLocationID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMissingStockByLocationDataSet, ByVal intLocationID As Integer) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwMobileAssetDataSet, filtered by strAssetNo alone. IvwMobileMoveDataAdapter and
''' IvwReportAuditByAssetDataAdapter take the same single String parameter, so one argument list
''' serves all three with only the dataset changed.
''' </summary>
Public Interface IvwMobileAssetDataAdapter
    Function FillPage(ByVal dataSet As vwMobileAssetDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMobileAssetDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strAssetNo As String) As Integer
    Function FillPage(ByVal dataSet As vwMobileAssetDataSet, ByVal strAssetNo As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMobileAssetDataSet, ByVal strAssetNo As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwMobileMoveDataSet, with the same parameters as IvwMobileAssetDataAdapter apart
''' from the dataset class. No member takes a destination or location argument.
''' </summary>
Public Interface IvwMobileMoveDataAdapter
    Function FillPage(ByVal dataSet As vwMobileMoveDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMobileMoveDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strAssetNo As String) As Integer
    Function FillPage(ByVal dataSet As vwMobileMoveDataSet, ByVal strAssetNo As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwMobileMoveDataSet, ByVal strAssetNo As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwNonEmployeeContactsDataSet, filtered by the Integer intCompanyID.
''' IvwCustomerContactsDataAdapter filters on a company name String; this contract takes only the
''' key, so no company name can be supplied here.
''' </summary>
Public Interface IvwNonEmployeeContactsDataAdapter
    Function FillPage(ByVal dataSet As vwNonEmployeeContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwNonEmployeeContactsDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal intCompanyID As Integer) As Integer
    Function FillPage(ByVal dataSet As vwNonEmployeeContactsDataSet, ByVal intCompanyID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwNonEmployeeContactsDataSet, ByVal intCompanyID As Integer) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwPostcodesDataSet, filtered by strPostcodeNumber. Because it is a String, leading
''' zeros in a postcode survive being passed in; an Integer parameter could not hold them.
''' </summary>
Public Interface IvwPostcodesDataAdapter
    Function FillPage(ByVal dataSet As vwPostcodesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwPostcodesDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strPostcodeNumber As String) As Integer
    Function FillPage(ByVal dataSet As vwPostcodesDataSet, ByVal strPostcodeNumber As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwPostcodesDataSet, ByVal strPostcodeNumber As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwReasonDataSet, filtered by strReasonDescription alone, in the same single-String
''' layout used for postcodes and locations.
''' </summary>
Public Interface IvwReasonDataAdapter
    Function FillPage(ByVal dataSet As vwReasonDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReasonDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strReasonDescription As String) As Integer
    Function FillPage(ByVal dataSet As vwReasonDataSet, ByVal strReasonDescription As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReasonDataSet, ByVal strReasonDescription As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwReportAssetTypesDataSet, filtered by strSupplierName, the same parameter
''' IsAssetTypeDataAdapter puts first in its three-String filter.
''' </summary>
Public Interface IvwReportAssetTypesDataAdapter
    Function FillPage(ByVal dataSet As vwReportAssetTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReportAssetTypesDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strSupplierName As String) As Integer
    Function FillPage(ByVal dataSet As vwReportAssetTypesDataSet, ByVal strSupplierName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReportAssetTypesDataSet, ByVal strSupplierName As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwReportAuditByAssetDataSet, filtered by strAssetNo only.
''' IvwReportAuditBySiteAndLocationDataAdapter is the contract whose parameters add site, location,
''' transaction type and a date range.
''' </summary>
Public Interface IvwReportAuditByAssetDataAdapter
    Function FillPage(ByVal dataSet As vwReportAuditByAssetDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReportAuditByAssetDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strAssetNo As String) As Integer
    Function FillPage(ByVal dataSet As vwReportAuditByAssetDataSet, ByVal strAssetNo As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReportAuditByAssetDataSet, ByVal strAssetNo As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwReportAuditBySiteAndLocationDataSet, filtered by four Strings followed by a start
''' and an end Date. strTransactionTypeNo is a String, not a numeric type, so it accepts any text.
''' The two Dates end the filter list, just before the paging pair in FillPage.
''' </summary>
Public Interface IvwReportAuditBySiteAndLocationDataAdapter
    Function FillPage(ByVal dataSet As vwReportAuditBySiteAndLocationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReportAuditBySiteAndLocationDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    ''' <summary>
    ''' dateStart and dateEnd are value types and cannot be Nothing; passing Nothing gives each the
    ''' Date type's default value. Both are Date, so swapping them compiles and passes the end as
    ''' the start.
    ''' </summary>
    Function GetRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strAssetNo As String, ByVal strTransactionTypeNo As String, ByVal dateStart As Date, ByVal dateEnd As Date) As Integer
    ''' <summary>
    ''' Eight arguments follow the dataset: six filters, then the Integer paging pair. Named
    ''' arguments make clear which Date is which and keep the paging Integers apart from the
    ''' filters.
    ''' </summary>
    Function FillPage(ByVal dataSet As vwReportAuditBySiteAndLocationDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strAssetNo As String, ByVal strTransactionTypeNo As String, ByVal dateStart As Date, ByVal dateEnd As Date, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReportAuditBySiteAndLocationDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strAssetNo As String, ByVal strTransactionTypeNo As String, ByVal dateStart As Date, ByVal dateEnd As Date) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwReportCheckOutCompanyDataSet, filtered by strName, the same parameter name
''' IsCompaniesDataAdapter uses second, after strCode.
''' </summary>
Public Interface IvwReportCheckOutCompanyDataAdapter
    Function FillPage(ByVal dataSet As vwReportCheckOutCompanyDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReportCheckOutCompanyDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Function GetRecordCount(ByVal strName As String) As Integer
    Function FillPage(ByVal dataSet As vwReportCheckOutCompanyDataSet, ByVal strName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReportCheckOutCompanyDataSet, ByVal strName As String) As Integer
    Property Filter() As String
End Interface

''' <summary>
''' Contract for vwReportCheckOutEmployeeDataSet, with the unfiltered layout: a parameterless count
''' and four Fill or FillPage members. Unlike the company contract above, it takes no name argument.
''' </summary>
Public Interface IvwReportCheckOutEmployeeDataAdapter
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As vwReportCheckOutEmployeeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As vwReportCheckOutEmployeeDataSet) As Integer
    Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
    Property Filter() As String
End Interface
