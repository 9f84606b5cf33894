' Implements IDataAdapterFactory by constructing the concrete adapter class that matches the
' requested interface on every call, and handing it back typed as that interface. The factory
' keeps no fields, so its methods need no call order, and two calls to the same method return two
' distinct objects. Code that needs a different implementation of an adapter can supply another
' IDataAdapterFactory, and callers that ask only for the interface need not change.
Option Strict On
''' <summary>
''' The provider DataAdapterFactory starts with: each Get method returns a new adapter of the
''' generated class for that interface, so callers never share an adapter's state.
''' </summary>
Public Class DefaultDataAdapterFactory
    Implements IDataAdapterFactory

    ''' <summary>
    ''' Callers receive only the interface type, so they can use only the members
    ''' IeaTransferTempDataAdapter declares, even if eaTransferTempDataAdapter has more.
    ''' </summary>
    Public Function GeteaTransferTempDataAdapter() As IeaTransferTempDataAdapter Implements IDataAdapterFactory.GeteaTransferTempDataAdapter
        Return New eaTransferTempDataAdapter()
    End Function

    Public Function GeteaMobileCheckInDataAdapter() As IeaMobileCheckInDataAdapter Implements IDataAdapterFactory.GeteaMobileCheckInDataAdapter
        Return New eaMobileCheckInDataAdapter()
    End Function

    Public Function GeteaMobileCheckOutDataAdapter() As IeaMobileCheckOutDataAdapter Implements IDataAdapterFactory.GeteaMobileCheckOutDataAdapter
        Return New eaMobileCheckOutDataAdapter()
    End Function

    ''' <summary>
    ''' The returned object is not kept, so any state a caller builds up in it is lost unless the
    ''' caller holds on to the reference.
    ''' </summary>
    Public Function GetsAssetViewDataAdapter() As IsAssetViewDataAdapter Implements IDataAdapterFactory.GetsAssetViewDataAdapter
        Return New sAssetViewDataAdapter()
    End Function

    Public Function GetvwDepreciationByAssetNoDataAdapter() As IvwDepreciationByAssetNoDataAdapter Implements IDataAdapterFactory.GetvwDepreciationByAssetNoDataAdapter
        Return New vwDepreciationByAssetNoDataAdapter()
    End Function

    Public Function GetxContactAttachmentTypeDataAdapter() As IxContactAttachmentTypeDataAdapter Implements IDataAdapterFactory.GetxContactAttachmentTypeDataAdapter
        Return New xContactAttachmentTypeDataAdapter()
    End Function

    Public Function GetxAddressTypesDataAdapter() As IxAddressTypesDataAdapter Implements IDataAdapterFactory.GetxAddressTypesDataAdapter
        Return New xAddressTypesDataAdapter()
    End Function

    Public Function GeteaMobileNewLocationsDataAdapter() As IeaMobileNewLocationsDataAdapter Implements IDataAdapterFactory.GeteaMobileNewLocationsDataAdapter
        Return New eaMobileNewLocationsDataAdapter()
    End Function

    Public Function GeteaMobileNewAssetTypeDataAdapter() As IeaMobileNewAssetTypeDataAdapter Implements IDataAdapterFactory.GeteaMobileNewAssetTypeDataAdapter
        Return New eaMobileNewAssetTypeDataAdapter()
    End Function

    Public Function GeteaMobileNewAssetDataAdapter() As IeaMobileNewAssetDataAdapter Implements IDataAdapterFactory.GeteaMobileNewAssetDataAdapter
        Return New eaMobileNewAssetDataAdapter()
    End Function

    Public Function GeteaMobileMoveDataAdapter() As IeaMobileMoveDataAdapter Implements IDataAdapterFactory.GeteaMobileMoveDataAdapter
        Return New eaMobileMoveDataAdapter()
    End Function

    Public Function GeteaMobileMaintenanceDataAdapter() As IeaMobileMaintenanceDataAdapter Implements IDataAdapterFactory.GeteaMobileMaintenanceDataAdapter
        Return New eaMobileMaintenanceDataAdapter()
    End Function

    Public Function GeteaMobileDisposeDataAdapter() As IeaMobileDisposeDataAdapter Implements IDataAdapterFactory.GeteaMobileDisposeDataAdapter
        Return New eaMobileDisposeDataAdapter()
    End Function

    Public Function GeteaMobileAuditDataAdapter() As IeaMobileAuditDataAdapter Implements IDataAdapterFactory.GeteaMobileAuditDataAdapter
        Return New eaMobileAuditDataAdapter()
    End Function

    Public Function GeteaMissingStockDataAdapter() As IeaMissingStockDataAdapter Implements IDataAdapterFactory.GeteaMissingStockDataAdapter
        Return New eaMissingStockDataAdapter()
    End Function

    Public Function GeteaDiscrepancyStatusDataAdapter() As IeaDiscrepancyStatusDataAdapter Implements IDataAdapterFactory.GeteaDiscrepancyStatusDataAdapter
        Return New eaDiscrepancyStatusDataAdapter()
    End Function

    Public Function GetvwTransactionByTypeDataAdapter() As IvwTransactionByTypeDataAdapter Implements IDataAdapterFactory.GetvwTransactionByTypeDataAdapter
        Return New vwTransactionByTypeDataAdapter()
    End Function

    Public Function GetvwTransactionAllTypesDataAdapter() As IvwTransactionAllTypesDataAdapter Implements IDataAdapterFactory.GetvwTransactionAllTypesDataAdapter
        Return New vwTransactionAllTypesDataAdapter()
    End Function

    Public Function GetvwStatusDataAdapter() As IvwStatusDataAdapter Implements IDataAdapterFactory.GetvwStatusDataAdapter
        Return New vwStatusDataAdapter()
    End Function

    Public Function GetvwReportsEmployeeDataAdapter() As IvwReportsEmployeeDataAdapter Implements IDataAdapterFactory.GetvwReportsEmployeeDataAdapter
        Return New vwReportsEmployeeDataAdapter()
    End Function

    ''' <summary>
    ''' The method, interface and class all carry the same spelling of this name, and the Implements
    ''' clause binds to it, so renaming one of them means renaming all four places together.
    ''' </summary>
    Public Function GetvwReportMaintenaceByAssetDataAdapter() As IvwReportMaintenaceByAssetDataAdapter Implements IDataAdapterFactory.GetvwReportMaintenaceByAssetDataAdapter
        Return New vwReportMaintenaceByAssetDataAdapter()
    End Function

    Public Function GetvwReportLocationDataAdapter() As IvwReportLocationDataAdapter Implements IDataAdapterFactory.GetvwReportLocationDataAdapter
        Return New vwReportLocationDataAdapter()
    End Function

    Public Function GetvwReportCustomersDataAdapter() As IvwReportCustomersDataAdapter Implements IDataAdapterFactory.GetvwReportCustomersDataAdapter
        Return New vwReportCustomersDataAdapter()
    End Function

    Public Function GetvwReportCheckOutEmployeeDataAdapter() As IvwReportCheckOutEmployeeDataAdapter Implements IDataAdapterFactory.GetvwReportCheckOutEmployeeDataAdapter
        Return New vwReportCheckOutEmployeeDataAdapter()
    End Function

    Public Function GetvwReportCheckOutCompanyDataAdapter() As IvwReportCheckOutCompanyDataAdapter Implements IDataAdapterFactory.GetvwReportCheckOutCompanyDataAdapter
        Return New vwReportCheckOutCompanyDataAdapter()
    End Function

    Public Function GetvwReportAuditBySiteAndLocationDataAdapter() As IvwReportAuditBySiteAndLocationDataAdapter Implements IDataAdapterFactory.GetvwReportAuditBySiteAndLocationDataAdapter
        Return New vwReportAuditBySiteAndLocationDataAdapter()
    End Function

    Public Function GetvwReportAuditByAssetDataAdapter() As IvwReportAuditByAssetDataAdapter Implements IDataAdapterFactory.GetvwReportAuditByAssetDataAdapter
        Return New vwReportAuditByAssetDataAdapter()
    End Function

    Public Function GetvwReportAssetTypesDataAdapter() As IvwReportAssetTypesDataAdapter Implements IDataAdapterFactory.GetvwReportAssetTypesDataAdapter
        Return New vwReportAssetTypesDataAdapter()
    End Function

    Public Function GetvwReasonDataAdapter() As IvwReasonDataAdapter Implements IDataAdapterFactory.GetvwReasonDataAdapter
        Return New vwReasonDataAdapter()
    End Function

    Public Function GetvwPostcodesDataAdapter() As IvwPostcodesDataAdapter Implements IDataAdapterFactory.GetvwPostcodesDataAdapter
        Return New vwPostcodesDataAdapter()
    End Function

    Public Function GetvwNonEmployeeContactsDataAdapter() As IvwNonEmployeeContactsDataAdapter Implements IDataAdapterFactory.GetvwNonEmployeeContactsDataAdapter
        Return New vwNonEmployeeContactsDataAdapter()
    End Function

    ''' <summary>
    ''' GetvwMobileMoveDataAdapter and GetsMoveDataAdapter are separate interface members and return
    ''' different classes, so a caller must pick the one whose interface it needs.
    ''' </summary>
    Public Function GetvwMobileMoveDataAdapter() As IvwMobileMoveDataAdapter Implements IDataAdapterFactory.GetvwMobileMoveDataAdapter
        Return New vwMobileMoveDataAdapter()
    End Function

    Public Function GetvwMobileAssetDataAdapter() As IvwMobileAssetDataAdapter Implements IDataAdapterFactory.GetvwMobileAssetDataAdapter
        Return New vwMobileAssetDataAdapter()
    End Function

    Public Function GetvwMissingStockByLocationDataAdapter() As IvwMissingStockByLocationDataAdapter Implements IDataAdapterFactory.GetvwMissingStockByLocationDataAdapter
        Return New vwMissingStockByLocationDataAdapter()
    End Function

    Public Function GetvwMaintenanceReportDataAdapter() As IvwMaintenanceReportDataAdapter Implements IDataAdapterFactory.GetvwMaintenanceReportDataAdapter
        Return New vwMaintenanceReportDataAdapter()
    End Function

    Public Function GetvwMaintenanceOverdueDataAdapter() As IvwMaintenanceOverdueDataAdapter Implements IDataAdapterFactory.GetvwMaintenanceOverdueDataAdapter
        Return New vwMaintenanceOverdueDataAdapter()
    End Function

    Public Function GetvwMaintenanceOccursDataAdapter() As IvwMaintenanceOccursDataAdapter Implements IDataAdapterFactory.GetvwMaintenanceOccursDataAdapter
        Return New vwMaintenanceOccursDataAdapter()
    End Function

    Public Function GetvwMaintenanceDataAdapter() As IvwMaintenanceDataAdapter Implements IDataAdapterFactory.GetvwMaintenanceDataAdapter
        Return New vwMaintenanceDataAdapter()
    End Function

    Public Function GetvwLocationMobileDataAdapter() As IvwLocationMobileDataAdapter Implements IDataAdapterFactory.GetvwLocationMobileDataAdapter
        Return New vwLocationMobileDataAdapter()
    End Function

    Public Function GetvwLocationAllDataAdapter() As IvwLocationAllDataAdapter Implements IDataAdapterFactory.GetvwLocationAllDataAdapter
        Return New vwLocationAllDataAdapter()
    End Function

    Public Function GetvwLicensesDataAdapter() As IvwLicensesDataAdapter Implements IDataAdapterFactory.GetvwLicensesDataAdapter
        Return New vwLicensesDataAdapter()
    End Function

    Public Function GetvwEmployeeFilterByNameDataAdapter() As IvwEmployeeFilterByNameDataAdapter Implements IDataAdapterFactory.GetvwEmployeeFilterByNameDataAdapter
        Return New vwEmployeeFilterByNameDataAdapter()
    End Function

    Public Function GetvwDiscrepancyDataAdapter() As IvwDiscrepancyDataAdapter Implements IDataAdapterFactory.GetvwDiscrepancyDataAdapter
        Return New vwDiscrepancyDataAdapter()
    End Function

    Public Function GetvwDefaultsDataAdapter() As IvwDefaultsDataAdapter Implements IDataAdapterFactory.GetvwDefaultsDataAdapter
        Return New vwDefaultsDataAdapter()
    End Function

    Public Function GetvwCustomerContactsDataAdapter() As IvwCustomerContactsDataAdapter Implements IDataAdapterFactory.GetvwCustomerContactsDataAdapter
        Return New vwCustomerContactsDataAdapter()
    End Function

    Public Function GetvwContactAttachmentTypeDataAdapter() As IvwContactAttachmentTypeDataAdapter Implements IDataAdapterFactory.GetvwContactAttachmentTypeDataAdapter
        Return New vwContactAttachmentTypeDataAdapter()
    End Function

    Public Function GetvwContactAttachmentDataAdapter() As IvwContactAttachmentDataAdapter Implements IDataAdapterFactory.GetvwContactAttachmentDataAdapter
        Return New vwContactAttachmentDataAdapter()
    End Function

    Public Function GetvwConditionDataAdapter() As IvwConditionDataAdapter Implements IDataAdapterFactory.GetvwConditionDataAdapter
        Return New vwConditionDataAdapter()
    End Function

    Public Function GetvwCompanyTypesDataAdapter() As IvwCompanyTypesDataAdapter Implements IDataAdapterFactory.GetvwCompanyTypesDataAdapter
        Return New vwCompanyTypesDataAdapter()
    End Function

    Public Function GetvwCommsLocationDataAdapter() As IvwCommsLocationDataAdapter Implements IDataAdapterFactory.GetvwCommsLocationDataAdapter
        Return New vwCommsLocationDataAdapter()
    End Function

    Public Function GetvwCommsContactsDataAdapter() As IvwCommsContactsDataAdapter Implements IDataAdapterFactory.GetvwCommsContactsDataAdapter
        Return New vwCommsContactsDataAdapter()
    End Function

    Public Function GetvwCommsAssetTypeDataAdapter() As IvwCommsAssetTypeDataAdapter Implements IDataAdapterFactory.GetvwCommsAssetTypeDataAdapter
        Return New vwCommsAssetTypeDataAdapter()
    End Function

    Public Function GetvwCommsAssetDataAdapter() As IvwCommsAssetDataAdapter Implements IDataAdapterFactory.GetvwCommsAssetDataAdapter
        Return New vwCommsAssetDataAdapter()
    End Function

    Public Function GetvwAuditReportDataAdapter() As IvwAuditReportDataAdapter Implements IDataAdapterFactory.GetvwAuditReportDataAdapter
        Return New vwAuditReportDataAdapter()
    End Function

    Public Function GetvwAssetTypeMobileDataAdapter() As IvwAssetTypeMobileDataAdapter Implements IDataAdapterFactory.GetvwAssetTypeMobileDataAdapter
        Return New vwAssetTypeMobileDataAdapter()
    End Function

    Public Function GetvwAssetTypeDataAdapter() As IvwAssetTypeDataAdapter Implements IDataAdapterFactory.GetvwAssetTypeDataAdapter
        Return New vwAssetTypeDataAdapter()
    End Function

    Public Function GetvwAssetIsCheckedOutDataAdapter() As IvwAssetIsCheckedOutDataAdapter Implements IDataAdapterFactory.GetvwAssetIsCheckedOutDataAdapter
        Return New vwAssetIsCheckedOutDataAdapter()
    End Function

    Public Function GetvwAssetCategoryDataAdapter() As IvwAssetCategoryDataAdapter Implements IDataAdapterFactory.GetvwAssetCategoryDataAdapter
        Return New vwAssetCategoryDataAdapter()
    End Function

    Public Function GetvwAssetAttachmentDataAdapter() As IvwAssetAttachmentDataAdapter Implements IDataAdapterFactory.GetvwAssetAttachmentDataAdapter
        Return New vwAssetAttachmentDataAdapter()
    End Function

    ''' <summary>
    ''' GetvwAssetDataAdapter and GetsAssetViewDataAdapter likewise return unrelated classes through
    ''' separate interface members.
    ''' </summary>
    Public Function GetvwAssetDataAdapter() As IvwAssetDataAdapter Implements IDataAdapterFactory.GetvwAssetDataAdapter
        Return New vwAssetDataAdapter()
    End Function

    Public Function GetsMoveDataAdapter() As IsMoveDataAdapter Implements IDataAdapterFactory.GetsMoveDataAdapter
        Return New sMoveDataAdapter()
    End Function

    Public Function GetsMaintenanceEntryDataAdapter() As IsMaintenanceEntryDataAdapter Implements IDataAdapterFactory.GetsMaintenanceEntryDataAdapter
        Return New sMaintenanceEntryDataAdapter()
    End Function

    Public Function GetsMaintenanceDataAdapter() As IsMaintenanceDataAdapter Implements IDataAdapterFactory.GetsMaintenanceDataAdapter
        Return New sMaintenanceDataAdapter()
    End Function

    Public Function GetsDisposeDataAdapter() As IsDisposeDataAdapter Implements IDataAdapterFactory.GetsDisposeDataAdapter
        Return New sDisposeDataAdapter()
    End Function

    Public Function GetsCompaniesDataAdapter() As IsCompaniesDataAdapter Implements IDataAdapterFactory.GetsCompaniesDataAdapter
        Return New sCompaniesDataAdapter()
    End Function

    Public Function GetsCheckedOutDataAdapter() As IsCheckedOutDataAdapter Implements IDataAdapterFactory.GetsCheckedOutDataAdapter
        Return New sCheckedOutDataAdapter()
    End Function

    Public Function GetsAttachmentDataAdapter() As IsAttachmentDataAdapter Implements IDataAdapterFactory.GetsAttachmentDataAdapter
        Return New sAttachmentDataAdapter()
    End Function

    ''' <summary>
    ''' Because each Get builds its object with a parameterless New, any setup an adapter needs must
    ''' happen in its own constructor or be done by the caller after this returns.
    ''' </summary>
    Public Function GetsAssetTypeDataAdapter() As IsAssetTypeDataAdapter Implements IDataAdapterFactory.GetsAssetTypeDataAdapter
        Return New sAssetTypeDataAdapter()
    End Function

End Class
