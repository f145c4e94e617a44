''' <summary>
''' Sends the login key, the old password and both new-password entries to the service; success
''' confirms and closes the form, while any exception is shown and the form stays open.
''' </summary>
Public Class FrmChangePassword
    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        Try
            DB.ShellWebService(DB.Service.KeHuChangePassword(DB.UserKey, TxtOld.Text, TxtNew1.Text, TxtNew2.Text))
            MsgBox("密码已修改", MsgBoxStyle.Information, "修改我的密码")
            Me.Close()
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
