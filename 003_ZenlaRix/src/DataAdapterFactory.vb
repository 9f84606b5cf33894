' Gives the rest of the program one static place to get each data adapter, while the code that
' builds adapters sits behind an IDataAdapterFactory instance. The class holds that instance in a
' shared field that starts out as a new DefaultDataAdapterFactory and can be replaced through the
' Provider property. Every static Get method reads the field at the moment it is called and calls
' the interface member of the same name. The provider's result or exception then comes straight
' back to the caller. Option Strict On makes each forward an early-bound call that is checked
' against the interface at compile time.
Option Strict On
''' <summary>
''' Static entry point for data adapters. Each Get method forwards to the IDataAdapterFactory held
''' in Provider and returns its result unchanged.
''' </summary>
Public Class DataAdapterFactory

#Region "Instance Fields"

    ''' <summary>
    ''' One shared field for the whole AppDomain, so a single provider serves every caller.
    ''' </summary>
    Private Shared daFactory As IDataAdapterFactory = New DefaultDataAdapterFactory()

#End Region

#Region "Provider Property"

    ''' <summary>
    ''' Must be set before any Get method is called. While it is Nothing, every Get method throws
    ''' NullReferenceException.
    ''' </summary>
    Public Shared Property Provider() As IDataAdapterFactory
        Get
            ' Returns the reference as it stands, which is the DefaultDataAdapterFactory from the
            ' shared field initializer until a setter call replaces it; reading it lets a caller
            ' save the current provider and later restore it by assigning it back.
            Return daFactory
        End Get
        Set(ByVal value As IDataAdapterFactory)
            ' Adapters obtained before this assignment still come from the previous provider. Only
            ' later calls use the new one.
            daFactory = value
        End Set
    End Property

#End Region

#Region "IDataAdapterFactory implementation Methoods"

    ''' <summary>
    ''' Whether each call returns a new adapter or a shared one is decided by the provider, not by
    ''' this class.
    ''' </summary>
    Public Shared Function GeteaTransferTempDataAdapter() As IeaTransferTempDataAdapter
        ' The first access to any shared member of this class runs the shared field initializer,
        ' so unless Provider has already been assigned, the first call here finds daFactory
        ' holding the default provider; if the DefaultDataAdapterFactory constructor throws, the
        ' runtime reports a TypeInitializationException instead.
        Return DataAdapterFactory.daFactory.GeteaTransferTempDataAdapter()
    End Function 'GeteaTransferTempDataAdapter
    ''' <summary>
    ''' Each method here must have a same-named member on IDataAdapterFactory. Without it, this file
    ''' does not compile because daFactory is typed to that interface.
    ''' </summary>
    Public Shared Function GeteaMobileCheckInDataAdapter() As IeaMobileCheckInDataAdapter
        ' If the provider returns Nothing, that Nothing is passed back to the caller as is; no
        ' result is checked here, so a caller that can receive Nothing has to test for it itself.
        Return DataAdapterFactory.daFactory.GeteaMobileCheckInDataAdapter()
    End Function 'GeteaMobileCheckInDataAdapter
    ''' <summary>
    ''' Check-in and check-out have separate getters with separate return interfaces, so under
    ''' Option Strict an IeaMobileCheckInDataAdapter variable cannot be filled from this method
    ''' unless the two interfaces convert implicitly.
    ''' </summary>
    Public Shared Function GeteaMobileCheckOutDataAdapter() As IeaMobileCheckOutDataAdapter
        ' Qualifying the field with the class name reads the same shared daFactory that an
        ' unqualified reference would; the qualification only makes plain that no instance state
        ' is involved.
        Return DataAdapterFactory.daFactory.GeteaMobileCheckOutDataAdapter()
    End Function 'GeteaMobileCheckOutDataAdapter
    ''' <summary>
    ''' Return types are the adapter interfaces, so callers never depend on the concrete class the
    ''' provider builds.
    ''' </summary>
    Public Shared Function GetsAssetViewDataAdapter() As IsAssetViewDataAdapter
        ' Any exception raised inside the provider's member is neither caught nor wrapped here, so
        ' the caller sees the provider's own exception type.
        Return DataAdapterFactory.daFactory.GetsAssetViewDataAdapter()
    End Function 'GetsAssetViewDataAdapter
    ''' <summary>
    ''' Each call asks the provider again. Keeping the returned adapter avoids repeated calls but
    ''' pins it to the provider that was current at the time.
    ''' </summary>
    Public Shared Function GetvwDepreciationByAssetNoDataAdapter() As IvwDepreciationByAssetNoDataAdapter
        Return DataAdapterFactory.daFactory.GetvwDepreciationByAssetNoDataAdapter()
    End Function 'GetvwDepreciationByAssetNoDataAdapter
    ''' <summary>
    ''' This x-prefixed ContactAttachmentType getter and GetvwContactAttachmentTypeDataAdapter
    ''' further down are separate members with separate return interfaces; the one a caller picks
    ''' decides which adapter it gets, and the compiler does not treat the two as interchangeable.
    ''' </summary>
    Public Shared Function GetxContactAttachmentTypeDataAdapter() As IxContactAttachmentTypeDataAdapter
        Return DataAdapterFactory.daFactory.GetxContactAttachmentTypeDataAdapter()
    End Function 'GetxContactAttachmentTypeDataAdapter
    Public Shared Function GetxAddressTypesDataAdapter() As IxAddressTypesDataAdapter
        Return DataAdapterFactory.daFactory.GetxAddressTypesDataAdapter()
    End Function 'GetxAddressTypesDataAdapter
    ''' <summary>
    ''' The GeteaMobile getters from here down to GeteaMobileAuditDataAdapter follow the same
    ''' pattern as the rest and hold nothing between calls, so calling one per operation and calling
    ''' it once and keeping the result differ only in which provider ends up being used.
    ''' </summary>
    Public Shared Function GeteaMobileNewLocationsDataAdapter() As IeaMobileNewLocationsDataAdapter
        Return DataAdapterFactory.daFactory.GeteaMobileNewLocationsDataAdapter()
    End Function 'GeteaMobileNewLocationsDataAdapter
    Public Shared Function GeteaMobileNewAssetTypeDataAdapter() As IeaMobileNewAssetTypeDataAdapter
        Return DataAdapterFactory.daFactory.GeteaMobileNewAssetTypeDataAdapter()
    End Function 'GeteaMobileNewAssetTypeDataAdapter
    Public Shared Function GeteaMobileNewAssetDataAdapter() As IeaMobileNewAssetDataAdapter
        Return DataAdapterFactory.daFactory.GeteaMobileNewAssetDataAdapter()
    End Function 'GeteaMobileNewAssetDataAdapter
    Public Shared Function GeteaMobileMoveDataAdapter() As IeaMobileMoveDataAdapter
        ' GeteaMobileMoveDataAdapter, the later GetvwMobileMoveDataAdapter and GetsMoveDataAdapter
        ' are three distinct members returning three distinct interfaces; a change meant for one
        ' of them has to be made to that member both here and on IDataAdapterFactory.
        Return DataAdapterFactory.daFactory.GeteaMobileMoveDataAdapter()
    End Function 'GeteaMobileMoveDataAdapter
    Public Shared Function GeteaMobileMaintenanceDataAdapter() As IeaMobileMaintenanceDataAdapter
        Return DataAdapterFactory.daFactory.GeteaMobileMaintenanceDataAdapter()
    End Function 'GeteaMobileMaintenanceDataAdapter
    Public Shared Function GeteaMobileDisposeDataAdapter() As IeaMobileDisposeDataAdapter
        Return DataAdapterFactory.daFactory.GeteaMobileDisposeDataAdapter()
    End Function 'GeteaMobileDisposeDataAdapter
    Public Shared Function GeteaMobileAuditDataAdapter() As IeaMobileAuditDataAdapter
        Return DataAdapterFactory.daFactory.GeteaMobileAuditDataAdapter()
    End Function 'GeteaMobileAuditDataAdapter
    Public Shared Function GeteaMissingStockDataAdapter() As IeaMissingStockDataAdapter
        Return DataAdapterFactory.daFactory.GeteaMissingStockDataAdapter()
    End Function 'GeteaMissingStockDataAdapter
    ''' <summary>
    ''' Adding a getter needs three matching pieces: a member on IDataAdapterFactory, its
    ''' implementation on every provider class including DefaultDataAdapterFactory, and a
    ''' pass-through here whose return type matches the interface member's.
    ''' </summary>
    Public Shared Function GeteaDiscrepancyStatusDataAdapter() As IeaDiscrepancyStatusDataAdapter
        Return DataAdapterFactory.daFactory.GeteaDiscrepancyStatusDataAdapter()
    End Function 'GeteaDiscrepancyStatusDataAdapter
    ''' <summary>
    ''' Calls may come from any order or thread. This class keeps no state of its own besides the
    ''' provider reference.
    ''' </summary>
    Public Shared Function GetvwTransactionByTypeDataAdapter() As IvwTransactionByTypeDataAdapter
        Return DataAdapterFactory.daFactory.GetvwTransactionByTypeDataAdapter()
    End Function 'GetvwTransactionByTypeDataAdapter
    Public Shared Function GetvwTransactionAllTypesDataAdapter() As IvwTransactionAllTypesDataAdapter
        ' ByType and AllTypes are separate getters, and neither takes a transaction type, so no
        ' choice of type can be passed through this call; the caller chooses only which adapter
        ' interface it receives.
        Return DataAdapterFactory.daFactory.GetvwTransactionAllTypesDataAdapter()
    End Function 'GetvwTransactionAllTypesDataAdapter
    Public Shared Function GetvwStatusDataAdapter() As IvwStatusDataAdapter
        Return DataAdapterFactory.daFactory.GetvwStatusDataAdapter()
    End Function 'GetvwStatusDataAdapter
    Public Shared Function GetvwReportsEmployeeDataAdapter() As IvwReportsEmployeeDataAdapter
        Return DataAdapterFactory.daFactory.GetvwReportsEmployeeDataAdapter()
    End Function 'GetvwReportsEmployeeDataAdapter
    Public Shared Function GetvwReportMaintenaceByAssetDataAdapter() As IvwReportMaintenaceByAssetDataAdapter
        Return DataAdapterFactory.daFactory.GetvwReportMaintenaceByAssetDataAdapter()
    End Function 'GetvwReportMaintenaceByAssetDataAdapter
    Public Shared Function GetvwReportLocationDataAdapter() As IvwReportLocationDataAdapter
        Return DataAdapterFactory.daFactory.GetvwReportLocationDataAdapter()
    End Function 'GetvwReportLocationDataAdapter
    Public Shared Function GetvwReportCustomersDataAdapter() As IvwReportCustomersDataAdapter
        Return DataAdapterFactory.daFactory.GetvwReportCustomersDataAdapter()
    End Function 'GetvwReportCustomersDataAdapter
    Public Shared Function GetvwReportCheckOutEmployeeDataAdapter() As IvwReportCheckOutEmployeeDataAdapter
        Return DataAdapterFactory.daFactory.GetvwReportCheckOutEmployeeDataAdapter()
    End Function 'GetvwReportCheckOutEmployeeDataAdapter
    Public Shared Function GetvwReportCheckOutCompanyDataAdapter() As IvwReportCheckOutCompanyDataAdapter
        Return DataAdapterFactory.daFactory.GetvwReportCheckOutCompanyDataAdapter()
    End Function 'GetvwReportCheckOutCompanyDataAdapter
    Public Shared Function GetvwReportAuditBySiteAndLocationDataAdapter() As IvwReportAuditBySiteAndLocationDataAdapter
        Return DataAdapterFactory.daFactory.GetvwReportAuditBySiteAndLocationDataAdapter()
    End Function 'GetvwReportAuditBySiteAndLocationDataAdapter
    Public Shared Function GetvwReportAuditByAssetDataAdapter() As IvwReportAuditByAssetDataAdapter
        Return DataAdapterFactory.daFactory.GetvwReportAuditByAssetDataAdapter()
    End Function 'GetvwReportAuditByAssetDataAdapter
    Public Shared Function GetvwReportAssetTypesDataAdapter() As IvwReportAssetTypesDataAdapter
        Return DataAdapterFactory.daFactory.GetvwReportAssetTypesDataAdapter()
    End Function 'GetvwReportAssetTypesDataAdapter
    Public Shared Function GetvwReasonDataAdapter() As IvwReasonDataAdapter
        Return DataAdapterFactory.daFactory.GetvwReasonDataAdapter()
    End Function 'GetvwReasonDataAdapter
    ''' <summary>
    ''' An instance of DataAdapterFactory can be created through the implicit constructor, but it
    ''' carries no state, since every member is Shared and callers reach each getter through the
    ''' class name.
    ''' </summary>
    Public Shared Function GetvwPostcodesDataAdapter() As IvwPostcodesDataAdapter
        Return DataAdapterFactory.daFactory.GetvwPostcodesDataAdapter()
    End Function 'GetvwPostcodesDataAdapter
    Public Shared Function GetvwNonEmployeeContactsDataAdapter() As IvwNonEmployeeContactsDataAdapter
        Return DataAdapterFactory.daFactory.GetvwNonEmployeeContactsDataAdapter()
    End Function 'GetvwNonEmployeeContactsDataAdapter
    Public Shared Function GetvwMobileMoveDataAdapter() As IvwMobileMoveDataAdapter
        Return DataAdapterFactory.daFactory.GetvwMobileMoveDataAdapter()
    End Function 'GetvwMobileMoveDataAdapter
    Public Shared Function GetvwMobileAssetDataAdapter() As IvwMobileAssetDataAdapter
        Return DataAdapterFactory.daFactory.GetvwMobileAssetDataAdapter()
    End Function 'GetvwMobileAssetDataAdapter
    Public Shared Function GetvwMissingStockByLocationDataAdapter() As IvwMissingStockByLocationDataAdapter
        Return DataAdapterFactory.daFactory.GetvwMissingStockByLocationDataAdapter()
    End Function 'GetvwMissingStockByLocationDataAdapter
    ''' <summary>
    ''' Four vw Maintenance getters sit together here (Report, Overdue, Occurs and the plain one).
    ''' Each returns its own interface, so they are four independent requests to the provider. A
    ''' single object can serve several of them only if the provider returns one that implements
    ''' each of those interfaces.
    ''' </summary>
    Public Shared Function GetvwMaintenanceReportDataAdapter() As IvwMaintenanceReportDataAdapter
        Return DataAdapterFactory.daFactory.GetvwMaintenanceReportDataAdapter()
    End Function 'GetvwMaintenanceReportDataAdapter
    Public Shared Function GetvwMaintenanceOverdueDataAdapter() As IvwMaintenanceOverdueDataAdapter
        Return DataAdapterFactory.daFactory.GetvwMaintenanceOverdueDataAdapter()
    End Function 'GetvwMaintenanceOverdueDataAdapter
    Public Shared Function GetvwMaintenanceOccursDataAdapter() As IvwMaintenanceOccursDataAdapter
        Return DataAdapterFactory.daFactory.GetvwMaintenanceOccursDataAdapter()
    End Function 'GetvwMaintenanceOccursDataAdapter
    Public Shared Function GetvwMaintenanceDataAdapter() As IvwMaintenanceDataAdapter
        Return DataAdapterFactory.daFactory.GetvwMaintenanceDataAdapter()
    End Function 'GetvwMaintenanceDataAdapter
    Public Shared Function GetvwLocationMobileDataAdapter() As IvwLocationMobileDataAdapter
        Return DataAdapterFactory.daFactory.GetvwLocationMobileDataAdapter()
    End Function 'GetvwLocationMobileDataAdapter
    ''' <summary>
    ''' LocationMobile and LocationAll are independent members with no fallback between them, so a
    ''' provider that returns Nothing for one gives callers Nothing even when the other works.
    ''' </summary>
    Public Shared Function GetvwLocationAllDataAdapter() As IvwLocationAllDataAdapter
        Return DataAdapterFactory.daFactory.GetvwLocationAllDataAdapter()
    End Function 'GetvwLocationAllDataAdapter
    Public Shared Function GetvwLicensesDataAdapter() As IvwLicensesDataAdapter
        Return DataAdapterFactory.daFactory.GetvwLicensesDataAdapter()
    End Function 'GetvwLicensesDataAdapter
    Public Shared Function GetvwEmployeeFilterByNameDataAdapter() As IvwEmployeeFilterByNameDataAdapter
        Return DataAdapterFactory.daFactory.GetvwEmployeeFilterByNameDataAdapter()
    End Function 'GetvwEmployeeFilterByNameDataAdapter
    Public Shared Function GetvwDiscrepancyDataAdapter() As IvwDiscrepancyDataAdapter
        Return DataAdapterFactory.daFactory.GetvwDiscrepancyDataAdapter()
    End Function 'GetvwDiscrepancyDataAdapter
    Public Shared Function GetvwDefaultsDataAdapter() As IvwDefaultsDataAdapter
        Return DataAdapterFactory.daFactory.GetvwDefaultsDataAdapter()
    End Function 'GetvwDefaultsDataAdapter
    Public Shared Function GetvwCustomerContactsDataAdapter() As IvwCustomerContactsDataAdapter
        Return DataAdapterFactory.daFactory.GetvwCustomerContactsDataAdapter()
    End Function 'GetvwCustomerContactsDataAdapter
    Public Shared Function GetvwContactAttachmentTypeDataAdapter() As IvwContactAttachmentTypeDataAdapter
        Return DataAdapterFactory.daFactory.GetvwContactAttachmentTypeDataAdapter()
    End Function 'GetvwContactAttachmentTypeDataAdapter
    Public Shared Function GetvwContactAttachmentDataAdapter() As IvwContactAttachmentDataAdapter
        Return DataAdapterFactory.daFactory.GetvwContactAttachmentDataAdapter()
    End Function 'GetvwContactAttachmentDataAdapter
    Public Shared Function GetvwConditionDataAdapter() As IvwConditionDataAdapter
        Return DataAdapterFactory.daFactory.GetvwConditionDataAdapter()
    End Function 'GetvwConditionDataAdapter
    Public Shared Function GetvwCompanyTypesDataAdapter() As IvwCompanyTypesDataAdapter
        Return DataAdapterFactory.daFactory.GetvwCompanyTypesDataAdapter()
    End Function 'GetvwCompanyTypesDataAdapter
    ''' <summary>
    ''' The four vwComms getters below use the same single-line forward; test code can send all of
    ''' them to fakes by assigning one stub IDataAdapterFactory to Provider, since none of them goes
    ''' around daFactory.
    ''' </summary>
    Public Shared Function GetvwCommsLocationDataAdapter() As IvwCommsLocationDataAdapter
        Return DataAdapterFactory.daFactory.GetvwCommsLocationDataAdapter()
    End Function 'GetvwCommsLocationDataAdapter
    Public Shared Function GetvwCommsContactsDataAdapter() As IvwCommsContactsDataAdapter
        Return DataAdapterFactory.daFactory.GetvwCommsContactsDataAdapter()
    End Function 'GetvwCommsContactsDataAdapter
    Public Shared Function GetvwCommsAssetTypeDataAdapter() As IvwCommsAssetTypeDataAdapter
        Return DataAdapterFactory.daFactory.GetvwCommsAssetTypeDataAdapter()
    End Function 'GetvwCommsAssetTypeDataAdapter
    Public Shared Function GetvwCommsAssetDataAdapter() As IvwCommsAssetDataAdapter
        Return DataAdapterFactory.daFactory.GetvwCommsAssetDataAdapter()
    End Function 'GetvwCommsAssetDataAdapter
    Public Shared Function GetvwAuditReportDataAdapter() As IvwAuditReportDataAdapter
        Return DataAdapterFactory.daFactory.GetvwAuditReportDataAdapter()
    End Function 'GetvwAuditReportDataAdapter
    Public Shared Function GetvwAssetTypeMobileDataAdapter() As IvwAssetTypeMobileDataAdapter
        Return DataAdapterFactory.daFactory.GetvwAssetTypeMobileDataAdapter()
    End Function 'GetvwAssetTypeMobileDataAdapter
    ''' <summary>
    ''' Three asset-type getters exist in this class: GetvwAssetTypeMobileDataAdapter, this one and
    ''' GetsAssetTypeDataAdapter at the end. Each maps to its own interface member, so changing what
    ''' one returns leaves the other two untouched.
    ''' </summary>
    Public Shared Function GetvwAssetTypeDataAdapter() As IvwAssetTypeDataAdapter
        Return DataAdapterFactory.daFactory.GetvwAssetTypeDataAdapter()
    End Function 'GetvwAssetTypeDataAdapter
    Public Shared Function GetvwAssetIsCheckedOutDataAdapter() As IvwAssetIsCheckedOutDataAdapter
        Return DataAdapterFactory.daFactory.GetvwAssetIsCheckedOutDataAdapter()
    End Function 'GetvwAssetIsCheckedOutDataAdapter
    Public Shared Function GetvwAssetCategoryDataAdapter() As IvwAssetCategoryDataAdapter
        Return DataAdapterFactory.daFactory.GetvwAssetCategoryDataAdapter()
    End Function 'GetvwAssetCategoryDataAdapter
    Public Shared Function GetvwAssetAttachmentDataAdapter() As IvwAssetAttachmentDataAdapter
        Return DataAdapterFactory.daFactory.GetvwAssetAttachmentDataAdapter()
    End Function 'GetvwAssetAttachmentDataAdapter
    ''' <summary>
    ''' GetvwAssetDataAdapter and GetsAssetViewDataAdapter near the top are unrelated as far as this
    ''' class is concerned; it forwards each one by name only.
    ''' </summary>
    Public Shared Function GetvwAssetDataAdapter() As IvwAssetDataAdapter
        Return DataAdapterFactory.daFactory.GetvwAssetDataAdapter()
    End Function 'GetvwAssetDataAdapter
    ''' <summary>
    ''' Renaming a method here breaks every caller that uses the static name, even when the
    ''' interface member is left unchanged.
    ''' </summary>
    Public Shared Function GetsMoveDataAdapter() As IsMoveDataAdapter
        Return DataAdapterFactory.daFactory.GetsMoveDataAdapter()
    End Function 'GetsMoveDataAdapter
    Public Shared Function GetsMaintenanceEntryDataAdapter() As IsMaintenanceEntryDataAdapter
        Return DataAdapterFactory.daFactory.GetsMaintenanceEntryDataAdapter()
    End Function 'GetsMaintenanceEntryDataAdapter
    Public Shared Function GetsMaintenanceDataAdapter() As IsMaintenanceDataAdapter
        Return DataAdapterFactory.daFactory.GetsMaintenanceDataAdapter()
    End Function 'GetsMaintenanceDataAdapter
    ''' <summary>
    ''' The s-prefixed getters from GetsMoveDataAdapter to the end mirror the last block of
    ''' IDataAdapterFactory; the order of methods here need not match the interface, since each
    ''' forward binds by member name.
    ''' </summary>
    Public Shared Function GetsDisposeDataAdapter() As IsDisposeDataAdapter
        Return DataAdapterFactory.daFactory.GetsDisposeDataAdapter()
    End Function 'GetsDisposeDataAdapter
    Public Shared Function GetsCompaniesDataAdapter() As IsCompaniesDataAdapter
        Return DataAdapterFactory.daFactory.GetsCompaniesDataAdapter()
    End Function 'GetsCompaniesDataAdapter
    Public Shared Function GetsCheckedOutDataAdapter() As IsCheckedOutDataAdapter
        Return DataAdapterFactory.daFactory.GetsCheckedOutDataAdapter()
    End Function 'GetsCheckedOutDataAdapter
    Public Shared Function GetsAttachmentDataAdapter() As IsAttachmentDataAdapter
        Return DataAdapterFactory.daFactory.GetsAttachmentDataAdapter()
    End Function 'GetsAttachmentDataAdapter
    Public Shared Function GetsAssetTypeDataAdapter() As IsAssetTypeDataAdapter
        ' This is the last forward in the class; like all the others it adds no caching, logging
        ' or error handling, so its behaviour is exactly that of the current provider's
        ' GetsAssetTypeDataAdapter.
        Return DataAdapterFactory.daFactory.GetsAssetTypeDataAdapter()
    End Function 'GetsAssetTypeDataAdapter

#End Region

End Class 'DataAdapterFactory
