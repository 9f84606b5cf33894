Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsRAM
    
    Partial Public Class Cyrofen_Asset_Web_Service_V101
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event FromDeviceGetAssetCompleted As FromDeviceGetAssetCompletedEventHandler
        
        '''<remarks/>
        Public Event FromDeviceGetMoveCompleted As FromDeviceGetMoveCompletedEventHandler
        
        '''<remarks/>
        Public Event FromDeviceGetDisposeCompleted As FromDeviceGetDisposeCompletedEventHandler
        
        '''<remarks/>
        Public Event FromDeviceGetCheckOutCompleted As FromDeviceGetCheckOutCompletedEventHandler
        
        '''<remarks/>
        Public Event FromDeviceGetInvCheckOutCompleted As FromDeviceGetInvCheckOutCompletedEventHandler
        
        '''<remarks/>
        Public Event FromDeviceGetCheckInCompleted As FromDeviceGetCheckInCompletedEventHandler
        
        '''<remarks/>
        Public Event FromDeviceGetInvCheckInCompleted As FromDeviceGetInvCheckInCompletedEventHandler
        
        '''<remarks/>
        Public Event FromDeviceGetAuditCompleted As FromDeviceGetAuditCompletedEventHandler
        
        '''<remarks/>
        Public Event FromDeviceGetMaintenanceCompleted As FromDeviceGetMaintenanceCompletedEventHandler
        
        '''<remarks/>
        Public Event FromDeviceGetUserIDCompleted As FromDeviceGetUserIDCompletedEventHandler
        
        '''<remarks/>
        Public Event RunAllFromMobileSynchsCompleted As RunAllFromMobileSynchsCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadMaintenanceCompleted As HQUploadMaintenanceCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadMaintenanceOccursCompleted As HQUploadMaintenanceOccursCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadConditionCompleted As HQUploadConditionCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadDepartmentCompleted As HQUploadDepartmentCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadSalutationCompleted As HQUploadSalutationCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadContactCompleted As HQUploadContactCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadInventoryCompleted As HQUploadInventoryCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadAssetTypeCompleted As HQUploadAssetTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadCompanyCompleted As HQUploadCompanyCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadCompanyTypeCompleted As HQUploadCompanyTypeCompletedEventHandler
        
    End Class
    
End Namespace
