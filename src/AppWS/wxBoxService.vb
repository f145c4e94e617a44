Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace AppWS
    
    ''' <summary>
    ''' SOAP client for the wxBoxServiceSoap binding. Each operation appears as four members: a
    ''' blocking Function, two Async overloads, a private completion callback, and a public
    ''' Completed event. The binding name and namespace in this attribute, and the action and
    ''' namespaces on each method, identify what the service receives. They must keep matching the
    ''' service for calls to be accepted. The debugger steps over members of this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="wxBoxServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class wxBoxService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one callback field per operation. Each stays Nothing until its Async method
        ''' first runs, and is then reused for every later call of that operation.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnAdminLoginOperationCompleted once AdminLoginAsync has run. Only
        ''' the AdminLoginAsync overload that takes userState writes it.
        ''' </summary>
        Private AdminLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnAdminDaiLiShangSelectOperationCompleted.
        ''' AdminDaiLiShangSelectAsync writes it on the first call and reads it on every later call.
        ''' </summary>
        Private AdminDaiLiShangSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' All pending AdminDaiLiShangEditAsync calls share this one delegate. Each completion
        ''' still arrives with its own results and userState.
        ''' </summary>
        Private AdminDaiLiShangEditOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnAdminDaiLiShangEditStopOperationCompleted. No code in this
        ''' class sets it back to Nothing, so once created it lasts as long as the proxy.
        ''' </summary>
        Private AdminDaiLiShangEditStopOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnAdminDaiLiShangRePasswordOperationCompleted. It is created on
        ''' the first call to AdminDaiLiShangRePasswordAsync.
        ''' </summary>
        Private AdminDaiLiShangRePasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnAdminKeHuSelectFromDLSOperationCompleted. Every
        ''' AdminKeHuSelectFromDLSAsync call hands it to InvokeAsync.
        ''' </summary>
        Private AdminKeHuSelectFromDLSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnAdminBoxAddOperationCompleted. The blocking AdminBoxAdd never
        ''' reads or writes it.
        ''' </summary>
        Private AdminBoxAddOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnAdminBoxSelectOperationCompleted. Both AdminBoxSelectAsync
        ''' overloads reach it, because the short one forwards to the long one.
        ''' </summary>
        Private AdminBoxSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnDLSLoginOperationCompleted and is created lazily, like the
        ''' admin login field.
        ''' </summary>
        Private DLSLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnDLSKeHuSelectOperationCompleted. Each time it is created it
        ''' binds the same method on the same instance, so creating it lazily changes no behavior.
        ''' </summary>
        Private DLSKeHuSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnDLSKeHuEditOperationCompleted and is written only by the
        ''' userState overload of DLSKeHuEditAsync.
        ''' </summary>
        Private DLSKeHuEditOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnDLSKeHuEditStopOperationCompleted and is written only by the
        ''' userState overload of DLSKeHuEditStopAsync.
        ''' </summary>
        Private DLSKeHuEditStopOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnDLSKeHuRePasswordOperationCompleted and is written only by the
        ''' userState overload of DLSKeHuRePasswordAsync.
        ''' </summary>
        Private DLSKeHuRePasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnDLSChangePasswordOperationCompleted and is written only by the
        ''' userState overload of DLSChangePasswordAsync.
        ''' </summary>
        Private DLSChangePasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuLoginOperationCompleted. It stays Nothing in a proxy that
        ''' only uses the blocking KeHuLogin.
        ''' </summary>
        Private KeHuLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuNowOperationCompleted. Its operation is the only one here
        ''' that sends exactly one parameter.
        ''' </summary>
        Private KeHuNowOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuBagSelectOperationCompleted and is written by
        ''' KeHuBagSelectAsync.
        ''' </summary>
        Private KeHuBagSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuBagEditOperationCompleted and is written by
        ''' KeHuBagEditAsync.
        ''' </summary>
        Private KeHuBagEditOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuBagVisIndexOperationCompleted and is written by
        ''' KeHuBagVisIndexAsync.
        ''' </summary>
        Private KeHuBagVisIndexOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuBagDelOperationCompleted and is written by KeHuBagDelAsync.
        ''' </summary>
        Private KeHuBagDelOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnBagRecSelectOperationCompleted and is written by
        ''' BagRecSelectAsync.
        ''' </summary>
        Private BagRecSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnBagRecChangeNumberOperationCompleted and is written by
        ''' BagRecChangeNumberAsync.
        ''' </summary>
        Private BagRecChangeNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnBagRecDelOperationCompleted and is written by BagRecDelAsync.
        ''' </summary>
        Private BagRecDelOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnBagRecSumFid2OperationCompleted and is written by
        ''' BagRecSumFid2Async, where the Async suffix follows the digit in the name.
        ''' </summary>
        Private BagRecSumFid2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuBoxSelectOperationCompleted and is written by
        ''' KeHuBoxSelectAsync.
        ''' </summary>
        Private KeHuBoxSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuBoxEditStopOperationCompleted and is written by
        ''' KeHuBoxEditStopAsync.
        ''' </summary>
        Private KeHuBoxEditStopOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuBoxEditNameOperationCompleted and is written by
        ''' KeHuBoxEditNameAsync.
        ''' </summary>
        Private KeHuBoxEditNameOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuChangePasswordOperationCompleted. It is separate from the
        ''' field for KeHuChangePasswordEventCSSD, even though both operations send the same four
        ''' Strings.
        ''' </summary>
        Private KeHuChangePasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnKeHuChangePasswordEventCSSDOperationCompleted and is written by
        ''' KeHuChangePasswordEventCSSDAsync.
        ''' </summary>
        Private KeHuChangePasswordEventCSSDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnUserLoginOperationCompleted and is written by UserLoginAsync.
        ''' </summary>
        Private UserLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnUserSelectOperationCompleted and is written by UserSelectAsync.
        ''' </summary>
        Private UserSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnUserEditOperationCompleted and is written by UserEditAsync.
        ''' </summary>
        Private UserEditOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnUserEventMsgSelectOperationCompleted and is written by
        ''' UserEventMsgSelectAsync.
        ''' </summary>
        Private UserEventMsgSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnUserEventMsgEditOperationCompleted and is written by
        ''' UserEventMsgEditAsync.
        ''' </summary>
        Private UserEventMsgEditOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnUserEventCSSDSelectOperationCompleted and is written by
        ''' UserEventCSSDSelectAsync.
        ''' </summary>
        Private UserEventCSSDSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnUserEventCSSDEditOperationCompleted and is written by
        ''' UserEventCSSDEditAsync.
        ''' </summary>
        Private UserEventCSSDEditOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnBoxGetBagsOperationCompleted and is written by BoxGetBagsAsync.
        ''' </summary>
        Private BoxGetBagsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for OnBoxSetBagsOperationCompleted and is the last of the
        ''' per-operation fields. Adding an operation means adding a field like this one, together
        ''' with an event, two Async overloads and a handler alongside the blocking Function.
        ''' </summary>
        Private BoxSetBagsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This becomes True once the caller assigns UseDefaultCredentials, and it is also True
        ''' from construction when the initial address was not local. While it is False, the Url
        ''' setter may still switch default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first. So when Url is assigned below, the base address
            ' still holds its initial value and the flag field holds False, the Boolean default.
            ' The assignment goes through the shadowed setter. If the initial base address is
            ' Nothing or empty, that setter's first check fails at once and only the plain
            ' assignment takes effect.
            MyBase.New
            ' The starting address comes from the application settings entry named here, so
            ' changing that entry changes every new proxy. The credential choice that follows is
            ' based on this address.
            Me.Url = Global.evnoRia.My.MySettings.Default.evnoRia_AppWS_wxBoxService
            ' A local development address turns on the current Windows credentials automatically.
            ' See IsLocalFileSystemWebService for what counts as local.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed property, so the base credentials are
                ' switched on and the flag briefly becomes True. Requests then carry the default
                ' credentials of the running process's security context.
                Me.UseDefaultCredentials = true
                ' This must come after the assignment above. The shadowed UseDefaultCredentials
                ' setter has just set the flag to True, and this line puts it back to False. That
                ' marks the credentials as chosen automatically, so a later move to a remote Url
                ' may turn them off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other address the base default is kept and treated as fixed, so later
                ' Url changes never alter the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This property is declared Shadows, not Overrides. Code that holds the proxy through a
        ''' SoapHttpClientProtocol or WebClientProtocol reference sets the base Url directly and
        ''' skips the credential handling below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The getter reads straight through to the base value. The class keeps no copy of
                ' the address, so this property and the base property never disagree.
                Return MyBase.Url
            End Get
            Set
                ' This check has to run before the assignment below, because it reads the old
                ' address from MyBase.Url. Default credentials are dropped only when all three
                ' conditions hold: the old address is local, the credentials were never set by the
                ' caller, and the new address is not local. For example, a proxy built with a
                ' local address and then given a remote Url ends with UseDefaultCredentials False.
                ' If the caller had assigned UseDefaultCredentials, the value stays as they set
                ' it.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property, not the shadowed one, so the flag stays
                    ' False. Nothing in this class turns default credentials back on when Url
                    ' later returns to a local address.
                    MyBase.UseDefaultCredentials = false
                End If
                ' This assignment runs in every case, whether or not credentials were dropped
                ' above. Trace: the flag is False, the old address is localhost on port 8080, and
                ' the new value names a remote host. The first two tests pass and the new value is
                ' not local, so credentials go off, and then the new address is stored here. If
                ' the flag is True, the second test fails and only this line acts.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is shadowed for the same reason as Url. An assignment made through a base-class
        ''' reference does not set the explicit flag, so a later Url change through this class can
        ''' still clear the value.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' The getter reports the base value. The Url setter may have changed that value
                ' without touching the flag.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' This writes the base property directly. Assigning the value it already holds
                ' still counts as a choice. For example, setting True after construction on a
                ' local address freezes the credentials, so a later move to a remote Url no longer
                ' turns them off.
                MyBase.UseDefaultCredentials = value
                ' Any assignment, True or False, records the value as the caller's choice. From
                ' then on, changes to Url leave the credentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        '''<remarks/>
        Public Event AdminLoginCompleted As AdminLoginCompletedEventHandler
        
        '''<remarks/>
        Public Event AdminDaiLiShangSelectCompleted As AdminDaiLiShangSelectCompletedEventHandler
        
        '''<remarks/>
        Public Event AdminDaiLiShangEditCompleted As AdminDaiLiShangEditCompletedEventHandler
        
        '''<remarks/>
        Public Event AdminDaiLiShangEditStopCompleted As AdminDaiLiShangEditStopCompletedEventHandler
        
        '''<remarks/>
        Public Event AdminDaiLiShangRePasswordCompleted As AdminDaiLiShangRePasswordCompletedEventHandler
        
        '''<remarks/>
        Public Event AdminKeHuSelectFromDLSCompleted As AdminKeHuSelectFromDLSCompletedEventHandler
        
        '''<remarks/>
        Public Event AdminBoxAddCompleted As AdminBoxAddCompletedEventHandler
        
        '''<remarks/>
        Public Event AdminBoxSelectCompleted As AdminBoxSelectCompletedEventHandler
        
        '''<remarks/>
        Public Event DLSLoginCompleted As DLSLoginCompletedEventHandler
        
        '''<remarks/>
        Public Event DLSKeHuSelectCompleted As DLSKeHuSelectCompletedEventHandler
        
        '''<remarks/>
        Public Event DLSKeHuEditCompleted As DLSKeHuEditCompletedEventHandler
        
        '''<remarks/>
        Public Event DLSKeHuEditStopCompleted As DLSKeHuEditStopCompletedEventHandler
        
        '''<remarks/>
        Public Event DLSKeHuRePasswordCompleted As DLSKeHuRePasswordCompletedEventHandler
        
        '''<remarks/>
        Public Event DLSChangePasswordCompleted As DLSChangePasswordCompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuLoginCompleted As KeHuLoginCompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuNowCompleted As KeHuNowCompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuBagSelectCompleted As KeHuBagSelectCompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuBagEditCompleted As KeHuBagEditCompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuBagVisIndexCompleted As KeHuBagVisIndexCompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuBagDelCompleted As KeHuBagDelCompletedEventHandler
        
        '''<remarks/>
        Public Event BagRecSelectCompleted As BagRecSelectCompletedEventHandler
        
        '''<remarks/>
        Public Event BagRecChangeNumberCompleted As BagRecChangeNumberCompletedEventHandler
        
        '''<remarks/>
        Public Event BagRecDelCompleted As BagRecDelCompletedEventHandler
        
        '''<remarks/>
        Public Event BagRecSumFid2Completed As BagRecSumFid2CompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuBoxSelectCompleted As KeHuBoxSelectCompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuBoxEditStopCompleted As KeHuBoxEditStopCompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuBoxEditNameCompleted As KeHuBoxEditNameCompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuChangePasswordCompleted As KeHuChangePasswordCompletedEventHandler
        
        '''<remarks/>
        Public Event KeHuChangePasswordEventCSSDCompleted As KeHuChangePasswordEventCSSDCompletedEventHandler
        
        '''<remarks/>
        Public Event UserLoginCompleted As UserLoginCompletedEventHandler
        
        '''<remarks/>
        Public Event UserSelectCompleted As UserSelectCompletedEventHandler
        
        '''<remarks/>
        Public Event UserEditCompleted As UserEditCompletedEventHandler
        
        '''<remarks/>
        Public Event UserEventMsgSelectCompleted As UserEventMsgSelectCompletedEventHandler
        
        '''<remarks/>
        Public Event UserEventMsgEditCompleted As UserEventMsgEditCompletedEventHandler
        
        '''<remarks/>
        Public Event UserEventCSSDSelectCompleted As UserEventCSSDSelectCompletedEventHandler
        
        '''<remarks/>
        Public Event UserEventCSSDEditCompleted As UserEventCSSDEditCompletedEventHandler
        
        '''<remarks/>
        Public Event BoxGetBagsCompleted As BoxGetBagsCompletedEventHandler
        
        '''<remarks/>
        Public Event BoxSetBagsCompleted As BoxSetBagsCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' Invoke looks up the client method by this name on this class, so the string must
            ' stay equal to the Function's own name. It sends the array elements as parameters by
            ' position. New Object(-1) {} has upper bound -1, which means zero elements, because
            ' this operation takes no parameters.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' A SOAP fault or a transport failure comes out of Invoke as an exception, so this
            ' line runs only when a response arrived. The return value is element 0 of the
            ' results.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync()
            ' This passes Nothing as userState. The completed event then carries no state that
            ' tells concurrent calls apart, so use the other overload when more than one call can
            ' be outstanding.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The delegate is created once and kept in the field, so repeated calls do not
            ' allocate a new callback each time.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                ' AddressOf binds the private handler of this instance. The same delegate object
                ' is then passed to every later HelloWorldAsync call.
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' This returns at once. The outcome arrives through OnHelloWorldOperationCompleted,
            ' which is posted through the synchronization context captured when the call starts. A
            ' call started on a Windows Forms UI thread therefore completes on that thread.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs for every completion, including failure and cancellation. Those outcomes are
        ''' handed to the event in its arguments instead of being thrown.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden field behind the event. When no handler is
            ' attached, no arguments are built and the completion, including any error, goes
            ' unreported.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The argument is the InvokeCompletedEventArgs that the base class passes to
                ' InvokeAsync callbacks.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. Handlers should
                ' check Error and Cancelled before they read the result.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AdminLogin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AdminLogin(ByVal Mob As String, ByVal Password As String) As ClsBoolReturn
            ' Mob goes first and Password second, in the order of the operation's parameters.
            ' Swapping the array elements would swap them on the wire.
            Dim results() As Object = Me.Invoke("AdminLogin", New Object() {Mob, Password})
            ' Invoke blocks the calling thread until the reply is parsed or the inherited Timeout
            ' runs out. Under Option Strict Off, CType converts at run time: an element of another
            ' type throws InvalidCastException, and Nothing passes through as Nothing.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AdminLoginAsync(ByVal Mob As String, ByVal Password As String)
            ' This returns as soon as the request is started, and the login outcome arrives only
            ' through AdminLoginCompleted. Because userState is Nothing here, CancelAsync has no
            ' state object with which to single this call out.
            Me.AdminLoginAsync(Mob, Password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AdminLoginAsync(ByVal Mob As String, ByVal Password As String, ByVal userState As Object)
            ' The delegate has to exist before InvokeAsync runs, because it is the only path by
            ' which the outcome returns to this class.
            If (Me.AdminLoginOperationCompleted Is Nothing) Then
                Me.AdminLoginOperationCompleted = AddressOf Me.OnAdminLoginOperationCompleted
            End If
            ' The arguments are packed in the same order as in the blocking call. Any change to
            ' the parameter list has to be made in both places.
            Me.InvokeAsync("AdminLogin", New Object() {Mob, Password}, Me.AdminLoginOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This Sub is private and is reached only through the delegate held in
        ''' AdminLoginOperationCompleted. The base class calls it with one argument typed Object.
        ''' </summary>
        Private Sub OnAdminLoginOperationCompleted(ByVal arg As Object)
            ' With no AdminLoginCompleted handler attached, the login outcome is discarded.
            If (Not (Me.AdminLoginCompletedEvent) Is Nothing) Then
                ' CType throws InvalidCastException if arg is of some other type. The base class
                ' passes its completion arguments of this type to InvokeAsync callbacks, so the
                ' cast holds for calls started by AdminLoginAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers run one after another in the order they were added, and all of them
                ' finish before this Sub returns. An exception in one handler stops the handlers
                ' after it.
                RaiseEvent AdminLoginCompleted(Me, New AdminLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AdminDaiLiShangSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AdminDaiLiShangSelect(ByVal UserKey As String, ByVal ID As Integer) As wxBoxDaiLiShang()
            ' UserKey is sent first and ID second. The reply is cast to an array of
            ' wxBoxDaiLiShang.
            Dim results() As Object = Me.Invoke("AdminDaiLiShangSelect", New Object() {UserKey, ID})
            ' The caller receives an array that it owns, so changing its elements changes nothing
            ' on the service. If results(0) is Nothing, the cast gives Nothing, so callers should
            ' test for Nothing as well as for a Length of 0.
            Return CType(results(0),wxBoxDaiLiShang())
        End Function
        
        '''<remarks/>
        Public Overloads Sub AdminDaiLiShangSelectAsync(ByVal UserKey As String, ByVal ID As Integer)
            ' ID is an Integer, so it is copied when the long overload boxes it into the request
            ' array. Later changes to the caller's variable cannot alter the pending request.
            Me.AdminDaiLiShangSelectAsync(UserKey, ID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AdminDaiLiShangSelectAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal userState As Object)
            If (Me.AdminDaiLiShangSelectOperationCompleted Is Nothing) Then
                Me.AdminDaiLiShangSelectOperationCompleted = AddressOf Me.OnAdminDaiLiShangSelectOperationCompleted
            End If
            ' The string names the blocking Function, not this Sub. InvokeAsync reads the SOAP
            ' attributes of AdminDaiLiShangSelect, so renaming one of the two without the other
            ' makes the call fail at run time.
            Me.InvokeAsync("AdminDaiLiShangSelect", New Object() {UserKey, ID}, Me.AdminDaiLiShangSelectOperationCompleted, userState)
        End Sub
        
        Private Sub OnAdminDaiLiShangSelectOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, both the selected records and any error are dropped.
            ' Nothing is thrown on the thread where the call completed.
            If (Not (Me.AdminDaiLiShangSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is the whole results array. Its element 0 corresponds to the value the
                ' blocking AdminDaiLiShangSelect would return.
                RaiseEvent AdminDaiLiShangSelectCompleted(Me, New AdminDaiLiShangSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AdminDaiLiShangEdit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AdminDaiLiShangEdit(ByVal UserKey As String, ByVal ID As Integer, ByVal Name As String, ByVal Mob As String, ByVal isEdit As Boolean) As ClsBoolReturn
            ' There are five parameters, in signature order. isEdit goes last, after Mob.
            Dim results() As Object = Me.Invoke("AdminDaiLiShangEdit", New Object() {UserKey, ID, Name, Mob, isEdit})
            ' A SOAP fault from the service never reaches this cast, because Invoke throws it as a
            ' SoapException. A failed connection surfaces from Invoke as a WebException.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AdminDaiLiShangEditAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal Name As String, ByVal Mob As String, ByVal isEdit As Boolean)
            ' Under Option Strict Off a caller may pass, for example, a String for isEdit. It is
            ' converted to Boolean at the call site, and a value that cannot be converted throws
            ' InvalidCastException before this line runs.
            Me.AdminDaiLiShangEditAsync(UserKey, ID, Name, Mob, isEdit, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AdminDaiLiShangEditAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal Name As String, ByVal Mob As String, ByVal isEdit As Boolean, ByVal userState As Object)
            If (Me.AdminDaiLiShangEditOperationCompleted Is Nothing) Then
                Me.AdminDaiLiShangEditOperationCompleted = AddressOf Me.OnAdminDaiLiShangEditOperationCompleted
            End If
            ' ID and isEdit are boxed as copies into the Object array. The three Strings go in as
            ' references, which is harmless because Strings cannot be changed.
            Me.InvokeAsync("AdminDaiLiShangEdit", New Object() {UserKey, ID, Name, Mob, isEdit}, Me.AdminDaiLiShangEditOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs once for each finished AdminDaiLiShangEditAsync call. Two overlapping calls
        ''' therefore produce two events, which handlers can tell apart only by UserState.
        ''' </summary>
        Private Sub OnAdminDaiLiShangEditOperationCompleted(ByVal arg As Object)
            If (Not (Me.AdminDaiLiShangEditCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A new arguments object is built for each completion; none is reused between
                ' calls.
                RaiseEvent AdminDaiLiShangEditCompleted(Me, New AdminDaiLiShangEditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AdminDaiLiShangEditStop", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AdminDaiLiShangEditStop(ByVal UserKey As String, ByVal ID As Integer, ByVal isStop As Boolean) As ClsBoolReturn
            ' isStop is sent as a Boolean in third position.
            Dim results() As Object = Me.Invoke("AdminDaiLiShangEditStop", New Object() {UserKey, ID, isStop})
            ' This returns the same reply type as the other edit calls. The XML serializer writes
            ' the Boolean isStop into the request as the text true or false.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AdminDaiLiShangEditStopAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal isStop As Boolean)
            ' This forwards with Nothing as userState. The three values reach the long overload in
            ' the same order.
            Me.AdminDaiLiShangEditStopAsync(UserKey, ID, isStop, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AdminDaiLiShangEditStopAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal isStop As Boolean, ByVal userState As Object)
            If (Me.AdminDaiLiShangEditStopOperationCompleted Is Nothing) Then
                Me.AdminDaiLiShangEditStopOperationCompleted = AddressOf Me.OnAdminDaiLiShangEditStopOperationCompleted
            End If
            ' Each request is built against the Url current when it starts. If Url was changed
            ' after construction, this call goes to the new address.
            Me.InvokeAsync("AdminDaiLiShangEditStop", New Object() {UserKey, ID, isStop}, Me.AdminDaiLiShangEditStopOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When AdminDaiLiShangEditStopAsync starts on a thread with no synchronization context
        ''' set, such as in a console process, this runs on a thread-pool thread.
        ''' </summary>
        Private Sub OnAdminDaiLiShangEditStopOperationCompleted(ByVal arg As Object)
            If (Not (Me.AdminDaiLiShangEditStopCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event does not carry ID. When several calls are outstanding, handlers must
                ' read UserState to learn which ID a completion belongs to.
                RaiseEvent AdminDaiLiShangEditStopCompleted(Me, New AdminDaiLiShangEditStopCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AdminDaiLiShangRePassword", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AdminDaiLiShangRePassword(ByVal UserKey As String, ByVal ID As Integer) As ClsBoolReturn
            ' Only UserKey and ID are sent; no password value is passed for this operation.
            Dim results() As Object = Me.Invoke("AdminDaiLiShangRePassword", New Object() {UserKey, ID})
            ' Two values go out and one ClsBoolReturn comes back. UserKey is sent as given,
            ' because nothing in this class checks it.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AdminDaiLiShangRePasswordAsync(ByVal UserKey As String, ByVal ID As Integer)
            ' The two-argument form is enough when only one AdminDaiLiShangRePassword call can be
            ' pending at a time.
            Me.AdminDaiLiShangRePasswordAsync(UserKey, ID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AdminDaiLiShangRePasswordAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal userState As Object)
            If (Me.AdminDaiLiShangRePasswordOperationCompleted Is Nothing) Then
                Me.AdminDaiLiShangRePasswordOperationCompleted = AddressOf Me.OnAdminDaiLiShangRePasswordOperationCompleted
            End If
            ' A new array is built on every call, so overlapping calls never share argument
            ' storage.
            Me.InvokeAsync("AdminDaiLiShangRePassword", New Object() {UserKey, ID}, Me.AdminDaiLiShangRePasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class's completion path reaches this Sub through the stored delegate. No other
        ''' code in this class calls it directly.
        ''' </summary>
        Private Sub OnAdminDaiLiShangRePasswordOperationCompleted(ByVal arg As Object)
            If (Not (Me.AdminDaiLiShangRePasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState all come from the same invokeArgs, so each event
                ' describes exactly one finished call.
                RaiseEvent AdminDaiLiShangRePasswordCompleted(Me, New AdminDaiLiShangRePasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AdminKeHuSelectFromDLS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AdminKeHuSelectFromDLS(ByVal UserKey As String, ByVal DLSID As Integer) As wxBoxKeHu()
            ' The second parameter is DLSID, not ID. The reply is cast to an array of wxBoxKeHu.
            Dim results() As Object = Me.Invoke("AdminKeHuSelectFromDLS", New Object() {UserKey, DLSID})
            ' This casts to the same array type as DLSKeHuSelect. A cast failure throws
            ' InvalidCastException here, after the service has already answered.
            Return CType(results(0),wxBoxKeHu())
        End Function
        
        '''<remarks/>
        Public Overloads Sub AdminKeHuSelectFromDLSAsync(ByVal UserKey As String, ByVal DLSID As Integer)
            ' The element names in the request come from the blocking Function's parameter names.
            ' Renaming DLSID in that signature would change the XML the service receives, even
            ' though the values are passed by position.
            Me.AdminKeHuSelectFromDLSAsync(UserKey, DLSID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AdminKeHuSelectFromDLSAsync(ByVal UserKey As String, ByVal DLSID As Integer, ByVal userState As Object)
            If (Me.AdminKeHuSelectFromDLSOperationCompleted Is Nothing) Then
                Me.AdminKeHuSelectFromDLSOperationCompleted = AddressOf Me.OnAdminKeHuSelectFromDLSOperationCompleted
            End If
            ' The two values are packed in the same order as in the blocking call.
            Me.InvokeAsync("AdminKeHuSelectFromDLS", New Object() {UserKey, DLSID}, Me.AdminKeHuSelectFromDLSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Because this Sub is Private, it is reached only through the delegate, and callers
        ''' outside the class cannot raise AdminKeHuSelectFromDLSCompleted through it.
        ''' </summary>
        Private Sub OnAdminKeHuSelectFromDLSOperationCompleted(ByVal arg As Object)
            If (Not (Me.AdminKeHuSelectFromDLSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This passes the Results reference on without copying it.
                RaiseEvent AdminKeHuSelectFromDLSCompleted(Me, New AdminKeHuSelectFromDLSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AdminBoxAdd", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AdminBoxAdd(ByVal UserKey As String, ByVal KHID As Integer, ByVal isJeBao As Boolean, ByVal AddNum As Integer) As ClsBoolReturn
            ' The order is UserKey, KHID, isJeBao, AddNum. The two Integers, KHID and AddNum, sit
            ' on either side of the Boolean, so a wrong order can still type-check under Option
            ' Strict Off.
            Dim results() As Object = Me.Invoke("AdminBoxAdd", New Object() {UserKey, KHID, isJeBao, AddNum})
            ' Example: AdminBoxAdd(key, 5, True, 2) sends KHID 5 and AddNum 2. Swapping the two
            ' Integer arguments still compiles, but it sends KHID 2 and AddNum 5.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AdminBoxAddAsync(ByVal UserKey As String, ByVal KHID As Integer, ByVal isJeBao As Boolean, ByVal AddNum As Integer)
            ' The client does not validate AddNum, so zero or negative values are sent as given.
            Me.AdminBoxAddAsync(UserKey, KHID, isJeBao, AddNum, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AdminBoxAddAsync(ByVal UserKey As String, ByVal KHID As Integer, ByVal isJeBao As Boolean, ByVal AddNum As Integer, ByVal userState As Object)
            If (Me.AdminBoxAddOperationCompleted Is Nothing) Then
                Me.AdminBoxAddOperationCompleted = AddressOf Me.OnAdminBoxAddOperationCompleted
            End If
            ' KHID and AddNum are boxed as copies, so the caller may reuse its variables as soon
            ' as this returns.
            Me.InvokeAsync("AdminBoxAdd", New Object() {UserKey, KHID, isJeBao, AddNum}, Me.AdminBoxAddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Unlike the blocking AdminBoxAdd, this completion path throws no failures. They arrive in
        ''' the Error value of the raised event.
        ''' </summary>
        Private Sub OnAdminBoxAddOperationCompleted(ByVal arg As Object)
            If (Not (Me.AdminBoxAddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Me is passed as sender, so one handler shared by several proxies can tell them
                ' apart.
                RaiseEvent AdminBoxAddCompleted(Me, New AdminBoxAddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AdminBoxSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AdminBoxSelect(ByVal UserKey As String, ByVal KHID As Integer) As wxBoxs()
            ' The reply is cast to an array of wxBoxs, the same type that KeHuBoxSelect returns.
            Dim results() As Object = Me.Invoke("AdminBoxSelect", New Object() {UserKey, KHID})
            ' KeHuBoxSelect returns the same wxBoxs array type, but the two send differently named
            ' second parameters: KHID here and ID there. Their request XML therefore differs even
            ' when the values are equal.
            Return CType(results(0),wxBoxs())
        End Function
        
        '''<remarks/>
        Public Overloads Sub AdminBoxSelectAsync(ByVal UserKey As String, ByVal KHID As Integer)
            ' This forwards KHID with Nothing as userState, so the pending call cannot later be
            ' matched to a state object.
            Me.AdminBoxSelectAsync(UserKey, KHID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AdminBoxSelectAsync(ByVal UserKey As String, ByVal KHID As Integer, ByVal userState As Object)
            If (Me.AdminBoxSelectOperationCompleted Is Nothing) Then
                Me.AdminBoxSelectOperationCompleted = AddressOf Me.OnAdminBoxSelectOperationCompleted
            End If
            ' Nothing in this class limits how many AdminBoxSelectAsync calls may be pending at
            ' once.
            Me.InvokeAsync("AdminBoxSelect", New Object() {UserKey, KHID}, Me.AdminBoxSelectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Like every other completion handler here, this casts arg and forwards four values
        ''' without inspecting them.
        ''' </summary>
        Private Sub OnAdminBoxSelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.AdminBoxSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded even when Error is set; handlers decide what to read.
                RaiseEvent AdminBoxSelectCompleted(Me, New AdminBoxSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DLSLogin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DLSLogin(ByVal Mob As String, ByVal Password As String) As ClsBoolReturn
            ' This has the same shape as AdminLogin and KeHuLogin: Mob first, then Password.
            Dim results() As Object = Me.Invoke("DLSLogin", New Object() {Mob, Password})
            ' DLSLogin has the same signature as AdminLogin, so calling the wrong login compiles.
            ' It then sends the same two elements under a different SOAP action.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DLSLoginAsync(ByVal Mob As String, ByVal Password As String)
            ' This starts the request and returns without a result, like the other login
            ' overloads.
            Me.DLSLoginAsync(Mob, Password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DLSLoginAsync(ByVal Mob As String, ByVal Password As String, ByVal userState As Object)
            If (Me.DLSLoginOperationCompleted Is Nothing) Then
                Me.DLSLoginOperationCompleted = AddressOf Me.OnDLSLoginOperationCompleted
            End If
            ' Mob and Password are placed in signature order, each as a String reference.
            Me.InvokeAsync("DLSLogin", New Object() {Mob, Password}, Me.DLSLoginOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This handler is separate from the admin and KeHu login handlers. A handler on
        ''' DLSLoginCompleted therefore never sees the result of AdminLogin or KeHuLogin.
        ''' </summary>
        Private Sub OnDLSLoginOperationCompleted(ByVal arg As Object)
            If (Not (Me.DLSLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The new DLSLoginCompletedEventArgs wraps the four values the base class
                ' supplied.
                RaiseEvent DLSLoginCompleted(Me, New DLSLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DLSKeHuSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DLSKeHuSelect(ByVal UserKey As String, ByVal ID As Integer) As wxBoxKeHu()
            ' UserKey then ID. The reply is cast to an array of wxBoxKeHu, like
            ' AdminKeHuSelectFromDLS.
            Dim results() As Object = Me.Invoke("DLSKeHuSelect", New Object() {UserKey, ID})
            ' A fault makes Invoke throw before this line. So a Nothing returned here came from
            ' the reply itself.
            Return CType(results(0),wxBoxKeHu())
        End Function
        
        '''<remarks/>
        Public Overloads Sub DLSKeHuSelectAsync(ByVal UserKey As String, ByVal ID As Integer)
            ' This forwards two values with Nothing as userState to the three-argument overload.
            Me.DLSKeHuSelectAsync(UserKey, ID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DLSKeHuSelectAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal userState As Object)
            If (Me.DLSKeHuSelectOperationCompleted Is Nothing) Then
                Me.DLSKeHuSelectOperationCompleted = AddressOf Me.OnDLSKeHuSelectOperationCompleted
            End If
            ' A new two-element array is built per call, so overlapping calls do not share
            ' argument storage.
            Me.InvokeAsync("DLSKeHuSelect", New Object() {UserKey, ID}, Me.DLSKeHuSelectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The completion of each DLSKeHuSelectAsync call lands here first and is then passed on to
        ''' DLSKeHuSelectCompleted.
        ''' </summary>
        Private Sub OnDLSKeHuSelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.DLSKeHuSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is Me, the proxy that started the call.
                RaiseEvent DLSKeHuSelectCompleted(Me, New DLSKeHuSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DLSKeHuEdit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DLSKeHuEdit(ByVal UserKey As String, ByVal ID As Integer, ByVal Name As String, ByVal Mob As String, ByVal Addr As String) As ClsBoolReturn
            ' Addr goes in fifth position, where AdminDaiLiShangEdit sends isEdit. The two edit
            ' calls are not interchangeable.
            Dim results() As Object = Me.Invoke("DLSKeHuEdit", New Object() {UserKey, ID, Name, Mob, Addr})
            ' Addr is a String, so Nothing and an empty String are both passed through to the
            ' serializer unchanged.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DLSKeHuEditAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal Name As String, ByVal Mob As String, ByVal Addr As String)
            ' This forwards all five values; userState is the only thing it adds.
            Me.DLSKeHuEditAsync(UserKey, ID, Name, Mob, Addr, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DLSKeHuEditAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal Name As String, ByVal Mob As String, ByVal Addr As String, ByVal userState As Object)
            If (Me.DLSKeHuEditOperationCompleted Is Nothing) Then
                Me.DLSKeHuEditOperationCompleted = AddressOf Me.OnDLSKeHuEditOperationCompleted
            End If
            ' Name, Mob and Addr are three adjacent Strings. A swap among them compiles and
            ' changes which element each value is written under.
            Me.InvokeAsync("DLSKeHuEdit", New Object() {UserKey, ID, Name, Mob, Addr}, Me.DLSKeHuEditOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs once for each completed DLSKeHuEditAsync call.
        ''' </summary>
        Private Sub OnDLSKeHuEditOperationCompleted(ByVal arg As Object)
            If (Not (Me.DLSKeHuEditCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive these arguments only after the base class has finished reading
                ' the reply.
                RaiseEvent DLSKeHuEditCompleted(Me, New DLSKeHuEditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DLSKeHuEditStop", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DLSKeHuEditStop(ByVal UserKey As String, ByVal ID As Integer, ByVal isStop As Boolean) As ClsBoolReturn
            ' isStop is sent third as a Boolean.
            Dim results() As Object = Me.Invoke("DLSKeHuEditStop", New Object() {UserKey, ID, isStop})
            ' This has the same shape as AdminDaiLiShangEditStop and KeHuBoxEditStop. Only the
            ' method name and SOAP action tell the three apart.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DLSKeHuEditStopAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal isStop As Boolean)
            ' This forwards three values with Nothing as userState.
            Me.DLSKeHuEditStopAsync(UserKey, ID, isStop, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DLSKeHuEditStopAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal isStop As Boolean, ByVal userState As Object)
            If (Me.DLSKeHuEditStopOperationCompleted Is Nothing) Then
                Me.DLSKeHuEditStopOperationCompleted = AddressOf Me.OnDLSKeHuEditStopOperationCompleted
            End If
            ' isStop is boxed into the array as a copy.
            Me.InvokeAsync("DLSKeHuEditStop", New Object() {UserKey, ID, isStop}, Me.DLSKeHuEditStopOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for DLSKeHuEditStop and follows the same pattern as the
        ''' other handlers.
        ''' </summary>
        Private Sub OnDLSKeHuEditStopOperationCompleted(ByVal arg As Object)
            If (Not (Me.DLSKeHuEditStopCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Cancelled flag passed here is set when CancelAsync stopped the call.
                RaiseEvent DLSKeHuEditStopCompleted(Me, New DLSKeHuEditStopCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DLSKeHuRePassword", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DLSKeHuRePassword(ByVal UserKey As String, ByVal ID As Integer) As ClsBoolReturn
            ' Only UserKey and ID are sent.
            Dim results() As Object = Me.Invoke("DLSKeHuRePassword", New Object() {UserKey, ID})
            ' This mirrors AdminDaiLiShangRePassword under a different method name and SOAP
            ' action, and has the same two-value request.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DLSKeHuRePasswordAsync(ByVal UserKey As String, ByVal ID As Integer)
            ' This passes Nothing as userState. Use the three-argument form to match results to
            ' their ID.
            Me.DLSKeHuRePasswordAsync(UserKey, ID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DLSKeHuRePasswordAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal userState As Object)
            If (Me.DLSKeHuRePasswordOperationCompleted Is Nothing) Then
                Me.DLSKeHuRePasswordOperationCompleted = AddressOf Me.OnDLSKeHuRePasswordOperationCompleted
            End If
            ' UserKey and ID are packed in the same order as in the blocking call.
            Me.InvokeAsync("DLSKeHuRePassword", New Object() {UserKey, ID}, Me.DLSKeHuRePasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for DLSKeHuRePassword.
        ''' </summary>
        Private Sub OnDLSKeHuRePasswordOperationCompleted(ByVal arg As Object)
            If (Not (Me.DLSKeHuRePasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An exception from a handler is thrown on the thread running this Sub, not back
                ' to the code that called DLSKeHuRePasswordAsync.
                RaiseEvent DLSKeHuRePasswordCompleted(Me, New DLSKeHuRePasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DLSChangePassword", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DLSChangePassword(ByVal UserKey As String, ByVal OldPassword As String, ByVal New1 As String, ByVal New2 As String) As ClsBoolReturn
            ' OldPassword, New1 and New2 are all Strings. Mixing up their positions goes unnoticed
            ' by the compiler.
            Dim results() As Object = Me.Invoke("DLSChangePassword", New Object() {UserKey, OldPassword, New1, New2})
            ' Example: DLSChangePassword(key, "a", "b", "b") sends OldPassword a, New1 b and New2
            ' b. The client does not compare New1 with New2 before sending.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DLSChangePasswordAsync(ByVal UserKey As String, ByVal OldPassword As String, ByVal New1 As String, ByVal New2 As String)
            ' This forwards the four Strings with Nothing as userState.
            Me.DLSChangePasswordAsync(UserKey, OldPassword, New1, New2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DLSChangePasswordAsync(ByVal UserKey As String, ByVal OldPassword As String, ByVal New1 As String, ByVal New2 As String, ByVal userState As Object)
            If (Me.DLSChangePasswordOperationCompleted Is Nothing) Then
                Me.DLSChangePasswordOperationCompleted = AddressOf Me.OnDLSChangePasswordOperationCompleted
            End If
            ' The four Strings go in as references in signature order. Strings cannot be changed,
            ' so the caller cannot alter them after this call.
            Me.InvokeAsync("DLSChangePassword", New Object() {UserKey, OldPassword, New1, New2}, Me.DLSChangePasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for DLSChangePassword.
        ''' </summary>
        Private Sub OnDLSChangePasswordOperationCompleted(ByVal arg As Object)
            If (Not (Me.DLSChangePasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState lets a handler match this completion to the call that started it.
                RaiseEvent DLSChangePasswordCompleted(Me, New DLSChangePasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuLogin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuLogin(ByVal Mob As String, ByVal Password As String) As ClsBoolReturn
            ' Mob first, then Password.
            Dim results() As Object = Me.Invoke("KeHuLogin", New Object() {Mob, Password})
            ' KeHuLogin is the third login with the Mob and Password signature. The method name
            ' and SOAP action, not the arguments, decide which service operation runs.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuLoginAsync(ByVal Mob As String, ByVal Password As String)
            ' This starts the login and returns at once.
            Me.KeHuLoginAsync(Mob, Password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuLoginAsync(ByVal Mob As String, ByVal Password As String, ByVal userState As Object)
            If (Me.KeHuLoginOperationCompleted Is Nothing) Then
                Me.KeHuLoginOperationCompleted = AddressOf Me.OnKeHuLoginOperationCompleted
            End If
            ' The two Strings are packed in signature order.
            Me.InvokeAsync("KeHuLogin", New Object() {Mob, Password}, Me.KeHuLoginOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for KeHuLogin.
        ''' </summary>
        Private Sub OnKeHuLoginOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler attached after the call completes misses this event, because nothing
                ' here stores the outcome.
                RaiseEvent KeHuLoginCompleted(Me, New KeHuLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuNow", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuNow(ByVal UserKey As String) As wxBoxKeHu
            ' The single parameter is UserKey. The reply is one wxBoxKeHu, not an array.
            Dim results() As Object = Me.Invoke("KeHuNow", New Object() {UserKey})
            ' The cast is to a single wxBoxKeHu. A result element of another type throws
            ' InvalidCastException here rather than returning part of it.
            Return CType(results(0),wxBoxKeHu)
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuNowAsync(ByVal UserKey As String)
            ' This forwards one value with Nothing as userState.
            Me.KeHuNowAsync(UserKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuNowAsync(ByVal UserKey As String, ByVal userState As Object)
            If (Me.KeHuNowOperationCompleted Is Nothing) Then
                Me.KeHuNowOperationCompleted = AddressOf Me.OnKeHuNowOperationCompleted
            End If
            ' The array holds exactly one element. If UserKey is Nothing, the array still has
            ' length 1 and holds Nothing.
            Me.InvokeAsync("KeHuNow", New Object() {UserKey}, Me.KeHuNowOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for KeHuNow.
        ''' </summary>
        Private Sub OnKeHuNowOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuNowCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' On success, element 0 of Results holds the returned object.
                RaiseEvent KeHuNowCompleted(Me, New KeHuNowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuBagSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuBagSelect(ByVal UserKey As String, ByVal ID As Integer) As wxBoxKeHuBag()
            ' The reply is cast to an array of wxBoxKeHuBag.
            Dim results() As Object = Me.Invoke("KeHuBagSelect", New Object() {UserKey, ID})
            ' Several other selects send the same UserKey and ID pair. For the caller, the element
            ' type of the returned array is what sets this one apart.
            Return CType(results(0),wxBoxKeHuBag())
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuBagSelectAsync(ByVal UserKey As String, ByVal ID As Integer)
            ' This forwards to the three-argument overload.
            Me.KeHuBagSelectAsync(UserKey, ID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuBagSelectAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal userState As Object)
            If (Me.KeHuBagSelectOperationCompleted Is Nothing) Then
                Me.KeHuBagSelectOperationCompleted = AddressOf Me.OnKeHuBagSelectOperationCompleted
            End If
            ' The two values are packed in the same order as in the blocking call.
            Me.InvokeAsync("KeHuBagSelect", New Object() {UserKey, ID}, Me.KeHuBagSelectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for KeHuBagSelect.
        ''' </summary>
        Private Sub OnKeHuBagSelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuBagSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' One event is raised per completed call; completions are not batched.
                RaiseEvent KeHuBagSelectCompleted(Me, New KeHuBagSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuBagEdit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuBagEdit(ByVal UserKey As String, ByVal ID As Integer, ByVal Name As String, ByVal MoneyDanJia As String) As ClsBoolReturn
            ' MoneyDanJia is sent as a String, not a number.
            Dim results() As Object = Me.Invoke("KeHuBagEdit", New Object() {UserKey, ID, Name, MoneyDanJia})
            ' MoneyDanJia travels as text, so its format is the caller's choice. For example,
            ' "12.50" and "12,50" are both sent as written, with no culture conversion here.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuBagEditAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal Name As String, ByVal MoneyDanJia As String)
            ' This forwards four values with Nothing as userState.
            Me.KeHuBagEditAsync(UserKey, ID, Name, MoneyDanJia, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuBagEditAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal Name As String, ByVal MoneyDanJia As String, ByVal userState As Object)
            If (Me.KeHuBagEditOperationCompleted Is Nothing) Then
                Me.KeHuBagEditOperationCompleted = AddressOf Me.OnKeHuBagEditOperationCompleted
            End If
            ' ID is boxed as a copy, while Name and MoneyDanJia are String references.
            Me.InvokeAsync("KeHuBagEdit", New Object() {UserKey, ID, Name, MoneyDanJia}, Me.KeHuBagEditOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for KeHuBagEdit.
        ''' </summary>
        Private Sub OnKeHuBagEditOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuBagEditCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is always this proxy.
                RaiseEvent KeHuBagEditCompleted(Me, New KeHuBagEditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuBagVisIndex", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuBagVisIndex(ByVal UserKey As String, ByVal BagID As Integer, ByVal isMoveNext As EnKeHuBagVisIndexMoveType) As ClsBoolReturn
            ' isMoveNext is an EnKeHuBagVisIndexMoveType, not a Boolean. XmlSerializer writes enum
            ' values by member name, so renaming a member of that enum changes what the service
            ' receives.
            Dim results() As Object = Me.Invoke("KeHuBagVisIndex", New Object() {UserKey, BagID, isMoveNext})
            ' The second element of this request is named BagID, not ID, because the element name
            ' comes from the blocking Function's parameter name.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuBagVisIndexAsync(ByVal UserKey As String, ByVal BagID As Integer, ByVal isMoveNext As EnKeHuBagVisIndexMoveType)
            ' This forwards BagID and the enum value with Nothing as userState.
            Me.KeHuBagVisIndexAsync(UserKey, BagID, isMoveNext, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuBagVisIndexAsync(ByVal UserKey As String, ByVal BagID As Integer, ByVal isMoveNext As EnKeHuBagVisIndexMoveType, ByVal userState As Object)
            If (Me.KeHuBagVisIndexOperationCompleted Is Nothing) Then
                Me.KeHuBagVisIndexOperationCompleted = AddressOf Me.OnKeHuBagVisIndexOperationCompleted
            End If
            ' The enum value is boxed with its enum type kept. The serializer writes it according
            ' to the declared parameter type.
            Me.InvokeAsync("KeHuBagVisIndex", New Object() {UserKey, BagID, isMoveNext}, Me.KeHuBagVisIndexOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for KeHuBagVisIndex.
        ''' </summary>
        Private Sub OnKeHuBagVisIndexOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuBagVisIndexCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged, as in every other completion.
                RaiseEvent KeHuBagVisIndexCompleted(Me, New KeHuBagVisIndexCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuBagDel", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuBagDel(ByVal UserKey As String, ByVal ID As Integer) As ClsBoolReturn
            ' Only UserKey and ID are sent.
            Dim results() As Object = Me.Invoke("KeHuBagDel", New Object() {UserKey, ID})
            ' A fault or a lost connection throws from Invoke instead of reaching this cast.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuBagDelAsync(ByVal UserKey As String, ByVal ID As Integer)
            ' This passes Nothing as userState.
            Me.KeHuBagDelAsync(UserKey, ID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuBagDelAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal userState As Object)
            If (Me.KeHuBagDelOperationCompleted Is Nothing) Then
                Me.KeHuBagDelOperationCompleted = AddressOf Me.OnKeHuBagDelOperationCompleted
            End If
            ' UserKey then ID, the same order as the blocking call.
            Me.InvokeAsync("KeHuBagDel", New Object() {UserKey, ID}, Me.KeHuBagDelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for KeHuBagDel.
        ''' </summary>
        Private Sub OnKeHuBagDelOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuBagDelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This event also fires when the call failed, with Error set.
                RaiseEvent KeHuBagDelCompleted(Me, New KeHuBagDelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BagRecSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BagRecSelect(ByVal UserKey As String, ByVal BeginDate As Integer, ByVal EndDate As Integer, ByVal KeShiID As Integer) As BagRec_Rec()
            ' BeginDate and EndDate are both Integers and sit next to each other, so swapping them
            ' compiles. KeShiID comes last.
            Dim results() As Object = Me.Invoke("BagRecSelect", New Object() {UserKey, BeginDate, EndDate, KeShiID})
            ' Example: BagRecSelect(key, 20, 10, 3) is sent with BeginDate 20 and EndDate 10,
            ' exactly as given. The client neither reorders nor checks the range.
            Return CType(results(0),BagRec_Rec())
        End Function
        
        '''<remarks/>
        Public Overloads Sub BagRecSelectAsync(ByVal UserKey As String, ByVal BeginDate As Integer, ByVal EndDate As Integer, ByVal KeShiID As Integer)
            ' This forwards four values with Nothing as userState.
            Me.BagRecSelectAsync(UserKey, BeginDate, EndDate, KeShiID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BagRecSelectAsync(ByVal UserKey As String, ByVal BeginDate As Integer, ByVal EndDate As Integer, ByVal KeShiID As Integer, ByVal userState As Object)
            If (Me.BagRecSelectOperationCompleted Is Nothing) Then
                Me.BagRecSelectOperationCompleted = AddressOf Me.OnBagRecSelectOperationCompleted
            End If
            ' The three Integers are boxed into elements 1 to 3 in signature order.
            Me.InvokeAsync("BagRecSelect", New Object() {UserKey, BeginDate, EndDate, KeShiID}, Me.BagRecSelectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for BagRecSelect.
        ''' </summary>
        Private Sub OnBagRecSelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.BagRecSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' On success, handlers find the BagRec_Rec array inside Results.
                RaiseEvent BagRecSelectCompleted(Me, New BagRecSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BagRecChangeNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BagRecChangeNumber(ByVal UserKey As String, ByVal RecID As Integer, ByVal NewNumber As Integer) As ClsBoolReturn
            ' RecID and NewNumber are both Integers. Their order decides which one the service
            ' reads as the record.
            Dim results() As Object = Me.Invoke("BagRecChangeNumber", New Object() {UserKey, RecID, NewNumber})
            ' Example: BagRecChangeNumber(key, 7, 2) sends RecID 7 and NewNumber 2. Writing (key,
            ' 2, 7) also compiles, but it sends RecID 2 instead.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BagRecChangeNumberAsync(ByVal UserKey As String, ByVal RecID As Integer, ByVal NewNumber As Integer)
            ' This forwards three values with Nothing as userState.
            Me.BagRecChangeNumberAsync(UserKey, RecID, NewNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BagRecChangeNumberAsync(ByVal UserKey As String, ByVal RecID As Integer, ByVal NewNumber As Integer, ByVal userState As Object)
            If (Me.BagRecChangeNumberOperationCompleted Is Nothing) Then
                Me.BagRecChangeNumberOperationCompleted = AddressOf Me.OnBagRecChangeNumberOperationCompleted
            End If
            ' RecID and NewNumber are boxed as copies in positions 1 and 2.
            Me.InvokeAsync("BagRecChangeNumber", New Object() {UserKey, RecID, NewNumber}, Me.BagRecChangeNumberOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for BagRecChangeNumber.
        ''' </summary>
        Private Sub OnBagRecChangeNumberOperationCompleted(ByVal arg As Object)
            If (Not (Me.BagRecChangeNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' One event is raised per completed call.
                RaiseEvent BagRecChangeNumberCompleted(Me, New BagRecChangeNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BagRecDel", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BagRecDel(ByVal UserKey As String, ByVal RecID As Integer) As ClsBoolReturn
            ' UserKey then RecID.
            Dim results() As Object = Me.Invoke("BagRecDel", New Object() {UserKey, RecID})
            ' This has the same two-value shape as KeHuBagDel. The SOAP action, not the arguments,
            ' tells the two apart.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BagRecDelAsync(ByVal UserKey As String, ByVal RecID As Integer)
            ' This passes Nothing as userState.
            Me.BagRecDelAsync(UserKey, RecID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BagRecDelAsync(ByVal UserKey As String, ByVal RecID As Integer, ByVal userState As Object)
            If (Me.BagRecDelOperationCompleted Is Nothing) Then
                Me.BagRecDelOperationCompleted = AddressOf Me.OnBagRecDelOperationCompleted
            End If
            ' UserKey then RecID, the same order as the blocking call.
            Me.InvokeAsync("BagRecDel", New Object() {UserKey, RecID}, Me.BagRecDelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for BagRecDel.
        ''' </summary>
        Private Sub OnBagRecDelOperationCompleted(ByVal arg As Object)
            If (Not (Me.BagRecDelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent BagRecDelCompleted(Me, New BagRecDelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BagRecSumFid2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BagRecSumFid2(ByVal UserKey As String, ByVal BeginDate As Integer, ByVal EndDate As Integer, ByVal SumType As EnBagRecSumFid2Type) As BagRecSumFid2Rec()
            ' SumType is an EnBagRecSumFid2Type and is written by member name, like the other enum
            ' parameters. The reply is cast to an array of BagRecSumFid2Rec.
            Dim results() As Object = Me.Invoke("BagRecSumFid2", New Object() {UserKey, BeginDate, EndDate, SumType})
            ' BeginDate and EndDate are sent as given, as in BagRecSelect. Nothing here checks
            ' their order.
            Return CType(results(0),BagRecSumFid2Rec())
        End Function
        
        '''<remarks/>
        Public Overloads Sub BagRecSumFid2Async(ByVal UserKey As String, ByVal BeginDate As Integer, ByVal EndDate As Integer, ByVal SumType As EnBagRecSumFid2Type)
            ' This forwards four values with Nothing as userState.
            Me.BagRecSumFid2Async(UserKey, BeginDate, EndDate, SumType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BagRecSumFid2Async(ByVal UserKey As String, ByVal BeginDate As Integer, ByVal EndDate As Integer, ByVal SumType As EnBagRecSumFid2Type, ByVal userState As Object)
            If (Me.BagRecSumFid2OperationCompleted Is Nothing) Then
                Me.BagRecSumFid2OperationCompleted = AddressOf Me.OnBagRecSumFid2OperationCompleted
            End If
            ' SumType is boxed with its enum type kept.
            Me.InvokeAsync("BagRecSumFid2", New Object() {UserKey, BeginDate, EndDate, SumType}, Me.BagRecSumFid2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for BagRecSumFid2.
        ''' </summary>
        Private Sub OnBagRecSumFid2OperationCompleted(ByVal arg As Object)
            If (Not (Me.BagRecSumFid2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' On success, handlers find the BagRecSumFid2Rec array inside Results.
                RaiseEvent BagRecSumFid2Completed(Me, New BagRecSumFid2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuBoxSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuBoxSelect(ByVal UserKey As String, ByVal ID As Integer) As wxBoxs()
            ' The reply is cast to an array of wxBoxs.
            Dim results() As Object = Me.Invoke("KeHuBoxSelect", New Object() {UserKey, ID})
            ' This sends ID where AdminBoxSelect sends KHID. The request element names therefore
            ' differ, although the values and the result type match.
            Return CType(results(0),wxBoxs())
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuBoxSelectAsync(ByVal UserKey As String, ByVal ID As Integer)
            ' This forwards ID with Nothing as userState.
            Me.KeHuBoxSelectAsync(UserKey, ID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuBoxSelectAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal userState As Object)
            If (Me.KeHuBoxSelectOperationCompleted Is Nothing) Then
                Me.KeHuBoxSelectOperationCompleted = AddressOf Me.OnKeHuBoxSelectOperationCompleted
            End If
            ' The values are packed in the same order as in the blocking call.
            Me.InvokeAsync("KeHuBoxSelect", New Object() {UserKey, ID}, Me.KeHuBoxSelectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for KeHuBoxSelect.
        ''' </summary>
        Private Sub OnKeHuBoxSelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuBoxSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent KeHuBoxSelectCompleted(Me, New KeHuBoxSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuBoxEditStop", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuBoxEditStop(ByVal UserKey As String, ByVal ID As Integer, ByVal isStop As Boolean) As ClsBoolReturn
            ' isStop is sent third as a Boolean.
            Dim results() As Object = Me.Invoke("KeHuBoxEditStop", New Object() {UserKey, ID, isStop})
            ' This is the third EditStop operation with this signature. Only the name and SOAP
            ' action separate it from the other two.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuBoxEditStopAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal isStop As Boolean)
            ' This forwards three values with Nothing as userState.
            Me.KeHuBoxEditStopAsync(UserKey, ID, isStop, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuBoxEditStopAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal isStop As Boolean, ByVal userState As Object)
            If (Me.KeHuBoxEditStopOperationCompleted Is Nothing) Then
                Me.KeHuBoxEditStopOperationCompleted = AddressOf Me.OnKeHuBoxEditStopOperationCompleted
            End If
            ' isStop is boxed as a copy.
            Me.InvokeAsync("KeHuBoxEditStop", New Object() {UserKey, ID, isStop}, Me.KeHuBoxEditStopOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for KeHuBoxEditStop.
        ''' </summary>
        Private Sub OnKeHuBoxEditStopOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuBoxEditStopCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is set when CancelAsync stopped the call.
                RaiseEvent KeHuBoxEditStopCompleted(Me, New KeHuBoxEditStopCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuBoxEditName", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuBoxEditName(ByVal UserKey As String, ByVal ID As Integer, ByVal NewName As String) As ClsBoolReturn
            ' NewName is sent third as a String.
            Dim results() As Object = Me.Invoke("KeHuBoxEditName", New Object() {UserKey, ID, NewName})
            ' NewName is sent as given; the client applies no length or content check.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuBoxEditNameAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal NewName As String)
            ' This forwards three values with Nothing as userState.
            Me.KeHuBoxEditNameAsync(UserKey, ID, NewName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuBoxEditNameAsync(ByVal UserKey As String, ByVal ID As Integer, ByVal NewName As String, ByVal userState As Object)
            If (Me.KeHuBoxEditNameOperationCompleted Is Nothing) Then
                Me.KeHuBoxEditNameOperationCompleted = AddressOf Me.OnKeHuBoxEditNameOperationCompleted
            End If
            ' The values are packed in the same order as in the blocking call.
            Me.InvokeAsync("KeHuBoxEditName", New Object() {UserKey, ID, NewName}, Me.KeHuBoxEditNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for KeHuBoxEditName.
        ''' </summary>
        Private Sub OnKeHuBoxEditNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuBoxEditNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent KeHuBoxEditNameCompleted(Me, New KeHuBoxEditNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuChangePassword", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuChangePassword(ByVal UserKey As String, ByVal OldPassword As String, ByVal New1 As String, ByVal New2 As String) As ClsBoolReturn
            ' This has the same four-String shape as DLSChangePassword, so the same position rule
            ' applies.
            Dim results() As Object = Me.Invoke("KeHuChangePassword", New Object() {UserKey, OldPassword, New1, New2})
            ' This is sent under the KeHuChangePassword action. The same arguments passed to
            ' KeHuChangePasswordEventCSSD run a different operation.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuChangePasswordAsync(ByVal UserKey As String, ByVal OldPassword As String, ByVal New1 As String, ByVal New2 As String)
            ' This forwards the four Strings with Nothing as userState.
            Me.KeHuChangePasswordAsync(UserKey, OldPassword, New1, New2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuChangePasswordAsync(ByVal UserKey As String, ByVal OldPassword As String, ByVal New1 As String, ByVal New2 As String, ByVal userState As Object)
            If (Me.KeHuChangePasswordOperationCompleted Is Nothing) Then
                Me.KeHuChangePasswordOperationCompleted = AddressOf Me.OnKeHuChangePasswordOperationCompleted
            End If
            ' The four Strings are packed by reference in signature order.
            Me.InvokeAsync("KeHuChangePassword", New Object() {UserKey, OldPassword, New1, New2}, Me.KeHuChangePasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler. Its event is separate from
        ''' KeHuChangePasswordEventCSSDCompleted.
        ''' </summary>
        Private Sub OnKeHuChangePasswordOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuChangePasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent KeHuChangePasswordCompleted(Me, New KeHuChangePasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KeHuChangePasswordEventCSSD", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeHuChangePasswordEventCSSD(ByVal UserKey As String, ByVal OldPassword As String, ByVal New1 As String, ByVal New2 As String) As ClsBoolReturn
            ' The parameter list is identical to KeHuChangePassword, but this call is a separate
            ' operation with its own action.
            Dim results() As Object = Me.Invoke("KeHuChangePasswordEventCSSD", New Object() {UserKey, OldPassword, New1, New2})
            ' Nothing in the arguments distinguishes this call from KeHuChangePassword, so the
            ' caller must pick the right method.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub KeHuChangePasswordEventCSSDAsync(ByVal UserKey As String, ByVal OldPassword As String, ByVal New1 As String, ByVal New2 As String)
            ' This forwards the four Strings with Nothing as userState.
            Me.KeHuChangePasswordEventCSSDAsync(UserKey, OldPassword, New1, New2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub KeHuChangePasswordEventCSSDAsync(ByVal UserKey As String, ByVal OldPassword As String, ByVal New1 As String, ByVal New2 As String, ByVal userState As Object)
            If (Me.KeHuChangePasswordEventCSSDOperationCompleted Is Nothing) Then
                Me.KeHuChangePasswordEventCSSDOperationCompleted = AddressOf Me.OnKeHuChangePasswordEventCSSDOperationCompleted
            End If
            ' The four Strings are packed in the same order as in the blocking call.
            Me.InvokeAsync("KeHuChangePasswordEventCSSD", New Object() {UserKey, OldPassword, New1, New2}, Me.KeHuChangePasswordEventCSSDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for KeHuChangePasswordEventCSSD.
        ''' </summary>
        Private Sub OnKeHuChangePasswordEventCSSDOperationCompleted(ByVal arg As Object)
            If (Not (Me.KeHuChangePasswordEventCSSDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent KeHuChangePasswordEventCSSDCompleted(Me, New KeHuChangePasswordEventCSSDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UserLogin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserLogin(ByVal UserKey As String, ByVal OpenID As String) As ClsBoolReturn
            ' The second parameter is OpenID, where the other logins send a password.
            Dim results() As Object = Me.Invoke("UserLogin", New Object() {UserKey, OpenID})
            ' UserKey and OpenID are both Strings, like Mob and Password in the other logins.
            ' Calling the wrong login method therefore still compiles.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UserLoginAsync(ByVal UserKey As String, ByVal OpenID As String)
            ' This forwards two Strings with Nothing as userState.
            Me.UserLoginAsync(UserKey, OpenID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UserLoginAsync(ByVal UserKey As String, ByVal OpenID As String, ByVal userState As Object)
            If (Me.UserLoginOperationCompleted Is Nothing) Then
                Me.UserLoginOperationCompleted = AddressOf Me.OnUserLoginOperationCompleted
            End If
            ' The two values are packed in signature order.
            Me.InvokeAsync("UserLogin", New Object() {UserKey, OpenID}, Me.UserLoginOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for UserLogin.
        ''' </summary>
        Private Sub OnUserLoginOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent UserLoginCompleted(Me, New UserLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UserSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserSelect(ByVal UserKey As String, ByVal OpenID As String) As wxBoxUser
            ' The reply is a single wxBoxUser.
            Dim results() As Object = Me.Invoke("UserSelect", New Object() {UserKey, OpenID})
            ' The result is a single wxBoxUser, not an array. Nothing passes through the cast
            ' unchanged.
            Return CType(results(0),wxBoxUser)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UserSelectAsync(ByVal UserKey As String, ByVal OpenID As String)
            ' This forwards two Strings with Nothing as userState.
            Me.UserSelectAsync(UserKey, OpenID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UserSelectAsync(ByVal UserKey As String, ByVal OpenID As String, ByVal userState As Object)
            If (Me.UserSelectOperationCompleted Is Nothing) Then
                Me.UserSelectOperationCompleted = AddressOf Me.OnUserSelectOperationCompleted
            End If
            ' The two values are packed in signature order.
            Me.InvokeAsync("UserSelect", New Object() {UserKey, OpenID}, Me.UserSelectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for UserSelect.
        ''' </summary>
        Private Sub OnUserSelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' On success, element 0 of Results holds the wxBoxUser.
                RaiseEvent UserSelectCompleted(Me, New UserSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UserEdit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserEdit(ByVal UserKey As String, ByVal OpenID As String, ByVal Name As String, ByVal Mob As String) As ClsBoolReturn
            ' OpenID, Name and Mob are all Strings after UserKey, so their order is not checked by
            ' type.
            Dim results() As Object = Me.Invoke("UserEdit", New Object() {UserKey, OpenID, Name, Mob})
            ' Example: UserEdit(key, oid, nm, mb) sends OpenID oid, Name nm and Mob mb. Putting nm
            ' second would send it as the OpenID.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UserEditAsync(ByVal UserKey As String, ByVal OpenID As String, ByVal Name As String, ByVal Mob As String)
            ' This forwards four Strings with Nothing as userState.
            Me.UserEditAsync(UserKey, OpenID, Name, Mob, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UserEditAsync(ByVal UserKey As String, ByVal OpenID As String, ByVal Name As String, ByVal Mob As String, ByVal userState As Object)
            If (Me.UserEditOperationCompleted Is Nothing) Then
                Me.UserEditOperationCompleted = AddressOf Me.OnUserEditOperationCompleted
            End If
            ' The four Strings are packed by reference in signature order.
            Me.InvokeAsync("UserEdit", New Object() {UserKey, OpenID, Name, Mob}, Me.UserEditOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for UserEdit.
        ''' </summary>
        Private Sub OnUserEditOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserEditCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent UserEditCompleted(Me, New UserEditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UserEventMsgSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserEventMsgSelect(ByVal UserKey As String, ByVal UserID As Integer, ByVal BoxID As Integer) As ClsBoolReturn
            ' This selects by an Integer UserID, while UserEventMsgEdit identifies the user by the
            ' OpenID String.
            Dim results() As Object = Me.Invoke("UserEventMsgSelect", New Object() {UserKey, UserID, BoxID})
            ' This returns a ClsBoolReturn, not a record array like the earlier Select calls.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UserEventMsgSelectAsync(ByVal UserKey As String, ByVal UserID As Integer, ByVal BoxID As Integer)
            ' This forwards three values with Nothing as userState.
            Me.UserEventMsgSelectAsync(UserKey, UserID, BoxID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UserEventMsgSelectAsync(ByVal UserKey As String, ByVal UserID As Integer, ByVal BoxID As Integer, ByVal userState As Object)
            If (Me.UserEventMsgSelectOperationCompleted Is Nothing) Then
                Me.UserEventMsgSelectOperationCompleted = AddressOf Me.OnUserEventMsgSelectOperationCompleted
            End If
            ' UserID and BoxID are boxed as copies.
            Me.InvokeAsync("UserEventMsgSelect", New Object() {UserKey, UserID, BoxID}, Me.UserEventMsgSelectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for UserEventMsgSelect.
        ''' </summary>
        Private Sub OnUserEventMsgSelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserEventMsgSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent UserEventMsgSelectCompleted(Me, New UserEventMsgSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UserEventMsgEdit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserEventMsgEdit(ByVal UserKey As String, ByVal OpenID As String, ByVal BoxID As Integer, ByVal isAdd As Boolean) As ClsBoolReturn
            ' The order is UserKey, OpenID, BoxID, isAdd.
            Dim results() As Object = Me.Invoke("UserEventMsgEdit", New Object() {UserKey, OpenID, BoxID, isAdd})
            ' isAdd is the only Boolean and comes last. BoxID is the only Integer, so a swap of
            ' these two fails to compile only under Option Strict On.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UserEventMsgEditAsync(ByVal UserKey As String, ByVal OpenID As String, ByVal BoxID As Integer, ByVal isAdd As Boolean)
            ' This forwards four values with Nothing as userState.
            Me.UserEventMsgEditAsync(UserKey, OpenID, BoxID, isAdd, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UserEventMsgEditAsync(ByVal UserKey As String, ByVal OpenID As String, ByVal BoxID As Integer, ByVal isAdd As Boolean, ByVal userState As Object)
            If (Me.UserEventMsgEditOperationCompleted Is Nothing) Then
                Me.UserEventMsgEditOperationCompleted = AddressOf Me.OnUserEventMsgEditOperationCompleted
            End If
            ' The four values are packed in signature order.
            Me.InvokeAsync("UserEventMsgEdit", New Object() {UserKey, OpenID, BoxID, isAdd}, Me.UserEventMsgEditOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for UserEventMsgEdit.
        ''' </summary>
        Private Sub OnUserEventMsgEditOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserEventMsgEditCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent UserEventMsgEditCompleted(Me, New UserEventMsgEditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UserEventCSSDSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserEventCSSDSelect(ByVal UserKey As String, ByVal UserID As Integer, ByVal BoxID As Integer) As ClsBoolReturn
            ' Like UserEventMsgSelect, this takes UserID as an Integer, not an OpenID.
            Dim results() As Object = Me.Invoke("UserEventCSSDSelect", New Object() {UserKey, UserID, BoxID})
            ' UserID and BoxID are adjacent Integers, so swapping them compiles.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UserEventCSSDSelectAsync(ByVal UserKey As String, ByVal UserID As Integer, ByVal BoxID As Integer)
            ' This forwards three values with Nothing as userState.
            Me.UserEventCSSDSelectAsync(UserKey, UserID, BoxID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UserEventCSSDSelectAsync(ByVal UserKey As String, ByVal UserID As Integer, ByVal BoxID As Integer, ByVal userState As Object)
            If (Me.UserEventCSSDSelectOperationCompleted Is Nothing) Then
                Me.UserEventCSSDSelectOperationCompleted = AddressOf Me.OnUserEventCSSDSelectOperationCompleted
            End If
            ' The values are packed in the same order as in the blocking call.
            Me.InvokeAsync("UserEventCSSDSelect", New Object() {UserKey, UserID, BoxID}, Me.UserEventCSSDSelectOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for UserEventCSSDSelect.
        ''' </summary>
        Private Sub OnUserEventCSSDSelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserEventCSSDSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent UserEventCSSDSelectCompleted(Me, New UserEventCSSDSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UserEventCSSDEdit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserEventCSSDEdit(ByVal UserKey As String, ByVal EventPassword As String, ByVal OpenID As String, ByVal BoxID As Integer, ByVal isAdd As Boolean) As ClsBoolReturn
            ' EventPassword comes second, before OpenID. This differs from UserEventMsgEdit, where
            ' OpenID follows UserKey directly.
            Dim results() As Object = Me.Invoke("UserEventCSSDEdit", New Object() {UserKey, EventPassword, OpenID, BoxID, isAdd})
            ' EventPassword and OpenID are adjacent Strings. Swapping them compiles and sends each
            ' value under the other's element name.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UserEventCSSDEditAsync(ByVal UserKey As String, ByVal EventPassword As String, ByVal OpenID As String, ByVal BoxID As Integer, ByVal isAdd As Boolean)
            ' This forwards five values with Nothing as userState.
            Me.UserEventCSSDEditAsync(UserKey, EventPassword, OpenID, BoxID, isAdd, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UserEventCSSDEditAsync(ByVal UserKey As String, ByVal EventPassword As String, ByVal OpenID As String, ByVal BoxID As Integer, ByVal isAdd As Boolean, ByVal userState As Object)
            If (Me.UserEventCSSDEditOperationCompleted Is Nothing) Then
                Me.UserEventCSSDEditOperationCompleted = AddressOf Me.OnUserEventCSSDEditOperationCompleted
            End If
            ' The five values are packed in signature order.
            Me.InvokeAsync("UserEventCSSDEdit", New Object() {UserKey, EventPassword, OpenID, BoxID, isAdd}, Me.UserEventCSSDEditOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for UserEventCSSDEdit.
        ''' </summary>
        Private Sub OnUserEventCSSDEditOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserEventCSSDEditCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent UserEventCSSDEditCompleted(Me, New UserEventCSSDEditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BoxGetBags", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BoxGetBags(ByVal UserKey As String, ByVal BoxID As Integer) As BoxGetBagsRet
            ' UserKey then BoxID. The reply is cast to a BoxGetBagsRet.
            Dim results() As Object = Me.Invoke("BoxGetBags", New Object() {UserKey, BoxID})
            ' A result element of another type throws InvalidCastException here, and Nothing
            ' passes through.
            Return CType(results(0),BoxGetBagsRet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BoxGetBagsAsync(ByVal UserKey As String, ByVal BoxID As Integer)
            ' This forwards two values with Nothing as userState.
            Me.BoxGetBagsAsync(UserKey, BoxID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BoxGetBagsAsync(ByVal UserKey As String, ByVal BoxID As Integer, ByVal userState As Object)
            If (Me.BoxGetBagsOperationCompleted Is Nothing) Then
                Me.BoxGetBagsOperationCompleted = AddressOf Me.OnBoxGetBagsOperationCompleted
            End If
            ' UserKey then BoxID, the same order as the blocking call.
            Me.InvokeAsync("BoxGetBags", New Object() {UserKey, BoxID}, Me.BoxGetBagsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for BoxGetBags.
        ''' </summary>
        Private Sub OnBoxGetBagsOperationCompleted(ByVal arg As Object)
            If (Not (Me.BoxGetBagsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' On success, element 0 of Results holds the BoxGetBagsRet.
                RaiseEvent BoxGetBagsCompleted(Me, New BoxGetBagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/BoxSetBags", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BoxSetBags(ByVal UserKey As String, ByVal BoxID As Integer, ByVal OpenID As String, ByVal BagNums() As BoxSetBagsRS) As ClsBoolReturn
            ' BagNums is sent as an array of BoxSetBagsRS in fourth position, after OpenID.
            Dim results() As Object = Me.Invoke("BoxSetBags", New Object() {UserKey, BoxID, OpenID, BagNums})
            ' If BagNums is Nothing, the fourth element of the request array is Nothing. An array
            ' with no elements is a different value that the caller may pass instead.
            Return CType(results(0),ClsBoolReturn)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BoxSetBagsAsync(ByVal UserKey As String, ByVal BoxID As Integer, ByVal OpenID As String, ByVal BagNums() As BoxSetBagsRS)
            ' This forwards four values with Nothing as userState.
            Me.BoxSetBagsAsync(UserKey, BoxID, OpenID, BagNums, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BoxSetBagsAsync(ByVal UserKey As String, ByVal BoxID As Integer, ByVal OpenID As String, ByVal BagNums() As BoxSetBagsRS, ByVal userState As Object)
            If (Me.BoxSetBagsOperationCompleted Is Nothing) Then
                ' The delegate is created once, like the other operations' delegates.
                Me.BoxSetBagsOperationCompleted = AddressOf Me.OnBoxSetBagsOperationCompleted
            End If
            ' The BagNums array is serialized when the request is written. Modifying it between
            ' this call and completion risks sending changed contents.
            Me.InvokeAsync("BoxSetBags", New Object() {UserKey, BoxID, OpenID, BagNums}, Me.BoxSetBagsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the completion handler for BoxSetBags.
        ''' </summary>
        Private Sub OnBoxSetBagsOperationCompleted(ByVal arg As Object)
            If (Not (Me.BoxSetBagsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The values are forwarded unchanged.
                RaiseEvent BoxSetBagsCompleted(Me, New BoxSetBagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call that was started with this userState; a handled completion
            ' then reports Cancelled. This member only forwards to the base method.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' This decides what counts as local for both the constructor and the Url setter. It reads
        ''' only the host name and the port, so the scheme and the path do not affect the answer.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False here, before any parsing, because constructing a Uri from
            ' Nothing would throw.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Returning False here means a Nothing address is treated as remote by both
                ' callers.
                Return false
            End If
            ' A relative or badly formed address throws UriFormatException at this point. Nothing
            ' here catches it, so it reaches whoever built the proxy or set Url. In the Url setter
            ' the new value is parsed only when the first two conditions hold; if it throws there,
            ' the old address is kept.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both parts are required. A remote host on a high port, or localhost on a port below
            ' 1024, counts as remote.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other parsed address reaches this line, including localhost on port 80.
            Return false
        End Function
    End Class
    
End Namespace
