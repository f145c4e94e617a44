Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports system.IO.Compression


''' <summary>
''' 公用方法
''' </summary>
''' <remarks></remarks>
Public Class ClsPublic
    ''' <summary>
    ''' 获取毫米转换的像素比例
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property BL() As Single
        Get
            ' The value is fixed and not configurable; every caller that multiplies or divides by
            ' BL uses this same factor.
            Return 3.78F
        End Get
    End Property
    ''' <summary>
    ''' A custom numeric format that always shows two decimal places, rounding the rest away, so
    ''' 3.456 formats as "3.46" and 5 as "5.00".
    ''' </summary>
    Public Property DefDecimalFormatString As String = "0.00"
    ''' <summary>
    ''' Adds a clickable item to the drop-down. The click lambda passes the drop-down button, not
    ''' the new item, as the sender. Any exception the handler throws is shown in a message box
    ''' instead of propagating, so callers never see it.
    ''' </summary>
    Public Function ToolStripItemAdd(ByVal ToolObj As ToolStripDropDownButton, ByVal Text As String, ByVal Evt As EventHandler) As System.Windows.Forms.ToolStripMenuItem
        Return ToolObj.DropDownItems.Add(Text, Nothing, Sub()
                                                      Try
                                                          Evt.Invoke(ToolObj, New EventArgs)
                                                      Catch ex As Exception
                                                          MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
                                                      End Try
                                                  End Sub)
    End Function
    ''' <summary>
    ''' Plain overload with no click handler; the caller wires events onto the returned item itself,
    ''' and no exception wrapping applies to them.
    ''' </summary>
    Public Function ToolStripItemAdd(ByVal ToolObj As ToolStripDropDownButton, ByVal Text As String) As System.Windows.Forms.ToolStripItem
        Return ToolObj.DropDownItems.Add(Text)
    End Function
    ''' <summary>
    ''' Like ToolStripItemAdd, but the click first evaluates Grid(True) and returns silently when
    ''' that yields Nothing, so Evt only runs when the grid's default property returns an object.
    ''' </summary>
    Public Function ToolStripItemAddMustSel(ByVal Grid As xGrid, ByVal ToolObj As ToolStripDropDownButton, ByVal Text As String, ByVal Evt As EventHandler) As System.Windows.Forms.ToolStripMenuItem
        Return ToolObj.DropDownItems.Add(Text, Nothing, Sub()
                                                            Try
                                                                ' This call is inside the Try, so an exception
                                                                ' raised by the grid lookup itself also ends in the
                                                                ' same message box.
                                                                If Grid(True) Is Nothing Then Exit Sub
                                                                Evt.Invoke(ToolObj, New EventArgs)
                                                            Catch ex As Exception
                                                                MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
                                                            End Try
                                                        End Sub)
    End Function
    ''' <summary>
    ''' Same guard pattern as ToolStripItemAddMustSel, but it checks Grid.SelRows(True) instead of
    ''' the grid's default property before invoking the handler.
    ''' </summary>
    Public Function ToolStripItemAddMustSels(ByVal Grid As xGrid, ByVal ToolObj As ToolStripDropDownButton, ByVal Text As String, ByVal Evt As EventHandler) As System.Windows.Forms.ToolStripMenuItem
        Return ToolObj.DropDownItems.Add(Text, Nothing, Sub()
                                                            Try
                                                                If Grid.SelRows(True) Is Nothing Then Exit Sub
                                                                Evt.Invoke(ToolObj, New EventArgs)
                                                            Catch ex As Exception
                                                                MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
                                                            End Try
                                                        End Sub)
    End Function

    ''' <summary>
    ''' Overloads for a ToolStripMenuItem parent mirror the ToolStripDropDownButton ones above, so
    ''' nested submenus get the same error wrapping; the sender passed to Evt is this parent menu
    ''' item.
    ''' </summary>
    Public Function ToolStripItemAdd(ByVal ToolObj As ToolStripMenuItem, ByVal Text As String, ByVal Evt As EventHandler) As System.Windows.Forms.ToolStripMenuItem
        Return ToolObj.DropDownItems.Add(Text, Nothing, Sub()
                                                            Try
                                                                Evt.Invoke(ToolObj, New EventArgs)
                                                            Catch ex As Exception
                                                                MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
                                                            End Try
                                                        End Sub)
    End Function
    Public Function ToolStripItemAdd(ByVal ToolObj As ToolStripMenuItem, ByVal Text As String) As System.Windows.Forms.ToolStripItem
        Return ToolObj.DropDownItems.Add(Text)
    End Function
    ''' <summary>
    ''' Selection-guarded variant for submenu items; Evt is skipped with no message when Grid(True)
    ''' returns Nothing.
    ''' </summary>
    Public Function ToolStripItemAddMustSel(ByVal Grid As xGrid, ByVal ToolObj As ToolStripMenuItem, ByVal Text As String, ByVal Evt As EventHandler) As System.Windows.Forms.ToolStripMenuItem
        Return ToolObj.DropDownItems.Add(Text, Nothing, Sub()
                                                            Try
                                                                If Grid(True) Is Nothing Then Exit Sub
                                                                Evt.Invoke(ToolObj, New EventArgs)
                                                            Catch ex As Exception
                                                                MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
                                                            End Try
                                                        End Sub)
    End Function
    ''' <summary>
    ''' Multi-row guarded variant for submenu items; it behaves like the version at the top but
    ''' checks SelRows(True).
    ''' </summary>
    Public Function ToolStripItemAddMustSels(ByVal Grid As xGrid, ByVal ToolObj As ToolStripMenuItem, ByVal Text As String, ByVal Evt As EventHandler) As System.Windows.Forms.ToolStripMenuItem
        Return ToolObj.DropDownItems.Add(Text, Nothing, Sub()
                                                            Try
                                                                If Grid.SelRows(True) Is Nothing Then Exit Sub
                                                                Evt.Invoke(ToolObj, New EventArgs)
                                                            Catch ex As Exception
                                                                MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
                                                            End Try
                                                        End Sub)
    End Function

    ''' <summary>
    ''' Shows an open dialog limited to .jpg files. A cancelled or closed dialog returns an info
    ''' object built from an empty name, whose Cancel stays True, so callers test Cancel rather than
    ''' comparing FileName.
    ''' </summary>
    Public Function GetPicFile() As ClsPicFileInfo
        Dim FileDig As New OpenFileDialog
        FileDig.FileName = ""
        FileDig.Filter = "*.jpg|*.jpg"
        If Not FileDig.ShowDialog = Windows.Forms.DialogResult.OK Then
            Return New ClsPicFileInfo("")
        Else
            Return New ClsPicFileInfo(FileDig.FileName)
        End If
    End Function
    ''' <summary>
    ''' Wraps GetPicFile with a size limit in bytes. A file longer than MaxByte shows a message and
    ''' is reported exactly like a cancel, so callers need only check Cancel.
    ''' </summary>
    Public Function GetPicFile(ByVal MaxByte As Long) As ClsPicFileInfo
        Dim MyReturn As ClsPicFileInfo

        MyReturn = GetPicFile()
        ' The FileInfo below would be built on an empty path, so the cancel case must return
        ' before it.
        If MyReturn.Cancel Then Return MyReturn

        Dim tmpFileInfo As New FileInfo(MyReturn.FileName)
        ' The comparison is strict, so a file exactly MaxByte long is accepted.
        If tmpFileInfo.Length > MaxByte Then
            MsgBox("文件太大", MsgBoxStyle.Information)
            Return New ClsPublic.ClsPicFileInfo("")
        End If

        Return MyReturn
    End Function
    Public Class ClsPicFileInfo
        ''' <summary>
        ''' Cancel starts True and is cleared only by the constructor when it receives a non-empty
        ''' name; an empty or Nothing name leaves both defaults in place.
        ''' </summary>
        Public Property Cancel As Boolean = True '是否取消
        Public Property FileName As String = "" '文件全名
        Public Sub New(ByVal FileName As String)
            If String.IsNullOrEmpty(FileName) Then
            Else
                Me.FileName = FileName
                Me.Cancel = False
            End If
        End Sub
        ''' <summary>
        ''' Path.GetExtension keeps the leading dot, for example ".jpg", and gives "" when the name
        ''' has no extension.
        ''' </summary>
        Public ReadOnly Property FileEx() As String
            Get
                Return Path.GetExtension(FileName)
            End Get
        End Property
        ''' <summary>
        ''' This is the cache for GuidFileName. The empty string means "not generated yet".
        ''' </summary>
        Private mGuidFileName As String = ""
        Public ReadOnly Property GuidFileName() As String
            Get
                ' The name is built on first read and then reused, so repeated reads on one
                ' instance return the same name. Format "N" gives 32 hex digits with no hyphens,
                ' followed by the original extension.
                If mGuidFileName = "" Then mGuidFileName = Guid.NewGuid.ToString("N") & FileEx
                Return mGuidFileName
            End Get
        End Property
        Public ReadOnly Property FileData() As Byte()
            Get
                ' Each access reads the whole file from disk again. It throws if the file is gone
                ' or if the object was built from an empty name.
                Return File.ReadAllBytes(FileName)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Returns the chosen save path, or "" when the dialog is not confirmed with OK, so callers
    ''' test for the empty string.
    ''' </summary>
    Public Function GetSavePicFile() As String
        Dim FileDig As New SaveFileDialog
        FileDig.FileName = ""
        FileDig.Filter = "*.jpg|*.jpg"
        If Not FileDig.ShowDialog = Windows.Forms.DialogResult.OK Then
            Return ""
        End If

        Return FileDig.FileName
    End Function


    ''' <summary>
    ''' 获取返回日期信息
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ClsReturnDate
        ''' <summary>
        ''' This public field is the only input of the class. Every property below formats it, and
        ''' only the date part matters to the day-bound properties.
        ''' </summary>
        Public NowDate As DateTime
        ''' <summary>
        ''' 获取开始日期为当天的0时0分0秒
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property BeginDate() As DateTime
            Get
                ' The string is turned back into a DateTime by implicit conversion, which parses
                ' it with the current culture, and the time is forced to midnight.
                Return NowDate.ToString("yyyy-MM-dd") & " 00:00:00"
            End Get
        End Property
        ''' <summary>
        ''' 获取结束日期为当天的23时59分59秒
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property EndDate() As DateTime
            Get
                ' The time is forced to 23:59:59, so a range from BeginDate to EndDate covers the
                ' whole day down to the second, but not fractions of the last second.
                Return NowDate.ToString("yyyy-MM-dd") & " 23:59:59"
            End Get
        End Property
        Public ReadOnly Property IntDate() As Int32
            Get
                ' The eight-digit "yyyyMMdd" string is implicitly converted to Int32, giving a
                ' number whose digits read year, month and day in order. GetDate(Int32) reverses
                ' this form.
                Return NowDate.ToString("yyyyMMdd")
            End Get
        End Property
        Public ReadOnly Property MiddleDate() As DateTime
            Get
                ' The time is fixed at noon of the same day, which keeps the value well inside the
                ' day.
                Return NowDate.ToString("yyyy-MM-dd") & " 12:00:00"
            End Get
        End Property
        Public ReadOnly Property FyyyyMMdd() As String
            Get
                Return NowDate.ToString("yyyy-MM-dd")
            End Get
        End Property
        Public ReadOnly Property FyyyyMMddHHmmss() As String
            Get
                Return NowDate.ToString("yyyy-MM-dd HH:mm:ss")
            End Get
        End Property
    End Class
    ''' <summary>
    ''' 获取时间方式先, readonly只支持get访问,get,set都支持，writeonly只支持set访问
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public ReadOnly Property GetDate(ByVal isDate As DateTime) As ClsReturnDate
        Get
            ' Each access builds a fresh ClsReturnDate, so instances are never shared between
            ' callers.
            Dim MyReturn As New ClsReturnDate
            MyReturn.NowDate = isDate
            Return MyReturn
        End Get
    End Property
    ''' <summary>
    ''' Accepts the compact yyyyMMdd integer form that IntDate produces.
    ''' </summary>
    Default Public ReadOnly Property GetDate(ByVal isDate As Int32) As ClsReturnDate
        Get
            Dim MyReturn As New ClsReturnDate

            Dim NowStrDate As String = isDate.ToString
            ' The length check only guards the Substring calls below. A value of the right length
            ' with an impossible month or day still fails later, when the string is converted to
            ' DateTime.
            If Not NowStrDate.Length = 8 Then
                Throw New Exception("无效日期")
            End If

            ' Digits 0-3, 4-5 and 6-7 are joined with hyphens and implicitly parsed into NowDate.
            MyReturn.NowDate = NowStrDate.Substring(0, 4) & "-" & NowStrDate.Substring(4, 2) & "-" & NowStrDate.Substring(6, 2)
            Return MyReturn
        End Get
    End Property

    Public Class ClsBool
        Public Property Value As Boolean
        Public Sub New(ByVal Bool As Boolean)
            Me.Value = Bool
        End Sub
        ''' <summary>
        ''' Only the exact text "是" gives True. Any other text, including "否", an empty string or
        ''' Nothing, gives False.
        ''' </summary>
        Public Sub New(ByVal BoolText As String)
            If BoolText = "是" Then
                Me.Value = True
            Else
                Me.Value = False
            End If
        End Sub
        ''' <summary>
        ''' Gives the reverse mapping of the string constructor, so text produced here parses back
        ''' to the same Value.
        ''' </summary>
        Public ReadOnly Property ValueCn() As String
            Get
                If Value Then
                    Return "是"
                Else
                    Return "否"
                End If
            End Get
        End Property
    End Class
    Public Function GetBool(ByVal Bool As Boolean) As ClsBool
        Return New ClsBool(Bool)
    End Function
    Public Function GetBool(ByVal BoolVal As String) As ClsBool
        Return New ClsBool(BoolVal)
    End Function

    ''' <summary>
    ''' 检查文本数值结果
    ''' </summary>
    ''' <remarks></remarks>
#Region "文本数值测试"
    ''' <summary>
    ''' Decides whether an empty textbox passes TextboxTest without any further checks.
    ''' </summary>
    Public Enum EnTextNull
        CanNullText
        CannotNullText
    End Enum
    ''' <summary>
    ''' Chooses which parse and range check TextboxTest applies to the textbox text.
    ''' </summary>
    Public Enum EnTextValueType
        TextValue
        IntValue
        DecValue
    End Enum
#End Region
    ''' <summary>
    ''' 验证文本数值
    ''' </summary>
    ''' <param name="ValueType"></param>
    ''' <param name="ValueMin"></param>
    ''' <param name="Obj"></param>
    ''' <param name="CanTextNull"></param>
    ''' <param name="ValueMax"></param>
    ''' <remarks></remarks>
    Public Sub TextboxTest(ByVal Obj As TextBox, Optional ByVal ValueType As EnTextValueType = EnTextValueType.TextValue, Optional ByVal CanTextNull As EnTextNull = EnTextNull.CannotNullText, Optional ByVal ValueMin As Decimal = 0, Optional ByVal ValueMax As Decimal = 999999999)
        ' Raises an exception with a user-facing message on failure and returns normally on
        ' success, so callers validate several boxes in a Try and show the first message.
        Dim tmpV As String = Obj.Text
        Dim ValueInt As Integer
        Dim ValueDec As Decimal
        ' With CanNullText, empty text returns at once, skipping even the numeric parse. With
        ' CannotNullText, empty text reaches the Select and fails as empty text or as an invalid
        ' number, depending on ValueType.
        If CanTextNull = EnTextNull.CanNullText AndAlso String.IsNullOrEmpty(tmpV) Then Exit Sub

        Select Case ValueType
            Case EnTextValueType.TextValue
                If CanTextNull = EnTextNull.CannotNullText Then
                    If String.IsNullOrEmpty(tmpV) Then Throw New Exception("至少一个输入项为空值")
                End If
            Case EnTextValueType.IntValue
                ' Integer.TryParse rejects decimals and values outside Int32, so "1.5" fails here
                ' even when the range would allow it.
                If Not Integer.TryParse(tmpV, ValueInt) Then Throw New Exception("输入了无效数字")
                ' Both bounds are inclusive. With the defaults, 0 and 999999999 pass, while -1
                ' fails.
                If ValueInt < ValueMin Or ValueInt > ValueMax Then
                    Throw New Exception("至少一个输入项值不能小于" & ValueMin & "，且不能大于" & ValueMax)
                End If
            Case EnTextValueType.DecValue
                If Not Decimal.TryParse(tmpV, ValueDec) Then Throw New Exception("输入了无效数字")
                If ValueDec < ValueMin Or ValueDec > ValueMax Then
                    Throw New Exception("至少一个输入项值不能小于" & ValueMin & "，且不能大于" & ValueMax)
                End If
        End Select
    End Sub
