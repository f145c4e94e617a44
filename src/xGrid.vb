Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class xGrid
    Inherits DataGridView
    ''' <summary>
    ''' Holds the last non-Nothing array given to DataSourceWebserviceArray. Its getter returns this
    ''' array, not the DataTable that was built from it.
    ''' </summary>
    Private mWebserviceArrayObject As Object()
    ''' <summary>
    ''' Records the compressed bytes from the last successful DataSourceWebserviceZIPByteArray call.
    ''' It is assigned only after deserialization succeeds, so a failed call leaves the previous
    ''' value in place.
    ''' </summary>
    Private mDataSourceWebserviceZIPByteArray As Byte()

    ''' <summary>
    ''' Binds an array of plain objects by copying their public property values into a new
    ''' DataTable. Each property of the first element's type becomes one column. A Nothing value is
    ''' ignored and the current binding stays.
    ''' </summary>
    Public Property DataSourceWebserviceArray As Object()
        Set(value As Object())
            ' Nothing is rejected before the field is touched, so both the getter and the current
            ' binding keep their earlier values.
            If value Is Nothing Then Exit Property
            mWebserviceArrayObject = value
            ' An empty array skips the table build and is bound as it is, so the grid shows no
            ' rows and no property columns.
            If mWebserviceArrayObject.Count > 0 Then
                Dim dt As New DataTable

                ' The first element alone defines the schema. The later GetValue calls reuse these
                ' PropertyInfo objects, so every element must expose the same properties as
                ' element 0. For example, two objects of a type with properties Id As Integer and
                ' Name As String give an Integer column "Id", a String column "Name" and two rows.
                Dim ps() = mWebserviceArrayObject(0).GetType.GetProperties
                For Each p In ps
                    dt.Columns.Add(p.Name, p.PropertyType)
                Next
                ' Rows are appended in array order. Each row's values are collected in the same
                ' order as ps, so they line up with the columns created above.
                For i = 0 To mWebserviceArrayObject.Count - 1
                    Dim addObjs As New List(Of Object)
                    For Each p In ps
                        addObjs.Add(p.GetValue(mWebserviceArrayObject(i), Nothing))
                    Next
                    dt.Rows.Add(addObjs.ToArray)
                Next
                ' Goes through the shadowing DataSource setter below, so DataRefreshing is raised
                ' while the grid rebinds.
                Me.DataSource = dt
            Else
                Me.DataSource = mWebserviceArrayObject
            End If

        End Set
        Get
            Return mWebserviceArrayObject
        End Get
    End Property

    ''' <summary>
    ''' Unpacks a byte array through BP.UnZip, deserializes the result as a DataTable with a
    ''' BinaryFormatter, and binds it. Any exception propagates to the caller, including a
    ''' SerializationException from the binder or an InvalidCastException when the graph is not a
    ''' DataTable.
    ''' </summary>
    Public Sub DataSourceWebserviceZIPByteArray(Value As Byte())
        Dim ms As New MemoryStream(BP.UnZip(Value))
        Dim bf As New BinaryFormatter()
        ' The binder is set before Deserialize so that every type name in the stream is checked
        ' against DataTableBinder's list before it is resolved.
        bf.Binder = New DataTableBinder
        Me.DataSource = DirectCast(bf.Deserialize(ms), DataTable)
        ' The bytes are stored only after the bind succeeds.
        mDataSourceWebserviceZIPByteArray = Value
    End Sub
    '只允许读出DataTable及其序列化所用的类型，其他类型拒绝
    Private Class DataTableBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        ''' <summary>
        ''' These are the exact full type names, without assembly names, that BindToType accepts.
        ''' The match is case-sensitive and uses the whole string, because Array.IndexOf compares
        ''' with String equality.
        ''' </summary>
        Private Shared ReadOnly TypeNames As String() = {"System.Data.DataTable", "System.Data.SerializationFormat", "System.Data.MappingType", "System.Data.DataSetDateTime", "System.Data.PropertyCollection",
            "System.Version", "System.UnitySerializationHolder", "System.Collections.ArrayList", "System.Collections.BitArray", "System.Collections.Hashtable"}
        ''' <summary>
        ''' Called by the formatter for each type it meets in the stream. A type name not in
        ''' TypeNames stops deserialization with a SerializationException that names the type. The
        ''' assemblyName argument is not examined.
        ''' </summary>
        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            If Array.IndexOf(TypeNames, typeName) < 0 Then Throw New System.Runtime.Serialization.SerializationException("不允许的类型:" & typeName)
            ' Returning Nothing lets the formatter resolve a permitted type the usual way, from
            ' the assembly and type names in the stream.
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' Stays True while the DataSource setter rebinds. RefreshedReSelectRowUse reads it so that
    ''' selection changes fired by rebinding do not overwrite OldSelectRowValueID.
    ''' </summary>
    Public Property DataRefreshing As Boolean = False
    ''' <summary>
    ''' Shadows the base DataSource so that every bind made through xGrid is bracketed by the
    ''' DataRefreshing flag. Code that assigns through a DataGridView reference reaches the base
    ''' property and skips the flag.
    ''' </summary>
    Public Overloads Property DataSource As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(value As Object)
            ' The flag has to be set before the base assignment because SelectionChanged fires
            ' synchronously during the rebind.
            DataRefreshing = True
            MyBase.DataSource = value
            DataRefreshing = False
        End Set
    End Property
    Private mDataSourceEditTable As Object()
    ''' <summary>
    ''' Fills the grid with unbound columns and rows taken from the public properties of an object
    ''' array, so cells can be edited in place. Boolean properties get checkbox columns and all
    ''' other properties get text columns. Nothing is ignored; an empty array leaves the grid with
    ''' no rows and no columns.
    ''' </summary>
    Public Property DataSourceEditTable As Object()
        Get
            Return mDataSourceEditTable
        End Get
        Set(value As Object())
            ' Nothing returns before the grid is cleared, so the current contents stay.
            If value Is Nothing Then Exit Property
            mDataSourceEditTable = value
            ' Rows are cleared before columns, and the new columns are added before any row,
            ' because Rows.Add with an object array fills cells by column position.
            Me.Rows.Clear()
            Me.Columns.Clear()
            If mDataSourceEditTable.Count > 0 Then
                ' As with DataSourceWebserviceArray, the first element's type defines both the
                ' columns and the property order used to read every later element.
                Dim ps() = mDataSourceEditTable(0).GetType.GetProperties
                For Each p In ps
                    If p.PropertyType Is GetType(Boolean) Then
                        Dim c As New DataGridViewCheckBoxColumn
                        c.Name = p.Name
                        c.HeaderText = p.Name
                        Columns.Add(c)
                    Else
                        Dim c As New DataGridViewTextBoxColumn
                        c.Name = p.Name
                        c.HeaderText = p.Name
                        Columns.Add(c)
                    End If
                Next
                ' Each Rows.Add call takes the values in ps order, which matches the column order
                ' created above. For example, properties Done As Boolean and Title As String give
                ' a checkbox in cell 0 and text in cell 1.
                For i = 0 To mDataSourceEditTable.Count - 1
                    Dim addObjs As New List(Of Object)
                    For Each p In ps
                        addObjs.Add(p.GetValue(mDataSourceEditTable(i), Nothing))
                    Next
                    Me.Rows.Add(addObjs.ToArray)
                Next
            Else

            End If
        End Set
    End Property
    ''' <summary>
    ''' Raised at the begin, step and end of each progress run, whether or not JinDuTiao and
    ''' JinDuTiaoLab are set. The JDTType of the arguments tells which of the three it is.
    ''' </summary>
    Public Event AJinDuTiao(sender As Object, e As JinDuTiaoEventArgs)
    Public Property JinDuTiao As ToolStripProgressBar
    Public Property JinDuTiaoLab As ToolStripStatusLabel
    Private Property JinDuTiaoLastCount As Integer = 0
    Private Property JinDuTiaoBeginTime As DateTime = Now()
    ''' <summary>
    ''' Starts a progress run of Count steps. It resets the optional bar to 0 with Maximum Count,
    ''' writes the optional label, raises AJinDuTiao, and records the count and start time that
    ''' JinDuTiaoValue and JinDuTiaoEnd use later.
    ''' </summary>
    Public Sub JinDuTiaoBegin(Count As Integer)
        If Not Me.JinDuTiaoLab Is Nothing Then JinDuTiaoLab.Text = "开始,共:" & Count
        If Not Me.JinDuTiao Is Nothing Then
            Me.JinDuTiao.Visible = True
            Me.JinDuTiao.Value = 0
            Me.JinDuTiao.Maximum = Count
        End If
        RaiseEvent AJinDuTiao(Me, New JinDuTiaoEventArgs(JinDuTiaoEventArgs.JinDuTiaoEventArgsType.BeginJDT, Count, 0))
        ' The start time is taken after the event is raised, so time spent in subscriber handlers
        ' here is not included in the elapsed seconds that JinDuTiaoEnd reports.
        Me.JinDuTiaoBeginTime = Now()
        Me.JinDuTiaoLastCount = Count
        ' DoEvents lets the form repaint the bar and label during long loops on the UI thread. It
        ' also lets other queued UI input run at this point.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Reports step Index of the current run. The value is written straight to the bar, so it must
    ''' stay within 0 and the Count given to JinDuTiaoBegin, because a ProgressBar throws for values
    ''' outside Minimum to Maximum.
    ''' </summary>
    Public Sub JinDuTiaoValue(Index As Integer)
        If Not Me.JinDuTiaoLab Is Nothing Then JinDuTiaoLab.Text = "进度:" & Index & "/" & JinDuTiaoLastCount
        If Not Me.JinDuTiao Is Nothing Then
            Me.JinDuTiao.Value = Index
        End If
        RaiseEvent AJinDuTiao(Me, New JinDuTiaoEventArgs(JinDuTiaoEventArgs.JinDuTiaoEventArgsType.ValueChange, JinDuTiaoLastCount, Index))
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Finishes the run. It hides and resets the optional bar, writes the elapsed seconds since the
    ''' last JinDuTiaoBegin to four decimals, and raises EndJDT with both Count and Index equal to
    ''' the stored count.
    ''' </summary>
    Public Sub JinDuTiaoEnd()
        If Not Me.JinDuTiaoLab Is Nothing Then JinDuTiaoLab.Text = "完成！总计用时（秒）:" & (Now() - JinDuTiaoBeginTime).TotalSeconds.ToString("0.0000")
        If Not Me.JinDuTiao Is Nothing Then
            Me.JinDuTiao.Visible = False
            Me.JinDuTiao.Value = 0
        End If
        RaiseEvent AJinDuTiao(Me, New JinDuTiaoEventArgs(JinDuTiaoEventArgs.JinDuTiaoEventArgsType.EndJDT, JinDuTiaoLastCount, JinDuTiaoLastCount))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Hands the grid and the page-heading arguments unchanged to a new PrintService. The layout
    ''' and printer choice are made there.
    ''' </summary>
    Public Sub PrintGrid(Title As String,
                        UserName As String,
                        NowDatetime As Date,
                        Optional BeginAndEndDatetime As String = "",
                        Optional isDefPrinter As Boolean = True,
                        Optional Landscape As Boolean = False)
        Dim p As New PrintService
        p.Print(Me, Title, UserName, NowDatetime, BeginAndEndDatetime, isDefPrinter, Landscape)
    End Sub
    Public Event aOpenFromExcelTitleLoaded()
    ''' <summary>
    ''' Value is passed ByRef, so a handler can replace the cell text read from Excel before it is
    ''' stored in the grid. ColumnIndex is 1-based, matching the Excel column.
    ''' </summary>
    Public Event aOpenFromExcelValue(ColumnIndex As Integer, ByRef Value As String)
    ''' <summary>
    ''' Lets the user pick an .xls or .xlsx file and loads it through OpenFromExcel(FileName).
    ''' Cancelling the dialog returns without loading. Errors are shown in a message box instead of
    ''' being thrown.
    ''' </summary>
    Public Sub OpenFromExcel()
        Try
            Dim dialog As OpenFileDialog = New OpenFileDialog()
            dialog.CheckFileExists = True
            dialog.CheckPathExists = True
            dialog.DefaultExt = "xls"
            dialog.Filter = "*.xls;*.xlsx|*.xls;*.xlsx"
            If dialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            OpenFromExcel(dialog.FileName)
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
        Finally
            ' The Finally block runs on cancel, success or error, so any progress bar the load
            ' started is always hidden.
            JinDuTiaoEnd()
        End Try
    End Sub
    ''' <summary>
    ''' Loads one worksheet into unbound text columns. Excel is automated through COM: the user
    ''' picks a sheet and says whether row 1 is a header; row 1 decides the columns, and column A
    ''' decides where the data ends. Each cell value passes through aOpenFromExcelValue. Errors
    ''' become a message box, and Finally closes the workbook without saving and quits Excel.
    ''' </summary>
    Public Sub OpenFromExcel(FileName As String)
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xlBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Try
            xlApp = New Microsoft.Office.Interop.Excel.Application()
            xlBook = xlApp.Workbooks.Open(FileName)
            Dim mSheetName As String = ""
            Dim isTitle As Boolean
            ' If the sheet dialog is cancelled, Exit Sub still runs the Finally block, so Excel is
            ' closed and quit.
            If Not GetSheetName(xlBook.Sheets, mSheetName, isTitle) Then Exit Sub
            Dim xlSheet = CType(xlBook.Worksheets(mSheetName), Microsoft.Office.Interop.Excel.Worksheet)
            JinDuTiaoBegin(GetInRowCount(xlSheet))
            ' The grid is unbound before Rows.Clear and Columns.Clear, because a DataGridView
            ' rejects those calls while it is data-bound.
            Me.DataSource = Nothing
            Me.Rows.Clear()
            Me.Columns.Clear()
            ' Columns are read from row 1 until the first empty cell, with at most 255 columns. An
            ' empty A1 gives no columns, and the load ends at the check below.
            For a = 1 To 255
                Dim t As String = xlSheet.Cells(1, a).value
                If String.IsNullOrEmpty(t) Then Exit For
                Dim c As New DataGridViewTextBoxColumn
                ' Column names are Excel-style letters (A, B, …, AA), so they stay unique even
                ' when header texts repeat. Without a header row, those letters are also shown as
                ' the header text.
                c.Name = GetSheetTitle(a)
                If isTitle Then
                    c.HeaderText = t
                Else
                    c.HeaderText = c.Name
                End If
                Me.Columns.Add(c)
            Next
            ' Nothing to load, so the load stops before the title event and before any row is
            ' read.
            If Me.Columns.Count < 1 Then Exit Sub
            RaiseEvent aOpenFromExcelTitleLoaded()
            Dim i As Integer = 1
            ' With a header row, data starts at sheet row 2; without one, row 1 is read as data
            ' too.
            If isTitle Then i = 2
            ' Data ends at the first row whose column A is empty, even if later columns of that
            ' row hold values.
            For a = i To 65534
                Dim t As String = xlSheet.Cells(a, 1).value
                If String.IsNullOrEmpty(t) Then Exit For
                Dim row = Me.Rows(Me.Rows.Add)
                For c = 1 To Me.Columns.Count
                    ' Reading Value into a String converts numbers and dates to text. Cell c of
                    ' the sheet goes to grid cell c - 1 because the grid indexes from zero.
                    Dim v As String = xlSheet.Cells(a, c).value
                    RaiseEvent aOpenFromExcelValue(c, v)
                    row.Cells(c - 1).Value = v
                Next
                ' The progress value is the sheet row number, which lines up with the last
                ' non-empty row found by GetInRowCount.
                JinDuTiaoValue(a)
            Next
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
        Finally
            ' The workbook is closed without saving before Quit, so the automated Excel instance
            ' is not left holding the file open.
            If Not xlBook Is Nothing Then xlBook.Close(False)
            If Not xlApp Is Nothing Then xlApp.Quit()
            JinDuTiaoEnd()
        End Try
    End Sub
    ''' <summary>
    ''' Turns a 1-based column number into Excel column letters by counting up from the character
    ''' before "A" and carrying into a first letter after "Z". For example, 1 gives A, 26 gives Z,
    ''' 27 gives AA, 52 gives AZ, 53 gives BA and 255 gives IU. A number above 255 throws.
    ''' </summary>
    Private Function GetSheetTitle(Index As Integer) As String
        If Index > 255 Then Throw New Exception("Excel最多支持255列")
        ' 64 is the character code just before "A", so the first loop pass gives "A".
        Dim NowCX As Integer = 64
        Dim Shang As Integer = 0
        Dim i As Integer
        For i = 1 To Index
            NowCX += 1
            ' Passing "Z" wraps the second letter back to "A" and counts one more carry. The carry
            ' count is then turned into the first letter, where 1 gives "A".
            If NowCX > Asc("Z"c) Then
                NowCX = Asc("A"c)
                Shang += 1
            End If
        Next
        If Shang = 0 Then
            Return Chr(NowCX).ToString
        Else
            Return Chr(64 + Shang) & Chr(NowCX)
        End If
    End Function

    ''' <summary>
    ''' Shows a modal dialog, built in code, that lists the workbook's sheets and has a header-row
    ''' checkbox. It returns True and fills both ByRef outputs only when the user confirms a
    ''' selected sheet; Cancel or closing the window returns False and leaves them unchanged.
    ''' </summary>
    Private Function GetSheetName(Sheets As Object, ByRef mSheetName As String, ByRef isTitle As Boolean) As Boolean
        Dim SheetDialog As New Form
        SheetDialog.Text = "请选择Excel工作表"
        SheetDialog.Size = New Size(443, 326)
        SheetDialog.StartPosition = FormStartPosition.CenterScreen
        SheetDialog.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        SheetDialog.MinimizeBox = False
        SheetDialog.MaximizeBox = False
        Dim ListBox1 As New ListBox
        SheetDialog.Controls.Add(ListBox1)
        ListBox1.Size = New Size(399, 184)
        ListBox1.Location = New Point(13, 13)

        ' Sheets is late-bound, so every item must be a Worksheet for this cast. The list shows
        ' the sheets in the workbook's own order.
        For Each sh As Microsoft.Office.Interop.Excel.Worksheet In Sheets
            ListBox1.Items.Add(sh.Name.ToString)
        Next
        ListBox1.Visible = True

        Dim mCheck As New CheckBox
        SheetDialog.Controls.Add(mCheck)
        mCheck.Location = New Point(13, 214)
        mCheck.Text = "有标题行"
        ' Header row is checked by default, so row 1 becomes column titles unless the user unticks
        ' it.
        mCheck.Checked = True

        Dim cmdOK As New Button
        SheetDialog.Controls.Add(cmdOK)
        cmdOK.Text = "确定"
        cmdOK.Location = New Point(256, 253)
        cmdOK.Size = New Size(75, 23)

        Dim cmdCancel As New Button
        SheetDialog.Controls.Add(cmdCancel)
        cmdCancel.Text = "取消"

        cmdCancel.Location = New Point(337, 253)
        cmdCancel.Size = New Size(75, 23)

        ' Visual Basic lambdas cannot refer to ByRef parameters, so the click handlers write to
        ' these locals. They are copied to the outputs after ShowDialog returns.
        Dim SelSheetName As String = ""
        Dim SelIsTitle As Boolean = False

        ' Close without setting DialogResult makes ShowDialog return Cancel, which GetSheetName
        ' turns into False.
        AddHandler cmdCancel.Click,
             Sub(ByVal sender As Object, ByVal e As EventArgs)
                 SheetDialog.Close()
             End Sub
        AddHandler cmdOK.Click,
         Sub(ByVal sender As Object, ByVal e As EventArgs)
             ' With no sheet selected, the dialog stays open and the user is prompted. This check
             ' and the double-click handler below follow the same rules.
             If ListBox1.SelectedItem Is Nothing Then
                 MsgBox("请选择一个记录", MsgBoxStyle.Information)
                 Exit Sub
             End If
             SelSheetName = ListBox1.SelectedItem.ToString
             SelIsTitle = mCheck.Checked
             ' DialogResult is set to OK before Close, so ShowDialog reports OK and the selection
             ' is used.
             SheetDialog.DialogResult = System.Windows.Forms.DialogResult.OK
             SheetDialog.Close()
         End Sub
        AddHandler ListBox1.DoubleClick,
         Sub(ByVal sender As Object, ByVal e As EventArgs)
             If ListBox1.SelectedItem Is Nothing Then
                 MsgBox("请选择一个记录", MsgBoxStyle.Information)
                 Exit Sub
             End If
             SelSheetName = ListBox1.SelectedItem.ToString
             SelIsTitle = mCheck.Checked
             SheetDialog.DialogResult = System.Windows.Forms.DialogResult.OK
             SheetDialog.Close()
         End Sub

        SheetDialog.AcceptButton = cmdOK
        SheetDialog.CancelButton = cmdCancel

        ' Anything other than OK, including Esc through CancelButton and the window's close box,
        ' returns False before the outputs are written.
        If SheetDialog.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Return False
        mSheetName = SelSheetName
        isTitle = SelIsTitle
        Return True
    End Function
    ''' <summary>
    ''' Estimates the last used row in column A for the progress bar. It probes rows 1, 101, 201 and
    ''' so on; at the first empty probe it scans the 100 rows above, going upward. For example, with
    ''' A1:A250 filled, probe 301 is empty and the scan returns 250. An empty A1 gives 0, and if no
    ''' probe is empty it returns 65534.
    ''' </summary>
    Private Function GetInRowCount(xlSheet As Microsoft.Office.Interop.Excel.Worksheet) As Integer
        Dim i As Integer
        Dim t As String
        For i = 1 To 65534 Step 100
            t = xlSheet.Cells(i, 1).value
            If String.IsNullOrEmpty(t) Then
                If i = 1 Then Return 0
                ' The scan runs from the row just above the empty probe downward to the last probe
                ' that held a value, so the first non-empty cell found is the highest one in that
                ' block.
                For ii = i - 1 To i - 100 Step -1
                    t = xlSheet.Cells(ii, 1).value
                    If Not String.IsNullOrEmpty(t) Then Return ii
                Next
                ' Reached when no cell in the scanned block holds a value, so the last probe that
                ' held a value is returned.
                Return i - 100
            End If
        Next
        Return 65534
    End Function


    Public Property DB As ClsDB
    Private ColPropertyList As New List(Of ColProperties)
    '从数据库中读取表格列名样式
    Private Sub ColPropertyListFromDB(Optional RecType As xGridDBRecTypes = xGridDBRecTypes.Normal, Optional ByVal FromTableName As String = "")
        ' FromTableName, when given, replaces the grid's own TableName as the record key. Either
        ' way, a missing DB throws before anything else happens.
        Dim TableName As String = Me.TableName
        If Not String.IsNullOrEmpty(FromTableName) Then TableName = FromTableName
        If Me.DB Is Nothing Then Throw New Exception("系统错误(101),未设置 ClsDB 类")
    End Sub
    '将表格列名样式保存到数据库中
    Private Sub ColPropertyListToDB(Optional RecType As xGridDBRecTypes = xGridDBRecTypes.Normal)
        If Me.DB Is Nothing Then Throw New Exception("系统错误(101),未设置 ClsDB 类")
    End Sub
    '从xGrid控件中读取列名样式
    Private Sub ColPropertyListFromGrid()
        ' Rebuilds ColPropertyList from scratch, one entry per column in collection order,
        ' recording header text, format, alignment, visibility, width and display position. This
        ' list is the shared state that ColPropertyListToGrid applies and that the DB routines
        ' load and store.
        ColPropertyList.Clear()
        For Each c As DataGridViewColumn In Columns
            Dim cp As New ColProperties
            cp.CellAlignment = c.DefaultCellStyle.Alignment
            cp.ColDisplayName = c.HeaderText
            cp.ColName = c.Name
            cp.DisplayIndex = c.DisplayIndex
            cp.FormatText = c.DefaultCellStyle.Format
            cp.Visible = c.Visible
            cp.Width = c.Width
            ColPropertyList.Add(cp)
        Next
    End Sub
    '将列名样式应用到xGrid控件中
    Private Sub ColPropertyListToGrid()
        ' Stored styles are matched to columns by Name. Entries with no matching column are
        ' ignored, and columns with no entry keep their current style. Entries are applied in list
        ' order, so a later DisplayIndex assignment can shift the positions set by earlier ones.
        For Each cp In ColPropertyList
            For Each c As DataGridViewColumn In Columns
                If c.Name = cp.ColName Then
                    c.DefaultCellStyle.Alignment = cp.CellAlignment
                    c.HeaderText = cp.ColDisplayName
                    ' A DataGridView rejects a DisplayIndex outside 0 to Columns.Count - 1, so a
                    ' stored position beyond the current column count is skipped while the rest of
                    ' the style still applies.
                    If cp.DisplayIndex < Columns.Count Then c.DisplayIndex = cp.DisplayIndex
                    c.DefaultCellStyle.Format = cp.FormatText
                    c.Visible = cp.Visible
                    c.Width = cp.Width
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' When True, SetTableStyle tries to select the row again whose first cell holds the integer
    ''' last recorded in OldSelectRowValueID.
    ''' </summary>
    Public Property RefreshedReSelectRow As Boolean = True
    ''' <summary>
    ''' Integer from the first cell of the last selected row, kept by RefreshedReSelectRowUse. 0
    ''' means there is nothing to select again.
    ''' </summary>
    Private Property OldSelectRowValueID As Integer = 0
    '设置表格样式
    Public Sub SetTableStyle(objDB As ClsDB,
                             SetTableName As String,
                             Optional FindText As String = "",
                             Optional SetRowsBlackColor As Boolean = True,
                             Optional RecType As xGridDBRecTypes = xGridDBRecTypes.Normal)

        ' Takes DB and an optional new TableName, loads and applies the stored column style for
        ' RecType, and then optionally filters, recolours and selects the earlier row again. It
        ' throws if no table name is set at all.
        DB = objDB

        If Not String.IsNullOrEmpty(SetTableName) Then TableName = SetTableName
        If String.IsNullOrEmpty(TableName) Then Throw New Exception("刷新表样式前未设置表样式名称")
        ' The extra default-style and table-name menu items are shown only when the database
        ' object reports isDebug.
        Me.MnuSaveToDef = DB.isDebug
        ColPropertyListFromDB(RecType)
        ColPropertyListToGrid()
        If Not FindText = "" Then GridFindText(FindText)
        If SetRowsBlackColor Then RefRowsColor()
        ' Selecting again needs a recorded ID and at least one row. The first row whose cell 0
        ' parses to that ID is selected; if no row matches, the current selection is kept.
        If RefreshedReSelectRow Then
            If OldSelectRowValueID <> 0 Then
                If Rows.Count > 0 Then
                    Dim IdInt As Integer
                    For Each r As DataGridViewRow In Rows
                        If Integer.TryParse(r.Cells(0).Value, IdInt) Then
                            If IdInt = OldSelectRowValueID Then
                                ' Row 0 is deselected first so that the old row ends up as the
                                ' only selection. This assumes row 0 is the row the grid selected
                                ' by default.
                                Rows(0).Selected = False
                                r.Selected = True
                                ' FirstDisplayedCell must be a visible cell, so the row's first
                                ' visible cell is used to scroll the row into view.
                                For Each Cel As DataGridViewCell In r.Cells
                                    If Cel.Visible Then
                                        FirstDisplayedCell = Cel
                                        Exit For
                                    End If
                                Next
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        End If
    End Sub
    '查找并显示
    'FieldText为要筛选的内容，每个char都可为一个字段筛选
    '例如：YZ=*霉素;YL!=4g;KS!=检验科;YP=病理科冰冻切片;YL=1;，可筛选YZ中有霉素的，YL不等于4g,且名称不等于检验科，YP名字等于病理科冰冻切片,YL等于1的
    Public Sub GridFindText(FindText As String)
        ' Binding is suspended while rows are hidden, because a bound DataGridView refuses to make
        ' invisible the row at its manager's current position.
        If Not DataSource Is Nothing Then
            Try
                ' A list source such as a DataTable yields a CurrencyManager. A non-list source
                ' makes this cast throw, and the Catch then repeats the filter under a
                ' PropertyManager.
                Dim currMgr As CurrencyManager = CType(Me.BindingContext(DataSource), CurrencyManager)
                currMgr.SuspendBinding()
                GridFindText_B(FindText)
                currMgr.ResumeBinding()
            Catch ex As Exception
                ' Note that an exception raised inside GridFindText_B under the CurrencyManager
                ' also lands here, and then runs the filter a second time.
                Dim currMgr As PropertyManager = CType(Me.BindingContext(DataSource), PropertyManager)
                currMgr.SuspendBinding()
                GridFindText_B(FindText)
                currMgr.ResumeBinding()
            End Try
        Else
            GridFindText_B(FindText)
        End If
    End Sub
    ''' <summary>
    ''' Parses FindText into conditions and shows only the rows that meet all of them. It also
    ''' counts the rows left visible. An empty FindText gives no conditions, so every row is shown.
    ''' </summary>
    Private Sub GridFindText_B(FindText As String)
        Dim mFindTJ As New List(Of ClsFindTJ)
        If Not FindText = "" Then
            ' Parts are separated by ";". Empty parts, such as the one after a trailing ";", are
            ' skipped.
            Dim Parts() As String = FindText.Split(";")
            Dim Part As String
            For Each Part In Parts
                If Not Part = "" Then
                    Dim Cond = New ClsFindTJ
                    Dim ByEquals() As String
                    Dim ByColon() As String
                    ' "=" is tested before ":", so "A:B=C" becomes an equals test on the header
                    ' "A:B". Text after a second "=" is dropped: "X=1=2" tests for "1".
                    ByEquals = Part.Split("=")
                    ' Forms of a part: "Header=text" means the cell's displayed text equals text;
                    ' "Header:text" means it contains text; plain "text" means any visible cell
                    ' contains text. For example, "YZ:霉素" keeps rows whose YZ column shows text
                    ' containing 霉素.
                    If ByEquals.Length = 1 Then
                        ByColon = Part.Split(":")
                        If ByColon.Length = 1 Then
                            Cond.Value = Part
                            Cond.FidName = ""
                        Else
                            Cond.Value = ByColon(1)
                            Cond.FidName = ByColon(0)
                            Cond.GuanXi = ClsFindTJ.EnGuanXi.BaoHan
                        End If
                    Else
                        Cond.Value = ByEquals(1)
                        Cond.FidName = ByEquals(0)
                        Cond.GuanXi = ClsFindTJ.EnGuanXi.DenYu
                    End If

                    mFindTJ.Add(Cond)
                End If
            Next
        End If
        ' mVisibleRowCount is reset here and is only updated by this method, so VisibleRowCount
        ' reflects the last filter run.
        mVisibleRowCount = 0
        For Each a As DataGridViewRow In Rows
            Dim RowMatches As Boolean = True
            ' Conditions are joined with AND: the first condition no cell satisfies hides the row,
            ' and the remaining conditions are skipped.
            For Each b In mFindTJ
                Dim CellMatches = False
                For Each c As DataGridViewCell In a.Cells
                    If c.Visible Then
                        ' Comparisons use FormattedValue, the displayed text, so formats matter. A
                        ' value 1 shown with format "0.00" does not equal "1" but does contain
                        ' "1". Contains is case-sensitive, and an empty value matches any cell.
                        If b.FidName = "" Then
                            If c.FormattedValue.ToString.IndexOf(b.Value) >= 0 Then
                                CellMatches = True
                                Exit For
                            End If
                        Else
                            ' Only the first visible column whose HeaderText equals the field name
                            ' decides the result. If that column is hidden or no header matches,
                            ' the condition fails and the row is hidden.
                            If Me.Columns(c.ColumnIndex).HeaderText = b.FidName Then
                                Select Case b.GuanXi
                                    Case ClsFindTJ.EnGuanXi.DenYu
                                        If c.FormattedValue.ToString = b.Value Then CellMatches = True
                                    Case ClsFindTJ.EnGuanXi.BaoHan
                                        If c.FormattedValue.ToString.IndexOf(b.Value) >= 0 Then CellMatches = True
                                End Select
                                Exit For
                            End If
                        End If
                    End If
                Next
                If Not CellMatches Then
                    RowMatches = False
                    Exit For
                End If

            Next
            ' Rows are hidden rather than removed, so Rows still holds every row and the export
            ' and copy routines can tell them apart through Visible.
            a.Visible = RowMatches
            If RowMatches Then mVisibleRowCount += 1
        Next
    End Sub
    ''' <summary>
    ''' Number of rows left visible by the last GridFindText call. It starts at 0, and rows added or
    ''' removed later do not change it.
    ''' </summary>
    Private mVisibleRowCount As Integer = 0
    Public ReadOnly Property VisibleRowCount As Integer
        Get
            Return mVisibleRowCount
        End Get
    End Property
    ''' <summary>
    ''' Records the integer in cell 0 of the first selected row on every user selection change and
    ''' raises NowSelectRowValueChange with it. An empty selection resets the ID to 0; a non-numeric
    ''' cell leaves the previous ID and raises nothing.
    ''' </summary>
    Private Sub RefreshedReSelectRowUse() Handles Me.SelectionChanged
        ' Selection changes caused by rebinding through the DataSource setter are ignored, so the
        ' ID recorded before a refresh survives and SetTableStyle can select that row again.
        If DataRefreshing Then Exit Sub
        If Me.SelectedRows.Count < 1 Then
            OldSelectRowValueID = 0
            Exit Sub
        End If
        Dim IdInt As Integer
        If Integer.TryParse(Me.SelectedRows(0).Cells(0).Value, IdInt) Then
            OldSelectRowValueID = IdInt
            RaiseEvent NowSelectRowValueChange(IdInt)
        End If
    End Sub
    Public Event NowSelectRowValueChange(NewValue As Integer)
    Public Function OutToExcel(
                               Optional ByVal TabName As String = "",
                               Optional ByVal UserName As String = "",
                               Optional ByVal OutType As EnOutToExcelType = EnOutToExcelType.Out,
                               Optional ByVal OutFileName As String = "",
                               Optional ByVal isErrMsgbox As Boolean = True) As String

        ' An empty field list means every visible column is exported.
        Return OutToExcel(New List(Of String), TabName, UserName, OutType, OutFileName, isErrMsgbox)
    End Function
    Public Function OutToExcel(
                           ByVal OutFids As List(Of String),
                           Optional ByVal TabName As String = "",
                           Optional ByVal UserName As String = "",
                           Optional ByVal OutType As EnOutToExcelType = EnOutToExcelType.Out,
                           Optional ByVal OutFileName As String = "",
                           Optional ByVal isErrMsgbox As Boolean = True) As String
        ' Returns the message from OutToExcelB: an empty string on success, otherwise the reason.
        ' The message is shown in a box only when isErrMsgbox is True.
        Dim s As String = OutToExcelB(OutFids, TabName, UserName, OutType, OutFileName)
        If Not s = "" Then
            If isErrMsgbox Then MsgBox(s, MsgBoxStyle.Information)
        End If
        Return s
    End Function
    Private Function OutToExcelB(
                           ByVal OutFids As List(Of String),
                           Optional ByVal TabName As String = "",
                           Optional ByVal UserName As String = "",
                           Optional ByVal OutType As EnOutToExcelType = EnOutToExcelType.Out,
                           Optional ByVal OutFileName As String = "") As String

        '导出Excel,毋需在本机JET引擎，但必须在客户机安装EXCEL

        If Rows.Count < 1 Then
            ' A grid with no rows returns this message before Excel is started or any progress is
            ' shown.
            Return "没有记录"
        End If
        Dim mOutInt As Integer
        Dim numOut As Integer
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            Cursor = Cursors.WaitCursor
            ' Progress counts every grid row, hidden ones included, because the row loop below
            ' advances it for each row.
            JinDuTiaoBegin(Rows.Count)
            Dim mOutColumns As New List(Of Integer)
            Dim NowColumnsCount = 0
            Dim mIndex As Integer = 0
            ' Columns are exported in on-screen order, but DisplayIndex values include hidden
            ' columns and so can have gaps. The loop below walks DisplayIndex upward from mIndex,
            ' skipping positions held by hidden columns, up to 1000 probes per visible column.
            For Each cc As DataGridViewColumn In Columns
                If cc.Visible Then NowColumnsCount += 1
            Next
            '实现筛选
            For fIndex = 0 To NowColumnsCount - 1
                Dim vIndex As Integer = 0
                Do While vIndex < 1000
                    For Each c As DataGridViewColumn In Columns
                        If c.Visible Then
                            ' When the visible column at position mIndex is found, it is kept if
                            ' OutFids is empty or if one of its entries equals the column's
                            ' HeaderText. The position then moves past it and the search for the
                            ' next column begins.
                            If c.DisplayIndex = mIndex Then
                                Dim NowBo As Boolean = False
                                If OutFids.Count = 0 Then
                                    NowBo = True
                                Else
                                    For Each f1 In OutFids
                                        If c.HeaderText = f1 Then
                                            NowBo = True
                                        End If
                                    Next
                                End If
                                If NowBo Then mOutColumns.Add(c.Index)
                                mIndex += 1
                                Exit Do
                            End If
                        End If
                    Next
                    ' No visible column sits at this position, which is either a hidden column or
                    ' a gap, so the next position is tried.
                    mIndex += 1
                    vIndex += 1
                Loop
            Next
            '以上为实现筛选



            xlApp = New Microsoft.Office.Interop.Excel.Application
            Dim xlBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add()
            Dim Mysheet1 As Microsoft.Office.Interop.Excel.Worksheet = CType(xlBook.Worksheets("sheet1"), Microsoft.Office.Interop.Excel.Worksheet)
            numOut = 0
            For Each c1 In mOutColumns   '显示列
                numOut += 1
                ' "@" is Excel's text number format, set before the value so that cells keep the
                ' grid's text as it is, for example leading zeros, instead of being converted.
                xlApp.Cells(1, numOut).NumberFormatLocal = "@"
                xlApp.Cells(1, numOut).font.size = 10
                xlApp.Cells(1, numOut) = Me.Columns.Item(c1).HeaderText
                ' Pixel width is divided by 9.6 to get an Excel column width: a 96-pixel grid
                ' column becomes ColumnWidth 10.
                xlApp.Columns(numOut).ColumnWidth = Me.Columns(c1).Width / 9.6
            Next
            mOutInt = 1
            Dim i As Integer = 0
            ' Only rows left visible by the filter are written, starting at sheet row 2 under the
            ' header row. Cells are taken by the column indexes collected in mOutColumns, in
            ' display order.
            For Each r As DataGridViewRow In Rows
                If r.Visible Then
                    mOutInt += 1
                    numOut = 0
                    For Each c1 In mOutColumns
                        numOut += 1
                        xlApp.Cells(mOutInt, numOut).NumberFormatLocal = "@"
                        xlApp.Cells(mOutInt, numOut).font.size = 10
                        xlApp.Cells(mOutInt, numOut) = r.Cells(c1).Value
                    Next
                End If
                i += 1
                ' i counts every grid row, not just exported rows, so the progress value ends at
                ' Rows.Count, the Maximum set at the start.
                JinDuTiaoValue(i)
            Next
            Try
                '导出到EXCEL，用MYSHEET1控件的页面设置属性设置页眉、页号等。
                '设置页眉，标题居中
                Mysheet1.PageSetup.CenterHeader = "&""黑体""&16 " & TabName   '设置页眉
                '设置页脚
                If Not UserName = "" Then Mysheet1.PageSetup.LeftFooter = "操作员:" & UserName
                ' Page setup: the centre header uses Excel header codes for font name and 16-point
                ' size in front of TabName; the left footer shows the operator only when UserName
                ' is given; the right footer holds the export time; gridlines are printed.
                Mysheet1.PageSetup.RightFooter = "打印时间:" & Now().ToString("yyyy-MM-dd HH:mm:ss")
                Mysheet1.PageSetup.PrintGridlines = True
                ' Out and PrintPreview leave Excel open for the user; SaveToFile saves and stays
                ' open; the two Close types save to OutFileName and quit Excel.
                ' SaveAndPrintAndClose also prints before closing.
                Select Case OutType
                    Case EnOutToExcelType.Out
                        xlApp.Visible = True
                    Case EnOutToExcelType.PrintPreview
                        xlApp.Visible = True
                        Mysheet1.PrintPreview()
                    Case EnOutToExcelType.SaveToFile
                        xlApp.Visible = True
                        xlBook.SaveAs(OutFileName)
                    Case EnOutToExcelType.SaveToFileAndClose
                        xlBook.SaveAs(OutFileName)
                        xlBook.Close()
                        xlApp.Application.Quit()
                        xlApp.Quit()
                    Case EnOutToExcelType.SaveAndPrintAndClose
                        xlBook.SaveAs(OutFileName)
                        xlBook.PrintOutEx()
                        xlBook.Close()
                        xlApp.Application.Quit()
                        xlApp.Quit()
                End Select
            Catch ex1 As Exception
                ' Rethrown so that the outer Catch quits Excel and turns the error into the
                ' returned message.
                Throw
            End Try

            Return ""
        Catch ex As Exception
            ' On failure the Excel instance is quit so that no hidden process is left behind. The
            ' error text is returned, not thrown.
            If Not xlApp Is Nothing Then xlApp.Quit()
            Return "出错:" & ex.Message
        Finally
            Cursor = Cursors.Default
            JinDuTiaoEnd()
        End Try
    End Function
    Public Property TableName As String = ""   '表名
    Public Property SystemID As Integer = 0  '系统ID,暂未启用可不设置
    Private mPopupMenuColumnHeader As Boolean = True
    Public Property PopupMenuColumnHeader As Boolean  '是否显示列头右弹菜单，设置Form中可将，不显示右弹菜单。注意：如果不在列头显式右弹菜单，则需要用户自己制作排序菜单等，默认为真
        Get
            Return mPopupMenuColumnHeader
        End Get
        Set(value As Boolean)
            mPopupMenuColumnHeader = value
        End Set
    End Property
    Private mMnuSaveToDef As Boolean = False
    Public Property MnuSaveToDef As Boolean  '菜单中显示是否显示"保存当前样式为默认样式",默认False不显示，保存当前样式为默认样式则建立表名为TableName_Def的记录
        Get
            Return mMnuSaveToDef
        End Get
        Set(value As Boolean)
            mMnuSaveToDef = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the one selected row. With no selection or more than one selected row, it throws
    ''' when ThrowError is True and otherwise returns Nothing.
    ''' </summary>
    Public ReadOnly Property SelRow(Optional ThrowError As Boolean = True) As DataGridViewRow   '返回选择的单个行，如果没有选择，则ThrowError控制是否返回错误
        Get
            If Me.SelectedRows.Count < 1 Then
                If ThrowError Then Throw New Exception("没有选择记录!") Else Return Nothing
            Else
                If Me.SelectedRows.Count > 1 Then
                    If ThrowError Then Throw New Exception("只能选择一个记录!") Else Return Nothing
                Else
                    Return Me.SelectedRows(0)
                End If
            End If
        End Get
    End Property

    Public ReadOnly Property SelectedRow() As DataGridViewRow   '返回选择的单个行，没有选择或选择多行时返回Nothing
        Get
            Return SelRow(False)
        End Get
    End Property
    ''' <summary>
    ''' Default property, so grid(True) works. With no selection it returns Nothing, and when
    ''' ShowErrMsg is True it first shows a message box through SelRows. With several rows selected
    ''' it returns Nothing without a message.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ShowErrMsg As Boolean) As DataGridViewRow   '同SelectedRow，ShowErrMsg控制没有选择时是否提示
        Get
            If SelRows(ShowErrMsg) Is Nothing Then Return Nothing
            Return SelectedRow
        End Get
    End Property
    ''' <summary>
    ''' Goes from the selected grid row to the DataRow behind it. With ReturnNothing True, no
    ''' selection or several selected rows give Nothing; with False, SelRow throws.
    ''' </summary>
    Public ReadOnly Property SelectedRowDataTable(Optional ReturnNothing As Boolean = True) As DataRow   '返回选择行绑定的数据行，没有选择时ReturnNothing控制返回Nothing还是返回错误
        Get
            Dim NowRow = SelRow(Not ReturnNothing)
            If NowRow Is Nothing Then Return Nothing
            ' Only rows bound through a DataTable or DataView carry a DataRowView. Unbound rows
            ' and other sources give Nothing instead of an error.
            Dim v = TryCast(NowRow.DataBoundItem, DataRowView)
            If v Is Nothing Then Return Nothing
            Return v.Row
        End Get
    End Property

    ''' <summary>
    ''' Shortcut that reads the ID from column 0.
    ''' </summary>
    Public ReadOnly Property SelRowIntID(Optional ThrowError As Boolean = True) As Integer
        Get
            Return SelRowIntID(0, ThrowError)
        End Get
    End Property
    '返回选择的单个行，数据ID，ColumnID为获取的列位置
    Public ReadOnly Property SelRowIntID(ColumnID As Integer, Optional ThrowError As Boolean = True) As Integer
        Get
            ' Parses the cell at ColumnID of the single selected row as an Integer. A missing
            ' selection, or a non-numeric value when ThrowError is False, gives -1; with
            ' ThrowError True, either case throws.
            Dim NowRow As DataGridViewRow
            NowRow = SelRow(ThrowError)
            If NowRow Is Nothing Then Return -1
            Dim Id As Integer = 0
            If Not Integer.TryParse(NowRow.Cells(ColumnID).Value, Id) Then
                If ThrowError Then Throw New Exception("ID非数字") Else Return -1
            Else
                Return Id
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the grid's live SelectedRows collection, or Nothing when nothing is selected. In
    ''' that case it shows a message box first, unless ShowErrMsg is False.
    ''' </summary>
    Public ReadOnly Property SelRows(Optional ShowErrMsg As Boolean = True) As DataGridViewSelectedRowCollection
        Get
            If Me.SelectedRows.Count < 1 Then
                If ShowErrMsg Then MsgBox("没有选择记录!", MsgBoxStyle.Information)
                Return Nothing
            Else
                Return Me.SelectedRows
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same rules as SelRows, but copies the selection into a new List. Later selection changes do
    ''' not alter a list already returned.
    ''' </summary>
    Public ReadOnly Property SelRowsLst(Optional ShowErrMsg As Boolean = True) As List(Of DataGridViewRow)
        Get
            If Me.SelectedRows.Count < 1 Then
                If ShowErrMsg Then MsgBox("没有选择记录!", MsgBoxStyle.Information)
                Return Nothing
            Else
                Dim RowList As New List(Of DataGridViewRow)
                For Each d In Me.SelectedRows
                    RowList.Add(CType(d, DataGridViewRow))
                Next
                Return RowList
            End If
        End Get
    End Property
    '行统计
    Public ReadOnly Property ColumnRowSum(ColumnName As String, Optional AddSum As Boolean = True) As DataTable
        Get
            ' Counts how many rows hold each distinct value of ColumnName, sorted by value, with
            ' an optional total row. For example, values A, B, A give (A, 2), (B, 1) and (合计, 3).
            ' Hidden rows are counted too, and an unknown column name throws from the cell
            ' indexer.
            Dim SumTable As New DataTable
            SumTable.Columns.Add("项目", System.Type.GetType("System.String"))
            SumTable.Columns.Add("数量", System.Type.GetType("System.Int32"))
            If Rows.Count < 1 Then Return SumTable
            Dim alist As New List(Of String)
            For Each r As DataGridViewRow In Me.Rows
                ' The placeholder row for new entries is skipped, so it does not add an
                ' empty-value group.
                If r.IsNewRow Then Continue For
                ' Convert.ToString turns Nothing and DBNull into "", so empty cells form one group
                ' with an empty label.
                alist.Add(Convert.ToString(r.Cells(ColumnName).Value))
            Next

            '查询列表，按指定成员分组，输出并排序
            Dim result = From A In alist
                         Group By A Into Count()
                         Select A, Count
                         Order By A

            Dim SumCount As Integer = 0
            For Each k In result
                SumTable.Rows.Add(k.A, k.Count)
                SumCount += k.Count
            Next
            ' The total equals the number of counted rows, since every row falls into exactly one
            ' group.
            If AddSum Then SumTable.Rows.Add("合计", SumCount)   '求和
            Return SumTable
        End Get
    End Property
    ''' <summary>
    ''' Asks the user to confirm deleting the single selected row, showing its first cell value when
    ''' that is not Nothing. SelRow is called with ThrowError True, so no selection or several
    ''' selected rows throw before any prompt.
    ''' </summary>
    Public Function ShowDeleteSure() As Boolean       '对删除单个记录弹确定对话框，有删除返回真，取消返回假
        If Me.SelRow.Cells(0).Value Is Nothing Then
            If MsgBox("你确定删除这个记录?", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "确定删除") <> MsgBoxResult.Ok Then Return False
        Else
            If MsgBox("你确定删除这个记录:" & Me.SelRow.Cells(0).Value.ToString & " ?", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "确定删除") <> MsgBoxResult.Ok Then Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns False when nothing is selected, after SelRows has shown its message. Otherwise the
    ''' prompt shows the number of selected rows and the result is True only for OK. ShowChangesSure
    ''' below follows the same pattern.
    ''' </summary>
    Public Function ShowDeletesSure() As Boolean    '批量删除弹窗确定
        If Me.SelRows Is Nothing Then Return False
        If MsgBox("你确定删除" & Me.SelRows.Count & "条记录?", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "确定批量删除") <> MsgBoxResult.Ok Then Return False
        Return True
    End Function
    Public Function ShowChangesSure() As Boolean    '批量变更，弹窗确定
        If Me.SelRows Is Nothing Then Return False
        If MsgBox("你确定批量变更" & Me.SelRows.Count & "条记录?", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "确定批量变更") <> MsgBoxResult.Ok Then Return False
        Return True
    End Function

    Private mIsRefRowsColor As Boolean = True
    Public Property isRefRowsColor As Boolean
        Get
            Return mIsRefRowsColor
        End Get
        Set(value As Boolean)
            mIsRefRowsColor = value
        End Set
    End Property
    '刷新颜色，用于要暂停变色的情况下，设置isRefRowsColor属性为假，然后获取表单时将属性设为真，到数据加载完毕后调用本函数
    Public Sub RefRowsColor()
        ' Odd-indexed rows (the second, fourth and so on) take the alternating style, so the first
        ' row shows RowBackColor2 and the second shows RowBackColor1. Changing either colour
        ' property has no effect until this method runs again.
        Me.RowsDefaultCellStyle.BackColor = mRowBackColor2
        Me.AlternatingRowsDefaultCellStyle.BackColor = mRowBackColor1
    End Sub

    ''' <summary>
    ''' Default colour of the alternating rows, given as red, green and blue components.
    ''' </summary>
    Private mRowBackColor1 As Color = Color.FromArgb(&HE6, &HFF, &HE6)
    Private mRowBackColor2 As Color = Color.White
    '行Odd行奇数背景颜色E6FFE6 Even行偶数背景颜色 FFFFFF
    Public Property RowBackColor1 As Color
        Get
            Return mRowBackColor1
        End Get
        Set(value As Color)
            mRowBackColor1 = value
        End Set
    End Property
    Public Property RowBackColor2 As Color
        Get
            Return mRowBackColor2
        End Get
        Set(value As Color)
            mRowBackColor2 = value
        End Set
    End Property

    ''' <summary>
    ''' Per-column filter handlers registered through ColShaiXuanAdd. They are looked up by column
    ''' Name each time a header menu opens.
    ''' </summary>
    Private mColEventLst As New List(Of ClsEventClickItem)

    ''' <summary>
    ''' Registers a pair of click handlers that appear as filter and cancel-filter items in the
    ''' header menu of the column named ColName. If a name is registered twice, only the first
    ''' registration is used.
    ''' </summary>
    Public Sub ColShaiXuanAdd(ColName As String, OnClick As EventHandler, OnClickCancel As EventHandler)
        Dim ii As New ClsEventClickItem
        ii.ColName = ColName
        ii.OnClickHandler = OnClick
        ii.OnClickCancelHandler = OnClickCancel
        mColEventLst.Add(ii)
    End Sub
    Public Event AClickShaiXuan(sender As DataGridViewColumn, e As EventArgs)
    Public Event AClickShaiXuanCancel(sender As DataGridViewColumn, e As EventArgs)
    Private Sub AddColRightMenu_ShaiXuan()
        Dim mColName As String = mMouseClickColumn.Name
        ' Only the first entry whose ColName equals the clicked column's Name adds items. A
        ' separator follows them so they are set apart from the standard items.
        For Each c In mColEventLst
            If c.ColName = mColName Then
                MnuP.Items.Add("筛选(S)...", Nothing, c.OnClickHandler)
                MnuP.Items.Add("取消筛选(&C)...", Nothing, c.OnClickCancelHandler)
                MnuP.Items.Add("-")
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' One shared header menu. It is cleared and rebuilt on every right-click, so items always
    ''' match the clicked column and current settings.
    ''' </summary>
    Private WithEvents MnuP As New ContextMenuStrip
    ''' <summary>
    ''' Adds a menu item whose handler is wrapped, so that any exception becomes a message box
    ''' instead of escaping the click. The overload below does the same for a submenu.
    ''' </summary>
    Private Function AddColRightMenu(Text As String, eEvent As EventHandler) As ToolStripItem
        Dim NowItem As ToolStripItem = Nothing
        ' The lambda captures NowItem, which is assigned when Add returns. It is therefore set by
        ' the time a click happens, and the handler receives the menu item as its sender.
        NowItem = MnuP.Items.Add(Text, Nothing, Sub()
                                                    Try
                                                        eEvent.Invoke(NowItem, New EventArgs)
                                                    Catch ex As Exception
                                                        MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
                                                    End Try
                                                End Sub)
        Return NowItem
    End Function
    Private Function AddColRightMenu(Mnu As ToolStripMenuItem, Text As String, eEvent As EventHandler) As ToolStripItem
        Dim NowItem As ToolStripItem = Nothing
        NowItem = Mnu.DropDownItems.Add(Text, Nothing, Sub()
                                                           Try
                                                               eEvent.Invoke(NowItem, New EventArgs)
                                                           Catch ex As Exception
                                                               MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
                                                           End Try
                                                       End Sub)
        Return NowItem
    End Function
    ''' <summary>
    ''' Builds and shows the column-header context menu on right-click. Nothing happens for other
    ''' buttons or when PopupMenuColumnHeader is False. The clicked column is stored in
    ''' mMouseClickColumn before any item is built, because the item handlers act on that column.
    ''' </summary>
    Private Sub xGrid_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Me.ColumnHeaderMouseClick
        If Not e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
        If Not mPopupMenuColumnHeader Then Exit Sub
        mMouseClickColumn = Columns(e.ColumnIndex)
        ' Clearing first stops the items of an earlier popup from piling up, since MnuP is reused.
        MnuP.Items.Clear()
        AddColRightMenu_ShaiXuan()
        AddColRightMenu("修改名称(&N)...", AddressOf BeginEditColumnHeaderText)
        ' The restore item appears only after the header has been renamed away from the column's
        ' Name.
        If Not mMouseClickColumn.HeaderText = mMouseClickColumn.Name Then
            AddColRightMenu("恢复为原名称:" & mMouseClickColumn.Name, AddressOf RestoreColumnHeaderText)
        End If

        AddColRightMenu("两位小数并右对齐(&L)", AddressOf MnuColumn2DecimalRight)
        Dim mnuDuiQi As ToolStripMenuItem = MnuP.Items.Add("对齐方式(&A)")
        Dim mnuDL As ToolStripMenuItem = mnuDuiQi.DropDownItems.Add("左对齐(&L)", Nothing, AddressOf MnuColLeft)
        Dim mnuDR As ToolStripMenuItem = mnuDuiQi.DropDownItems.Add("右对齐(&R)", Nothing, AddressOf MnuColRight)
        Dim mnuDC As ToolStripMenuItem = mnuDuiQi.DropDownItems.Add("居中(&C)", Nothing, AddressOf MnuColCenter)
        ' Exactly one alignment item is checked: MiddleRight and MiddleCenter match their items,
        ' and every other alignment value, including NotSet, shows as left.
        Select Case mMouseClickColumn.DefaultCellStyle.Alignment
            Case DataGridViewContentAlignment.MiddleRight
                mnuDR.Checked = True
            Case DataGridViewContentAlignment.MiddleCenter
                mnuDC.Checked = True
            Case Else
                mnuDL.Checked = True
        End Select

        Dim mnuFormat As ToolStripMenuItem = MnuP.Items.Add("显示格式(&F)")
        AddColRightMenu(mnuFormat, "两位小数的数字(&N)", AddressOf MnuColumn2DecimalRight)
        AddColRightMenu(mnuFormat, "仅日期(&D)", AddressOf MnuColumnNoTime)
        AddColRightMenu(mnuFormat, "日期和时间(&T)", AddressOf MnuColumnHaveTime)
        AddColRightMenu(mnuFormat, "原样显示(&B)", AddressOf MnuColumnNoFormat)
        AddColRightMenu(mnuFormat, "自定义样式(&B)...", AddressOf MnuColumnDefFormat)

        Dim HasHidden As Boolean = False
        Dim numShow = 0
        For Each c As DataGridViewColumn In Columns
            If Not c.Visible Then
                HasHidden = True
            Else
                numShow += 1
            End If
        Next
        ' Hide is offered only while more than one column is visible, so the user cannot hide the
        ' last one.
        If numShow > 1 Then MnuP.Items.Add("隐藏(&H)", Nothing, AddressOf MnuColHide)
        ' ItemV is reused between popups, so its subitems are cleared before one item is listed
        ' per hidden column. Each item shows that column again through MnuColShow.
        If HasHidden Then
            ItemV.DropDownItems.Clear()
            ItemV.Text = "显示(&V)"
            MnuP.Items.Add(ItemV)
            For Each c As DataGridViewColumn In Columns
                If c.Visible = False Then
                    AddColRightMenu(ItemV, c.HeaderText, Sub() MnuColShow(c))
                End If
            Next
        End If


        AddColRightMenu_TabName()
        MnuP.Show(Windows.Forms.Cursor.Position)
    End Sub

    ''' <summary>
    ''' Adds the style-persistence items, which appear only when TableName is set. The items for
    ''' default styles and table names also require MnuSaveToDef.
    ''' </summary>
    Private Sub AddColRightMenu_TabName()
        If Not String.IsNullOrEmpty(TableName) Then
            Dim mSepa1 As New ToolStripSeparator
            MnuP.Items.Add(mSepa1)

            AddColRightMenu("保存当前显示样式", AddressOf MnuSavShowStyle)
            AddColRightMenu("还原为默认样式(&D)", AddressOf MnuRestoreShowStyle)
            If MnuSaveToDef Then AddColRightMenu("保存为默认样式及当前显示样式(&S)", AddressOf MnuSavDefShowStyle)
            If MnuSaveToDef Then AddColRightMenu("显示表名", AddressOf MnuShowTableName)
            If MnuSaveToDef Then AddColRightMenu("从表名复制...", AddressOf MnuTableNameCopy)
            If MnuSaveToDef Then AddColRightMenu("从剪切板表名复制并保存当前样式及默认样式", AddressOf MnuTableNameCopyToSaveNowStyle)

        End If
    End Sub


    ''' <summary>
    ''' Reused Show submenu for hidden columns. It is declared at class level so that the header
    ''' menu can clear and refill one instance.
    ''' </summary>
    Private WithEvents ItemV As New ToolStripMenuItem

    ''' <summary>
    ''' Progress data carried by AJinDuTiao. Count is the total from JinDuTiaoBegin, and Index is
    ''' the current step, equal to Count at the end.
    ''' </summary>
    Public Class JinDuTiaoEventArgs
        Inherits EventArgs
        Public Property Count As Integer = 100
        Public Property Index As Integer = 0
        Public Property JDTType As JinDuTiaoEventArgsType = JinDuTiaoEventArgsType.EndJDT
        Public Sub New(isType As JinDuTiaoEventArgsType, Count As Integer, Index As Integer)
            JDTType = isType
            Me.Count = Count
            Me.Index = Index
        End Sub
        Public Enum JinDuTiaoEventArgsType
            BeginJDT = 0
            ValueChange = 1
            EndJDT = 2
        End Enum
    End Class

    ''' <summary>
    ''' One parsed filter term from GridFindText_B. An empty FidName means any visible cell may
    ''' match by containment, whatever GuanXi holds.
    ''' </summary>
    Private Class ClsFindTJ
        Public FidName As String = ""
        Public Value As String = ""
        Public GuanXi As EnGuanXi = EnGuanXi.DenYu
        Enum EnGuanXi
            DenYu = 0  '等于
            BaoHan = 1 '包含
        End Enum
    End Class
    ''' <summary>
    ''' Registration record for ColShaiXuanAdd: the column Name to match and the two handlers added
    ''' to its header menu.
    ''' </summary>
    Private Class ClsEventClickItem
        Public ColName As String = ""
        Public OnClickHandler As EventHandler
        Public OnClickCancelHandler As EventHandler
    End Class
    ''' <summary>
    ''' Arguments for ACellMouseRightClick. A subscriber can fill MnuPopup, suppress the menu with
    ''' MnuPopupCancel, turn off the built-in copy and export items with MnuPopupAddOtherItems, or
    ''' group them under one submenu with MnuPopupAddOtherItemsToOne.
    ''' </summary>
    Public Class CellMouseRightClickEventArgs
        Inherits DataGridViewCellMouseEventArgs
        Public Property MnuPopup As New ContextMenuStrip
        Public Property MnuPopupCancel As Boolean = False
        Public Property MnuPopupAddOtherItems As Boolean = True
        Public Property MnuPopupAddOtherItemsToOne As Boolean = False
        Public Sub New(e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
            ' The base arguments are rebuilt from the original event, keeping the column, row,
            ' position, button, click count and wheel delta.
            MyBase.New(e.ColumnIndex, e.RowIndex, e.X, e.Y, New MouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta))
        End Sub
    End Class

    ''' <summary>
    ''' A single instance is reused and changed across the begin, copying and end events of one
    ''' copy. Handlers should read its values when the event fires rather than keep the reference.
    ''' </summary>
    Public Class CellCopyEventArgs   '本事件进度提示事件参数
        Public Property EventType As EnCopyEventType
        Public Count As Integer = 0
        Public Index As Integer = 0
    End Class
    Public Enum EnCopyEventType
        CopyBegin = 0
        Copying = 1
        CopyEnd = 2
    End Enum
    ''' <summary>
    ''' Count is Rows.Count after the change, so it includes the new-row placeholder when the grid
    ''' shows one.
    ''' </summary>
    Public Class RowsCountChangedEventArgs
        Inherits EventArgs
        Public Count As Integer = 0
    End Class
    Public Class DataGridRowEditEventArgs
        Inherits EventArgs
        Public Sub New(Row As DataGridViewRow)
            Me.Row = Row
        End Sub
        Public Property Row As DataGridViewRow
    End Class
    ''' <summary>
    ''' Adds the kind of edit to the row arguments. Row is Nothing for Add.
    ''' </summary>
    Public Class DataGridRowEditsEventArgs
        Inherits DataGridRowEditEventArgs
        Public Sub New(Row As DataGridViewRow, EditType As EnEditType)
            MyBase.New(Row)
            Me.EditType = EditType
        End Sub
        Public Enum EnEditType
            Add = 0
            Edit = 1
            Del = 2
        End Enum
        Public Property EditType As EnEditType
    End Class
    Public Event ACellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
    Public Event ACellMouseRightClick(sender As Object, e As CellMouseRightClickEventArgs)
    ''' <summary>
    ''' Raises ACellMouseClick for every click on a data cell. On a right-click it also offers the
    ''' context menu to subscribers, adds the built-in items unless told not to, and shows the menu
    ''' only when it ends up with items.
    ''' </summary>
    Private Sub xGrid_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Me.CellMouseClick
        ' Clicks on the header row (RowIndex -1) are ignored here. Column headers are handled by
        ' xGrid_ColumnHeaderMouseClick.
        If e.RowIndex < 0 Then Exit Sub
        RaiseEvent ACellMouseClick(sender, e)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ee As New CellMouseRightClickEventArgs(e)
            RaiseEvent ACellMouseRightClick(sender, ee)
            ' A subscriber that sets MnuPopupCancel stops the menu entirely, including any items
            ' it added itself.
            If Not ee.MnuPopupCancel Then
                '右键弹出菜单
                If ee.MnuPopupAddOtherItems Then CellRightMenuAdd(ee, e)
                If ee.MnuPopup.Items.Count > 0 Then
                    ee.MnuPopup.Show(Windows.Forms.Cursor.Position)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends the copy and export items to the right-click menu. A separator is added only when
    ''' subscribers already added items. "Copy this cell" is always a top-level item; the rest are
    ''' either grouped under a "复制" submenu, which repeats the cell item, or added flat.
    ''' </summary>
    Private Sub CellRightMenuAdd(ee As CellMouseRightClickEventArgs, e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        If ee.MnuPopup.Items.Count > 0 Then ee.MnuPopup.Items.Add("-")
        ee.MnuPopup.Items.Add("复制本单元格", My.Resources.pngCopy16, Sub() My.Computer.Clipboard.SetText(Rows(e.RowIndex).Cells(e.ColumnIndex).FormattedValue.ToString))
        ' Row and column copies join FormattedValue texts and then cut the final separator. For
        ' example, a row showing 1 and x copies as "1,x". A column copy joins with line breaks and
        ' cuts the last two characters, which are vbNewLine.
        If ee.MnuPopupAddOtherItemsToOne Then
            Dim mc As ToolStripMenuItem = ee.MnuPopup.Items.Add("复制")
            mc.DropDownItems.Add("复制本单元格", My.Resources.pngCopy16, Sub() My.Computer.Clipboard.SetText(Rows(e.RowIndex).Cells(e.ColumnIndex).FormattedValue.ToString))
            mc.DropDownItems.Add("-")
            mc.DropDownItems.Add("复制本行", Nothing, Sub()
                                                           Dim ts As String = ""
                                                           For Each c As DataGridViewCell In Rows.Item(e.RowIndex).Cells
                                                               ts &= c.FormattedValue.ToString & ","
                                                           Next
                                                           My.Computer.Clipboard.SetText(ts.Substring(0, ts.Length - 1))
                                                       End Sub)
            mc.DropDownItems.Add("复制本列", Nothing, Sub()
                                                          Dim ts As String = ""
                                                          For Each r As DataGridViewRow In Me.Rows
                                                              ts &= r.Cells(e.ColumnIndex).FormattedValue.ToString & vbNewLine
                                                          Next
                                                          My.Computer.Clipboard.SetText(ts.Substring(0, ts.Length - 2))
                                                      End Sub)
            mc.DropDownItems.Add("-")
            mc.DropDownItems.Add("复制本表（CSV格式）", Nothing, Sub() CopyGridToClipboard(","))
            mc.DropDownItems.Add("复制本表（Table格式）", Nothing, Sub() CopyGridToClipboard(Chr(9)))

            mc.DropDownItems.Add("-")
            mc.DropDownItems.Add("导出到Excel", My.Resources.pngExcel16, Sub() MenuOutToExcel())
        Else
            With ee.MnuPopup
                .Items.Add("-")
                .Items.Add("复制本行", Nothing, Sub()
                                                    Dim ts As String = ""
                                                    For Each c As DataGridViewCell In Rows.Item(e.RowIndex).Cells
                                                        ts &= c.FormattedValue.ToString & ","
                                                    Next
                                                    My.Computer.Clipboard.SetText(ts.Substring(0, ts.Length - 1))
                                                End Sub)
                .Items.Add("复制本列", Nothing, Sub()
                                                    Dim ts As String = ""
                                                    For Each r As DataGridViewRow In Me.Rows
                                                        ts &= r.Cells(e.ColumnIndex).FormattedValue.ToString & vbNewLine
                                                    Next
                                                    My.Computer.Clipboard.SetText(ts.Substring(0, ts.Length - 2))
                                                End Sub)
                .Items.Add("-")
                .Items.Add("复制本表（CSV格式）", Nothing, Sub() CopyGridToClipboard(","))
                .Items.Add("复制本表（Table格式）", Nothing, Sub() CopyGridToClipboard(Chr(9)))

                .Items.Add("-")
                .Items.Add("导出到Excel", My.Resources.pngExcel16, Sub() MenuOutToExcel())
            End With
        End If
    End Sub

    ''' <summary>
    ''' Copies every column and row, hidden ones included, as header line plus one line per row,
    ''' separated by FenGe. For example, columns A and B with one row showing 1 and 2 give "A,B", a
    ''' line break, then "1,2". Errors become a message box.
    ''' </summary>
    Private Sub CopyGridToClipboard(Optional FenGe As Char = ",")
        Try
            Dim Count As Integer = Me.Rows.Count
            If Count < 1 Then Exit Sub
            ' The same argument object is sent to both the specific event and the general
            ' ACellCopy at each stage, so ACellCopy alone is enough to follow the whole copy.
            Dim ee As New CellCopyEventArgs
            ee.Count = Count
            ee.Index = 0
            ee.EventType = EnCopyEventType.CopyBegin
            RaiseEvent ACellCopyBegin(ee)
            RaiseEvent ACellCopy(ee)
            Dim outStr As String = ""
            For Each c As DataGridViewColumn In Columns
                outStr &= c.HeaderText & FenGe
            Next
            ' Each line's trailing separator is removed before the line break is added.
            outStr = outStr.Substring(0, outStr.Length - 1)
            outStr &= vbNewLine
            For Each r As DataGridViewRow In Rows
                For Each c As DataGridViewCell In r.Cells
                    outStr &= c.FormattedValue.ToString & FenGe
                Next
                outStr = outStr.Substring(0, outStr.Length - 1)
                outStr &= vbNewLine
                ee.Index += 1
                ee.EventType = EnCopyEventType.Copying
                RaiseEvent ACellCopying(ee)
                RaiseEvent ACellCopy(ee)
            Next
            ' The last two characters, the final vbNewLine, are removed so the clipboard text does
            ' not end with an empty line.
            My.Computer.Clipboard.SetText(outStr.Substring(0, outStr.Length - 2))
            ee.EventType = EnCopyEventType.CopyEnd
            RaiseEvent ACellCopyEnd(ee)
            RaiseEvent ACellCopy(ee)
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Public Enum EnOutToExcelType
        Out = 1
        SaveToFileAndClose = 2
        SaveToFile = 3
        PrintPreview = 4
        SaveAndPrintAndClose = 5
    End Enum
    ''' <summary>
    ''' Context-menu export with all defaults: every visible column, Excel left open, and any error
    ''' shown in a message box.
    ''' </summary>
    Private Sub MenuOutToExcel()
        OutToExcel()
    End Sub
    Public Event ACellCopyBegin(e As CellCopyEventArgs)
    Public Event ACellCopying(e As CellCopyEventArgs)
    Public Event ACellCopyEnd(e As CellCopyEventArgs)
    Public Event ACellCopy(e As CellCopyEventArgs)
    Public Event ARowsCountChanged(sender As Object, e As RowsCountChangedEventArgs)
    ''' <summary>
    ''' RowsAdded and RowsRemoved both report the row count after the change through
    ''' ARowsCountChanged.
    ''' </summary>
    Private Sub xGrid_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles Me.RowsAdded
        Dim ag As New RowsCountChangedEventArgs
        ag.Count = Rows.Count
        RaiseEvent ARowsCountChanged(sender, ag)
    End Sub
    Private Sub xGrid_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles Me.RowsRemoved
        Dim ag As New RowsCountChangedEventArgs
        ag.Count = Rows.Count
        RaiseEvent ARowsCountChanged(sender, ag)
    End Sub
    Public Event FullRowEdit(Sender As Object, e As DataGridRowEditsEventArgs)
    ''' <summary>
    ''' Raises FullRowEdit for the requested edit. Edit and Del pass the single selected row and
    ''' throw when zero or several rows are selected; Add passes Nothing as the row; any other value
    ''' throws.
    ''' </summary>
    Public Sub RowEditEvent(EditType As DataGridRowEditsEventArgs.EnEditType)
        Select Case EditType
            Case DataGridRowEditsEventArgs.EnEditType.Del, DataGridRowEditsEventArgs.EnEditType.Edit
                If Me.SelRow(False) Is Nothing Then Throw New Exception("请选择一个记录")
                RaiseEvent FullRowEdit(Me, New DataGridRowEditsEventArgs(Me.SelRow, EditType))
            Case DataGridRowEditsEventArgs.EnEditType.Add
                RaiseEvent FullRowEdit(Me, New DataGridRowEditsEventArgs(Nothing, EditType))
            Case Else
                Throw New Exception("编辑类型有误!")
        End Select
    End Sub
End Class
