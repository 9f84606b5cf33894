' Client-side SOAP proxy operations that send a DataSet of records, together with a password
' string, to a remote web service, one operation per kind of record, each answering with a Boolean
' and an error string. Every operation comes in three shapes. A blocking function calls Invoke and
' unpacks the response array. A pair of Async overloads start InvokeAsync with a completion
' delegate that is created lazily and cached. A private handler turns the base class's
' InvokeCompletedEventArgs into an operation-specific Completed event. The cached delegates and
' the events are per-instance state, and the Async path returns nothing directly, so callers must
' attach to the matching Completed event before starting a call.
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
        ''' Completion callback for asynchronous HQUploadMaintenance calls, run by the base class
        ''' once a response, a failure or a cancellation is known; the argument arrives typed as
        ''' Object and is the InvokeCompletedEventArgs that InvokeAsync built.
        ''' </summary>
        Private Sub OnHQUploadMaintenanceOperationCompleted(ByVal arg As Object)
            ' HQUploadMaintenanceCompletedEvent is the hidden delegate field Visual Basic keeps
            ' behind the HQUploadMaintenanceCompleted event. Testing it first skips building event
            ' arguments when nobody subscribed, which also means the outcome of that call,
            ' including any error, goes unreported.
            If (Not (Me.HQUploadMaintenanceCompletedEvent) Is Nothing) Then
                ' The cast is needed because Results, Error, Cancelled and UserState are members
                ' of InvokeCompletedEventArgs, not of Object; an argument of any other type would
                ' make CType throw here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the decoded response values in message order, the Boolean at
                ' index 0 and the returned error string at index 1. Error holds the exception when
                ' the call failed, and Cancelled is True after CancelAsync was called with the
                ' same UserState.
                RaiseEvent HQUploadMaintenanceCompleted(Me, New HQUploadMaintenanceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadMaintenanceOccurs", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadMaintenanceOccurs(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' Invoke wraps the three values in one literal SOAP body element named after the
            ' operation, posts it and blocks until the reply is parsed. A SOAP fault or network
            ' failure is thrown as an exception, so the next two lines never run and err keeps
            ' whatever the caller passed in.
            Dim results() As Object = Me.Invoke("HQUploadMaintenanceOccurs", New Object() {strPassword, ds, err})
            ' Index 1 holds the err value the service sent back, and it replaces the caller's
            ' variable because the parameter is ByRef; a reply of True with no message yields
            ' results = {True, Nothing}, leaving err set to Nothing.
            err = CType(results(1),String)
            ' Index 0 is the operation's own return value; CType turns Nothing into False rather
            ' than throwing, so only a value that cannot convert to Boolean would fail here.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadMaintenanceOccursAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Passes Nothing as userState, so the Completed event cannot tell overlapping calls
            ' made through this overload apart, and CancelAsync cannot cancel them one by one.
            Me.HQUploadMaintenanceOccursAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadMaintenanceOccursAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' The callback delegate is built on the first asynchronous call and kept in an
            ' instance field, so every later HQUploadMaintenanceOccurs call on the same proxy
            ' reuses it; once set, the field is never replaced.
            If (Me.HQUploadMaintenanceOccursOperationCompleted Is Nothing) Then
                Me.HQUploadMaintenanceOccursOperationCompleted = AddressOf Me.OnHQUploadMaintenanceOccursOperationCompleted
            End If
            ' InvokeAsync returns at once, and err travels only as an input value; the service's
            ' returned error text reaches the caller through HQUploadMaintenanceOccursCompleted,
            ' not through this ByVal parameter. The call captures the current synchronization
            ' context, so on a UI thread the callback and the event run back on that thread.
            Me.InvokeAsync("HQUploadMaintenanceOccurs", New Object() {strPassword, ds, err}, Me.HQUploadMaintenanceOccursOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the outcome of the InvokeAsync call started by the four-argument
        ''' HQUploadMaintenanceOccursAsync overload, in the same way the HQUploadMaintenance handler
        ''' above does.
        ''' </summary>
        Private Sub OnHQUploadMaintenanceOccursOperationCompleted(ByVal arg As Object)
            ' With no subscriber, no event arguments are built and the result is discarded, so a
            ' caller must attach to HQUploadMaintenanceOccursCompleted before starting the call to
            ' be sure of seeing it.
            If (Not (Me.HQUploadMaintenanceOccursCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the raw Results array, which is where handlers read
                ' the Boolean at index 0 and the error string at index 1; a failed or cancelled
                ' call still raises the event, with Error or Cancelled set.
                RaiseEvent HQUploadMaintenanceOccursCompleted(Me, New HQUploadMaintenanceOccursCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadCondition", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadCondition(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' The contract matches HQUploadMaintenanceOccurs: the password and the DataSet go out
            ' as elements of one wrapped request, with the DataSet written through its own XML
            ' serialization. Because err is marked IsNullable, a Nothing input is sent as an
            ' explicit nil element instead of being left out.
            Dim results() As Object = Me.Invoke("HQUploadCondition", New Object() {strPassword, ds, err})
            ' Copying results(1) back is what makes err an output; without this line the caller
            ' would keep the text it sent.
            err = CType(results(1),String)
            ' The Boolean is returned unchanged, and the service decides what False means and what
            ' text accompanies it in err; only SOAP faults and transport failures surface as
            ' exceptions.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadConditionAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Sends Nothing as userState to the four-argument HQUploadConditionAsync.
            Me.HQUploadConditionAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadConditionAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' Creates the HQUploadCondition completion delegate once per proxy instance and stores
            ' it for every later asynchronous call.
            If (Me.HQUploadConditionOperationCompleted Is Nothing) Then
                Me.HQUploadConditionOperationCompleted = AddressOf Me.OnHQUploadConditionOperationCompleted
            End If
            ' The userState passed here comes back unchanged as UserState in the Completed event
            ' arguments, which is how a caller matches a completion to the call that started it.
            Me.InvokeAsync("HQUploadCondition", New Object() {strPassword, ds, err}, Me.HQUploadConditionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs after an asynchronous HQUploadCondition call ends, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Private Sub OnHQUploadConditionOperationCompleted(ByVal arg As Object)
            ' Skips the work entirely when no handler is attached to HQUploadConditionCompleted.
            If (Not (Me.HQUploadConditionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' On failure InvokeAsync reports the exception in Error, so handlers need to check
                ' Error before reading the returned Boolean and message.
                RaiseEvent HQUploadConditionCompleted(Me, New HQUploadConditionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadDepartment", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadDepartment(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' The literal "HQUploadDepartment" must match the name of this function, because the
            ' base class uses it to look up the method's SOAP metadata, such as the attribute
            ' above; renaming the function without changing the string makes the call fail.
            Dim results() As Object = Me.Invoke("HQUploadDepartment", New Object() {strPassword, ds, err})
            ' err is overwritten with the returned text even when the caller passed a non-empty
            ' value.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadDepartmentAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Forwards to the userState overload with Nothing.
            Me.HQUploadDepartmentAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadDepartmentAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' The cached delegate belongs to this proxy instance, so separate proxy objects each
            ' build their own on first use.
            If (Me.HQUploadDepartmentOperationCompleted Is Nothing) Then
                Me.HQUploadDepartmentOperationCompleted = AddressOf Me.OnHQUploadDepartmentOperationCompleted
            End If
            ' The operation name again has to match the synchronous HQUploadDepartment function,
            ' whose attribute supplies the SOAP action and namespaces for the asynchronous request
            ' too.
            Me.InvokeAsync("HQUploadDepartment", New Object() {strPassword, ds, err}, Me.HQUploadDepartmentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the generic completion data of an HQUploadDepartment call into
        ''' HQUploadDepartmentCompletedEventArgs.
        ''' </summary>
        Private Sub OnHQUploadDepartmentOperationCompleted(ByVal arg As Object)
            If (Not (Me.HQUploadDepartmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this proxy, so a handler shared by several proxies can tell which
                ' one finished.
                RaiseEvent HQUploadDepartmentCompleted(Me, New HQUploadDepartmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadSalutation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadSalutation(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' The DataSet is sent as it stands, with any number of tables and rows; nothing in
            ' this method checks its contents or whether it is Nothing.
            Dim results() As Object = Me.Invoke("HQUploadSalutation", New Object() {strPassword, ds, err})
            ' A nil element in the reply arrives as Nothing, so err may be Nothing after the call.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadSalutationAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Shorthand overload with no userState.
            Me.HQUploadSalutationAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadSalutationAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' The first HQUploadSalutationAsync call stores the delegate, and later calls skip
            ' straight to InvokeAsync.
            If (Me.HQUploadSalutationOperationCompleted Is Nothing) Then
                Me.HQUploadSalutationOperationCompleted = AddressOf Me.OnHQUploadSalutationOperationCompleted
            End If
            ' A call started here can be cancelled with CancelAsync using the same userState; the
            ' event then reports Cancelled as True.
            Me.InvokeAsync("HQUploadSalutation", New Object() {strPassword, ds, err}, Me.HQUploadSalutationOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadSalutationOperationCompleted(ByVal arg As Object)
            ' Raising only when HQUploadSalutationCompletedEvent is set avoids allocating event
            ' arguments for completions nobody listens to.
            If (Not (Me.HQUploadSalutationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes all four completion values through unchanged, leaving their
                ' interpretation to HQUploadSalutationCompletedEventArgs and the handler.
                RaiseEvent HQUploadSalutationCompleted(Me, New HQUploadSalutationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadContact", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadContact(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' For example, if the service replies False with a message, results is {False,
            ' message}; the function then returns False and the caller's err holds that message.
            Dim results() As Object = Me.Invoke("HQUploadContact", New Object() {strPassword, ds, err})
            ' The ByRef parameter is the only channel for this message on the blocking path.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadContactAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Delegates to the four-argument HQUploadContactAsync with Nothing as the state.
            Me.HQUploadContactAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadContactAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' Lazily fills the HQUploadContact callback field, shared by all asynchronous
            ' HQUploadContact calls on this instance.
            If (Me.HQUploadContactOperationCompleted Is Nothing) Then
                Me.HQUploadContactOperationCompleted = AddressOf Me.OnHQUploadContactOperationCompleted
            End If
            ' The argument array order, password, DataSet, err, must match the parameter order of
            ' the synchronous HQUploadContact, because both paths build the same request message.
            Me.InvokeAsync("HQUploadContact", New Object() {strPassword, ds, err}, Me.HQUploadContactOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadContactOperationCompleted(ByVal arg As Object)
            ' Drops the completion when HQUploadContactCompleted has no handler.
            If (Not (Me.HQUploadContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler reads the Boolean and the message from the Results array carried by
                ' these arguments.
                RaiseEvent HQUploadContactCompleted(Me, New HQUploadContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadInventory", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadInventory(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' A blocking call for HQUploadInventory; on a UI thread it holds that thread until the
            ' reply arrives or the timeout set on the proxy expires with an exception.
            Dim results() As Object = Me.Invoke("HQUploadInventory", New Object() {strPassword, ds, err})
            ' Returned text replaces the caller's err.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadInventoryAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' No-state overload of HQUploadInventoryAsync.
            Me.HQUploadInventoryAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadInventoryAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' One delegate per proxy, created on the first asynchronous HQUploadInventory call.
            If (Me.HQUploadInventoryOperationCompleted Is Nothing) Then
                Me.HQUploadInventoryOperationCompleted = AddressOf Me.OnHQUploadInventoryOperationCompleted
            End If
            ' Returns without waiting, and the outcome arrives later through
            ' OnHQUploadInventoryOperationCompleted.
            Me.InvokeAsync("HQUploadInventory", New Object() {strPassword, ds, err}, Me.HQUploadInventoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadInventoryOperationCompleted(ByVal arg As Object)
            ' Without subscribers the finished HQUploadInventory call produces no event.
            If (Not (Me.HQUploadInventoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HQUploadInventoryCompleted(Me, New HQUploadInventoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadAssetType", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadAssetType(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' Sends the password, the DataSet and the current err for HQUploadAssetType in one
            ' request.
            Dim results() As Object = Me.Invoke("HQUploadAssetType", New Object() {strPassword, ds, err})
            ' index 1 is the returned err, index 0 below is the Boolean result.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadAssetTypeAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Passes Nothing as userState.
            Me.HQUploadAssetTypeAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadAssetTypeAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' The delegate for HQUploadAssetType is stored on the first use and reused afterwards.
            If (Me.HQUploadAssetTypeOperationCompleted Is Nothing) Then
                Me.HQUploadAssetTypeOperationCompleted = AddressOf Me.OnHQUploadAssetTypeOperationCompleted
            End If
            ' err here is sent to the service but cannot receive a reply, because this parameter
            ' is ByVal.
            Me.InvokeAsync("HQUploadAssetType", New Object() {strPassword, ds, err}, Me.HQUploadAssetTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadAssetTypeOperationCompleted(ByVal arg As Object)
            ' Checks the event's delegate field before any allocation.
            If (Not (Me.HQUploadAssetTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The cancellation flag and the exception are forwarded as they are, so handlers
                ' must check both before reading the results.
                RaiseEvent HQUploadAssetTypeCompleted(Me, New HQUploadAssetTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadCompany", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadCompany(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' Same shape as the other uploads, applied to HQUploadCompany records.
            Dim results() As Object = Me.Invoke("HQUploadCompany", New Object() {strPassword, ds, err})
            ' The caller's variable receives the returned message.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadCompanyAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Forwards with no userState.
            Me.HQUploadCompanyAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadCompanyAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' Caches the HQUploadCompany callback on the first asynchronous call.
            If (Me.HQUploadCompanyOperationCompleted Is Nothing) Then
                Me.HQUploadCompanyOperationCompleted = AddressOf Me.OnHQUploadCompanyOperationCompleted
            End If
            ' The call's state object comes back in HQUploadCompanyCompleted to match the result
            ' to its request.
            Me.InvokeAsync("HQUploadCompany", New Object() {strPassword, ds, err}, Me.HQUploadCompanyOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadCompanyOperationCompleted(ByVal arg As Object)
            ' Nothing is raised unless a handler is attached.
            If (Not (Me.HQUploadCompanyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HQUploadCompanyCompleted(Me, New HQUploadCompanyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadCompanyType", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadCompanyType(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' Invoke for HQUploadCompanyType throws on faults, leaving err untouched.
            Dim results() As Object = Me.Invoke("HQUploadCompanyType", New Object() {strPassword, ds, err})
            ' Otherwise err takes the service's reply value.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadCompanyTypeAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' No-state overload.
            Me.HQUploadCompanyTypeAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadCompanyTypeAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' Builds the HQUploadCompanyType callback once per instance.
            If (Me.HQUploadCompanyTypeOperationCompleted Is Nothing) Then
                Me.HQUploadCompanyTypeOperationCompleted = AddressOf Me.OnHQUploadCompanyTypeOperationCompleted
            End If
            ' The callback runs through the context captured at this call.
            Me.InvokeAsync("HQUploadCompanyType", New Object() {strPassword, ds, err}, Me.HQUploadCompanyTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadCompanyTypeOperationCompleted(ByVal arg As Object)
            ' Skips raising when HQUploadCompanyTypeCompleted has no subscribers.
            If (Not (Me.HQUploadCompanyTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HQUploadCompanyTypeCompleted(Me, New HQUploadCompanyTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadCategory", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadCategory(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' Synchronous HQUploadCategory request; the response array holds the Boolean result
            ' and the returned err.
            Dim results() As Object = Me.Invoke("HQUploadCategory", New Object() {strPassword, ds, err})
            ' err is written back from index 1.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadCategoryAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Forwards with Nothing.
            Me.HQUploadCategoryAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadCategoryAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' The cached delegate is shared by every HQUploadCategory asynchronous call on this
            ' proxy.
            If (Me.HQUploadCategoryOperationCompleted Is Nothing) Then
                Me.HQUploadCategoryOperationCompleted = AddressOf Me.OnHQUploadCategoryOperationCompleted
            End If
            ' userState travels with the call and comes back in the event.
            Me.InvokeAsync("HQUploadCategory", New Object() {strPassword, ds, err}, Me.HQUploadCategoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadCategoryOperationCompleted(ByVal arg As Object)
            ' A completed call with no handler is silently ignored.
            If (Not (Me.HQUploadCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HQUploadCategoryCompleted(Me, New HQUploadCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadAsset", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadAsset(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' HQUploadAsset follows the same request and response layout as the other operations.
            Dim results() As Object = Me.Invoke("HQUploadAsset", New Object() {strPassword, ds, err})
            ' The returned message replaces err.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadAssetAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Shorthand without userState.
            Me.HQUploadAssetAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadAssetAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' Lazily stores the HQUploadAsset completion delegate.
            If (Me.HQUploadAssetOperationCompleted Is Nothing) Then
                Me.HQUploadAssetOperationCompleted = AddressOf Me.OnHQUploadAssetOperationCompleted
            End If
            ' The outcome is reported only through HQUploadAssetCompleted.
            Me.InvokeAsync("HQUploadAsset", New Object() {strPassword, ds, err}, Me.HQUploadAssetOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadAssetOperationCompleted(ByVal arg As Object)
            ' No handler means no event arguments are built.
            If (Not (Me.HQUploadAssetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HQUploadAssetCompleted(Me, New HQUploadAssetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadLocation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadLocation(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' Blocking HQUploadLocation call; exceptions propagate to the caller.
            Dim results() As Object = Me.Invoke("HQUploadLocation", New Object() {strPassword, ds, err})
            ' err is set from the reply.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadLocationAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Calls the full overload with Nothing.
            Me.HQUploadLocationAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadLocationAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' The HQUploadLocation callback is created only on first use.
            If (Me.HQUploadLocationOperationCompleted Is Nothing) Then
                Me.HQUploadLocationOperationCompleted = AddressOf Me.OnHQUploadLocationOperationCompleted
            End If
            ' Starts the request and returns immediately.
            Me.InvokeAsync("HQUploadLocation", New Object() {strPassword, ds, err}, Me.HQUploadLocationOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadLocationOperationCompleted(ByVal arg As Object)
            ' Raises HQUploadLocationCompleted only when a handler exists.
            If (Not (Me.HQUploadLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HQUploadLocationCompleted(Me, New HQUploadLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadSite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadSite(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' HQUploadSite sends the same three values and unpacks the same two results.
            Dim results() As Object = Me.Invoke("HQUploadSite", New Object() {strPassword, ds, err})
            ' Returned text replaces err.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadSiteAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' No-state overload.
            Me.HQUploadSiteAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadSiteAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' Caches the HQUploadSite callback delegate for this instance.
            If (Me.HQUploadSiteOperationCompleted Is Nothing) Then
                Me.HQUploadSiteOperationCompleted = AddressOf Me.OnHQUploadSiteOperationCompleted
            End If
            ' The state passed here comes back as UserState in the event.
            Me.InvokeAsync("HQUploadSite", New Object() {strPassword, ds, err}, Me.HQUploadSiteOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadSiteOperationCompleted(ByVal arg As Object)
            ' Skipped when nobody listens.
            If (Not (Me.HQUploadSiteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HQUploadSiteCompleted(Me, New HQUploadSiteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadZone", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadZone(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' Synchronous HQUploadZone call with the same contract as the uploads above.
            Dim results() As Object = Me.Invoke("HQUploadZone", New Object() {strPassword, ds, err})
            ' err takes the reply's value.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadZoneAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Forwards with Nothing as the state.
            Me.HQUploadZoneAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadZoneAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' The HQUploadZone callback is stored once and reused.
            If (Me.HQUploadZoneOperationCompleted Is Nothing) Then
                Me.HQUploadZoneOperationCompleted = AddressOf Me.OnHQUploadZoneOperationCompleted
            End If
            ' The result arrives later through OnHQUploadZoneOperationCompleted.
            Me.InvokeAsync("HQUploadZone", New Object() {strPassword, ds, err}, Me.HQUploadZoneOperationCompleted, userState)
        End Sub
        
        Private Sub OnHQUploadZoneOperationCompleted(ByVal arg As Object)
            ' Raises HQUploadZoneCompleted only for attached handlers.
            If (Not (Me.HQUploadZoneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HQUploadZoneCompleted(Me, New HQUploadZoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HQUploadRegion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HQUploadRegion(ByVal strPassword As String, ByVal ds As System.Data.DataSet, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef err As String) As Boolean
            ' HQUploadRegion shares the request layout and error handling of the other uploads.
            Dim results() As Object = Me.Invoke("HQUploadRegion", New Object() {strPassword, ds, err})
            ' The returned err replaces the caller's value.
            err = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HQUploadRegionAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String)
            ' Passes Nothing as the state to the full overload.
            Me.HQUploadRegionAsync(strPassword, ds, err, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HQUploadRegionAsync(ByVal strPassword As String, ByVal ds As System.Data.DataSet, ByVal err As String, ByVal userState As Object)
            ' Stores the HQUploadRegion completion delegate on the first asynchronous call, using
            ' OnHQUploadRegionOperationCompleted as its target.
            If (Me.HQUploadRegionOperationCompleted Is Nothing) Then
                Me.HQUploadRegionOperationCompleted = AddressOf Me.OnHQUploadRegionOperationCompleted
            End If
            ' The call returns immediately, and its outcome is delivered to that handler with the
            ' given userState.
            Me.InvokeAsync("HQUploadRegion", New Object() {strPassword, ds, err}, Me.HQUploadRegionOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
