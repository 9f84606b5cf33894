' Wraps the outcome of asynchronous operations so that completion handlers get a typed Boolean
' Result and a String err instead of a raw object array. Each class is built from the results
' array, the exception, a cancelled flag and the caller's user state. The base class keeps the
' last three, and the array is held privately. Both properties first run the base check, so a
' failed or cancelled operation throws on read; otherwise they return slots 0 and 1 converted to
' their types. Handlers should test Error and Cancelled before reading Result or err.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsRAM
    
    ''' <summary>
    ''' Completion data for one operation: slot 0 of the array becomes Result and slot 1 becomes
    ''' err, both behind the base error and cancellation check. DebuggerStepThrough makes the
    ''' debugger step over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FromDeviceGetInvCheckOutCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array reference passed to the constructor, not a copy, so later changes the
        ''' creator makes to that array show up in Result and err. Only slots 0 and 1 are ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can create these arguments. Nothing is checked
        ''' here: a null or short array is accepted and fails only when a property is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Must be the first statement. The base stores exception, cancelled and userState and
            ' exposes them as Error, Cancelled and UserState, which RaiseExceptionIfNecessary
            ' later tests.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws TargetInvocationException wrapping Error when Error is set, and otherwise
                ' InvalidOperationException when Cancelled is True. Error is tested first, so a
                ' call that both failed and was cancelled reports the failure.
                Me.RaiseExceptionIfNecessary
                ' Converts the Object slot at run time: True stays True, Nothing becomes False, a
                ' nonzero number such as 1 becomes True and the string "True" converts, while
                ' "abc" throws InvalidCastException. A null array throws NullReferenceException
                ' here.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                ' Runs the same guard as Result again on every read; nothing is cached, so each
                ' access repeats both the check and the conversion.
                Me.RaiseExceptionIfNecessary
                ' Nothing in slot 1 stays Nothing, and a non-string converts through its text:
                ' Boolean True gives "True" and 123 gives "123". A one-element array throws
                ' IndexOutOfRangeException here even though Result succeeds.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetInvCheckOutCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetInvCheckOutCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FromDeviceGetCheckInCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private and written only by the constructor. The two read-only properties are the only
        ''' way out, and slots past index 1 are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the four values without checks. userState goes to the base, so a handler can tell
        ''' which started call this completion belongs to.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: with no error and no cancellation, {True, "done"} gives True, while
                ' {Nothing, Nothing} gives False, which cannot be told apart from a real False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 1 is read only after the guard passes, so a cancelled completion throws
                ' InvalidOperationException here even when the array is fully filled.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetCheckInCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetCheckInCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FromDeviceGetInvCheckInCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Set once in the constructor and shared by both properties, which index it directly on
        ''' each read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base call must come before anything else. Error, Cancelled and UserState are
            ' then read from the base, not from this class.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' When a non-null exception was passed, this throws before the array is touched,
                ' so a Nothing array with an error set reports the error rather than a
                ' NullReferenceException.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns whatever slot 1 holds, an empty string included; nothing trims or checks
                ' it.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetInvCheckInCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetInvCheckInCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FromDeviceGetAuditCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Expected to hold a Boolean-convertible value at 0 and a String-convertible value at 1;
        ''' the constructor does not enforce either.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' exception may be Nothing for success; any non-null value makes both properties throw.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' An integer slot converts by zero test: 0 gives False, and any other value, such
                ' as 2, gives True.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                ' On failure this guard throws before slot 1 is read, so the failure details are
                ' reachable only through Error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetAuditCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetAuditCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FromDeviceGetMaintenanceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' An untyped array rather than typed fields, so the types are decided by the two
        ''' properties at read time.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the reference only. If the creator reuses the same array for another call,
            ' this earlier object would show the newer values.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Cancelled alone, with no exception, makes this throw InvalidOperationException,
                ' so check Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 1 must exist: with {True} this throws IndexOutOfRangeException, though
                ' Result returns True.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetMaintenanceCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetMaintenanceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FromDeviceGetUserIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Kept private, so handlers can neither see nor change the slots directly.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend construction keeps creation inside this assembly, while the Public class stays
        ''' readable by handlers elsewhere.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: {"False", "x"} gives False because that string converts; {"yes", "x"}
                ' throws InvalidCastException because "yes" is not a Boolean string.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing, not an empty string, when slot 1 is Nothing, so test with
                ' String.IsNullOrEmpty before use.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetUserIDCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetUserIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RunAllFromMobileSynchsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the outcome for the life of this object; no member clears or replaces it.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' If cancelled is True, both properties throw even with a filled array, so its
            ' contents can no longer be reached through them.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result twice converts slot 0 twice and gives the same value, unless the
                ' array changed in between.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 1 holds a Boolean such as False, this returns the text "False" rather
                ' than throwing.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub RunAllFromMobileSynchsCompletedEventHandler(ByVal sender As Object, ByVal e As RunAllFromMobileSynchsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadMaintenanceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Each instance has its own array, unless the same array was passed to more than one
        ''' constructor.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' userState passes to the base unchanged and may be Nothing; it plays no part in Result or
        ''' err.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' With an exception set and cancelled True, TargetInvocationException is thrown,
                ' because the base tests Error before Cancelled.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: {True, Nothing} gives Result True and err Nothing, so a successful
                ' outcome can carry no text.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadMaintenanceCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadMaintenanceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadMaintenanceOccursCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The length is neither stored nor checked; a longer array works, and its extra slots are
        ''' ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' No copy of the array is made, so building this object costs the same for any array size.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Double slot converts by zero test too: 0.0 gives False and 0.5 gives True.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' On failure, the InnerException of the thrown TargetInvocationException is the
                ' same object as Error.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadMaintenanceOccursCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadMaintenanceOccursCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadConditionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Meaning depends only on position, 0 for Result and 1 for err.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The properties return values only when exception is Nothing and cancelled is False.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A DBNull value in slot 0 throws InvalidCastException, unlike Nothing, which
                ' becomes False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Reads slot 1 apart from slot 0, so err can hold text even when Result is True.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadConditionCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadConditionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadDepartmentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Written only here in the constructor; the properties never write back.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' No setter exists, so after construction the outcome can change only through the array
        ''' itself.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A handler that tests Error and Cancelled before this read never sees the guard
                ' throw.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty string in slot 1 comes back as an empty string; only Nothing comes back
                ' as Nothing.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadDepartmentCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadDepartmentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadSalutationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Typed Object() so any value fits, which means a wrong type shows up only in the property
        ''' conversions.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Me names the field. Without it the parameter of the same name would be assigned, the
            ' field would stay Nothing and every read past the guard would throw
            ' NullReferenceException.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' This throws only for a failed or cancelled call; only then does it block the
                ' conversion below.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: {False, 42} returns "42", the text of the integer in slot 1.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadSalutationCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadSalutationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadContactCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Hidden from handlers, so slots beyond index 1 cannot be reached through this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' exception and cancelled go only to the base; this class adds no state besides the array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Reached only when Error is Nothing and Cancelled is False, and from then on slot
                ' 0 alone decides the value.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: {1, "a"} returns "a" here and True from Result, since 1 converts to
                ' True.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadContactCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadContactCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadInventoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Written only by the constructor below.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The base is fully set up before the array is stored.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' The string "1" converts to True through numeric parsing, and "0" to False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The guard runs again here, so reading Result and then err performs two checks.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadInventoryCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadInventoryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadAssetTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The only state this class adds; Error, Cancelled and UserState live in the base.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' results Nothing with a non-null exception works: both properties throw the wrapped error
        ''' before indexing.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' This is a runtime conversion of an Object, not a plain unboxing, so convertible
                ' strings and numbers are accepted.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: {True, "saved"} returns "saved", while {True} throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadAssetTypeCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadAssetTypeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadCompanyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Its element count is never compared against 2 anywhere in this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' exception becomes Error, cancelled becomes Cancelled and userState becomes UserState in
        ''' the base.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' If exception was set, TargetInvocationException is thrown before this conversion
                ' runs.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' String values come back as stored; neither case nor whitespace is changed.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadCompanyCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadCompanyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadCompanyTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The elements are never written by this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Does nothing beyond the base call and the store, so bad slot contents cannot make
        ''' construction fail.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in slot 0 gives False silently; only a value that cannot convert, or a
                ' missing slot, raises an exception.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The guard has no effect besides possibly throwing, so repeated reads do no extra
                ' harm.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadCompanyTypeCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadCompanyTypeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The indices 0 and 1 are fixed in the properties below.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The completed state is fixed here: this class offers no way to change Error, Cancelled
        ''' or the array later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: with exception Nothing, cancelled False and {True, Nothing}, this
                ' returns True.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' With the same array this returns Nothing, because slot 1 is Nothing.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadCategoryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadAssetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' A Boolean is stored boxed in this Object slot and is converted back in the Result
        ''' getter.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Build once, read many times: the constructor and the two getters make up the whole life
        ''' of the object.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A slot value that cannot convert, such as a Guid, throws InvalidCastException
                ' here rather than returning False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: {True, "ok", "extra"} returns "ok", and index 2 is never read.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadAssetCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadAssetCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadLocationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' No method writes to it after construction.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' cancelled True needs no exception to go with it; the flag alone blocks both properties.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Failure or cancellation throws here rather than returning False, so False always
                ' means the call completed and slot 0 converted to False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Not reached when Error is set, so the text of a failure is in Error.Message
                ' instead.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadLocationCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadLocationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadSiteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Nothing outside this class can index this array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' A zero-length array is accepted here, but both properties then throw
        ''' IndexOutOfRangeException once the guard passes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Only slot 0 is read, so an err value never turns Result False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Only slot 1 is read, so this value does not depend on Result.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadSiteCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadSiteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadZoneCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The field and the constructor parameter share a name, and the constructor reaches the
        ''' field through Me.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Must come first so that Error and Cancelled are set before anything can read them.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: {0, "none"} gives False, because the integer 0 converts to False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: {0, "none"} gives "none"; slot 1 is read whatever slot 0 holds.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadZoneCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadZoneCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadRegionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The only data this class adds.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' results, exception, cancelled and userState are stored as given, with no check on how
        ''' they relate.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot and a False slot both return False, so the two cannot be told
                ' apart here.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing array passes the constructor but throws NullReferenceException here
                ' once the guard passes.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadRegionCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadRegionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HQUploadUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Each read indexes it directly, so a change to the array shows up at the next read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only code in the same assembly can construct these arguments; handlers anywhere can read
        ''' them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: {"True", Nothing} returns True, because the string "True" converts.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: with cancelled True and {True, "x"}, this throws
                ' InvalidOperationException instead of returning "x".
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub HQUploadUserCompletedEventHandler(ByVal sender As Object, ByVal e As HQUploadUserCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ConvertDateCompletedEventHandler(ByVal sender As Object, ByVal e As ConvertDateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ExecuteNonqueryCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteNonqueryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ExecuteNonqueryReturnIntegerCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteNonqueryReturnIntegerCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ExecuteScalarCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteScalarCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetAssetCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetAssetCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetAssetTypeCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetAssetTypeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetCheckOutCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetCheckOutCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetDisposeCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetDisposeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetLocationCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetLocationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FromDeviceGetMoveCompletedEventHandler(ByVal sender As Object, ByVal e As FromDeviceGetMoveCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetCurrentDateTimeForDeviceCompletedEventHandler(ByVal sender As Object, ByVal e As GetCurrentDateTimeForDeviceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetDataSetCompletedEventHandler(ByVal sender As Object, ByVal e As GetDataSetCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetDateForDeviceCompletedEventHandler(ByVal sender As Object, ByVal e As GetDateForDeviceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetDateTimeForDeviceCompletedEventHandler(ByVal sender As Object, ByVal e As GetDateTimeForDeviceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetDayForDeviceCompletedEventHandler(ByVal sender As Object, ByVal e As GetDayForDeviceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetDayOfWeekForDeviceCompletedEventHandler(ByVal sender As Object, ByVal e As GetDayOfWeekForDeviceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetHourForDeviceCompletedEventHandler(ByVal sender As Object, ByVal e As GetHourForDeviceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetMinuteForDeviceCompletedEventHandler(ByVal sender As Object, ByVal e As GetMinuteForDeviceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetMonthForDeviceCompletedEventHandler(ByVal sender As Object, ByVal e As GetMonthForDeviceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub GetYearForDeviceCompletedEventHandler(ByVal sender As Object, ByVal e As GetYearForDeviceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetAssetCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetAssetCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetAssetTypeCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetAssetTypeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetAssetWithBarcodeCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetAssetWithBarcodeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetCategoryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetConditionCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetConditionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetContactCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetContactCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetDepartmentCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetDepartmentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetInventoryCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetInventoryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetLocationCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetLocationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetReasonCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetReasonCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetRegionCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetRegionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetSiteCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetSiteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetUserCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetUserCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub ToDeviceGetZoneCompletedEventHandler(ByVal sender As Object, ByVal e As ToDeviceGetZoneCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub TransactionsTransferCompletedEventHandler(ByVal sender As Object, ByVal e As TransactionsTransferCompletedEventArgs)
    
End Namespace
