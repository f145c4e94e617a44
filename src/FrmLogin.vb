Public Class FrmLogin
    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        Try
            ' The reply's message is the login key that every later service call sends.
            DB.UserKey = DB.ShellWebService(DB.Service.KeHuLogin(TxtMob.Text, TxtPassword.Text)).Msg
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
