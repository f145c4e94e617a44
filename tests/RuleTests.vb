' The rules the screens rest on: ClsPublic's dates and money, ModPublic's text helpers and
' ClsDB.ShellWebService.
Public Class RuleTests
    <Fact>
    Public Sub DatesSpanTheWholeDayAndEightDigitDaysAreRequired()
        ' BP built from a DateTime spans its whole day and gives the day as yyyyMMdd.
        Dim D = DB.BP(#12/15/2026 10:20:30 AM#)
        Assert.Equal(#12/15/2026#, D.BeginDate)
        Assert.Equal(#12/15/2026 11:59:59 PM#, D.EndDate)
        Assert.Equal(20261215, D.IntDate)
        Assert.Equal("2026-12-15 10:20:30", D.FyyyyMMddHHmmss)
        Assert.Equal("2026-02-03", DB.BP(20260203).FyyyyMMdd)
        ' 2026023 has seven digits and is refused as 无效日期.
        Assert.Equal("无效日期", Assert.Throws(Of Exception)(Function() DB.BP(2026023)).Message)
    End Sub

    <Fact>
    Public Sub MoneyIsWrittenInCapitalCharacters()
        ' A run of zeros inside an amount is written as a single 零, and a whole amount ends with
        ' 整; 10050 gives 壹万零伍拾圆整.
        Assert.Equal("壹仟贰佰叁拾肆圆伍角陆分", DB.BP.NMoneyToSMoney(1234.56D))
        Assert.Equal("壹佰圆整", DB.BP.NMoneyToSMoney(100D))
        Assert.Equal("壹仟零伍圆整", DB.BP.NMoneyToSMoney(1005D))
        Assert.Equal("壹拾万圆整", DB.BP.NMoneyToSMoney(100000D))
        Assert.Equal("壹仟万圆整", DB.BP.NMoneyToSMoney(10000000D))
        Assert.Equal("壹亿圆整", DB.BP.NMoneyToSMoney(100000000D))
        Assert.Equal("壹万零伍拾圆整", DB.BP.NMoneyToSMoney(10050D))
    End Sub

    <Fact>
    Public Sub Des3TakesItsKeyFromTheSettings()
        Dim Sealed = DB.BP.Des3("存包柜")
        Assert.Equal("存包柜", DB.BP.UnDes3(Sealed))
        ' A different Des3Key gives a different result for the same text.
        evnoRia.My.MySettings.Default("Des3Key") = "另一个密钥"
        Try
            Assert.NotEqual(Sealed, DB.BP.Des3("存包柜"))
        Finally
            ' Reload puts the saved key back even when the assertion fails, so later tests use the
            ' saved key.
            evnoRia.My.MySettings.Default.Reload()
        End Try
        ' With the key restored, the output equals the first result, so Des3 gives the same output
        ' for the same text and key.
        Assert.Equal(Sealed, DB.BP.Des3("存包柜"))
    End Sub

    <Fact>
    Public Sub TextHelpersCutAndConvertAsTheReportsNeed()
        Assert.Equal("45", ModPublic.Right("12345", 2))
        Assert.Equal("12", ModPublic.Left("12345", 2))
        Assert.Equal("12345", ModPublic.Left("12345", 9))
        Assert.Null(ModPublic.Right(Nothing, 2))
        ' A department's combo item ends with its ID after 200 characters of padded name.
        Assert.Equal(15, ToInteger(ModPublic.Right("洁:" & "ICU".PadRight(200) & "15", 20)))
        Assert.Equal("值'abc'无法转换为数字", Assert.Throws(Of Exception)(Function() ToInteger("abc")).Message)
        Assert.Equal(12.5D, ToDecimal("12.50"))
    End Sub

    <Fact>
    Public Sub ServiceRepliesThrowTheirMessageWhenRefused()
        Dim Refused As New ClsBoolReturn("拒绝")
        ' A refused reply throws its Msg and also keeps it in ShellWebServiceLastMsg.
        Assert.Equal("拒绝", Assert.Throws(Of Exception)(Function() DB.ShellWebService(Refused)).Message)
        Assert.Equal("拒绝", DB.ShellWebServiceLastMsg)
        Dim Accepted As New AppWS.ClsBoolReturn With {.RetBool = True, .Msg = "key"}
        ' An accepted reply is handed back as the same object.
        Assert.Same(Accepted, DB.ShellWebService(Accepted))
    End Sub
End Class
