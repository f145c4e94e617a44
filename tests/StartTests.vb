' The start, the login and the main window.
Public Class StartTests
    <Fact>
    Public Sub LoginIsRefusedWithTheServersMessageThenAcceptedWithTheKey()
        Using New Session(ShowMain:=False)
            DB.UserKey = ""
            Dim Answers As New UserAnswers(UserAnswers.Press("OK"))
            Dim Refused As FrmLogin
            Using Answers
                Refused = Session.Login(Session.Mob, "wrong")
            End Using
            Assert.Equal({"出错:手机号或密码错误"}, Answers.Messages)
            Assert.True(Refused.Visible)
            Assert.Equal("", DB.UserKey)

            Dim Accepted = Session.Login(Session.Mob, Session.Password)
            Assert.Equal(DialogResult.OK, Accepted.DialogResult)
            Assert.NotEqual("", DB.UserKey)
            ' The key is what the server asks for on every later call.
            Assert.NotEmpty(DB.Service.KeHuBagSelect(DB.UserKey, 0))
        End Using
    End Sub
End Class
