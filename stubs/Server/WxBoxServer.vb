' Stand-in for the wxBoxService SOAP server (the real one is the address in ClsDB.Service, which
' can't be had here). It listens on http://localhost:8081/wxBoxService.asmx (the port may be given
' as the first argument, the data file as the second) and answers SOAP 1.1 document/literal
' (wrapped) requests, in the namespace http://tempuri.org/, for the operations the client calls.
' Its data is loaded from data.xml at the start and kept in memory.
Public Class WxBoxServer
    Private Shared ReadOnly Tns As XNamespace = "http://tempuri.org/"
    Private Shared ReadOnly SoapNs As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ' The operations whose reply is an array: a refusal comes back as a SOAP fault.
    Private Shared ReadOnly ArrayOperations As String() = {"KeHuBagSelect", "KeHuBoxSelect", "BagRecSelect", "BagRecSumFid2"}

    Private ReadOnly Listener As New Net.HttpListener
    Private ReadOnly Data As XElement
    Private ReadOnly Logins As New Dictionary(Of String, XElement)

    Public Sub New(ByVal DataFile As String, Optional ByVal Port As Integer = 8081)
        Data = XElement.Load(DataFile)
        For Each Rec In Data.Elements("Rec")
            Rec.SetAttributeValue("时间", XmlConvert.ToString(Today.AddDays(-CInt(Rec.@DaysAgo)).Add(TimeSpan.Parse(Rec.@At)), XmlDateTimeSerializationMode.Unspecified))
        Next
        Listener.Prefixes.Add("http://localhost:" & Port & "/")
    End Sub

    Public Shared Sub Main(ByVal Args As String())
        Dim Port = If(Args.Length > 0, CInt(Args(0)), 8081)
        Dim DataFile = If(Args.Length > 1, Args(1), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.xml"))
        Dim Server As New WxBoxServer(DataFile, Port)
        Server.Start()
        Console.WriteLine("wxBoxService stand-in: http://localhost:" & Port & "/wxBoxService.asmx")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Sub Start()
        Listener.Start()
        Dim Worker As New Threading.Thread(AddressOf Serve)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Serve()
        Do
            Dim Context As Net.HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Dim Status As Integer = 200
            Dim Reply As XElement
            Dim Operation As String = ""
            Try
                Dim Request = XDocument.Load(Context.Request.InputStream).Root.Element(SoapNs + "Body").Elements.First
                Operation = Request.Name.LocalName
                SyncLock Data
                    Reply = New XElement(Tns + (Operation & "Response"), New XElement(Tns + (Operation & "Result"), Answer(Operation, Request)))
                End SyncLock
            Catch ex As Exception When Operation <> "" AndAlso Not ArrayOperations.Contains(Operation)
                Reply = New XElement(Tns + (Operation & "Response"), New XElement(Tns + (Operation & "Result"), BoolReturn(False, ex.Message)))
            Catch ex As Exception
                Status = 500
                Reply = New XElement(SoapNs + "Fault", New XElement("faultcode", "soap:Server"), New XElement("faultstring", ex.Message))
            End Try
            Dim Envelope As New XElement(SoapNs + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", SoapNs.NamespaceName), New XElement(SoapNs + "Body", Reply))
            Dim Bytes = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & Envelope.ToString(SaveOptions.DisableFormatting))
            Context.Response.StatusCode = Status
            Context.Response.ContentType = "text/xml; charset=utf-8"
            Context.Response.ContentLength64 = Bytes.Length
            Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
            Context.Response.Close()
        Loop
    End Sub

    Private Shared Function Arg(ByVal Request As XElement, ByVal Name As String) As String
        Dim E = Request.Element(Tns + Name)
        If E Is Nothing Then Throw New Exception("缺少参数:" & Name)
        Return E.Value
    End Function

    Private Shared Function BoolReturn(ByVal RetBool As Boolean, ByVal Msg As String) As Object()
        Return {New XElement(Tns + "RetBool", XmlConvert.ToString(RetBool)), New XElement(Tns + "Msg", Msg)}
    End Function

    ' One array item: the type's element, with a child element for each name and value pair.
    Private Shared Function Item(ByVal TypeName As String, ParamArray NamesAndValues As Object()) As XElement
        Dim E As New XElement(Tns + TypeName)
        For i = 0 To NamesAndValues.Length - 1 Step 2
            Dim Value = NamesAndValues(i + 1)
            If TypeOf Value Is Date Then Value = XmlConvert.ToString(CDate(Value), XmlDateTimeSerializationMode.Unspecified)
            E.Add(New XElement(Tns + CStr(NamesAndValues(i)), Value))
        Next
        Return E
    End Function

    Private Shared Function Find(ByVal Items As IEnumerable(Of XElement), ByVal ID As String, ByVal What As String) As XElement
        Dim E = Items.FirstOrDefault(Function(x) x.@ID = CInt(ID).ToString)
        If E Is Nothing Then Throw New Exception("没有这个" & What & ":" & ID)
        Return E
    End Function

    Private Function Answer(ByVal Operation As String, ByVal Request As XElement) As Object
        If Operation = "KeHuLogin" Then
            Dim Customer = Data.Elements("KeHu").FirstOrDefault(Function(k) k.@Mob = Arg(Request, "Mob") AndAlso k.@Password = Arg(Request, "Password"))
            If Customer Is Nothing Then Return BoolReturn(False, "手机号或密码错误")
            Dim Key = Guid.NewGuid.ToString("N")
            Logins(Key) = Customer
            Return BoolReturn(True, Key)
        End If

        Dim KeHu As XElement = Nothing
        If Not Logins.TryGetValue(Arg(Request, "UserKey"), KeHu) Then Throw New Exception("登录已失效,请重新登录")
        Dim Boxes = Data.Elements("Box").Where(Function(b) b.@KeHuID = KeHu.@ID).ToList
        Dim Bags = Data.Elements("Bag").Where(Function(b) b.@KeHuID = KeHu.@ID AndAlso b.@isDel = "false").OrderBy(Function(b) CInt(b.@VisIndex)).ToList
        Dim Recs = Data.Elements("Rec").Where(Function(r) Boxes.Any(Function(b) b.@ID = r.@BoxID)).ToList

        Select Case Operation
            Case "KeHuBagSelect"
                Return Bags.Select(Function(b) Item("wxBoxKeHuBag", "ID", b.@ID, "KeHuID", b.@KeHuID, "Name", b.@Name, "VisIndex", b.@VisIndex, "isDel", b.@isDel, "MoneyDanJia", b.@MoneyDanJia))
            Case "KeHuBagEdit"
                Dim Name = Arg(Request, "Name").Trim
                If Name = "" Then Throw New Exception("名称不能为空")
                Dim Price As Decimal
                If Not Decimal.TryParse(Arg(Request, "MoneyDanJia"), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, Price) OrElse Price < 0 Then
                    Throw New Exception("单价无效:" & Arg(Request, "MoneyDanJia"))
                End If
                Dim Bag As XElement
                If Arg(Request, "ID") = "0" Then
                    Bag = New XElement("Bag", New XAttribute("ID", Data.Elements("Bag").Max(Function(b) CInt(b.@ID)) + 1), New XAttribute("KeHuID", KeHu.@ID),
                                       New XAttribute("Name", ""), New XAttribute("VisIndex", Bags.Count + 1), New XAttribute("isDel", "false"), New XAttribute("MoneyDanJia", ""))
                    Data.Add(Bag)
                Else
                    Bag = Find(Bags, Arg(Request, "ID"), "物品包")
                End If
                Bag.SetAttributeValue("Name", Name)
                Bag.SetAttributeValue("MoneyDanJia", XmlConvert.ToString(Price))
                Return BoolReturn(True, "")
            Case "KeHuBagDel"
                Find(Bags, Arg(Request, "ID"), "物品包").SetAttributeValue("isDel", "true")
                Return BoolReturn(True, "")
            Case "KeHuBagVisIndex"
                Dim Bag = Find(Bags, Arg(Request, "BagID"), "物品包")
                Dim Index = Bags.IndexOf(Bag)
                Bags.RemoveAt(Index)
                Select Case Arg(Request, "isMoveNext")
                    Case "FirstMove" : Bags.Insert(0, Bag)
                    Case "PMove" : Bags.Insert(Math.Max(Index - 1, 0), Bag)
                    Case "NMove" : Bags.Insert(Math.Min(Index + 1, Bags.Count), Bag)
                    Case "LastMove" : Bags.Add(Bag)
                    Case Else : Throw New Exception("移动方式无效:" & Arg(Request, "isMoveNext"))
                End Select
                For i = 0 To Bags.Count - 1
                    Bags(i).SetAttributeValue("VisIndex", i + 1)
                Next
                Return BoolReturn(True, "")
            Case "KeHuBoxSelect"
                Return Boxes.Select(Function(b) Item("wxBoxs", "ID", b.@ID, "BoxTypeIsJieBao", b.@BoxTypeIsJieBao, "isStop", b.@isStop, "KeHuID", b.@KeHuID, "KSName", b.@KSName))
            Case "KeHuBoxEditStop"
                Find(Boxes, Arg(Request, "ID"), "科室").SetAttributeValue("isStop", Arg(Request, "isStop"))
                Return BoolReturn(True, "")
            Case "KeHuBoxEditName"
                If Arg(Request, "NewName").Trim = "" Then Throw New Exception("名称不能为空")
                Find(Boxes, Arg(Request, "ID"), "科室").SetAttributeValue("KSName", Arg(Request, "NewName").Trim)
                Return BoolReturn(True, "")
            Case "KeHuChangePassword"
                If Arg(Request, "OldPassword") <> KeHu.@Password Then Throw New Exception("原密码错误")
                If Arg(Request, "New1") = "" Then Throw New Exception("新密码不能为空")
                If Arg(Request, "New1") <> Arg(Request, "New2") Then Throw New Exception("两次输入的新密码不一致")
                KeHu.SetAttributeValue("Password", Arg(Request, "New1"))
                Return BoolReturn(True, "")
            Case "BagRecSelect"
                Dim Box = Find(Boxes, Arg(Request, "KeShiID"), "科室")
                Return InRange(Recs, Request).Where(Function(r) r.@BoxID = Box.@ID).OrderBy(Function(r) Time(r)).Select(
                    Function(r) Item("BagRec_Rec", "ID", r.@ID, "时间", Time(r), "操作员", r.@操作员, "洁包", Box.@BoxTypeIsJieBao, "科室", Box.@KSName,
                                     "包名", BagName(r), "单价", r.@单价, "数量", r.@数量, "金额", XmlConvert.ToString(Money(r))))
            Case "BagRecChangeNumber"
                Dim NewNumber = CInt(Arg(Request, "NewNumber"))
                If NewNumber < 1 Then Throw New Exception("数量必须大于0")
                Find(Recs, Arg(Request, "RecID"), "记录").SetAttributeValue("数量", NewNumber)
                Return BoolReturn(True, "数量已改为" & NewNumber)
            Case "BagRecDel"
                Find(Recs, Arg(Request, "RecID"), "记录").Remove()
                Return BoolReturn(True, "记录已删除")
            Case "BagRecSumFid2"
                ' The first member sums the clean-pack (洁包) boxes' records, the second the others'.
                Dim JieBao = XmlConvert.ToString(Arg(Request, "SumType") = "FaFang")
                Return From r In InRange(Recs, Request)
                       Let Box = Boxes.First(Function(b) b.@ID = r.@BoxID)
                       Where Box.@BoxTypeIsJieBao = JieBao
                       Group r By 科室 = Box.@KSName, 物品名称 = BagName(r), 单价 = CDec(XmlConvert.ToDecimal(r.@单价)) Into Sum(CInt(r.@数量)), Total = Sum(Money(r))
                       Select Item("BagRecSumFid2Rec", "科室", 科室, "物品名称", 物品名称, "单价", XmlConvert.ToString(单价), "数量", Sum, "金额", XmlConvert.ToString(Total))
            Case Else
                Throw New Exception("不支持的操作:" & Operation)
        End Select
    End Function

    ' The records whose day (yyyyMMdd) lies between the request's BeginDate and EndDate.
    Private Shared Function InRange(ByVal Recs As List(Of XElement), ByVal Request As XElement) As IEnumerable(Of XElement)
        Dim BeginDate = CInt(Arg(Request, "BeginDate")), EndDate = CInt(Arg(Request, "EndDate"))
        Return Recs.Where(Function(r)
                              Dim Day = CInt(Time(r).ToString("yyyyMMdd"))
                              Return Day >= BeginDate AndAlso Day <= EndDate
                          End Function)
    End Function

    Private Shared Function Time(ByVal Rec As XElement) As Date
        Return XmlConvert.ToDateTime(Rec.@时间, XmlDateTimeSerializationMode.Unspecified)
    End Function

    Private Function BagName(ByVal Rec As XElement) As String
        Return Data.Elements("Bag").First(Function(b) b.@ID = Rec.@BagID).@Name
    End Function

    Private Shared Function Money(ByVal Rec As XElement) As Decimal
        Return XmlConvert.ToDecimal(Rec.@单价) * CInt(Rec.@数量)
    End Function
End Class
