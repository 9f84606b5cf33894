' Defines the full set of adapter getters that a provider object has to offer: one parameterless
' function per adapter interface, with names carrying ea, s, vw and x prefixes. DataAdapterFactory
' keeps one implementation in a shared field and calls these members by name. What a caller of
' that static class receives is therefore whatever the implementation's matching member returns.
Option Strict On
''' <summary>
''' Contract a Provider implementation must meet. Every member has a same-named static pass-through
''' in DataAdapterFactory, so adding, removing or renaming one means changing both files.
''' </summary>
Public Interface IDataAdapterFactory

#Region "DataAdapter Methods"

    ''' <summary>
    ''' Members take no arguments, so an implementation cannot pick an adapter per caller or per
    ''' connection through this interface.
    ''' </summary>
    Function GeteaTransferTempDataAdapter() As IeaTransferTempDataAdapter

    ''' <summary>
    ''' In Visual Basic each implementing method needs its own Implements clause naming this member,
    ''' so the method in a provider class may have any name; only the static wrapper in
    ''' DataAdapterFactory is tied to the name declared here.
    ''' </summary>
    Function GeteaMobileCheckInDataAdapter() As IeaMobileCheckInDataAdapter

    Function GeteaMobileCheckOutDataAdapter() As IeaMobileCheckOutDataAdapter

    ''' <summary>
    ''' Return types are interfaces, so an implementation may return any class that implements
    ''' IsAssetViewDataAdapter; returning Nothing also compiles, and DataAdapterFactory passes
    ''' either one straight to its caller.
    ''' </summary>
    Function GetsAssetViewDataAdapter() As IsAssetViewDataAdapter

    ''' <summary>
    ''' An implementing type must supply every member here, including adapters it never uses, or it
    ''' will not compile.
    ''' </summary>
    Function GetvwDepreciationByAssetNoDataAdapter() As _
        IvwDepreciationByAssetNoDataAdapter

    ''' <summary>
    ''' The declaration continues onto the next line through the space-underscore continuation, so
    ''' the return type there belongs to this member; this x-prefixed member is separate from
    ''' GetvwContactAttachmentTypeDataAdapter further down.
    ''' </summary>
    Function GetxContactAttachmentTypeDataAdapter() As _
        IxContactAttachmentTypeDataAdapter

    Function GetxAddressTypesDataAdapter() As _
        IxAddressTypesDataAdapter

    Function GeteaMobileNewLocationsDataAdapter() As IeaMobileNewLocationsDataAdapter

    Function GeteaMobileNewAssetTypeDataAdapter() As IeaMobileNewAssetTypeDataAdapter

    Function GeteaMobileNewAssetDataAdapter() As IeaMobileNewAssetDataAdapter

    Function GeteaMobileMoveDataAdapter() As IeaMobileMoveDataAdapter

    Function GeteaMobileMaintenanceDataAdapter() As IeaMobileMaintenanceDataAdapter

    Function GeteaMobileDisposeDataAdapter() As IeaMobileDisposeDataAdapter

    Function GeteaMobileAuditDataAdapter() As IeaMobileAuditDataAdapter

    Function GeteaMissingStockDataAdapter() As IeaMissingStockDataAdapter

    ''' <summary>
    ''' Adding a member anywhere in this list stops every existing implementer from compiling until
    ''' it implements the new member, including the DefaultDataAdapterFactory that
    ''' DataAdapterFactory creates in its shared field initializer.
    ''' </summary>
    Function GeteaDiscrepancyStatusDataAdapter() As IeaDiscrepancyStatusDataAdapter

    Function GetvwTransactionByTypeDataAdapter() As IvwTransactionByTypeDataAdapter

    Function GetvwTransactionAllTypesDataAdapter() As IvwTransactionAllTypesDataAdapter

    Function GetvwStatusDataAdapter() As IvwStatusDataAdapter

    Function GetvwReportsEmployeeDataAdapter() As IvwReportsEmployeeDataAdapter

    Function GetvwReportMaintenaceByAssetDataAdapter() As _
        IvwReportMaintenaceByAssetDataAdapter

    Function GetvwReportLocationDataAdapter() As IvwReportLocationDataAdapter

    Function GetvwReportCustomersDataAdapter() As _
        IvwReportCustomersDataAdapter

    Function GetvwReportCheckOutEmployeeDataAdapter() As _
        IvwReportCheckOutEmployeeDataAdapter

    Function GetvwReportCheckOutCompanyDataAdapter() As _
        IvwReportCheckOutCompanyDataAdapter

    Function GetvwReportAuditBySiteAndLocationDataAdapter() As _
        IvwReportAuditBySiteAndLocationDataAdapter

    Function GetvwReportAuditByAssetDataAdapter() As _
        IvwReportAuditByAssetDataAdapter

    Function GetvwReportAssetTypesDataAdapter() As _
        IvwReportAssetTypesDataAdapter

    Function GetvwReasonDataAdapter() As IvwReasonDataAdapter

    Function GetvwPostcodesDataAdapter() As IvwPostcodesDataAdapter

    Function GetvwNonEmployeeContactsDataAdapter() As _
        IvwNonEmployeeContactsDataAdapter

    Function GetvwMobileMoveDataAdapter() As IvwMobileMoveDataAdapter

    Function GetvwMobileAssetDataAdapter() As IvwMobileAssetDataAdapter

    Function GetvwMissingStockByLocationDataAdapter() As _
        IvwMissingStockByLocationDataAdapter

    Function GetvwMaintenanceReportDataAdapter() As IvwMaintenanceReportDataAdapter

    Function GetvwMaintenanceOverdueDataAdapter() As IvwMaintenanceOverdueDataAdapter

    Function GetvwMaintenanceOccursDataAdapter() As IvwMaintenanceOccursDataAdapter

    ''' <summary>
    ''' Members carry no modifiers because interface members are implicitly public; an implementing
    ''' method may still be declared Private and reached only through this interface, since its
    ''' Implements clause connects the two.
    ''' </summary>
    Function GetvwMaintenanceDataAdapter() As IvwMaintenanceDataAdapter

    Function GetvwLocationMobileDataAdapter() As _
        IvwLocationMobileDataAdapter

    Function GetvwLocationAllDataAdapter() As IvwLocationAllDataAdapter

    Function GetvwLicensesDataAdapter() As IvwLicensesDataAdapter

    Function GetvwEmployeeFilterByNameDataAdapter() As _
        IvwEmployeeFilterByNameDataAdapter

    Function GetvwDiscrepancyDataAdapter() As IvwDiscrepancyDataAdapter

    Function GetvwDefaultsDataAdapter() As IvwDefaultsDataAdapter

    Function GetvwCustomerContactsDataAdapter() As IvwCustomerContactsDataAdapter

    Function GetvwContactAttachmentTypeDataAdapter() As _
        IvwContactAttachmentTypeDataAdapter

    Function GetvwContactAttachmentDataAdapter() As _
        IvwContactAttachmentDataAdapter

    Function GetvwConditionDataAdapter() As IvwConditionDataAdapter

    Function GetvwCompanyTypesDataAdapter() As IvwCompanyTypesDataAdapter

    Function GetvwCommsLocationDataAdapter() As IvwCommsLocationDataAdapter

    Function GetvwCommsContactsDataAdapter() As IvwCommsContactsDataAdapter

    Function GetvwCommsAssetTypeDataAdapter() As IvwCommsAssetTypeDataAdapter

    ''' <summary>
    ''' Removing a member here makes every implementer fail to compile until its Implements clause
    ''' for that member is also removed, because an Implements clause that names a missing member is
    ''' an error.
    ''' </summary>
    Function GetvwCommsAssetDataAdapter() As IvwCommsAssetDataAdapter

    Function GetvwAuditReportDataAdapter() As IvwAuditReportDataAdapter

    Function GetvwAssetTypeMobileDataAdapter() As IvwAssetTypeMobileDataAdapter

    Function GetvwAssetTypeDataAdapter() As IvwAssetTypeDataAdapter

    Function GetvwAssetIsCheckedOutDataAdapter() As _
        IvwAssetIsCheckedOutDataAdapter

    Function GetvwAssetCategoryDataAdapter() As IvwAssetCategoryDataAdapter

    Function GetvwAssetAttachmentDataAdapter() As IvwAssetAttachmentDataAdapter

    Function GetvwAssetDataAdapter() As IvwAssetDataAdapter

    ''' <summary>
    ''' Order of members has no effect on implementations or callers. Only names and return types
    ''' must match.
    ''' </summary>
    Function GetsMoveDataAdapter() As IsMoveDataAdapter

    Function GetsMaintenanceEntryDataAdapter() As IsMaintenanceEntryDataAdapter

    Function GetsMaintenanceDataAdapter() As IsMaintenanceDataAdapter

    Function GetsDisposeDataAdapter() As IsDisposeDataAdapter

    Function GetsCompaniesDataAdapter() As IsCompaniesDataAdapter

    Function GetsCheckedOutDataAdapter() As IsCheckedOutDataAdapter

    Function GetsAttachmentDataAdapter() As IsAttachmentDataAdapter

    ''' <summary>
    ''' This is the last member of the contract. GetsAssetTypeDataAdapter, GetvwAssetTypeDataAdapter
    ''' and GetvwAssetTypeMobileDataAdapter are three independent members, and the compiler treats
    ''' their return interfaces as unrelated unless one converts to another.
    ''' </summary>
    Function GetsAssetTypeDataAdapter() As IsAssetTypeDataAdapter

#End Region

End Interface 'IDataAdapterFactory