#Region "加密方式"

    Public Enum EnMD5Type
        Bit16
        Bit32
    End Enum
    Public Function MD5(ByVal strSource As String, Optional ByVal MD5Type As EnMD5Type = EnMD5Type.Bit32) As String
        Dim tmpByte() As Byte
        ' ASCII encoding turns every non-ASCII character into '?' before hashing, so the digest
        ' covers that replaced text.
        tmpByte = (New System.Text.ASCIIEncoding).GetBytes(strSource)
        Return MD5Array(tmpByte, MD5Type)
    End Function

    Public Function MD5Array(ByVal isSource() As Byte, Optional ByVal MD5Type As EnMD5Type = EnMD5Type.Bit32) As String
        ' The MD5 hash is always 16 bytes.
        Dim ByteSignature() As Byte = System.Security.Cryptography.CryptoConfig.CreateFromName("MD5").ComputeHash(isSource)

        Dim HexText As String = ""
        Select Case MD5Type
            Case EnMD5Type.Bit16
                ' The short form keeps the middle 8 bytes, indexes 4 to 11, which gives 16 hex
                ' characters instead of 32.
                For i As Integer = 4 To 11
                    ' Hex returns uppercase digits with no leading zero, so PadLeft and ToLower
                    ' make each byte two lowercase digits; for example, byte 10 becomes "0a".
                    HexText &= Hex(ByteSignature(i)).PadLeft(2, "0").ToLower
                Next
            Case Else
                For i As Integer = 0 To 15
                    HexText &= Hex(ByteSignature(i)).PadLeft(2, "0").ToLower
                Next
        End Select


        Return HexText

    End Function

    ''' <summary>
    ''' Des3加密串
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Des3(ByVal Text As String) As String
        Get
            ' Each read builds a new Simple3Des from the stored setting. The output is the Base64
            ' form of the encrypted UTF-16 text.
            Return m3DesCls.EncryptData(Text)
        End Get
    End Property
    ''' <summary>
    ''' Des3解密密串
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property UnDes3(ByVal Text As String, Optional ByVal isThrowError As Boolean = True) As String
        Get
            Dim MyReturn As String
            ' When isThrowError is False, any failure gives "" instead of an exception, such as
            ' text that is not Base64 or bytes that do not decrypt with the configured key. This
            ' makes a failed decryption look the same as an empty plaintext.
            If isThrowError Then
                MyReturn = m3DesCls.DecryptData(Text)
            Else
                Try
                    MyReturn = m3DesCls.DecryptData(Text)
                Catch ex As Exception
                    MyReturn = ""
                End Try
            End If
            Return MyReturn
        End Get
    End Property

    Private ReadOnly Property m3DesCls() As Simple3Des
        Get
            ' The key comes from My.Settings on every access, so a changed setting applies to the
            ' next call, and text encrypted under the old key no longer decrypts.
            Return New Simple3Des(My.Settings.Des3Key)
        End Get
    End Property

    ''' <summary>
    ''' Converts an amount into uppercase Chinese money text. Each digit of the two-decimal amount
    ''' is paired, from the right, with a unit from CashList, and the Replace passes then strip
    ''' empty positions. A negative amount puts "-" into sNum and makes CInt throw. An amount with
    ''' more than 21 digits runs past CashList.
    ''' </summary>
    Public Function NMoneyToSMoney(ByVal NMoney As Decimal) As String
        Dim Cash As String = "分,角,圆,拾,佰,仟,万,拾,佰,仟,亿,拾,佰,仟,万亿,兆,拾,佰,仟,万,亿"
        Dim CashList As String() = Cash.Split(",")

        Dim Wei As String = "零,壹,贰,叁,肆,伍,陆,柒,捌,玖"
        Dim Weis As String() = Wei.Split(",")

        ' Removing the point after formatting with two decimals makes the last two digits the fen
        ' and jiao positions; 1005.30 becomes "100530".
        Dim sNum As String = NMoney.ToString("0.00").Replace(".", "")
        Dim ilen As Integer = sNum.Length
        Dim ArrayNum() As Char
        Dim sResult As String = ""
        Dim l As Integer
        ArrayNum = sNum.ToCharArray
        ' Reversing puts the lowest unit first, so index l matches CashList(l). Prepending then
        ' rebuilds the highest-first order: 1005.30 yields 壹仟零佰零拾伍圆叁角零分.
        Array.Reverse(ArrayNum)
        l = 0
        For Each obj As Char In ArrayNum
            sResult = Weis(CInt(CStr(obj))) & CashList(l) & sResult
            l += 1
        Next
        ' This trace continues 1005.30: dropping 零分 and turning 零佰 and 零拾 into 零 gives 壹仟零零伍圆叁角.
        sResult = Replace(sResult, "零分", "")
        sResult = Replace(sResult, "零角", "")
        sResult = Replace(sResult, "零拾", "零")
        sResult = Replace(sResult, "零佰", "零")
        sResult = Replace(sResult, "零仟", "零")
        ' Repeated collapsing leaves a single 零 for any run of zero digits, so the example becomes
        ' 壹仟零伍圆叁角.
        While InStr(sResult, "零零") > 0
            sResult = Replace(sResult, "零零", "零")
        End While
        ' These passes only run after zeros are collapsed, so a zero just before 万 or 圆 is dropped
        ' instead of being left next to the unit.
        sResult = Replace(sResult, "零万", "万")
        sResult = Replace(sResult, "亿万", "亿")
        sResult = Replace(sResult, "零圆", "圆")
        ' Amounts that do not end in 分 get 整; the example ends as 壹仟零伍圆叁角整.
        If Not Right(sResult, 1) = "分" Then sResult += "整"
        Return sResult
    End Function



