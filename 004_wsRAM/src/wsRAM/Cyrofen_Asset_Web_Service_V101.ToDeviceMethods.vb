' Forwards each call to a SOAP web service and maps the reply back to a .NET type. Every remote
' operation has a blocking method built on the base class Invoke, plus a pair of non-blocking
' overloads built on InvokeAsync. In the non-blocking path the short overload passes a Nothing
' user state to the longer one. The longer one lazily creates a callback delegate held in a
' per-operation field and starts the call; when the reply arrives the private
' OnXxxOperationCompleted handler wraps the outcome in a typed event-args object and raises the
' matching Completed event. Most operations take a password string as their first argument and
' return a DataSet.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsRAM
    
    Partial Public Class Cyrofen_Asset_Web_Service_V101
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetMinuteForDevice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMinuteForDevice() As String
            ' Invoke matches the argument array to this method's declared parameters by position,
            ' so the zero-length array means no parameters are sent; it blocks until the response
            ' is parsed or throws on a SOAP fault or transport failure.
            Dim results() As Object = Me.Invoke("GetMinuteForDevice", New Object(-1) {})
            ' Element 0 of the results array is the web method's return value; any out or ByRef
            ' values would follow it, but this operation has none.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetMinuteForDeviceAsync()
            ' Passing Nothing as the user state means the caller cannot tell this call apart from
            ' others in the Completed handler, and cannot target it with CancelAsync.
            Me.GetMinuteForDeviceAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetMinuteForDeviceAsync(ByVal userState As Object)
            ' The delegate is built only on the first asynchronous call and then reused by later
            ' calls, so every GetMinuteForDevice call completes through the same handler.
            If (Me.GetMinuteForDeviceOperationCompleted Is Nothing) Then
                ' The delegate is a SendOrPostCallback; InvokeAsync runs it through the
                ' synchronization context captured when the call starts, so a call started on a UI
                ' thread completes on that thread.
                Me.GetMinuteForDeviceOperationCompleted = AddressOf Me.OnGetMinuteForDeviceOperationCompleted
            End If
            ' Returns at once; the outcome, including any exception, arrives only in
            ' OnGetMinuteForDeviceOperationCompleted, never as a throw from this method.
            Me.InvokeAsync("GetMinuteForDevice", New Object(-1) {}, Me.GetMinuteForDeviceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler shared by every GetMinuteForDeviceAsync call; arg is always the
        ''' InvokeCompletedEventArgs that InvokeAsync built for the finished call.
        ''' </summary>
        Private Sub OnGetMinuteForDeviceOperationCompleted(ByVal arg As Object)
            ' GetMinuteForDeviceCompletedEvent is the hidden backing field of the
            ' GetMinuteForDeviceCompleted event; it is Nothing when no handler is attached, and in
            ' that case the result and any error are dropped without notice.
            If (Not (Me.GetMinuteForDeviceCompletedEvent) Is Nothing) Then
                ' The cast cannot fail here because InvokeAsync always passes this type to its
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged; when Error is
                ' set, Results should not be read.
                RaiseEvent GetMinuteForDeviceCompleted(Me, New GetMinuteForDeviceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ConvertDate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConvertDate(ByVal dtDate As String) As String
            ' The date goes over the wire as a string, so whatever format the service expects has
            ' to be produced by the caller; this method does no parsing or checking.
            Dim results() As Object = Me.Invoke("ConvertDate", New Object() {dtDate})
            ' With a SOAP nil or missing return element, results(0) is Nothing and the CType
            ' yields Nothing rather than an empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConvertDateAsync(ByVal dtDate As String)
            ' Delegates with a Nothing state; otherwise it behaves the same as the two-argument
            ' overload.
            Me.ConvertDateAsync(dtDate, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConvertDateAsync(ByVal dtDate As String, ByVal userState As Object)
            ' Same lazy-initialisation pattern as the other operations; the field is shared by
            ' every ConvertDate call made on this proxy instance.
            If (Me.ConvertDateOperationCompleted Is Nothing) Then
                Me.ConvertDateOperationCompleted = AddressOf Me.OnConvertDateOperationCompleted
            End If
            ' The argument array must keep the same order as the parameters of ConvertDate, since
            ' Invoke and InvokeAsync bind the values by position.
            Me.InvokeAsync("ConvertDate", New Object() {dtDate}, Me.ConvertDateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished ConvertDate call, whether it succeeded, failed or was cancelled
        ''' through CancelAsync with its user state.
        ''' </summary>
        Private Sub OnConvertDateOperationCompleted(ByVal arg As Object)
            ' The handler check is done before the cast, so no event-args object is allocated when
            ' nobody is listening.
            If (Not (Me.ConvertDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The user state given to ConvertDateAsync comes back here, which is how a caller
                ' running several conversions at once can match each reply to its request.
                RaiseEvent ConvertDateCompleted(Me, New ConvertDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/TransactionsTransfer", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TransactionsTransfer(ByVal ds As System.Data.DataSet, ByVal strPassword As String) As Long
            ' The DataSet is serialised into the request body together with its schema, and the
            ' password travels as a second, separate parameter; the order ds, strPassword must
            ' match the server's signature.
            Dim results() As Object = Me.Invoke("TransactionsTransfer", New Object() {ds, strPassword})
            ' The return value is converted to a 64-bit Long; a Nothing result would become 0
            ' under CType, so 0 cannot by itself be told apart from an empty reply.
            Return CType(results(0),Long)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TransactionsTransferAsync(ByVal ds As System.Data.DataSet, ByVal strPassword As String)
            ' The DataSet reference is handed on unchanged; it is serialised when the request is
            ' actually sent, so changing it before then may affect what is sent.
            Me.TransactionsTransferAsync(ds, strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TransactionsTransferAsync(ByVal ds As System.Data.DataSet, ByVal strPassword As String, ByVal userState As Object)
            ' Lazily created and then reused, like the other operation callbacks in this class.
            If (Me.TransactionsTransferOperationCompleted Is Nothing) Then
                Me.TransactionsTransferOperationCompleted = AddressOf Me.OnTransactionsTransferOperationCompleted
            End If
            ' Both arguments are packed into one Object array in the server's parameter order;
            ' InvokeAsync sends the request on a background thread and returns immediately.
            Me.InvokeAsync("TransactionsTransfer", New Object() {ds, strPassword}, Me.TransactionsTransferOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for TransactionsTransferAsync; a failed transfer reaches the caller only
        ''' through the Error property of the raised event's arguments.
        ''' </summary>
        Private Sub OnTransactionsTransferOperationCompleted(ByVal arg As Object)
            ' With no subscriber, a failed asynchronous transfer is silently discarded, so callers
            ' that care about the outcome must attach TransactionsTransferCompleted before
            ' starting the call.
            If (Not (Me.TransactionsTransferCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Long result stays boxed inside Results until the event-args type reads it.
                RaiseEvent TransactionsTransferCompleted(Me, New TransactionsTransferCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetRegion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetRegion(ByVal strPassword As String) As System.Data.DataSet
            ' The single password argument is the only input; every ToDeviceGet lookup that takes
            ' just a password uses the same one-element array.
            Dim results() As Object = Me.Invoke("ToDeviceGetRegion", New Object() {strPassword})
            ' CType works as a reference cast here: if the response held no DataSet the result is
            ' Nothing, so callers should check before reading Tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetRegionAsync(ByVal strPassword As String)
            ' Convenience overload that discards the ability to correlate or cancel the call.
            Me.ToDeviceGetRegionAsync(strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetRegionAsync(ByVal strPassword As String, ByVal userState As Object)
            ' The null check keeps AddressOf from making a new delegate on every call; the field
            ' is per instance, not shared between proxy objects.
            If (Me.ToDeviceGetRegionOperationCompleted Is Nothing) Then
                Me.ToDeviceGetRegionOperationCompleted = AddressOf Me.OnToDeviceGetRegionOperationCompleted
            End If
            ' Calls started on one proxy before earlier ones finish all complete through this same
            ' callback; they are told apart only by their user state.
            Me.InvokeAsync("ToDeviceGetRegion", New Object() {strPassword}, Me.ToDeviceGetRegionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ToDeviceGetRegionCompleted only if something is subscribed at the moment of
        ''' completion, not at the moment the call was started.
        ''' </summary>
        Private Sub OnToDeviceGetRegionOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetRegionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event args give handlers a DataSet-returning view of Results without
                ' casting it themselves.
                RaiseEvent ToDeviceGetRegionCompleted(Me, New ToDeviceGetRegionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetZone", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetZone(ByVal strPassword As String) As System.Data.DataSet
            ' Same request shape as ToDeviceGetRegion: one password parameter and a DataSet reply,
            ' differing only in the operation name passed to Invoke.
            Dim results() As Object = Me.Invoke("ToDeviceGetZone", New Object() {strPassword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetZoneAsync(ByVal strPassword As String)
            Me.ToDeviceGetZoneAsync(strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetZoneAsync(ByVal strPassword As String, ByVal userState As Object)
            If (Me.ToDeviceGetZoneOperationCompleted Is Nothing) Then
                Me.ToDeviceGetZoneOperationCompleted = AddressOf Me.OnToDeviceGetZoneOperationCompleted
            End If
            ' The operation name string must match the name in this method's SOAP action attribute
            ' and the web method on the server, or the request cannot be routed.
            Me.InvokeAsync("ToDeviceGetZone", New Object() {strPassword}, Me.ToDeviceGetZoneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion wrapper for zone lookups, following the same guard, cast and raise sequence
        ''' as the other handlers.
        ''' </summary>
        Private Sub OnToDeviceGetZoneOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetZoneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetZoneCompleted(Me, New ToDeviceGetZoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetLocation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetLocation(ByVal strPassword As String) As System.Data.DataSet
            ' Blocks the calling thread for the whole round trip; on a UI thread the non-blocking
            ' overload avoids freezing the interface.
            Dim results() As Object = Me.Invoke("ToDeviceGetLocation", New Object() {strPassword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetLocationAsync(ByVal strPassword As String)
            Me.ToDeviceGetLocationAsync(strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetLocationAsync(ByVal strPassword As String, ByVal userState As Object)
            If (Me.ToDeviceGetLocationOperationCompleted Is Nothing) Then
                Me.ToDeviceGetLocationOperationCompleted = AddressOf Me.OnToDeviceGetLocationOperationCompleted
            End If
            ' The user state is stored by the base class with the pending call, which is how
            ' CancelAsync can later find and cancel this particular request.
            Me.InvokeAsync("ToDeviceGetLocation", New Object() {strPassword}, Me.ToDeviceGetLocationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Cancelled is true when the call was stopped through CancelAsync; the Results of a
        ''' cancelled call should not be read.
        ''' </summary>
        Private Sub OnToDeviceGetLocationOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetLocationCompleted(Me, New ToDeviceGetLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetSite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetSite(ByVal strPassword As String) As System.Data.DataSet
            ' Returns whatever DataSet the service produced, with its tables and schema rebuilt
            ' from the XML in the response.
            Dim results() As Object = Me.Invoke("ToDeviceGetSite", New Object() {strPassword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetSiteAsync(ByVal strPassword As String)
            Me.ToDeviceGetSiteAsync(strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetSiteAsync(ByVal strPassword As String, ByVal userState As Object)
            If (Me.ToDeviceGetSiteOperationCompleted Is Nothing) Then
                Me.ToDeviceGetSiteOperationCompleted = AddressOf Me.OnToDeviceGetSiteOperationCompleted
            End If
            ' Uses the cached ToDeviceGetSite delegate so repeated site lookups do not build a new
            ' callback each time.
            Me.InvokeAsync("ToDeviceGetSite", New Object() {strPassword}, Me.ToDeviceGetSiteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler invoked on the captured synchronization context; event handlers attached to
        ''' ToDeviceGetSiteCompleted therefore run there, not on the network thread.
        ''' </summary>
        Private Sub OnToDeviceGetSiteOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetSiteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetSiteCompleted(Me, New ToDeviceGetSiteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetAssetType", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetAssetType(ByVal strPassword As String, ByVal strAssetType As String) As System.Data.DataSet
            ' Two string parameters in the order password, asset type; swapping them compiles
            ' without complaint because both are strings but sends the wrong values.
            Dim results() As Object = Me.Invoke("ToDeviceGetAssetType", New Object() {strPassword, strAssetType})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetAssetTypeAsync(ByVal strPassword As String, ByVal strAssetType As String)
            ' Forwards both filter arguments unchanged and supplies a Nothing state.
            Me.ToDeviceGetAssetTypeAsync(strPassword, strAssetType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetAssetTypeAsync(ByVal strPassword As String, ByVal strAssetType As String, ByVal userState As Object)
            If (Me.ToDeviceGetAssetTypeOperationCompleted Is Nothing) Then
                Me.ToDeviceGetAssetTypeOperationCompleted = AddressOf Me.OnToDeviceGetAssetTypeOperationCompleted
            End If
            ' The argument array mirrors the synchronous call exactly, so both paths send
            ' identical requests.
            Me.InvokeAsync("ToDeviceGetAssetType", New Object() {strPassword, strAssetType}, Me.ToDeviceGetAssetTypeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Guarded raise for ToDeviceGetAssetTypeCompleted; any exception thrown by a subscriber
        ''' propagates out of this handler on the synchronization context thread.
        ''' </summary>
        Private Sub OnToDeviceGetAssetTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetAssetTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetAssetTypeCompleted(Me, New ToDeviceGetAssetTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetAsset", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetAsset(ByVal strPassword As String, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String) As System.Data.DataSet
            ' Five positional string parameters: password, then site, location, department and
            ' asset type codes; all are strings, so getting the order wrong is not caught at
            ' compile time and sends each code in the wrong slot.
            Dim results() As Object = Me.Invoke("ToDeviceGetAsset", New Object() {strPassword, strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode})
            ' As with the other lookups, a missing DataSet element results in Nothing rather than
            ' an empty DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetAssetAsync(ByVal strPassword As String, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String)
            Me.ToDeviceGetAssetAsync(strPassword, strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetAssetAsync(ByVal strPassword As String, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal userState As Object)
            If (Me.ToDeviceGetAssetOperationCompleted Is Nothing) Then
                Me.ToDeviceGetAssetOperationCompleted = AddressOf Me.OnToDeviceGetAssetOperationCompleted
            End If
            ' The five values are copied into a new Object array per call, so later changes to the
            ' caller's string variables cannot alter a request already started.
            Me.InvokeAsync("ToDeviceGetAsset", New Object() {strPassword, strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode}, Me.ToDeviceGetAssetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for asset lookups; the filter arguments are not echoed back, so a caller
        ''' needing them in the handler must pass them through the user state.
        ''' </summary>
        Private Sub OnToDeviceGetAssetOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetAssetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetAssetCompleted(Me, New ToDeviceGetAssetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetAssetWithBarcode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetAssetWithBarcode(ByVal strPassword As String, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String) As System.Data.DataSet
            ' Takes the same five arguments in the same order as ToDeviceGetAsset but calls a
            ' different web method, so the shape of the returned DataSet comes from the server's
            ' ToDeviceGetAssetWithBarcode operation.
            Dim results() As Object = Me.Invoke("ToDeviceGetAssetWithBarcode", New Object() {strPassword, strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetAssetWithBarcodeAsync(ByVal strPassword As String, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String)
            Me.ToDeviceGetAssetWithBarcodeAsync(strPassword, strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetAssetWithBarcodeAsync(ByVal strPassword As String, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal userState As Object)
            If (Me.ToDeviceGetAssetWithBarcodeOperationCompleted Is Nothing) Then
                Me.ToDeviceGetAssetWithBarcodeOperationCompleted = AddressOf Me.OnToDeviceGetAssetWithBarcodeOperationCompleted
            End If
            ' The operation name and the arguments must stay paired; reusing this line with
            ' another name would send the same values to a different server method.
            Me.InvokeAsync("ToDeviceGetAssetWithBarcode", New Object() {strPassword, strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode}, Me.ToDeviceGetAssetWithBarcodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ToDeviceGetAssetWithBarcodeCompleted with a typed wrapper around the raw results
        ''' array.
        ''' </summary>
        Private Sub OnToDeviceGetAssetWithBarcodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetAssetWithBarcodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetAssetWithBarcodeCompleted(Me, New ToDeviceGetAssetWithBarcodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetContact", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetContact(ByVal strPassword As String) As System.Data.DataSet
            ' Password-only lookup returning a DataSet; failures surface as exceptions from Invoke
            ' on this path.
            Dim results() As Object = Me.Invoke("ToDeviceGetContact", New Object() {strPassword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetContactAsync(ByVal strPassword As String)
            Me.ToDeviceGetContactAsync(strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetContactAsync(ByVal strPassword As String, ByVal userState As Object)
            If (Me.ToDeviceGetContactOperationCompleted Is Nothing) Then
                Me.ToDeviceGetContactOperationCompleted = AddressOf Me.OnToDeviceGetContactOperationCompleted
            End If
            ' Returns before any network traffic completes; the contact DataSet is delivered only
            ' through ToDeviceGetContactCompleted.
            Me.InvokeAsync("ToDeviceGetContact", New Object() {strPassword}, Me.ToDeviceGetContactOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Maps the generic completion object to the contact-specific event-args type.
        ''' </summary>
        Private Sub OnToDeviceGetContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetContactCompleted(Me, New ToDeviceGetContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetDepartment", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetDepartment(ByVal strPassword As String) As System.Data.DataSet
            ' Like the other password-only lookups, the reply contains whatever tables the server
            ' chooses; no schema is enforced on this side.
            Dim results() As Object = Me.Invoke("ToDeviceGetDepartment", New Object() {strPassword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetDepartmentAsync(ByVal strPassword As String)
            Me.ToDeviceGetDepartmentAsync(strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetDepartmentAsync(ByVal strPassword As String, ByVal userState As Object)
            If (Me.ToDeviceGetDepartmentOperationCompleted Is Nothing) Then
                Me.ToDeviceGetDepartmentOperationCompleted = AddressOf Me.OnToDeviceGetDepartmentOperationCompleted
            End If
            ' Shares the pending-call bookkeeping of the base class with every other asynchronous
            ' operation on this instance.
            Me.InvokeAsync("ToDeviceGetDepartment", New Object() {strPassword}, Me.ToDeviceGetDepartmentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Nothing is raised when no handler is subscribed, so errors from department lookups are
        ''' lost in that case.
        ''' </summary>
        Private Sub OnToDeviceGetDepartmentOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetDepartmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetDepartmentCompleted(Me, New ToDeviceGetDepartmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetUser(ByVal strPassword As String) As System.Data.DataSet
            ' Blocks until the user list arrives; WebException or SoapException escape to the
            ' caller unhandled.
            Dim results() As Object = Me.Invoke("ToDeviceGetUser", New Object() {strPassword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetUserAsync(ByVal strPassword As String)
            Me.ToDeviceGetUserAsync(strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetUserAsync(ByVal strPassword As String, ByVal userState As Object)
            If (Me.ToDeviceGetUserOperationCompleted Is Nothing) Then
                Me.ToDeviceGetUserOperationCompleted = AddressOf Me.OnToDeviceGetUserOperationCompleted
            End If
            ' Starts the user lookup using the lazily created completion delegate.
            Me.InvokeAsync("ToDeviceGetUser", New Object() {strPassword}, Me.ToDeviceGetUserOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the completion callback into the ToDeviceGetUserCompleted event for
        ''' subscribers.
        ''' </summary>
        Private Sub OnToDeviceGetUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetUserCompleted(Me, New ToDeviceGetUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetCategory", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetCategory(ByVal strPassword As String) As System.Data.DataSet
            ' The category request differs from the other single-password lookups only in its
            ' operation name.
            Dim results() As Object = Me.Invoke("ToDeviceGetCategory", New Object() {strPassword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetCategoryAsync(ByVal strPassword As String)
            Me.ToDeviceGetCategoryAsync(strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetCategoryAsync(ByVal strPassword As String, ByVal userState As Object)
            If (Me.ToDeviceGetCategoryOperationCompleted Is Nothing) Then
                Me.ToDeviceGetCategoryOperationCompleted = AddressOf Me.OnToDeviceGetCategoryOperationCompleted
            End If
            ' Relies on the delegate field set just above; skipping that step would pass Nothing
            ' as the callback and the completion would never be raised.
            Me.InvokeAsync("ToDeviceGetCategory", New Object() {strPassword}, Me.ToDeviceGetCategoryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Final step of the asynchronous category lookup, run once per finished call.
        ''' </summary>
        Private Sub OnToDeviceGetCategoryOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetCategoryCompleted(Me, New ToDeviceGetCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetCondition", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetCondition(ByVal strPassword As String) As System.Data.DataSet
            ' Condition lookup: one password parameter, DataSet reply, synchronous.
            Dim results() As Object = Me.Invoke("ToDeviceGetCondition", New Object() {strPassword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetConditionAsync(ByVal strPassword As String)
            Me.ToDeviceGetConditionAsync(strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetConditionAsync(ByVal strPassword As String, ByVal userState As Object)
            If (Me.ToDeviceGetConditionOperationCompleted Is Nothing) Then
                Me.ToDeviceGetConditionOperationCompleted = AddressOf Me.OnToDeviceGetConditionOperationCompleted
            End If
            ' Each outstanding condition lookup keeps its own user state, letting the handler tell
            ' concurrent replies apart.
            Me.InvokeAsync("ToDeviceGetCondition", New Object() {strPassword}, Me.ToDeviceGetConditionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Checks for subscribers, then wraps and raises ToDeviceGetConditionCompleted.
        ''' </summary>
        Private Sub OnToDeviceGetConditionOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetConditionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetConditionCompleted(Me, New ToDeviceGetConditionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetReason", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetReason(ByVal strPassword As String) As System.Data.DataSet
            ' Reason lookup; behaves like the other password-only calls, including throwing on
            ' faults.
            Dim results() As Object = Me.Invoke("ToDeviceGetReason", New Object() {strPassword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetReasonAsync(ByVal strPassword As String)
            Me.ToDeviceGetReasonAsync(strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ToDeviceGetReasonAsync(ByVal strPassword As String, ByVal userState As Object)
            If (Me.ToDeviceGetReasonOperationCompleted Is Nothing) Then
                Me.ToDeviceGetReasonOperationCompleted = AddressOf Me.OnToDeviceGetReasonOperationCompleted
            End If
            ' Non-blocking reason lookup; errors come back through the event's Error property
            ' instead of being thrown.
            Me.InvokeAsync("ToDeviceGetReason", New Object() {strPassword}, Me.ToDeviceGetReasonOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Reason completions are delivered only if ToDeviceGetReasonCompleted has a subscriber
        ''' when the reply arrives.
        ''' </summary>
        Private Sub OnToDeviceGetReasonOperationCompleted(ByVal arg As Object)
            If (Not (Me.ToDeviceGetReasonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ToDeviceGetReasonCompleted(Me, New ToDeviceGetReasonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToDeviceGetInventory", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToDeviceGetInventory(ByVal strPassword As String, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String) As System.Data.DataSet
            ' Same five positional filter arguments as ToDeviceGetAsset, in the order password,
            ' site, location, department, asset type, sent to the inventory operation.
            Dim results() As Object = Me.Invoke("ToDeviceGetInventory", New Object() {strPassword, strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode})
            ' Reference cast of the first result element; a missing DataSet yields Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
    End Class
    
End Namespace
