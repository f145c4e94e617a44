Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace AppWS
    
    ''' <summary>
    ''' Each CompletedEventArgs class carries the outcome of one asynchronous call: its error, its
    ''' cancellation flag, the caller's user state and the returned values. DebuggerStepThrough
    ''' makes the debugger step over these members, so breakpoints belong in the completion
    ''' handlers. DesignerCategory "code" makes Visual Studio open the file in the code editor, not
    ''' a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuBoxSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw return values in order. Only the first is exposed, through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. The array is stored as passed, with one
        ''' slot per value the call returned, and the base class keeps the error, the cancelled flag
        ''' and the caller's user state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState on the base class return these three arguments
            ' unchanged, and RaiseExceptionIfNecessary uses the first two to decide whether Result
            ' may be read.
            MyBase.New(exception, cancelled, userState)
            ' Only the array reference is kept, not a copy of its slots, so Result returns
            ' whatever slot 0 holds at the moment it is read.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The check in the getter runs on every read, so reading Result again on a failed call
        ''' throws again.
        ''' </summary>
        Public ReadOnly Property Result() As wxBoxs()
            Get
                ' Reading Result runs this check first. It throws if the call failed, as a
                ' TargetInvocationException with the failure as InnerException, and as
                ' InvalidOperationException if the call was cancelled. Handlers should test Error
                ' and Cancelled before reading Result. The check must stay ahead of the cast so a
                ' failed call reports its own exception rather than a cast or index error.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the web method's return value. If that slot holds Nothing, Result
                ' is Nothing rather than an empty array, so callers must check before looping. A
                ' value of any other type throws InvalidCastException here.
                Return CType(Me.results(0),wxBoxs())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for KeHuBoxEditStop, built and read the same way as the box lookup class
    ''' above; only the type that Result casts slot 0 to differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuBoxEditStopCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result reads index 0 only, so this array needs at least one slot: once the error check
        ''' has passed, a Nothing array makes Result throw NullReferenceException and an empty one
        ''' IndexOutOfRangeException.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the same four parameters in the same order as every completion class in this file,
        ''' so each can be built from the same values.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A Visual Basic constructor must call MyBase.New first, so Error and Cancelled are
            ' fixed before the results array is even stored.
            MyBase.New(exception, cancelled, userState)
            ' Nothing is validated here; a missing or short array only shows up later, when a
            ' handler reads Result.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same pattern as the box lookup above, but the result is a single ClsBoolReturn. A
        ''' Nothing in slot 0 comes back as Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                ' Error is tested before Cancelled, so a call that both failed and was cancelled
                ' raises the wrapped failure, not InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' Worked case: one ClsBoolReturn in slot 0 and no error returns that object;
                ' Nothing in slot 0 returns Nothing; with an error present the check throws before
                ' the array is touched, even if the array itself is Nothing.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for KeHuBoxEditName; same layout as the stop class above, and its Result is
    ''' also a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuBoxEditNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Assigned only by the constructor and never replaced, so every successful read of Result
        ''' returns the same object.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so code outside this assembly can read these args in a handler but cannot create
        ''' them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Rename result. The same Error and Cancelled rules apply before reading it.
        ''' </summary>
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                ' An exception thrown here leaves the handler unless the handler catches it, so
                ' code that reads Result without testing Error must be ready for
                ' TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' A Nothing in slot 0 passes the cast, so test the returned object before reading
                ' any of its members.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for KeHuChangePassword, holding a single ClsBoolReturn like the rename and
    ''' stop classes above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuChangePasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private to this class; the only way out is the Result property, which exposes index 0
        ''' and nothing else.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored without copying, as in the other classes; a caller that keeps the array and
            ' changes it later changes what Result returns.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Password change result. Reading it on a failed call throws instead of returning an
        ''' object.
        ''' </summary>
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                ' For a cancelled call this throws rather than returning a result, whatever slot 0
                ' holds.
                Me.RaiseExceptionIfNecessary
                ' The cast also accepts an object of any type derived from ClsBoolReturn, which
                ' comes back as that derived object.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same Result type as the KeHuChangePassword class, but the two are distinct types, so neither
    ''' can stand in for the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuChangePasswordEventCSSDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Follows the common rule: check first, then return slot 0 as a ClsBoolReturn, or Nothing
        ''' if the slot is Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for UserLogin; like the KeHu classes it holds one ClsBoolReturn, built and
    ''' checked the same way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' userState is kept as given, so a handler can tell which of several overlapping calls
            ' completed by comparing e.UserState.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Login result. A cancelled login throws here, so test Cancelled before deciding whether
        ''' the login was refused.
        ''' </summary>
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' A login that completed without error but with Nothing in slot 0 yields Nothing
                ' here, so check for Nothing before reading any member of the reply.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for UserSelect, constructed exactly like the others; only the type of Result
    ''' sets it apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Result later casts slot 0 of the array passed here to wxBoxUser.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Unlike the others, this returns one wxBoxUser, not an array or ClsBoolReturn. It is
        ''' Nothing when slot 0 holds Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As wxBoxUser
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast accepts a wxBoxUser or an object of any type derived from it.
                Return CType(Me.results(0),wxBoxUser)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for UserEdit; Result is a ClsBoolReturn, read under the same error and
    ''' cancel check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserEditCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' exception is Nothing for a call that succeeded; only a non-Nothing value makes Result
        ''' throw the wrapped failure.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for UserEventMsgSelect; its Result is a ClsBoolReturn, the same type the
    ''' edit classes return.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserEventMsgSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for UserEventMsgEdit, with the same single ClsBoolReturn result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserEventMsgEditCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for UserEventCSSDSelect; like its edit counterpart below, it returns a
    ''' ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserEventCSSDSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' When cancelled is True, Result throws even if the array already holds a value.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for UserEventCSSDEdit; nothing in its code differs from the
    ''' UserEventCSSDSelect args except the class name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserEventCSSDEditCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for BoxGetBags; its Result is the only BoxGetBagsRet among these classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BoxGetBagsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' BoxGetBagsRet is returned as received. Its fields are not checked here.
        ''' </summary>
        Public ReadOnly Property Result() As BoxGetBagsRet
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast accepts a BoxGetBagsRet or a derived type, and Nothing in slot 0
                ' reaches the handler as Nothing.
                Return CType(Me.results(0),BoxGetBagsRet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for BoxSetBags, returning a ClsBoolReturn like most classes in this file.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BoxSetBagsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Bag exchange result. As with the other ClsBoolReturn results, check Error first, because
        ''' reading Result on a failed call throws.
        ''' </summary>
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion handlers follow the sender and e event pattern. Sender is the object raising the
    ''' completion event, and e carries that one call's outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AdminBoxAddCompletedEventHandler(ByVal sender As Object, ByVal e As AdminBoxAddCompletedEventArgs)
    
    ''' <summary>
    ''' Sender is typed Object, so a handler must cast it to reach the object that raised the
    ''' completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AdminBoxSelectCompletedEventHandler(ByVal sender As Object, ByVal e As AdminBoxSelectCompletedEventArgs)
    
    ''' <summary>
    ''' Each delegate is bound to one event args type. A handler written for one call's completion
    ''' does not match another call's event, even when both results look alike.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AdminDaiLiShangEditCompletedEventHandler(ByVal sender As Object, ByVal e As AdminDaiLiShangEditCompletedEventArgs)
    
    ''' <summary>
    ''' Handlers attached to one event run in the order they were added, and an exception thrown by
    ''' one stops the rest for that completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AdminDaiLiShangEditStopCompletedEventHandler(ByVal sender As Object, ByVal e As AdminDaiLiShangEditStopCompletedEventArgs)
    
    ''' <summary>
    ''' A handler only reads the outcome carried in e; nothing it does there changes the finished
    ''' call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AdminDaiLiShangRePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As AdminDaiLiShangRePasswordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AdminDaiLiShangSelectCompletedEventHandler(ByVal sender As Object, ByVal e As AdminDaiLiShangSelectCompletedEventArgs)
    
    ''' <summary>
    ''' A handler stays attached until RemoveHandler is called with the same method, and while
    ''' attached it keeps its target object reachable from the event source.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AdminKeHuSelectFromDLSCompletedEventHandler(ByVal sender As Object, ByVal e As AdminKeHuSelectFromDLSCompletedEventArgs)
    
    ''' <summary>
    ''' The sign-in outcome arrives only through this handler's e. Nothing is returned to the code
    ''' that started the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub AdminLoginCompletedEventHandler(ByVal sender As Object, ByVal e As AdminLoginCompletedEventArgs)
    
    ''' <summary>
    ''' The bag-record handlers follow the same one-delegate-per-call rule as the admin and dealer
    ''' handlers above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub BagRecChangeNumberCompletedEventHandler(ByVal sender As Object, ByVal e As BagRecChangeNumberCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub BagRecDelCompletedEventHandler(ByVal sender As Object, ByVal e As BagRecDelCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub BagRecSelectCompletedEventHandler(ByVal sender As Object, ByVal e As BagRecSelectCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub BagRecSumFid2CompletedEventHandler(ByVal sender As Object, ByVal e As BagRecSumFid2CompletedEventArgs)
    
    ''' <summary>
    ''' Pairs with BoxGetBagsCompletedEventArgs above, whose Result is a BoxGetBagsRet rather than a
    ''' ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub BoxGetBagsCompletedEventHandler(ByVal sender As Object, ByVal e As BoxGetBagsCompletedEventArgs)
    
    ''' <summary>
    ''' A handler added twice to the same event runs twice for each completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub BoxSetBagsCompletedEventHandler(ByVal sender As Object, ByVal e As BoxSetBagsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DLSChangePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As DLSChangePasswordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DLSKeHuEditCompletedEventHandler(ByVal sender As Object, ByVal e As DLSKeHuEditCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DLSKeHuEditStopCompletedEventHandler(ByVal sender As Object, ByVal e As DLSKeHuEditStopCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DLSKeHuRePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As DLSKeHuRePasswordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DLSKeHuSelectCompletedEventHandler(ByVal sender As Object, ByVal e As DLSKeHuSelectCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub DLSLoginCompletedEventHandler(ByVal sender As Object, ByVal e As DLSLoginCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuBagDelCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuBagDelCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuBagEditCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuBagEditCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuBagSelectCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuBagSelectCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuBagVisIndexCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuBagVisIndexCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuBoxEditNameCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuBoxEditNameCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuBoxEditStopCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuBoxEditStopCompletedEventArgs)
    
    ''' <summary>
    ''' Pairs with the box lookup args at the top, whose Result is an array, so a handler must allow
    ''' for Nothing as well as an empty array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuBoxSelectCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuBoxSelectCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuChangePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuChangePasswordCompletedEventArgs)
    
    ''' <summary>
    ''' Every delegate here takes the args class whose name is its own with CompletedEventHandler
    ''' replaced by CompletedEventArgs, and this one keeps that rule.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuChangePasswordEventCSSDCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuChangePasswordEventCSSDCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuLoginCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuLoginCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub KeHuNowCompletedEventHandler(ByVal sender As Object, ByVal e As KeHuNowCompletedEventArgs)
    
    ''' <summary>
    ''' Pairs with UserEditCompletedEventArgs, where a Nothing in slot 0 reaches the handler as a
    ''' Nothing Result rather than as an error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UserEditCompletedEventHandler(ByVal sender As Object, ByVal e As UserEditCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UserEventCSSDEditCompletedEventHandler(ByVal sender As Object, ByVal e As UserEventCSSDEditCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UserEventCSSDSelectCompletedEventHandler(ByVal sender As Object, ByVal e As UserEventCSSDSelectCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UserEventMsgEditCompletedEventHandler(ByVal sender As Object, ByVal e As UserEventMsgEditCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UserEventMsgSelectCompletedEventHandler(ByVal sender As Object, ByVal e As UserEventMsgSelectCompletedEventArgs)
    
    ''' <summary>
    ''' e.UserState, e.Error and e.Cancelled can be read in any order without throwing; only
    ''' e.Result runs the error check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UserLoginCompletedEventHandler(ByVal sender As Object, ByVal e As UserLoginCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub UserSelectCompletedEventHandler(ByVal sender As Object, ByVal e As UserSelectCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Enum EnKeHuBagVisIndexMoveType
        
        ''' <summary>
        ''' Members take the values 0 to 3 in declaration order; XmlSerializer writes member names,
        ''' so reordering changes only the integers, while renaming changes the serialized text.
        ''' </summary>
        FirstMove
        
        PMove
        
        ''' <summary>
        ''' PMove is 1 and NMove is 2.
        ''' </summary>
        NMove
        
        ''' <summary>
        ''' LastMove is 3; casting any other integer still yields a value of this enum type, just
        ''' not one of its named members.
        ''' </summary>
        LastMove
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Enum EnBagRecSumFid2Type
        
        ''' <summary>
        ''' FaFang is 0 and HuiShou 1, so a field of this type left unset holds FaFang, the zero
        ''' default of any enum.
        ''' </summary>
        FaFang
        
        HuiShou
    End Enum

End Namespace
