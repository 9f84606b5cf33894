' Forwards calls to a SOAP asset web service over HTTP, with one group of methods for each remote
' operation. Each blocking method passes the password, a payload and the err string to the
' inherited Invoke. It then unpacks a two-slot result: slot 0 is the Boolean outcome and slot 1 is
' the server's err text. Each async pair ends in one overload that creates a completion delegate
' on first use and starts InvokeAsync. When the call finishes, a private handler receives control
' and turns the InvokeCompletedEventArgs into a typed event. The delegate fields and events are
' per-instance state, so one proxy can have several calls in flight, told apart only by userState.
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
        
        ''' <summary>
        ''' Convenience overload that fixes userState to Nothing, so handlers of overlapping calls
        ''' made this way cannot tell from the event args which request finished.
        ''' </summary>
        Public Overloads Sub ToDeviceGetInventoryAsync(ByVal strPassword As String, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String)
            Me.ToDeviceGetInventoryAsync(strPassword, strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The five filter strings are sent in array order, and that order must match the
        ''' parameters of the ToDeviceGetInventory method in this class, because the base class
        ''' finds the SOAP metadata for that name by reflection.
        ''' </summary>
        Public Overloads Sub ToDeviceGetInventoryAsync(ByVal strPassword As String, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String, ByVal userState As Object)
            ' The SendOrPostCallback is built once and kept in the field, so every later inventory
            ' request reuses it and completes through the same handler.
            If (Me.ToDeviceGetInventoryOperationCompleted Is Nothing) Then
                Me.ToDeviceGetInventoryOperationCompleted = AddressOf Me.OnToDeviceGetInventoryOperationCompleted
            End If
            ' Returns at once; the response is delivered later through the delegate together with
            ' userState, and so is any fault or transport error, rather than being thrown here.
            Me.InvokeAsync("ToDeviceGetInventory", New Object() {strPassword, strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode}, Me.ToDeviceGetInventoryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the base class's asynchronous-operation support once the request ends, which
        ''' posts it to the synchronization context captured when InvokeAsync was started.
        ''' </summary>
        Private Sub OnToDeviceGetInventoryOperationCompleted(ByVal arg As Object)
            ' ToDeviceGetInventoryCompletedEvent is the hidden delegate field Visual Basic
            ' generates for the event; with no subscriber the result is dropped without a trace,
            ' errors included.
            If (Not (Me.ToDeviceGetInventoryCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its completion data over as InvokeCompletedEventArgs typed as
                ' Object; the cast recovers Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is passed on unchanged, so the event-args type is where
                ' slot positions are interpreted, and subscribers should check Error and Cancelled
                ' before reading it.
                RaiseEvent ToDeviceGetInventoryCompleted(Me, New ToDeviceGetInventoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal wrapped style puts the request in one element named after the
        ''' operation, with one child element per parameter named after the Visual Basic parameter,
        ''' so renaming strPassword, ds or err changes the wire format.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetLocation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetLocation(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' Invoke blocks until the response arrives. It throws on a SOAP fault or network
            ' failure, and then err keeps the value the caller passed in. The name string must
            ' equal this method's own name.
            Dim results() As Object = Me.Invoke("FromDeviceGetLocation", New Object() {strPassword, ds, err})
            ' Slot 1 holds the returned value of the ByRef err; for example, a response decoded as
            ' {False, "not found"} sets err to "not found" and the function returns False, and a
            ' Nothing in the slot leaves err as Nothing rather than an empty string.
            err = CType(results(1),String)
            ' Slot 0 is the operation's return value; only slots 0 and 1 are read, so the caller's
            ' DataSet is not refreshed from the response.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' err is ByVal here because an asynchronous call cannot write back into the caller's
        ''' variable; its text is only sent, and the server's reply for it comes back in the
        ''' completion event's results.
        ''' </summary>
        Public Overloads Sub FromDeviceGetLocationAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetLocationAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' Argument order matches the blocking FromDeviceGetLocation, so the serializer assigns
        ''' password, DataSet and err to the right elements.
        ''' </summary>
        Public Overloads Sub FromDeviceGetLocationAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' Lazy creation means no handler delegate exists until the first asynchronous location
            ' call on this instance.
            If (Me.FromDeviceGetLocationOperationCompleted Is Nothing) Then
                Me.FromDeviceGetLocationOperationCompleted = AddressOf Me.OnFromDeviceGetLocationOperationCompleted
            End If
            ' The Boolean and the server's err come back only through
            ' FromDeviceGetLocationCompleted, never as a return value of this Sub.
            Me.InvokeAsync("FromDeviceGetLocation", New Object() {strPassword, ds, err}, Me.FromDeviceGetLocationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the finished location call into FromDeviceGetLocationCompleted; if no one
        ''' subscribes, the outcome, even a fault, is never seen.
        ''' </summary>
        Private Sub OnFromDeviceGetLocationOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetLocationCompleted(Me, New FromDeviceGetLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same contract as FromDeviceGetLocation under a different operation name: the Boolean
        ''' comes from slot 0 and the server message is copied into err from slot 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetAssetType", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetAssetType(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' The operation name is sent both as the SOAP action and as the wrapper element, so it
            ' must stay in step with the attribute above.
            Dim results() As Object = Me.Invoke("FromDeviceGetAssetType", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Use when results need no correlation; userState is Nothing in the resulting event.
        ''' </summary>
        Public Overloads Sub FromDeviceGetAssetTypeAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetAssetTypeAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged in the completed event, which makes it the way to tie a
        ''' response to the DataSet that was sent when several asset-type uploads overlap.
        ''' </summary>
        Public Overloads Sub FromDeviceGetAssetTypeAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetAssetTypeOperationCompleted Is Nothing) Then
                Me.FromDeviceGetAssetTypeOperationCompleted = AddressOf Me.OnFromDeviceGetAssetTypeOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetAssetType", New Object() {strPassword, ds, err}, Me.FromDeviceGetAssetTypeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished asset-type call; the completed-event field check keeps the cast
        ''' and event args from being built when nothing is listening.
        ''' </summary>
        Private Sub OnFromDeviceGetAssetTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetAssetTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetAssetTypeCompleted(Me, New FromDeviceGetAssetTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one DataSet and gets back only a Boolean and a message, so any rows the service
        ''' might produce do not reach the caller through this method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetAsset", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetAsset(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' A change to the server signature must be mirrored in three places: the attribute,
            ' the argument array and the result indexing below.
            Dim results() As Object = Me.Invoke("FromDeviceGetAsset", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Shortcut overload; calling it twice before the first completes gives two events that
        ''' differ only in their results.
        ''' </summary>
        Public Overloads Sub FromDeviceGetAssetAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetAssetAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' The request array is built from the values as they stand at call time; the caller's err
        ''' variable is never changed.
        ''' </summary>
        Public Overloads Sub FromDeviceGetAssetAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetAssetOperationCompleted Is Nothing) Then
                Me.FromDeviceGetAssetOperationCompleted = AddressOf Me.OnFromDeviceGetAssetOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetAsset", New Object() {strPassword, ds, err}, Me.FromDeviceGetAssetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler reused by every pending asset call on this proxy, since the delegate field is
        ''' assigned only once.
        ''' </summary>
        Private Sub OnFromDeviceGetAssetOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetAssetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetAssetCompleted(Me, New FromDeviceGetAssetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking move call; a false return with a message in err is the service's own failure
        ''' report, while transport problems surface as exceptions from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetMove", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetMove(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' The three-element array order is password, DataSet, err, matching the parameter
            ' order the wrapped request expects.
            Dim results() As Object = Me.Invoke("FromDeviceGetMove", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards to the four-argument overload with no correlation state.
        ''' </summary>
        Public Overloads Sub FromDeviceGetMoveAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetMoveAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' The first asynchronous move call sets up the completion delegate, and every later one
        ''' reuses it.
        ''' </summary>
        Public Overloads Sub FromDeviceGetMoveAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetMoveOperationCompleted Is Nothing) Then
                Me.FromDeviceGetMoveOperationCompleted = AddressOf Me.OnFromDeviceGetMoveOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetMove", New Object() {strPassword, ds, err}, Me.FromDeviceGetMoveOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raised on the captured context, so UI subscribers can touch controls without marshalling
        ''' again.
        ''' </summary>
        Private Sub OnFromDeviceGetMoveOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetMoveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetMoveCompleted(Me, New FromDeviceGetMoveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' FromDeviceGetDispose is an ordinary remote operation with no link to the Dispose this
        ''' proxy inherits from Component.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetDispose", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetDispose(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' As with the other DataSet operations, an exception here means neither slot was read
            ' and err is untouched.
            Dim results() As Object = Me.Invoke("FromDeviceGetDispose", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState to the full overload.
        ''' </summary>
        Public Overloads Sub FromDeviceGetDisposeAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetDisposeAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' err is sent as given, so an earlier call's message passed back in here is transmitted to
        ''' the server too.
        ''' </summary>
        Public Overloads Sub FromDeviceGetDisposeAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetDisposeOperationCompleted Is Nothing) Then
                Me.FromDeviceGetDisposeOperationCompleted = AddressOf Me.OnFromDeviceGetDisposeOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetDispose", New Object() {strPassword, ds, err}, Me.FromDeviceGetDisposeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion for dispose requests; nothing happens if FromDeviceGetDisposeCompleted has no
        ''' handlers.
        ''' </summary>
        Private Sub OnFromDeviceGetDisposeOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetDisposeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetDisposeCompleted(Me, New FromDeviceGetDisposeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Check-out call with the shared result layout: slot 0 is the success flag and slot 1 is
        ''' the message copied into err.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetCheckOut", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetCheckOut(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' Blocks the calling thread for the full round trip, so call it off the UI thread or
            ' use the Async form.
            Dim results() As Object = Me.Invoke("FromDeviceGetCheckOut", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload without userState.
        ''' </summary>
        Public Overloads Sub FromDeviceGetCheckOutAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetCheckOutAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' Pending check-out calls share one delegate and one event, so userState is the only
        ''' per-call marker.
        ''' </summary>
        Public Overloads Sub FromDeviceGetCheckOutAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetCheckOutOperationCompleted Is Nothing) Then
                Me.FromDeviceGetCheckOutOperationCompleted = AddressOf Me.OnFromDeviceGetCheckOutOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetCheckOut", New Object() {strPassword, ds, err}, Me.FromDeviceGetCheckOutOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds FromDeviceGetCheckOutCompletedEventArgs from the raw completion data only when
        ''' someone is subscribed.
        ''' </summary>
        Private Sub OnFromDeviceGetCheckOutOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetCheckOutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetCheckOutCompleted(Me, New FromDeviceGetCheckOutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Separate remote operation from FromDeviceGetCheckOut; the name string decides which
        ''' server method runs, so the two must not be swapped.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetInvCheckOut", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetInvCheckOut(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' Request and result handling are identical to FromDeviceGetCheckOut apart from the
            ' operation name.
            Dim results() As Object = Me.Invoke("FromDeviceGetInvCheckOut", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload with userState fixed to Nothing.
        ''' </summary>
        Public Overloads Sub FromDeviceGetInvCheckOutAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetInvCheckOutAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without waiting; the outcome arrives through
        ''' FromDeviceGetInvCheckOutCompleted.
        ''' </summary>
        Public Overloads Sub FromDeviceGetInvCheckOutAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetInvCheckOutOperationCompleted Is Nothing) Then
                Me.FromDeviceGetInvCheckOutOperationCompleted = AddressOf Me.OnFromDeviceGetInvCheckOutOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetInvCheckOut", New Object() {strPassword, ds, err}, Me.FromDeviceGetInvCheckOutOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler bound once to FromDeviceGetInvCheckOutOperationCompleted and used by every
        ''' pending call of this operation.
        ''' </summary>
        Private Sub OnFromDeviceGetInvCheckOutOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetInvCheckOutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetInvCheckOutCompleted(Me, New FromDeviceGetInvCheckOutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Check-in call; returns the service's flag and places its message in err.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetCheckIn", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetCheckIn(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' The SOAP action and wrapper element both use the operation name, so renaming this
            ' method breaks the lookup in Invoke unless the string changes with it.
            Dim results() As Object = Me.Invoke("FromDeviceGetCheckIn", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload without correlation state.
        ''' </summary>
        Public Overloads Sub FromDeviceGetCheckInAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetCheckInAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the delegate on first use, then starts the call.
        ''' </summary>
        Public Overloads Sub FromDeviceGetCheckInAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetCheckInOperationCompleted Is Nothing) Then
                Me.FromDeviceGetCheckInOperationCompleted = AddressOf Me.OnFromDeviceGetCheckInOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetCheckIn", New Object() {strPassword, ds, err}, Me.FromDeviceGetCheckInOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Reports check-in completion to subscribers, or does nothing when there are none.
        ''' </summary>
        Private Sub OnFromDeviceGetCheckInOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetCheckInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetCheckInCompleted(Me, New FromDeviceGetCheckInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Inventory check-in operation, distinct on the wire from FromDeviceGetCheckIn only by its
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetInvCheckIn", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetInvCheckIn(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' As elsewhere, err is both sent and overwritten from slot 1 of the reply.
            Dim results() As Object = Me.Invoke("FromDeviceGetInvCheckIn", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload with userState fixed to Nothing.
        ''' </summary>
        Public Overloads Sub FromDeviceGetInvCheckInAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetInvCheckInAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion delegate is shared by all pending inventory check-in calls on this proxy.
        ''' </summary>
        Public Overloads Sub FromDeviceGetInvCheckInAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetInvCheckInOperationCompleted Is Nothing) Then
                Me.FromDeviceGetInvCheckInOperationCompleted = AddressOf Me.OnFromDeviceGetInvCheckInOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetInvCheckIn", New Object() {strPassword, ds, err}, Me.FromDeviceGetInvCheckInOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the finished call into FromDeviceGetInvCheckInCompleted.
        ''' </summary>
        Private Sub OnFromDeviceGetInvCheckInOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetInvCheckInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetInvCheckInCompleted(Me, New FromDeviceGetInvCheckInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Audit upload with the same request shape as the other DataSet operations and the same
        ''' two-slot reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetAudit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetAudit(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' The DataSet is serialized into the request body, so its size directly drives the
            ' request size and the blocking time here.
            Dim results() As Object = Me.Invoke("FromDeviceGetAudit", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload without userState.
        ''' </summary>
        Public Overloads Sub FromDeviceGetAuditAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetAuditAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' Because userState is returned in the event, passing the DataSet itself as userState is
        ''' one way to know which audit upload finished.
        ''' </summary>
        Public Overloads Sub FromDeviceGetAuditAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetAuditOperationCompleted Is Nothing) Then
                Me.FromDeviceGetAuditOperationCompleted = AddressOf Me.OnFromDeviceGetAuditOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetAudit", New Object() {strPassword, ds, err}, Me.FromDeviceGetAuditOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the audit completion event only when a handler is attached.
        ''' </summary>
        Private Sub OnFromDeviceGetAuditOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetAuditCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetAuditCompleted(Me, New FromDeviceGetAuditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Maintenance upload that takes the same parameters as the other DataSet calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetMaintenance", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetMaintenance(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' Invoke returns the return value first and then the ByRef parameters in declared
            ' order, which is why err is always at index 1 here.
            Dim results() As Object = Me.Invoke("FromDeviceGetMaintenance", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload with userState fixed to Nothing.
        ''' </summary>
        Public Overloads Sub FromDeviceGetMaintenanceAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.FromDeviceGetMaintenanceAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the maintenance upload asynchronously with the delegate created on first use.
        ''' </summary>
        Public Overloads Sub FromDeviceGetMaintenanceAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetMaintenanceOperationCompleted Is Nothing) Then
                Me.FromDeviceGetMaintenanceOperationCompleted = AddressOf Me.OnFromDeviceGetMaintenanceOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetMaintenance", New Object() {strPassword, ds, err}, Me.FromDeviceGetMaintenanceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion for maintenance calls; the event is skipped when no one subscribes.
        ''' </summary>
        Private Sub OnFromDeviceGetMaintenanceOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetMaintenanceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetMaintenanceCompleted(Me, New FromDeviceGetMaintenanceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike its neighbours the payload is a Long, sent as an element named lngUserID; the
        ''' reply still has the flag in slot 0 and err in slot 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FromDeviceGetUserID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FromDeviceGetUserID(ByVal strPassword As String, ByVal lngUserID As Long, ByRef err As String) As Boolean
            ' The Long is boxed into the argument array, and Option Strict Off does not change how
            ' it is serialized.
            Dim results() As Object = Me.Invoke("FromDeviceGetUserID", New Object() {strPassword, lngUserID, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload without userState.
        ''' </summary>
        Public Overloads Sub FromDeviceGetUserIDAsync(ByVal strPassword As String, ByVal lngUserID As Long, ByVal err As String)
            Me.FromDeviceGetUserIDAsync(strPassword, lngUserID, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern as the DataSet operations, with the Long in place of ds.
        ''' </summary>
        Public Overloads Sub FromDeviceGetUserIDAsync(ByVal strPassword As String, ByVal lngUserID As Long, ByVal err As String, ByVal userState As Object)
            If (Me.FromDeviceGetUserIDOperationCompleted Is Nothing) Then
                Me.FromDeviceGetUserIDOperationCompleted = AddressOf Me.OnFromDeviceGetUserIDOperationCompleted
            End If
            Me.InvokeAsync("FromDeviceGetUserID", New Object() {strPassword, lngUserID, err}, Me.FromDeviceGetUserIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Reports the user-ID call's completion to subscribers.
        ''' </summary>
        Private Sub OnFromDeviceGetUserIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.FromDeviceGetUserIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FromDeviceGetUserIDCompleted(Me, New FromDeviceGetUserIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends no payload beyond the password and err, so the request array has two entries, yet
        ''' the reply still has the Boolean in slot 0 and err in slot 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RunAllFromMobileSynchs", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RunAllFromMobileSynchs(ByVal strPassword As String, ByRef err As String) As Boolean
            ' With two arguments the request array is {strPassword, err}; for example, passing an
            ' empty err and getting back {True, ""} returns True with err empty.
            Dim results() As Object = Me.Invoke("RunAllFromMobileSynchs", New Object() {strPassword, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload with userState fixed to Nothing.
        ''' </summary>
        Public Overloads Sub RunAllFromMobileSynchsAsync(ByVal strPassword As String, ByVal err As String)
            Me.RunAllFromMobileSynchsAsync(strPassword, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' Argument array has two entries here, matching the blocking RunAllFromMobileSynchs
        ''' signature rather than the three-entry DataSet operations.
        ''' </summary>
        Public Overloads Sub RunAllFromMobileSynchsAsync(ByVal strPassword As String, ByVal err As String, ByVal userState As Object)
            If (Me.RunAllFromMobileSynchsOperationCompleted Is Nothing) Then
                Me.RunAllFromMobileSynchsOperationCompleted = AddressOf Me.OnRunAllFromMobileSynchsOperationCompleted
            End If
            Me.InvokeAsync("RunAllFromMobileSynchs", New Object() {strPassword, err}, Me.RunAllFromMobileSynchsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of the run-all call to RunAllFromMobileSynchsCompleted when it has
        ''' handlers.
        ''' </summary>
        Private Sub OnRunAllFromMobileSynchsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RunAllFromMobileSynchsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RunAllFromMobileSynchsCompleted(Me, New RunAllFromMobileSynchsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uploads a maintenance DataSet through a separate operation from
        ''' FromDeviceGetMaintenance, with the same password, DataSet and err parameters and the
        ''' same reply layout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadMaintenance", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadMaintenance(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByRef err As String) As Boolean
            ' If the service fails, Invoke throws before either slot is read, so err keeps the
            ' caller's original text.
            Dim results() As Object = Me.Invoke("HQUploadMaintenance", New Object() {strPassword, ds, err})
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload without correlation state.
        ''' </summary>
        Public Overloads Sub HQUploadMaintenanceAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            Me.HQUploadMaintenanceAsync(strPassword, ds, err, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion delegate field is set on first use and then shared by all pending
        ''' HQUploadMaintenance calls on this instance.
        ''' </summary>
        Public Overloads Sub HQUploadMaintenanceAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            If (Me.HQUploadMaintenanceOperationCompleted Is Nothing) Then
                Me.HQUploadMaintenanceOperationCompleted = AddressOf Me.OnHQUploadMaintenanceOperationCompleted
            End If
            ' The call's result, its returned err and any error come back only through the handler
            ' bound above, together with userState.
            Me.InvokeAsync("HQUploadMaintenance", New Object() {strPassword, ds, err}, Me.HQUploadMaintenanceOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
