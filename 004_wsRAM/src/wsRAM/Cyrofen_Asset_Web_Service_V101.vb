' A SOAP client proxy for a remote asset web service, built on SoapHttpClientProtocol. The
' constructor takes its endpoint URL from application settings. When that URL points to a web
' service on the local file system, the constructor also turns on default credentials and records
' that it did so on its own. The shadowed Url and UseDefaultCredentials properties share one flag,
' so that this implicit choice is undone when the proxy is re-pointed at a non-local address,
' while a value the caller sets explicitly is kept. Callback fields and Completed events, named
' after the service operations, carry the state for asynchronous calls.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsRAM
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Cyrofen_Asset_Web_Service_V101Soap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Cyrofen_Asset_Web_Service_V101
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The callback fields, one named for each remote operation, are SendOrPostCallback
        ''' delegates. Each stays Nothing until code in the class assigns it.
        ''' </summary>
        Private GetDataSetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ExecuteScalarOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ExecuteNonqueryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ExecuteNonqueryReturnIntegerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDateTimeForDeviceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCurrentDateTimeForDeviceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDateForDeviceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDayForDeviceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDayOfWeekForDeviceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMonthForDeviceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetYearForDeviceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetHourForDeviceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMinuteForDeviceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConvertDateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TransactionsTransferOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetRegionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetZoneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetSiteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetAssetTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetAssetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetAssetWithBarcodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetDepartmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetCategoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetConditionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetReasonOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ToDeviceGetInventoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetAssetTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetAssetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetMoveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetDisposeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetCheckOutOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetInvCheckOutOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetCheckInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetInvCheckInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetAuditOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetMaintenanceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FromDeviceGetUserIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RunAllFromMobileSynchsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadMaintenanceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadMaintenanceOccursOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadConditionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadDepartmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadSalutationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadInventoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadAssetTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadCompanyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadCompanyTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadCategoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadAssetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadSiteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadZoneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HQUploadRegionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor switched on default credentials itself for a local
        ''' file-system URL. The UseDefaultCredentials setter sets it to True, and so does the
        ''' constructor for a non-local URL. Only the constructor ever writes False, so once the
        ''' flag is True it stays True for the life of the instance.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            ' The base constructor must run first so that the base Url and credential properties
            ' exist before they are read or written below.
            MyBase.New
            ' Me.Url resolves to the shadowed property, so this assignment goes through the custom
            ' setter below rather than straight to the base.
            Me.Url = My.MySettings.Default.FensaFen_wsRAM_Cyrofen_Asset_Web_Service_V101
            ' A local file-system service gets default credentials. The flag is then left False to
            ' mark that the caller never asked for them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local URL the credential setting is treated as explicit, so a later
                ' Url change never resets UseDefaultCredentials on its own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Because these properties use Shadows, code holding the object as a
        ''' SoapHttpClientProtocol reference reaches the base properties directly and skips this
        ''' bookkeeping.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: the proxy is built with a local URL, leaving UseDefaultCredentials True
                ' and the flag False. Setting Url to a non-local address makes all three tests
                ' true, so credentials are turned off. If the caller had set UseDefaultCredentials
                ' in between, the flag would be True and credentials would be kept. Moving from
                ' one local URL to another also keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly. Going through
                    ' Me.UseDefaultCredentials would set the flag to True, making this implicit
                    ' reset look like a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored after the check, because the check has to read the old base
                ' URL before it is replaced.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value is updated first, then the choice is marked explicit. From then
                ' on, Url changes leave this value alone.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Completion events, one for each named operation. Each uses its own handler delegate
        ''' type, so a subscriber attaches a handler whose signature matches that operation.
        ''' </summary>
        Public Event GetDataSetCompleted As GetDataSetCompletedEventHandler
        
        Public Event ExecuteScalarCompleted As ExecuteScalarCompletedEventHandler
        
        Public Event ExecuteNonqueryCompleted As ExecuteNonqueryCompletedEventHandler
        
        Public Event ExecuteNonqueryReturnIntegerCompleted As ExecuteNonqueryReturnIntegerCompletedEventHandler
        
        Public Event GetDateTimeForDeviceCompleted As GetDateTimeForDeviceCompletedEventHandler
        
        Public Event GetCurrentDateTimeForDeviceCompleted As GetCurrentDateTimeForDeviceCompletedEventHandler
        
        Public Event GetDateForDeviceCompleted As GetDateForDeviceCompletedEventHandler
        
        Public Event GetDayForDeviceCompleted As GetDayForDeviceCompletedEventHandler
        
        Public Event GetDayOfWeekForDeviceCompleted As GetDayOfWeekForDeviceCompletedEventHandler
        
        ''' <summary>
        ''' The month event follows the same pattern as the date and day events above it. Its
        ''' handler type is specific to the month operation.
        ''' </summary>
        Public Event GetMonthForDeviceCompleted As GetMonthForDeviceCompletedEventHandler
        
    End Class
    
End Namespace
