''' <summary>
''' Lists departments from the web service in a grid and lets the user disable, enable or rename the
''' selected one. Each action reads the row ID through Grid.SelRowIntID, sends it with DB.UserKey
''' through DB.ShellWebService, then calls RefGrid so the grid shows the server's current state.
''' Every handler catches exceptions and shows them in a message box.
''' </summary>
Public Class FrmKS
    '刷新数据表
    Private Sub RefGrid()
        ' The projected field names become the grid's column names, which the width settings and
        ' the rename prompt look up by name.
        Dim dbT = (From A In DB.Service.KeHuBoxSelect(DB.UserKey, 0) Select ID = A.ID, 科室 = A.KSName, 洁包 = A.BoxTypeIsJieBao, 停用 = A.isStop).ToArray

        Grid.DataSourceWebserviceArray = dbT

        ' These lookups must match the projection names above; renaming a field there breaks them.
        Grid.Columns("ID").Width = 60
        Grid.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("科室").Width = 200

        ' The count is taken after binding, so it reflects the freshly loaded rows.
        LabCount.Text = "记录数:" & Grid.Rows.Count
    End Sub
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub
    Private Sub CmdRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRef.Click
        Try
            Call RefGrid()
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub FrmKS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call RefGrid()
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub CmdDisable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdDisable.Click
        Try
            ' With no row selected, nothing happens and nothing is reported.
            If Grid.SelRow Is Nothing Then Exit Sub

            Dim id As Integer = Grid.SelRowIntID

            ' True sets the stop flag; the enable handler sends False with the same call.
            Call DB.ShellWebService(DB.Service.KeHuBoxEditStop(DB.UserKey, id, True))

            Call RefGrid()
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub CmdEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEnable.Click
        Try
            If Grid.SelRow Is Nothing Then Exit Sub

            Dim id As Integer = Grid.SelRowIntID

            Call DB.ShellWebService(DB.Service.KeHuBoxEditStop(DB.UserKey, id, False))

            Call RefGrid()
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub CmdRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRename.Click
        Try
            If Grid.SelRow Is Nothing Then Exit Sub

            Dim id As Integer = Grid.SelRowIntID

            ' The prompt is prefilled with the current name from the selected row.
            Dim s As String = InputBox("请输入新名称:", "编辑", Grid.SelRow.Cells("科室").Value.ToString)

            ' InputBox returns an empty string on Cancel, so both a cancel and a blank name abort
            ' the rename.
            If String.IsNullOrEmpty(s) Then Exit Sub

            Call DB.ShellWebService(DB.Service.KeHuBoxEditName(DB.UserKey, id, s))

            Call RefGrid()
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
