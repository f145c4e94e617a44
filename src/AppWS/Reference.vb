' Defines the XML data types that a web service's replies are read into, and the completion
' arguments for its asynchronous calls. Each data class is a plain holder: one private field backs
' one public property, and XmlSerializer maps those properties to elements in the type's XML
' namespace, so the classes hold no logic. ClsBoolReturn is the shared flag-plus-message reply,
' and BoxGetBagsRet extends it with nested box, KeHu and bag records. Each CompletedEventArgs
' class receives the raw results array of one call and exposes its first element, cast to the
' operation's type, through Result. Result first rethrows any recorded error or cancellation.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace AppWS
    
    ''' <summary>
    ''' Reply shape shared by most operations: RetBool carries the outcome and Msg a text.
    ''' XmlInclude registers BoxGetBagsRet as a known subtype. A reply declared as ClsBoolReturn can
    ''' then carry a BoxGetBagsRet, marked with xsi:type, and the serializer builds the subclass.
    ''' Removing the attribute would make such replies fail to serialize or deserialize.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BoxGetBagsRet))>  _
    Public Class ClsBoolReturn
        
        ''' <summary>
        ''' Boolean defaults to False, so a reply that omits the RetBool element reads as False.
        ''' </summary>
        Private retBoolField As Boolean
        
        ''' <summary>
        ''' Stays Nothing when the reply omits Msg, so test it before calling string members on it.
        ''' </summary>
        Private msgField As String
        
        ''' <summary>
        ''' XmlSerializer writes public properties in declaration order, so moving RetBool below Msg
        ''' changes the element order sent on the wire.
        ''' </summary>
        Public Property RetBool() As Boolean
            Get
                Return Me.retBoolField
            End Get
            Set
                Me.retBoolField = value
            End Set
        End Property
        
        Public Property Msg() As String
            Get
                Return Me.msgField
            End Get
            Set
                Me.msgField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds two integers, BagID and BagNumber. Integer caps both at 2,147,483,647, and a missing
    ''' element leaves 0.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BoxSetBagsRS
        
        ''' <summary>
        ''' XmlSerializer uses the property names BagID and BagNumber as element names, not these
        ''' private field names. Renaming a field is harmless; renaming a property changes the XML.
        ''' </summary>
        Private bagIDField As Integer
        
        Private bagNumberField As Integer
        
        Public Property BagID() As Integer
            Get
                Return Me.bagIDField
            End Get
            Set
                Me.bagIDField = value
            End Set
        End Property
        
        Public Property BagNumber() As Integer
            Get
                Return Me.bagNumberField
            End Get
            Set
                Me.bagNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record with an integer ID, an OpenID string, a Name and a Long Mob. Element names follow the
    ''' property names exactly, so a renamed property no longer matches the service's XML.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class wxBoxUser
        
        Private idField As Integer
        
        Private openIDField As String
        
        Private nameField As String
        
        ''' <summary>
        ''' Long rather than Integer: Integer stops at 2,147,483,647, so an eleven-digit value such
        ''' as 13,800,000,000 fits only in a Long.
        ''' </summary>
        Private mobField As Long
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' OpenID and Name are reference types and stay Nothing when absent. ID and Mob fall back
        ''' to 0.
        ''' </summary>
        Public Property OpenID() As String
            Get
                Return Me.openIDField
            End Get
            Set
                Me.openIDField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Mob() As Long
            Get
                Return Me.mobField
            End Get
            Set
                Me.mobField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One summary row, delivered as an array by BagRecSumFid2CompletedEventArgs.Result.
    ''' XmlSerializer takes these non-ASCII property names verbatim as element names, so they must
    ''' match the service's XML character for character.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BagRecSumFid2Rec
        
        ''' <summary>
        ''' String fields such as 科室 and 物品名称 stay Nothing when the row lacks them.
        ''' </summary>
        Private 科室Field As String
        
        Private 物品名称Field As String
        
        ''' <summary>
        ''' Decimal keeps base-10 amounts exact: 0.1 + 0.2 gives exactly 0.3, which Double would
        ''' not.
        ''' </summary>
        Private 单价Field As Decimal
        
        ''' <summary>
        ''' 数量 is Integer, so a missing element reads as 0 rather than as unknown.
        ''' </summary>
        Private 数量Field As Integer
        
        ''' <summary>
        ''' 金额 is kept exactly as received. Nothing here recomputes it from 单价 and 数量, so 单价 2.50
        ''' with 数量 4 does not force 金额 to be 10.00.
        ''' </summary>
        Private 金额Field As Decimal
        
        Public Property 科室() As String
            Get
                Return Me.科室Field
            End Get
            Set
                Me.科室Field = value
            End Set
        End Property
        
        Public Property 物品名称() As String
            Get
                Return Me.物品名称Field
            End Get
            Set
                Me.物品名称Field = value
            End Set
        End Property
        
        Public Property 单价() As Decimal
            Get
                Return Me.单价Field
            End Get
            Set
                Me.单价Field = value
            End Set
        End Property
        
        Public Property 数量() As Integer
            Get
                Return Me.数量Field
            End Get
            Set
                Me.数量Field = value
            End Set
        End Property
        
        Public Property 金额() As Decimal
            Get
                Return Me.金额Field
            End Get
            Set
                Me.金额Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One detail row, delivered as an array by BagRecSelectCompletedEventArgs.Result. It combines
    ''' an integer ID, a Date 时间, a string 操作员, a Boolean 洁包 and the strings 科室 and 包名. It ends with
    ''' the same 单价, 数量 and 金额 trio as BagRecSumFid2Rec, but uses 包名 where the summary row has 物品名称.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BagRec_Rec
        
        ''' <summary>
        ''' Integer ID, 0 when absent. No code here enforces uniqueness across rows.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' Date travels as an xs:dateTime text value. A row without this element leaves
        ''' Date.MinValue, so compare against it before displaying the value as a real time.
        ''' </summary>
        Private 时间Field As Date
        
        Private 操作员Field As String
        
        ''' <summary>
        ''' Boolean flag that reads False when the element is missing, so a False here cannot be
        ''' told apart from an omitted value.
        ''' </summary>
        Private 洁包Field As Boolean
        
        Private 科室Field As String
        
        Private 包名Field As String
        
        ''' <summary>
        ''' Price and total are Decimal and count is Integer, matching the summary row, so rows can
        ''' be added up without floating-point rounding.
        ''' </summary>
        Private 单价Field As Decimal
        
        Private 数量Field As Integer
        
        Private 金额Field As Decimal
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property 时间() As Date
            Get
                Return Me.时间Field
            End Get
            Set
                Me.时间Field = value
            End Set
        End Property
        
        Public Property 操作员() As String
            Get
                Return Me.操作员Field
            End Get
            Set
                Me.操作员Field = value
            End Set
        End Property
        
        Public Property 洁包() As Boolean
            Get
                Return Me.洁包Field
            End Get
            Set
                Me.洁包Field = value
            End Set
        End Property
        
        Public Property 科室() As String
            Get
                Return Me.科室Field
            End Get
            Set
                Me.科室Field = value
            End Set
        End Property
        
        Public Property 包名() As String
            Get
                Return Me.包名Field
            End Get
            Set
                Me.包名Field = value
            End Set
        End Property
        
        Public Property 单价() As Decimal
            Get
                Return Me.单价Field
            End Get
            Set
                Me.单价Field = value
            End Set
        End Property
        
        Public Property 数量() As Integer
            Get
                Return Me.数量Field
            End Get
            Set
                Me.数量Field = value
            End Set
        End Property
        
        Public Property 金额() As Decimal
            Get
                Return Me.金额Field
            End Get
            Set
                Me.金额Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record delivered as an array by AdminDaiLiShangSelectCompletedEventArgs.Result. It carries
    ''' ID, Name, Mob, Password, an isStop flag, a LoginGuid and two Date stamps, all as plain
    ''' values with no checks.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class wxBoxDaiLiShang
        
        Private idField As Integer
        
        Private nameField As String
        
        ''' <summary>
        ''' Long for the same reason as wxBoxUser.Mob: values above 2,147,483,647 would overflow an
        ''' Integer.
        ''' </summary>
        Private mobField As Long
        
        Private passwordField As String
        
        ''' <summary>
        ''' The lower-case initial of isStop is carried into the element name, so the service's
        ''' element must use the same casing.
        ''' </summary>
        Private isStopField As Boolean
        
        ''' <summary>
        ''' System.Guid is a value type serialized as its 36-character hyphenated text. It can never
        ''' be Nothing, even when the element is absent.
        ''' </summary>
        Private loginGuidField As System.Guid
        
        ''' <summary>
        ''' Both Date fields fall back to Date.MinValue when missing. Code that sorts or compares
        ''' them should treat that value as unset.
        ''' </summary>
        Private addDatetimeField As Date
        
        Private lastLoginDatetimeField As Date
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Mob() As Long
            Get
                Return Me.mobField
            End Get
            Set
                Me.mobField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property isStop() As Boolean
            Get
                Return Me.isStopField
            End Get
            Set
                Me.isStopField = value
            End Set
        End Property
        
        Public Property LoginGuid() As System.Guid
            Get
                Return Me.loginGuidField
            End Get
            Set
                Me.loginGuidField = value
            End Set
        End Property
        
        Public Property AddDatetime() As Date
            Get
                Return Me.addDatetimeField
            End Get
            Set
                Me.addDatetimeField = value
            End Set
        End Property
        
        Public Property LastLoginDatetime() As Date
            Get
                Return Me.lastLoginDatetimeField
            End Get
            Set
                Me.lastLoginDatetimeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record returned singly by KeHuNowCompletedEventArgs.Result and as arrays by the
    ''' AdminKeHuSelectFromDLS and DLSKeHuSelect results. It is also nested in BoxGetBagsRet.KeHu.
    ''' It repeats wxBoxDaiLiShang's fields and adds Addr, DaiLiShangID and EventCSSDPassword.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class wxBoxKeHu
        
        Private idField As Integer
        
        Private nameField As String
        
        Private mobField As Long
        
        Private passwordField As String
        
        Private isStopField As Boolean
        
        ''' <summary>
        ''' Addr is the only field with no counterpart in wxBoxDaiLiShang and stays Nothing when
        ''' absent.
        ''' </summary>
        Private addrField As String
        
        ''' <summary>
        ''' A plain Integer. Nothing in these classes links it to another record, so any relation to
        ''' other IDs is maintained elsewhere.
        ''' </summary>
        Private daiLiShangIDField As Integer
        
        Private loginGuidField As System.Guid
        
        Private addDatetimeField As Date
        
        Private lastLoginDatetimeField As Date
        
        ''' <summary>
        ''' Declared Integer while Password is String, so leading zeros cannot survive: 0123 travels
        ''' and reads back as 123.
        ''' </summary>
        Private eventCSSDPasswordField As Integer
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Mob() As Long
            Get
                Return Me.mobField
            End Get
            Set
                Me.mobField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property isStop() As Boolean
            Get
                Return Me.isStopField
            End Get
            Set
                Me.isStopField = value
            End Set
        End Property
        
        Public Property Addr() As String
            Get
                Return Me.addrField
            End Get
            Set
                Me.addrField = value
            End Set
        End Property
        
        Public Property DaiLiShangID() As Integer
            Get
                Return Me.daiLiShangIDField
            End Get
            Set
                Me.daiLiShangIDField = value
            End Set
        End Property
        
        Public Property LoginGuid() As System.Guid
            Get
                Return Me.loginGuidField
            End Get
            Set
                Me.loginGuidField = value
            End Set
        End Property
        
        Public Property AddDatetime() As Date
            Get
                Return Me.addDatetimeField
            End Get
            Set
                Me.addDatetimeField = value
            End Set
        End Property
        
        Public Property LastLoginDatetime() As Date
            Get
                Return Me.lastLoginDatetimeField
            End Get
            Set
                Me.lastLoginDatetimeField = value
            End Set
        End Property
        
        Public Property EventCSSDPassword() As Integer
            Get
                Return Me.eventCSSDPasswordField
            End Get
            Set
                Me.eventCSSDPasswordField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record delivered as an array by AdminBoxSelectCompletedEventArgs.Result and nested singly in
    ''' BoxGetBagsRet.BoxRS. It holds an integer ID, a Guid, two Boolean flags, KeHuID, a KSName
    ''' string and three Integer fields.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class wxBoxs
        
        Private idField As Integer
        
        ''' <summary>
        ''' Guid value type, written as hyphenated text. The property is named GUID, so the element
        ''' name is GUID in upper case.
        ''' </summary>
        Private gUIDField As System.Guid
        
        ''' <summary>
        ''' BoxTypeIsJieBao and isStop both read False when omitted, so an absent flag behaves like
        ''' an explicit False.
        ''' </summary>
        Private boxTypeIsJieBaoField As Boolean
        
        Private isStopField As Boolean
        
        ''' <summary>
        ''' KeHuID is only an integer. No reference to a wxBoxKeHu object is kept here, so callers
        ''' resolve it themselves.
        ''' </summary>
        Private keHuIDField As Integer
        
        Private kSNameField As String
        
        ''' <summary>
        ''' AddDate, PiChiHao and ShouHouFuWuBeginDate are Integer, not Date. Any date meaning is
        ''' encoded by the service and must be converted by the caller. A missing element reads as
        ''' 0.
        ''' </summary>
        Private addDateField As Integer
        
        Private piChiHaoField As Integer
        
        Private shouHouFuWuBeginDateField As Integer
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property GUID() As System.Guid
            Get
                Return Me.gUIDField
            End Get
            Set
                Me.gUIDField = value
            End Set
        End Property
        
        Public Property BoxTypeIsJieBao() As Boolean
            Get
                Return Me.boxTypeIsJieBaoField
            End Get
            Set
                Me.boxTypeIsJieBaoField = value
            End Set
        End Property
        
        Public Property isStop() As Boolean
            Get
                Return Me.isStopField
            End Get
            Set
                Me.isStopField = value
            End Set
        End Property
        
        Public Property KeHuID() As Integer
            Get
                Return Me.keHuIDField
            End Get
            Set
                Me.keHuIDField = value
            End Set
        End Property
        
        Public Property KSName() As String
            Get
                Return Me.kSNameField
            End Get
            Set
                Me.kSNameField = value
            End Set
        End Property
        
        Public Property AddDate() As Integer
            Get
                Return Me.addDateField
            End Get
            Set
                Me.addDateField = value
            End Set
        End Property
        
        Public Property PiChiHao() As Integer
            Get
                Return Me.piChiHaoField
            End Get
            Set
                Me.piChiHaoField = value
            End Set
        End Property
        
        Public Property ShouHouFuWuBeginDate() As Integer
            Get
                Return Me.shouHouFuWuBeginDateField
            End Get
            Set
                Me.shouHouFuWuBeginDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Element type of BoxGetBagsRet.Bags and of KeHuBagSelectCompletedEventArgs.Result. It holds
    ''' ID, KeHuID, Name, VisIndex, isDel and a Decimal MoneyDanJia.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class wxBoxKeHuBag
        
        Private idField As Integer
        
        Private keHuIDField As Integer
        
        Private nameField As String
        
        ''' <summary>
        ''' VisIndex is carried as received. Nothing here sorts by it, so any ordering based on it
        ''' is applied by the caller.
        ''' </summary>
        Private visIndexField As Integer
        
        ''' <summary>
        ''' isDel is only a flag. Rows with isDel True are not filtered out by these classes, so
        ''' they still appear in any array the service returns.
        ''' </summary>
        Private isDelField As Boolean
        
        ''' <summary>
        ''' Decimal, so amounts such as 12.35 keep their exact base-10 value.
        ''' </summary>
        Private moneyDanJiaField As Decimal
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property KeHuID() As Integer
            Get
                Return Me.keHuIDField
            End Get
            Set
                Me.keHuIDField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property VisIndex() As Integer
            Get
                Return Me.visIndexField
            End Get
            Set
                Me.visIndexField = value
            End Set
        End Property
        
        Public Property isDel() As Boolean
            Get
                Return Me.isDelField
            End Get
            Set
                Me.isDelField = value
            End Set
        End Property
        
        Public Property MoneyDanJia() As Decimal
            Get
                Return Me.moneyDanJiaField
            End Get
            Set
                Me.moneyDanJiaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Extended reply that inherits RetBool and Msg, which XmlSerializer writes before the derived
    ''' elements, then adds Bags, BoxRS and KeHu. It is the subtype named by ClsBoolReturn's
    ''' XmlInclude, so it can appear wherever a ClsBoolReturn is declared.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BoxGetBagsRet
        Inherits ClsBoolReturn
        
        ''' <summary>
        ''' Array field. It stays Nothing when the reply has no Bags element, while an empty Bags
        ''' element gives a zero-length array, so loops must handle both.
        ''' </summary>
        Private bagsField() As wxBoxKeHuBag
        
        ''' <summary>
        ''' BoxRS and KeHu are object references that stay Nothing when the reply omits them. Check
        ''' them before reading their fields.
        ''' </summary>
        Private boxRSField As wxBoxs
        
        Private keHuField As wxBoxKeHu
        
        Public Property Bags() As wxBoxKeHuBag()
            Get
                Return Me.bagsField
            End Get
            Set
                Me.bagsField = value
            End Set
        End Property
        
        Public Property BoxRS() As wxBoxs
            Get
                Return Me.boxRSField
            End Get
            Set
                Me.boxRSField = value
            End Set
        End Property
        
        Public Property KeHu() As wxBoxKeHu
            Get
                Return Me.keHuField
            End Get
            Set
                Me.keHuField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the asynchronous HelloWorld call. The base AsyncCompletedEventArgs keeps
    ''' the error, the cancelled flag and the user state, and this class adds the raw results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Return values of the call in order. Only index 0 is read here, since the operation
        ''' yields a single value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can create it. The array reference is stored
        ''' as passed, and later changes to that array show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Runs before the cast. It throws a TargetInvocationException wrapping Error if
                ' the call failed, or an InvalidOperationException if it was cancelled, so a
                ' failed call cannot be mistaken for an empty reply.
                Me.RaiseExceptionIfNecessary
                ' CType converts the first result to String, and a Nothing element comes back as
                ' Nothing. A Nothing results array makes this line throw NullReferenceException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for AdminLogin. Result gives the reply's ClsBoolReturn, so RetBool can be
    ''' read only after the error and cancel checks in Result have passed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AdminLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing first element yields Nothing, so check Result before reading RetBool.
                ' A value of another type throws InvalidCastException.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for AdminDaiLiShangSelect. Result is an array of wxBoxDaiLiShang records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AdminDaiLiShangSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As wxBoxDaiLiShang()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts the stored array object directly. A Nothing element returns Nothing rather
                ' than a zero-length array, so test for both before iterating.
                Return CType(Me.results(0),wxBoxDaiLiShang())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for AdminDaiLiShangEdit, returning the shared flag-plus-message reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AdminDaiLiShangEditCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Same pattern as every ClsBoolReturn result: error and cancel checks first, then
                ' a cast of element 0.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for AdminDaiLiShangEditStop. Outcome and message come back in a
    ''' ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AdminDaiLiShangEditStopCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result on a cancelled call throws rather than returning Nothing, so
                ' check Cancelled first if a throw is unwanted.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for AdminDaiLiShangRePassword, again carrying a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AdminDaiLiShangRePasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Each read of Result repeats the checks and the cast, so storing the value once
                ' avoids repeated exceptions on a failed call.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for AdminKeHuSelectFromDLS. Result is an array of wxBoxKeHu records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AdminKeHuSelectFromDLSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As wxBoxKeHu()
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast of element 0 to wxBoxKeHu(). The same element type is used by
                ' DLSKeHuSelect, so both results can feed the same handling code.
                Return CType(Me.results(0),wxBoxKeHu())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for AdminBoxAdd, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AdminBoxAddCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' The reply could be a BoxGetBagsRet because of XmlInclude, and CType to the base
                ' type still succeeds in that case.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for AdminBoxSelect. Result is an array of wxBoxs records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AdminBoxSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As wxBoxs()
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing first element returns Nothing, and a mismatched type throws
                ' InvalidCastException.
                Return CType(Me.results(0),wxBoxs())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for DLSLogin, returning the shared ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DLSLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' As in the other login results, success is only in RetBool. Reaching this line
                ' means the transport call itself did not fail.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for DLSKeHuSelect. Result is an array of wxBoxKeHu records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DLSKeHuSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As wxBoxKeHu()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same cast as AdminKeHuSelectFromDLSCompletedEventArgs.Result, so both produce
                ' records of identical shape.
                Return CType(Me.results(0),wxBoxKeHu())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for DLSKeHuEdit, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DLSKeHuEditCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Error and cancel checks happen first. Only then is element 0 cast to
                ' ClsBoolReturn.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for DLSKeHuEditStop, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DLSKeHuEditStopCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing results array makes this line throw NullReferenceException after the
                ' checks pass.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for DLSKeHuRePassword, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DLSKeHuRePasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Msg may be Nothing even when the cast succeeds, so test it before displaying it.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for DLSChangePassword, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DLSChangePasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the only value read. Any further entries in results are ignored.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for KeHuLogin, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Same cast as AdminLogin and DLSLogin, so all three login results can share one
                ' handler.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for KeHuNow. Result is a single wxBoxKeHu rather than an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuNowCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As wxBoxKeHu
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts to one object, not an array. A Nothing element yields Nothing, so guard
                ' before reading its fields.
                Return CType(Me.results(0),wxBoxKeHu)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for KeHuBagSelect. Result is an array of wxBoxKeHuBag, the same type as
    ''' BoxGetBagsRet.Bags.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuBagSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As wxBoxKeHuBag()
            Get
                Me.RaiseExceptionIfNecessary
                ' The array comes back in the order received. Nothing here sorts it by VisIndex or
                ' drops isDel rows.
                Return CType(Me.results(0),wxBoxKeHuBag())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for KeHuBagEdit, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuBagEditCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Standard flag-plus-message result: checks first, then the cast of element 0.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for KeHuBagVisIndex, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuBagVisIndexCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result after a failed call throws a TargetInvocationException whose
                ' InnerException is the original error.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for KeHuBagDel, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeHuBagDelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the reply as received. Nothing here updates any local copy of the bag
                ' records.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for BagRecSelect. Result is an array of BagRec_Rec detail rows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BagRecSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As BagRec_Rec()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to BagRec_Rec(). A Nothing element returns Nothing, so check
                ' before summing the 金额 values.
                Return CType(Me.results(0),BagRec_Rec())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for BagRecChangeNumber, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BagRecChangeNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Only the flag and message come back. Changed rows must be fetched again through
                ' BagRecSelect to be seen.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for BagRecDel, returning a ClsBoolReturn.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BagRecDelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClsBoolReturn
            Get
                Me.RaiseExceptionIfNecessary
                ' Error and cancel checks precede the cast, as in every Result here.
                Return CType(Me.results(0),ClsBoolReturn)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for BagRecSumFid2. Result is an array of BagRecSumFid2Rec summary rows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BagRecSumFid2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As BagRecSumFid2Rec()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to BagRecSumFid2Rec(). Each row's 金额 is exactly what the service
                ' sent, with no totals computed here.
                Return CType(Me.results(0),BagRecSumFid2Rec())
            End Get
        End Property
    End Class
End Namespace
