' Wraps a remote SOAP service as a client proxy. One group of operations sends a query string and
' a password and gets back a DataSet, a string or a Boolean. The other group asks the server for
' the current date, time or parts of them. Each operation comes in three forms: a blocking
' function built on Invoke, two Async overloads that start the call through InvokeAsync, and a
' private handler that turns the completion into a typed Completed event. Per-operation delegate
' fields are filled lazily and shared by later calls. Attach a handler to the Completed event
' before calling an Async method, or the result is dropped.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsRAM
    
    Partial Public Class Cyrofen_Asset_Web_Service_V101
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event HQUploadCategoryCompleted As HQUploadCategoryCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadAssetCompleted As HQUploadAssetCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadLocationCompleted As HQUploadLocationCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadSiteCompleted As HQUploadSiteCompletedEventHandler
        
        '''<remarks/>
        Public Event HQUploadZoneCompleted As HQUploadZoneCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDataSet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDataSet(ByVal strQry As String, ByVal strPassword As String) As System.Data.DataSet
            ' Invoke puts the two arguments into a wrapped document-literal request in this order,
            ' blocks until the reply arrives and returns the response values as an object array. A
            ' server fault or transport failure is thrown from here rather than returned.
            Dim results() As Object = Me.Invoke("GetDataSet", New Object() {strQry, strPassword})
            ' Element 0 holds the operation's return value. If the response carries no value,
            ' results(0) is Nothing and so is the returned DataSet, so callers should test it
            ' before reading Tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDataSetAsync(ByVal strQry As String, ByVal strPassword As String)
            ' Passing Nothing as userState leaves the completion event no state by which to tell
            ' this call apart from other pending GetDataSet calls; use the other overload when
            ' several may run at once.
            Me.GetDataSetAsync(strQry, strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDataSetAsync(ByVal strQry As String, ByVal strPassword As String, ByVal userState As Object)
            ' The completion delegate is created on first use and then kept in the field, so
            ' repeated calls reuse one delegate instead of allocating a new one each time.
            If (Me.GetDataSetOperationCompleted Is Nothing) Then
                ' Points at the private handler below, which turns the raw completion into the
                ' typed GetDataSetCompleted event.
                Me.GetDataSetOperationCompleted = AddressOf Me.OnGetDataSetOperationCompleted
            End If
            ' Returns at once; the base class runs the request in the background and calls the
            ' cached delegate when it ends, carrying userState through so it reappears in the
            ' event arguments.
            Me.InvokeAsync("GetDataSet", New Object() {strQry, strPassword}, Me.GetDataSetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per GetDataSetAsync call, whether that call succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnGetDataSetOperationCompleted(ByVal arg As Object)
            ' GetDataSetCompletedEvent is the hidden field Visual Basic creates for the
            ' GetDataSetCompleted event. With no handler attached it is Nothing, and the result is
            ' discarded without building event arguments.
            If (Not (Me.GetDataSetCompletedEvent) Is Nothing) Then
                ' The parameter is typed Object only to fit the callback delegate's signature; the
                ' base class hands back an InvokeCompletedEventArgs, so this cast holds.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged into the typed
                ' arguments, so a failed call reaches handlers as a non-null Error instead of an
                ' exception thrown here.
                RaiseEvent GetDataSetCompleted(Me, New GetDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ExecuteScalar", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExecuteScalar(ByVal strQry As String, ByVal strPassword As String) As String
            ' Same request shape as GetDataSet, but the reply is a single value rather than a
            ' table.
            Dim results() As Object = Me.Invoke("ExecuteScalar", New Object() {strQry, strPassword})
            ' A missing value stays Nothing after the cast, so code that parses this string must
            ' handle Nothing as well as text.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ExecuteScalarAsync(ByVal strQry As String, ByVal strPassword As String)
            ' Forwards with no state object; see the userState overload for how completion is
            ' delivered.
            Me.ExecuteScalarAsync(strQry, strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ExecuteScalarAsync(ByVal strQry As String, ByVal strPassword As String, ByVal userState As Object)
            ' Same lazy, once-per-instance delegate creation as for GetDataSet.
            If (Me.ExecuteScalarOperationCompleted Is Nothing) Then
                Me.ExecuteScalarOperationCompleted = AddressOf Me.OnExecuteScalarOperationCompleted
            End If
            ' The string must match the name of the synchronous ExecuteScalar method, because the
            ' base class looks up that method's SOAP attribute and parameter layout by this name.
            Me.InvokeAsync("ExecuteScalar", New Object() {strQry, strPassword}, Me.ExecuteScalarOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base class's completion into ExecuteScalarCompleted for subscribers.
        ''' </summary>
        Private Sub OnExecuteScalarOperationCompleted(ByVal arg As Object)
            ' Skips all work when nobody has subscribed to ExecuteScalarCompleted.
            If (Not (Me.ExecuteScalarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result is read later from the typed arguments; any error travels in
                ' them rather than being thrown on this thread.
                RaiseEvent ExecuteScalarCompleted(Me, New ExecuteScalarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ExecuteNonquery", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExecuteNonquery(ByVal strQry As String, ByVal strPassword As String) As Boolean
            ' Sends the same query and password pair as the other query calls, but reads the reply
            ' as a flag.
            Dim results() As Object = Me.Invoke("ExecuteNonquery", New Object() {strQry, strPassword})
            ' CType turns a missing value (Nothing) into False, so False covers both a False reply
            ' and an empty one.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ExecuteNonqueryAsync(ByVal strQry As String, ByVal strPassword As String)
            ' Shorthand overload with no state object.
            Me.ExecuteNonqueryAsync(strQry, strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ExecuteNonqueryAsync(ByVal strQry As String, ByVal strPassword As String, ByVal userState As Object)
            ' Creates the ExecuteNonquery completion delegate only on the first asynchronous call
            ' from this instance.
            If (Me.ExecuteNonqueryOperationCompleted Is Nothing) Then
                Me.ExecuteNonqueryOperationCompleted = AddressOf Me.OnExecuteNonqueryOperationCompleted
            End If
            ' Starts the request and returns immediately; the outcome arrives only through
            ' ExecuteNonqueryCompleted.
            Me.InvokeAsync("ExecuteNonquery", New Object() {strQry, strPassword}, Me.ExecuteNonqueryOperationCompleted, userState)
        End Sub
        
        Private Sub OnExecuteNonqueryOperationCompleted(ByVal arg As Object)
            ' No subscriber means the outcome of this call is lost.
            If (Not (Me.ExecuteNonqueryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is passed through so handlers can tell a cancelled call from a failed
                ' one before reading the result.
                RaiseEvent ExecuteNonqueryCompleted(Me, New ExecuteNonqueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ExecuteNonqueryReturnInteger", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExecuteNonqueryReturnInteger(ByVal strQry As String, ByVal strConnection As String, ByVal strPassword As String) As Boolean
            ' This call sends three values. Their array order must follow the method's parameter
            ' order (query, connection, password), because the base class pairs array items with
            ' parameters by position.
            Dim results() As Object = Me.Invoke("ExecuteNonqueryReturnInteger", New Object() {strQry, strConnection, strPassword})
            ' The first result is converted to Boolean; an empty reply becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ExecuteNonqueryReturnIntegerAsync(ByVal strQry As String, ByVal strConnection As String, ByVal strPassword As String)
            ' Supplies Nothing as the state object and keeps the three values in the same order.
            Me.ExecuteNonqueryReturnIntegerAsync(strQry, strConnection, strPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ExecuteNonqueryReturnIntegerAsync(ByVal strQry As String, ByVal strConnection As String, ByVal strPassword As String, ByVal userState As Object)
            ' Lazily creates the completion delegate for this three-argument operation.
            If (Me.ExecuteNonqueryReturnIntegerOperationCompleted Is Nothing) Then
                Me.ExecuteNonqueryReturnIntegerOperationCompleted = AddressOf Me.OnExecuteNonqueryReturnIntegerOperationCompleted
            End If
            ' The array order here must match the synchronous call and the parameter order, or the
            ' values are sent under the wrong element names.
            Me.InvokeAsync("ExecuteNonqueryReturnInteger", New Object() {strQry, strConnection, strPassword}, Me.ExecuteNonqueryReturnIntegerOperationCompleted, userState)
        End Sub
        
        Private Sub OnExecuteNonqueryReturnIntegerOperationCompleted(ByVal arg As Object)
            ' Tests the hidden event field; without subscribers nothing is raised.
            If (Not (Me.ExecuteNonqueryReturnIntegerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments carry the same four values as every other operation in this
                ' class.
                RaiseEvent ExecuteNonqueryReturnIntegerCompleted(Me, New ExecuteNonqueryReturnIntegerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDateTimeForDevice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDateTimeForDevice() As String
            ' New Object(-1) {} is an array with upper bound -1, that is, zero elements, because
            ' this operation takes no parameters; the request element is sent empty.
            Dim results() As Object = Me.Invoke("GetDateTimeForDevice", New Object(-1) {})
            ' The text comes back exactly as the server formatted it, so its layout is set by the
            ' server, not by this client's culture settings.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDateTimeForDeviceAsync()
            ' Starts the clock request without a state object.
            Me.GetDateTimeForDeviceAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDateTimeForDeviceAsync(ByVal userState As Object)
            ' Lazily creates the delegate for GetDateTimeForDevice completions.
            If (Me.GetDateTimeForDeviceOperationCompleted Is Nothing) Then
                Me.GetDateTimeForDeviceOperationCompleted = AddressOf Me.OnGetDateTimeForDeviceOperationCompleted
            End If
            ' Sends the same empty argument array as the synchronous call.
            Me.InvokeAsync("GetDateTimeForDevice", New Object(-1) {}, Me.GetDateTimeForDeviceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDateTimeForDeviceOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when the completed event has no handler.
            If (Not (Me.GetDateTimeForDeviceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read the server's date-time text from these arguments.
                RaiseEvent GetDateTimeForDeviceCompleted(Me, New GetDateTimeForDeviceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCurrentDateTimeForDevice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentDateTimeForDevice() As Date
            ' Unlike the string-based clock calls, this reply is read from an XML date-time value
            ' and arrives as a Date.
            Dim results() As Object = Me.Invoke("GetCurrentDateTimeForDevice", New Object(-1) {})
            ' If the response holds no value, CType turns Nothing into the default Date (midnight,
            ' 1 January of year 1) instead of failing.
            Return CType(results(0),Date)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCurrentDateTimeForDeviceAsync()
            ' Shorthand overload with no state object.
            Me.GetCurrentDateTimeForDeviceAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCurrentDateTimeForDeviceAsync(ByVal userState As Object)
            If (Me.GetCurrentDateTimeForDeviceOperationCompleted Is Nothing) Then
                ' Cached on first use, like the other completion delegates.
                Me.GetCurrentDateTimeForDeviceOperationCompleted = AddressOf Me.OnGetCurrentDateTimeForDeviceOperationCompleted
            End If
            ' No parameters, so an empty array is passed.
            Me.InvokeAsync("GetCurrentDateTimeForDevice", New Object(-1) {}, Me.GetCurrentDateTimeForDeviceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCurrentDateTimeForDeviceOperationCompleted(ByVal arg As Object)
            ' Skips the conversion when nobody listens.
            If (Not (Me.GetCurrentDateTimeForDeviceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Date result and any error reach handlers through these arguments.
                RaiseEvent GetCurrentDateTimeForDeviceCompleted(Me, New GetCurrentDateTimeForDeviceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDateForDevice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDateForDevice() As String
            ' Asks only for the date part, returned as server-formatted text.
            Dim results() As Object = Me.Invoke("GetDateForDevice", New Object(-1) {})
            ' A missing value passes through as Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDateForDeviceAsync()
            ' Forwards without a state object.
            Me.GetDateForDeviceAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDateForDeviceAsync(ByVal userState As Object)
            If (Me.GetDateForDeviceOperationCompleted Is Nothing) Then
                ' Filled once per client instance and reused on later calls.
                Me.GetDateForDeviceOperationCompleted = AddressOf Me.OnGetDateForDeviceOperationCompleted
            End If
            ' The operation name must match the synchronous GetDateForDevice method.
            Me.InvokeAsync("GetDateForDevice", New Object(-1) {}, Me.GetDateForDeviceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDateForDeviceOperationCompleted(ByVal arg As Object)
            ' Dropped when GetDateForDeviceCompleted has no handler.
            If (Not (Me.GetDateForDeviceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw completion in the typed arguments for this operation.
                RaiseEvent GetDateForDeviceCompleted(Me, New GetDateForDeviceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDayForDevice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDayForDevice() As String
            ' Requests the day as text with no arguments.
            Dim results() As Object = Me.Invoke("GetDayForDevice", New Object(-1) {})
            ' The day comes back as a string, not a number, so callers must convert it themselves.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDayForDeviceAsync()
            ' Forwards with Nothing as userState.
            Me.GetDayForDeviceAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDayForDeviceAsync(ByVal userState As Object)
            If (Me.GetDayForDeviceOperationCompleted Is Nothing) Then
                ' Delegate created once, on first asynchronous use.
                Me.GetDayForDeviceOperationCompleted = AddressOf Me.OnGetDayForDeviceOperationCompleted
            End If
            ' Starts the background request and returns immediately.
            Me.InvokeAsync("GetDayForDevice", New Object(-1) {}, Me.GetDayForDeviceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDayForDeviceOperationCompleted(ByVal arg As Object)
            ' No subscriber means no event and no result.
            If (Not (Me.GetDayForDeviceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The result, error, cancel flag and state are passed on unchanged.
                RaiseEvent GetDayForDeviceCompleted(Me, New GetDayForDeviceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDayOfWeekForDevice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDayOfWeekForDevice() As String
            ' Requests the weekday as text; its form is whatever the server returns.
            Dim results() As Object = Me.Invoke("GetDayOfWeekForDevice", New Object(-1) {})
            ' A string, not a DayOfWeek value, so comparisons must use the server's wording.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDayOfWeekForDeviceAsync()
            ' Shorthand overload with no state object.
            Me.GetDayOfWeekForDeviceAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDayOfWeekForDeviceAsync(ByVal userState As Object)
            If (Me.GetDayOfWeekForDeviceOperationCompleted Is Nothing) Then
                ' Lazily set, as for the other clock operations.
                Me.GetDayOfWeekForDeviceOperationCompleted = AddressOf Me.OnGetDayOfWeekForDeviceOperationCompleted
            End If
            ' An empty argument array, matching the synchronous form.
            Me.InvokeAsync("GetDayOfWeekForDevice", New Object(-1) {}, Me.GetDayOfWeekForDeviceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDayOfWeekForDeviceOperationCompleted(ByVal arg As Object)
            ' Tests the hidden event field before doing any work.
            If (Not (Me.GetDayOfWeekForDeviceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the weekday text through these arguments.
                RaiseEvent GetDayOfWeekForDeviceCompleted(Me, New GetDayOfWeekForDeviceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetMonthForDevice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMonthForDevice() As String
            ' Requests the month as text with no arguments.
            Dim results() As Object = Me.Invoke("GetMonthForDevice", New Object(-1) {})
            ' Returned as a string; callers must convert it to a number or name themselves.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetMonthForDeviceAsync()
            ' Forwards without a state object.
            Me.GetMonthForDeviceAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetMonthForDeviceAsync(ByVal userState As Object)
            If (Me.GetMonthForDeviceOperationCompleted Is Nothing) Then
                ' Created once and kept for later GetMonthForDevice calls.
                Me.GetMonthForDeviceOperationCompleted = AddressOf Me.OnGetMonthForDeviceOperationCompleted
            End If
            ' Starts the background call; the result comes only through
            ' GetMonthForDeviceCompleted.
            Me.InvokeAsync("GetMonthForDevice", New Object(-1) {}, Me.GetMonthForDeviceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMonthForDeviceOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.GetMonthForDeviceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the completion data into the month-specific arguments.
                RaiseEvent GetMonthForDeviceCompleted(Me, New GetMonthForDeviceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetYearForDevice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetYearForDevice() As String
            ' Requests the year as text with no arguments.
            Dim results() As Object = Me.Invoke("GetYearForDevice", New Object(-1) {})
            ' A missing value stays Nothing, so parse it with care.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetYearForDeviceAsync()
            ' Shorthand overload with no state object.
            Me.GetYearForDeviceAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetYearForDeviceAsync(ByVal userState As Object)
            If (Me.GetYearForDeviceOperationCompleted Is Nothing) Then
                ' Cached on first asynchronous use.
                Me.GetYearForDeviceOperationCompleted = AddressOf Me.OnGetYearForDeviceOperationCompleted
            End If
            ' Passes the same empty array as the synchronous form.
            Me.InvokeAsync("GetYearForDevice", New Object(-1) {}, Me.GetYearForDeviceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetYearForDeviceOperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler exists.
            If (Not (Me.GetYearForDeviceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the year text or the error through these arguments.
                RaiseEvent GetYearForDeviceCompleted(Me, New GetYearForDeviceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetHourForDevice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetHourForDevice() As String
            ' Requests the hour as text; whether it uses a 12- or 24-hour clock is decided by the
            ' server.
            Dim results() As Object = Me.Invoke("GetHourForDevice", New Object(-1) {})
            ' The hour comes back as a string, not an Integer, so callers must convert it.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetHourForDeviceAsync()
            ' Forwards with Nothing as userState.
            Me.GetHourForDeviceAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetHourForDeviceAsync(ByVal userState As Object)
            If (Me.GetHourForDeviceOperationCompleted Is Nothing) Then
                ' Set once per instance, like every completion delegate in this class.
                Me.GetHourForDeviceOperationCompleted = AddressOf Me.OnGetHourForDeviceOperationCompleted
            End If
            ' Starts the background request and returns immediately.
            Me.InvokeAsync("GetHourForDevice", New Object(-1) {}, Me.GetHourForDeviceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetHourForDeviceOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the hour result is discarded.
            If (Not (Me.GetHourForDeviceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The last operation in this class; like the others, it copies Results, Error,
                ' Cancelled and UserState unchanged.
                RaiseEvent GetHourForDeviceCompleted(Me, New GetHourForDeviceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
