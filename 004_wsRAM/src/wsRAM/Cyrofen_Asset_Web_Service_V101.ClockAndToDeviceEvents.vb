' Declares public completion events on a partial SOAP client proxy that inherits
' SoapHttpClientProtocol. Each event is named after an operation and typed by its own delegate.
' Only the declarations appear here, so callers subscribe with AddHandler or with a WithEvents
' field and a Handles clause on a proxy instance.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsRAM
    
    Partial Public Class Cyrofen_Asset_Web_Service_V101
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Year, hour and minute each have a separate event, so a subscriber must attach to every
        ''' one whose result it needs.
        ''' </summary>
        Public Event GetYearForDeviceCompleted As GetYearForDeviceCompletedEventHandler
        
        Public Event GetHourForDeviceCompleted As GetHourForDeviceCompletedEventHandler
        
        Public Event GetMinuteForDeviceCompleted As GetMinuteForDeviceCompletedEventHandler
        
        ''' <summary>
        ''' Date conversion and transaction transfer are declared apart from the device lookup
        ''' groups below.
        ''' </summary>
        Public Event ConvertDateCompleted As ConvertDateCompletedEventHandler
        
        Public Event TransactionsTransferCompleted As TransactionsTransferCompletedEventHandler
        
        ''' <summary>
        ''' The events whose names mark data going to a device start here and run through the
        ''' inventory event.
        ''' </summary>
        Public Event ToDeviceGetRegionCompleted As ToDeviceGetRegionCompletedEventHandler
        
        Public Event ToDeviceGetZoneCompleted As ToDeviceGetZoneCompletedEventHandler
        
        Public Event ToDeviceGetLocationCompleted As ToDeviceGetLocationCompletedEventHandler
        
        Public Event ToDeviceGetSiteCompleted As ToDeviceGetSiteCompletedEventHandler
        
        Public Event ToDeviceGetAssetTypeCompleted As ToDeviceGetAssetTypeCompletedEventHandler
        
        Public Event ToDeviceGetAssetCompleted As ToDeviceGetAssetCompletedEventHandler
        
        Public Event ToDeviceGetAssetWithBarcodeCompleted As ToDeviceGetAssetWithBarcodeCompletedEventHandler
        
        Public Event ToDeviceGetContactCompleted As ToDeviceGetContactCompletedEventHandler
        
        Public Event ToDeviceGetDepartmentCompleted As ToDeviceGetDepartmentCompletedEventHandler
        
        Public Event ToDeviceGetUserCompleted As ToDeviceGetUserCompletedEventHandler
        
        Public Event ToDeviceGetCategoryCompleted As ToDeviceGetCategoryCompletedEventHandler
        
        Public Event ToDeviceGetConditionCompleted As ToDeviceGetConditionCompletedEventHandler
        
        Public Event ToDeviceGetReasonCompleted As ToDeviceGetReasonCompletedEventHandler
        
        Public Event ToDeviceGetInventoryCompleted As ToDeviceGetInventoryCompletedEventHandler
        
        ''' <summary>
        ''' Only two events carry the FromDevice prefix: location here and asset type next.
        ''' </summary>
        Public Event FromDeviceGetLocationCompleted As FromDeviceGetLocationCompletedEventHandler
        
        Public Event FromDeviceGetAssetTypeCompleted As FromDeviceGetAssetTypeCompletedEventHandler
        
    End Class
    
End Namespace
