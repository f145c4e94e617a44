Partial Public Class xGrid
    ''' <summary>
    ''' One column's display settings; a new instance carries width 100, left alignment, visible and
    ''' DisplayIndex -1 until it is filled.
    ''' </summary>
    Private Class ColProperties
        Public ColName As String = ""
        Public ColDisplayName As String = ""
        Public Width As Integer = 100
        Public FormatText As String = ""
        Public CellAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft
        Public Visible As Boolean = True
        ''' <summary>
        ''' -1 lies outside real display positions, which start at 0.
        ''' </summary>
        Public DisplayIndex As Integer = -1
    End Class
    ''' <summary>
    ''' Every menu handler below reads this column, so it must hold the clicked column before any of
    ''' them runs; while it is Nothing they throw NullReferenceException.
    ''' </summary>
    Private mMouseClickColumn As DataGridViewColumn
    Private Sub BeginEditColumnHeaderText() '右弹菜单"修改名称"事件
        Dim NewText As String = InputBox("请输入新的名称:", "修改名称", mMouseClickColumn.HeaderText)
        ' InputBox returns an empty string on cancel, so cancelling or clearing the box leaves the
        ' header unchanged.
        If String.IsNullOrEmpty(NewText) Then Exit Sub
        mMouseClickColumn.HeaderText = NewText
    End Sub
    Private Sub RestoreColumnHeaderText()  '右弹菜单"恢复为原名称"事件
        ' Name does not change when the header is renamed, so this undoes any rename made through
        ' the menu.
        mMouseClickColumn.HeaderText = mMouseClickColumn.Name
    End Sub
    Private Sub MnuColumn2DecimalRight() '两位小数并右对齐
        ' 0.00 rounds to two places, so 3.456 shows as 3.46; it affects numeric values only, and
        ' text cells show unchanged.
        mMouseClickColumn.DefaultCellStyle.Format = "0.00"
        mMouseClickColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub
    Private Sub MnuColLeft() '左对齐
        mMouseClickColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
    End Sub
    Private Sub MnuColRight() '右对齐
        mMouseClickColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub
    Private Sub MnuColCenter() '居中
        mMouseClickColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub
    Private Sub MnuColumnNoTime() '仅日期
        mMouseClickColumn.DefaultCellStyle.Format = "yyyy-MM-dd"
        mMouseClickColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub
    Private Sub MnuColumnHaveTime()  '日期和时间
        mMouseClickColumn.DefaultCellStyle.Format = "yyyy-MM-dd HH:mm:ss"
        mMouseClickColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub
    Private Sub MnuColumnNoFormat() '原样显示
        ' An empty format shows each value's default text form; the alignment is left as it was.
        mMouseClickColumn.DefaultCellStyle.Format = ""
    End Sub
    Private Sub MnuColumnDefFormat() '自定义样式
        Dim NewFormat As String = InputBox("请输入样式名称:", "显示样式", "")
        ' Any non-empty text is taken as the format without checking it.
        If Not NewFormat = "" Then mMouseClickColumn.DefaultCellStyle.Format = NewFormat
    End Sub
    Private Sub MnuColHide() '右弹菜单"隐藏"事件
        mMouseClickColumn.Visible = False
    End Sub
    Private Sub MnuColShow(c As DataGridViewColumn) '右弹菜单"显示"指定列事件
        c.Visible = True
    End Sub
    Private Sub MnuSavShowStyle()   '保存当前样式
        ' Reads the grid's current state first, so the saved record is what the user sees now.
        ColPropertyListFromGrid()
        ColPropertyListToDB(xGridDBRecTypes.Normal)
    End Sub
    Private Sub MnuRestoreShowStyle() '还原为默认样式
        ' This method writes no record itself; it only loads the default record and applies it to
        ' the grid.
        ColPropertyListFromDB(xGridDBRecTypes.DefaultRec)
        ColPropertyListToGrid()
    End Sub
    Private Sub MnuSavDefShowStyle() '保存当前样式为默认样式
        ColPropertyListFromGrid()
        ColPropertyListToDB(xGridDBRecTypes.Normal)
        ' The same list is written twice, as the normal and the default record, so a later restore
        ' brings back this look.
        ColPropertyListToDB(xGridDBRecTypes.DefaultRec)
    End Sub
    Private Sub MnuShowTableName() '显示当前表名  菜单"显示表名"事件
        My.Computer.Clipboard.SetText(TableName)
        MsgBox("TableName:" & TableName, MsgBoxStyle.Information)
    End Sub
    Private Sub MnuTableNameCopy() '菜单"从表名复制..."事件
        Dim outT As String = InputBox("请输入TableName:", "从表名复制", My.Computer.Clipboard.GetText)
        If String.IsNullOrEmpty(outT) Then Exit Sub
        ' Loads the other table's normal record, applies it to this grid, then reads the list back
        ' from this grid before saving it as both of this grid's records.
        ColPropertyListFromDB(xGridDBRecTypes.Normal, outT)
        ColPropertyListToGrid()
        ColPropertyListFromGrid()
        ColPropertyListToDB(xGridDBRecTypes.Normal)
        ColPropertyListToDB(xGridDBRecTypes.DefaultRec)

    End Sub
    Private Sub MnuTableNameCopyToSaveNowStyle()  '菜单"从剪切板表名复制并保存当前样式及默认样式"事件
        Dim outT As String = My.Computer.Clipboard.GetText
        If String.IsNullOrEmpty(outT) Then Exit Sub
        ' No prompt here, so clipboard text is used only if it is non-empty and at most 50
        ' characters; a 51-character text exits without change.
        If outT.Length > 50 Then Exit Sub
        ColPropertyListFromDB(xGridDBRecTypes.Normal, outT)
        ColPropertyListToGrid()
        ColPropertyListFromGrid()
        ColPropertyListToDB(xGridDBRecTypes.Normal)
        ColPropertyListToDB(xGridDBRecTypes.DefaultRec)
    End Sub

End Class