#End Region

#Region "GZip压缩方式"
    ''' <summary>
    ''' The writer and gzip stream must be closed before ToArray, because closing writes the last
    ''' compressed block and the gzip footer. MemoryStream.ToArray still works after the stream is
    ''' closed.
    ''' </summary>
    Public Function GZip(ByVal Value As Byte()) As Byte()
        Dim ms As New System.IO.MemoryStream()
        Dim GS As New System.IO.Compression.GZipStream(ms, IO.Compression.CompressionMode.Compress)
        Dim btw As New System.IO.BinaryWriter(GS)
        btw.Write(Value)
        btw.Close()
        GS.Close()
        ms.Close()
        Return ms.ToArray()
    End Function
    ''' <summary>
    ''' UTF-8 is the encoding here, and UnZipString uses the same one, so the two round-trip any
    ''' string.
    ''' </summary>
    Public Function GZipString(ByVal Text As String) As Byte()
        Return GZip(System.Text.Encoding.UTF8.GetBytes(Text))
    End Function
    Public Function UnZipString(ByVal Text As Byte()) As String
        Return System.Text.Encoding.UTF8.GetString(UnZip(Text))
    End Function
    ''' <summary>
    ''' Reads one byte at a time until ReadByte throws at the end of the stream. Every exception
    ''' ends the loop the same way, so the bytes read so far are returned without an error.
    ''' </summary>
    Public Function UnZip(ByVal Value As Byte()) As Byte()
        Dim ms As New System.IO.MemoryStream(Value)
        Dim gzip As New System.IO.Compression.GZipStream(ms, System.IO.Compression.CompressionMode.Decompress)
        Dim br As New System.IO.BinaryReader(gzip)
        Dim tmp As New List(Of Byte)

        Try
            While (True)
                tmp.Add(br.ReadByte())
            End While
        Catch ex As Exception

        End Try

        Return tmp.ToArray
    End Function
#End Region

    Private NotInheritable Class Simple3Des
        Implements IDisposable

        Private TripleDes As TripleDESCryptoServiceProvider

        ''' <summary>
        ''' Hashes the UTF-16 bytes of key with SHA-1, which gives 20 bytes, then resizes the digest
        ''' to length bytes with ReDim Preserve, so the result always fits the size TripleDES asks
        ''' for.
        ''' </summary>
        Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
            Dim sha1 As SHA1CryptoServiceProvider = Nothing
            Dim hash() As Byte = Nothing
            Try
                sha1 = New SHA1CryptoServiceProvider
                Dim keyBytes() As Byte = Encoding.Unicode.GetBytes(key)
                hash = sha1.ComputeHash(keyBytes)
                ReDim Preserve hash(length - 1)
            Finally
                If Not IsNothing(sha1) Then sha1.Dispose()
            End Try
            Return hash
        End Function

        Public Sub New(ByVal key As String)
            TripleDes = New TripleDESCryptoServiceProvider
            ' KeySize and BlockSize are in bits, so dividing by 8 gives the byte counts.
            TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
            ' The IV comes from a fixed input, so every instance built with the same key gets the
            ' same key and IV. That is what lets one instance decrypt what another instance
            ' encrypted.
            TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
        End Sub

        Public Function EncryptData(ByVal plaintext As String) As String
            ' Unicode here means UTF-16, and DecryptData decodes with the same encoding.
            Dim plaintextBytes() As Byte = Encoding.Unicode.GetBytes(plaintext)
            Dim ms As New MemoryStream
            Dim encStream As New CryptoStream(ms, TripleDes.CreateEncryptor(), CryptoStreamMode.Write)
            encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
            ' FlushFinalBlock pads and writes the last block. Without it, ms would miss the end of
            ' the ciphertext.
            encStream.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray)
        End Function

        Public Function DecryptData(ByVal encryptedtext As String) As String
            ' FromBase64String throws on text that is not valid Base64, before any decryption
            ' starts.
            Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)
            Dim ms As New MemoryStream
            Dim decStream As New CryptoStream(ms, TripleDes.CreateDecryptor(), CryptoStreamMode.Write)
            decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
            ' FlushFinalBlock removes the padding and throws a CryptographicException when the
            ' padding is invalid, for example when the key differs from the one used to encrypt.
            decStream.FlushFinalBlock()
            Return Encoding.Unicode.GetString(ms.ToArray)
        End Function

        Protected Sub Dispose(ByVal disposing As Boolean)
            ' Only the explicit Dispose path frees the provider, because no finalizer calls this
            ' with disposing False.
            If disposing Then TripleDes.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
    End Class
End Class
''' <summary>
''' Msg and RetBool come from the base type. These constructors just fill them in, to give a failure
''' result, a success result, or an explicit one.
''' </summary>
Public Class ClsBoolReturn
    Inherits evnoRia.AppWS.ClsBoolReturn

    ''' <summary>
    ''' A message alone always means failure, with RetBool set to False.
    ''' </summary>
    Sub New(ByVal Msg As String)
        Me.Msg = Msg
        Me.RetBool = False
    End Sub

    ''' <summary>
    ''' 新建对象，并且是成功的，成功信息为ok
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        Me.RetBool = True
        Me.Msg = "ok"
    End Sub

    ''' <summary>
    ''' Lets the caller set both fields, for example a success result that carries a message other
    ''' than "ok".
    ''' </summary>
    Sub New(ByVal Msg As String, ByVal RetBool As Boolean)
        Me.Msg = Msg
        Me.RetBool = RetBool
    End Sub
End Class
