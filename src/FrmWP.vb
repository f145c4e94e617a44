''' <summary>
''' Shows named, priced records from a web service in a grid and lets the user add, edit, delete and
''' reorder them. Every handler that changes data calls the service through ModPublic.DB with its
''' UserKey and then calls RefGrid to reload the whole list, so the grid shows the server's state
''' after each change. Edit, delete and the four move menu items act on Grid.SelectedRow and
''' SelRowIntID, and do nothing when no row is selected. Each handler catches any exception and
''' shows its message in a box instead of letting it escape.
''' </summary>
Public Class FrmWP
    Private Sub RefGrid()
        ' The column settings below look up columns by name, so they work only after this
        ' assignment has produced columns with those names. If a name is absent, the lookup
        ' throws, and the calling handler catches it.
        Me.Grid.DataSourceWebserviceArray = ModPublic.DB.Service.KeHuBagSelect(ModPublic.DB.UserKey, 0)
        Me.Grid.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("ID").Width = 60
        Me.Grid.Columns("KeHuID").Visible = False
        Me.Grid.Columns("Name").HeaderText = "名称"
        Me.Grid.Columns("Name").Width = 200
        Me.Grid.Columns("VisIndex").Visible = False
        Me.Grid.Columns("isDel").Visible = False
        Me.Grid.Columns("MoneyDanJia").HeaderText = "单价"
        Me.Grid.Columns("MoneyDanJia").DefaultCellStyle.Format = "0.00"
        Me.Grid.Columns("MoneyDanJia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("MoneyDanJia").Width = 100

        ' The count is taken after rebinding, so it reflects the list just loaded.
        Me.LabCount.Text = "记录数:" & Me.Grid.Rows.Count
    End Sub
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub

    Private Sub CmdRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRef.Click
        Try
            ' Refresh only reloads; it sends no change to the service.
            Call RefGrid()
        Catch ex As System.Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try
    End Sub
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Dim Name As String
        Dim Price As String
        Dim ValDecimal As Decimal
        Try
            Name = InputBox("请输入物品包名称:", "增加")
            ' InputBox returns an empty string when cancelled, so cancelling or leaving the box
            ' blank ends the add without calling the service.
            If String.IsNullOrEmpty(Name) Then Exit Sub
            Price = InputBox("请输入物品包价格:", "增加")
            If String.IsNullOrEmpty(Price) Then Exit Sub
            ' TryParse only validates, and ValDecimal is not used afterwards; the string Price
            ' itself is what gets sent. For example, "12.50" passes, while "abc" throws into the
            ' Catch and is shown as an error.
            If Decimal.TryParse(Price, ValDecimal) = False Then
                Throw New System.Exception("请输入有效的数字:" & Price)
            End If
            ' Passing 0 as the ID is the only difference from the edit handler, which calls the
            ' same KeHuBagEdit with the selected row's ID.
            ModPublic.DB.ShellWebService(ModPublic.DB.Service.KeHuBagEdit(ModPublic.DB.UserKey, 0, Name, Price))
            Call RefGrid()
        Catch ex As System.Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try
    End Sub
    Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEdit.Click
        Dim Name As String
        Dim Price As String
        Dim ValDecimal As Decimal
        Try
            If Me.Grid.SelectedRow Is Nothing Then Exit Sub

            ' The boxes are prefilled with the selected row's current values, so pressing OK
            ' without typing resubmits them unchanged.
            Name = InputBox("请输入物品包名称:", "编辑", Me.Grid.SelectedRow.Cells("Name").Value.ToString)
            If String.IsNullOrEmpty(Name) Then Exit Sub
            ' FormattedValue is used so the default shows the "0.00" format set in RefGrid; a
            ' price of 5 appears as "5.00", which still parses.
            Price = InputBox("请输入物品包价格:", "编辑", Me.Grid.SelectedRow.Cells("MoneyDanJia").FormattedValue.ToString)
            If String.IsNullOrEmpty(Price) Then Exit Sub
            If Decimal.TryParse(Price, ValDecimal) = False Then
                Throw New System.Exception("请输入有效的数字:" & Price)
            End If
            ModPublic.DB.ShellWebService(ModPublic.DB.Service.KeHuBagEdit(ModPublic.DB.UserKey, Me.Grid.SelRowIntID, Name, Price))
            Call RefGrid()
        Catch ex As System.Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try
    End Sub
    Private Sub CmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDel.Click
        Try
            If Me.Grid.SelectedRow Is Nothing Then Exit Sub
            ' Only an OK answer proceeds; Cancel or closing the box returns before anything is
            ' deleted.
            If MsgBox("你确定删除物品包:" & Me.Grid.SelectedRow.Cells("Name").Value.ToString & "?", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "删除") <> MsgBoxResult.Ok Then Exit Sub

            ModPublic.DB.ShellWebService(ModPublic.DB.Service.KeHuBagDel(ModPublic.DB.UserKey, Me.Grid.SelRowIntID))
            Call RefGrid()
        Catch ex As System.Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try
    End Sub
    Private Sub 置顶ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 置顶ToolStripMenuItem.Click
        Try
            If Me.Grid.SelectedRow Is Nothing Then Exit Sub

            ' The four move handlers differ only in the move type sent: FirstMove here, then
            ' PMove, NMove and LastMove. The reload afterwards shows the order the service now
            ' holds.
            ModPublic.DB.ShellWebService(ModPublic.DB.Service.KeHuBagVisIndex(ModPublic.DB.UserKey, Me.Grid.SelRowIntID, AppWS.EnKeHuBagVisIndexMoveType.FirstMove))
            Call RefGrid()
        Catch ex As System.Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try
    End Sub
    Private Sub 上移ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上移ToolStripMenuItem.Click
        Try
            If Me.Grid.SelectedRow Is Nothing Then Exit Sub

            ModPublic.DB.ShellWebService(ModPublic.DB.Service.KeHuBagVisIndex(ModPublic.DB.UserKey, Me.Grid.SelRowIntID, AppWS.EnKeHuBagVisIndexMoveType.PMove))
            Call RefGrid()
        Catch ex As System.Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try
    End Sub

    Private Sub 下移ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移ToolStripMenuItem.Click
        Try
            If Me.Grid.SelectedRow Is Nothing Then Exit Sub

            ModPublic.DB.ShellWebService(ModPublic.DB.Service.KeHuBagVisIndex(ModPublic.DB.UserKey, Me.Grid.SelRowIntID, AppWS.EnKeHuBagVisIndexMoveType.NMove))
            Call RefGrid()
        Catch ex As System.Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try
    End Sub
    Private Sub 置底ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 置底ToolStripMenuItem.Click
        Try
            If Me.Grid.SelectedRow Is Nothing Then Exit Sub

            ModPublic.DB.ShellWebService(ModPublic.DB.Service.KeHuBagVisIndex(ModPublic.DB.UserKey, Me.Grid.SelRowIntID, AppWS.EnKeHuBagVisIndexMoveType.LastMove))
            Call RefGrid()
        Catch ex As System.Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' If this first load fails, the error is shown and the form stays open without data until
    ''' Refresh succeeds.
    ''' </summary>
    Private Sub FrmWP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call RefGrid()
        Catch ex As System.Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try
    End Sub
End Class
