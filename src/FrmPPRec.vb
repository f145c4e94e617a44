''' <summary>
''' Lists sterile item issue and return records for a date range and department, and lets the user
''' change a record's quantity or delete it. Both row actions need a selected row. Each sends the
''' row's integer ID and the user key to the web service, then calls RefGrid to reload the list.
''' Refreshing checks the date span, fetches the rows and styles the columns by name.
''' </summary>
Public Class FrmPPRec
    Inherits FrmPP
    Sub New()

    End Sub
    Private Sub FrmPPRec_aLoad(sender As Object, e As EventArgs) Handles Me.aLoad
        AutoRefCmbKS = True ' 自动更新科室队列指示
        Me.Text = "无菌物品收发明细表"
        AddOptMenuMustSelRow("修改数量...", AddressOf ChangeNumber)
        AddOptMenuMustSelRow("删除记录...", AddressOf RecDel)

    End Sub
    Private Sub ChangeNumber()
        ' The prompt is prefilled with the current quantity, so a cancelled box (empty text) or an
        ' unchanged value ends the method before any service call.
        Dim NumberText As String = InputBox("请输入新的数量(修改成功后会向科室发送修改信息!):", "修改数量", Grid(True).Cells("数量").Value.ToString)
        If String.IsNullOrEmpty(NumberText) Then Exit Sub
        If Grid(True).Cells("数量").Value.ToString = NumberText Then Exit Sub
        Dim 数量 As Integer
        ' Only whole numbers get through; text such as "2.5" or "abc" raises an exception showing
        ' what was typed.
        If Integer.TryParse(NumberText, 数量) = False Then Throw New Exception("请输入正确的数量:" & NumberText)
        Dim R = DB.ShellWebService( _
            DB.Service.BagRecChangeNumber( _
                               DB.UserKey, _
                           Grid.SelRowIntID(True), _
                          数量))
        If String.IsNullOrEmpty(R.Msg) = False Then MsgBox(R.Msg, vbInformation, "修改成功")
        ' Reloading shows the server's state after the change.
        RefGrid()
    End Sub
    Private Sub RecDel()

        If MsgBox("你确定删除这个记录吗（不可恢复,并会向科室发送删除信息!）?", vbInformation + vbOKCancel, "删除（不可恢复）") <> vbOK Then Exit Sub

        Dim R = DB.ShellWebService( _
                    DB.Service.BagRecDel( _
                                   DB.UserKey, _
                               Grid.SelRowIntID(True)))
        If String.IsNullOrEmpty(R.Msg) = False Then MsgBox(R.Msg, vbInformation, "删除成功")
        RefGrid()
    End Sub
    Private Sub FrmPPRec_aRef(sender As Object, e As EventArgs) Handles Me.aRef
        ' The span must be 0 to 32 days: exactly 32 days passes, 33 is rejected, and an end before
        ' the start gives a negative span.
        If (EndDate - BeginDate).TotalDays > 32 Then Throw New Exception("日期段不能超过32天")

        If (EndDate - BeginDate).TotalDays < 0 Then Throw New Exception("日期段选择有误")

        ' Dates are sent as yyyyMMdd integers, and the department code is read from the last 20
        ' characters of the selected combo item.
        Grid.DataSourceWebserviceArray = DB.Service.BagRecSelect(DB.UserKey, ToInteger(BeginDate.ToString("yyyyMMdd")), ToInteger(EndDate.ToString("yyyyMMdd")), ToInteger(ModPublic.Right(CmbKS.SelectedItem.ToString, 20)))
        Grid.Columns("ID").Width = 60
        Grid.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("时间").Width = 130
        Grid.Columns("时间").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("时间").DefaultCellStyle.Format = "yyyy-MM-dd HH:mm:ss"
        Grid.Columns("洁包").Width = 50
        Grid.Columns("操作员").Width = 80
        Grid.Columns("科室").Width = 100
        Grid.Columns("包名").Width = 100
        Grid.Columns("单价").Width = 80
        Grid.Columns("单价").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("单价").DefaultCellStyle.Format = "0.00"
        Grid.Columns("数量").Width = 60
        Grid.Columns("数量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("金额").Width = 90
        Grid.Columns("金额").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("金额").DefaultCellStyle.Format = "0.00"
    End Sub
End Class
