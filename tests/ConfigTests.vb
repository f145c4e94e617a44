' 物品包配置, 科室（中转箱）配置 and 修改我的密码, opened as FrmMain opens them.
Public Class ConfigTests
    ''' <summary>
    ''' Rows are found by the text of their ID column rather than by position, because the moves
    ''' below reorder the grid.
    ''' </summary>
    Private Shared Sub SelectId(ByVal Grid As xGrid, ByVal Id As Integer)
        Session.SelectRow(Grid, Array.IndexOf(Session.Column(Grid, "ID"), Id.ToString))
    End Sub

    <Fact>
    Public Sub BagsAreListedAddedEditedMovedAndDeleted()
        Using S As New Session
            ' The grid is assumed to list only this customer's undeleted bags in display order, as
            ' "ID|name|price" rows.
            Dim Frm = CType(S.Main.DoMod(1001), FrmWP)
            Assert.Equal({"1|换药包|12.50", "2|缝合包|25.00", "3|导尿包|18.00", "4|穿刺包|30.00"}, Session.Rows(Frm.Grid))

            ' The answers are used in order: the first is typed as the new bag's name, the second
            ' as its price. The price "8.5" comes back shown with two decimals as "8.50".
            Using New UserAnswers(UserAnswers.Type("消毒包"), UserAnswers.Type("8.5"))
                Frm.CmdAdd.PerformClick()
            End Using
            Assert.Equal("6|消毒包|8.50", Session.Rows(Frm.Grid).Last)

            SelectId(Frm.Grid, 6)
            Using New UserAnswers(UserAnswers.Type("无菌消毒包"), UserAnswers.Type("9"))
                Frm.CmdEdit.PerformClick()
            End Using
            Assert.Equal("6|无菌消毒包|9.00", Session.Rows(Frm.Grid).Last)

            SelectId(Frm.Grid, 6)
            ' Moves trace as follows. Moving 6 to the top gives 6,1,2,3,4. Moving 2 (at index 2)
            ' up puts it at index 1. Moving 6 (at index 0) down puts it at index 1. Moving 2 to
            ' the bottom appends it.
            Frm.置顶ToolStripMenuItem.PerformClick()
            Assert.Equal({"6", "1", "2", "3", "4"}, Session.Column(Frm.Grid, "ID"))
            SelectId(Frm.Grid, 2)
            Frm.上移ToolStripMenuItem.PerformClick()
            Assert.Equal({"6", "2", "1", "3", "4"}, Session.Column(Frm.Grid, "ID"))
            SelectId(Frm.Grid, 6)
            Frm.下移ToolStripMenuItem.PerformClick()
            Assert.Equal({"2", "6", "1", "3", "4"}, Session.Column(Frm.Grid, "ID"))
            SelectId(Frm.Grid, 2)
            Frm.置底ToolStripMenuItem.PerformClick()
            Assert.Equal({"6", "1", "3", "4", "2"}, Session.Column(Frm.Grid, "ID"))

            SelectId(Frm.Grid, 3)
            ' The OK answers the confirmation asked before a deletion. Cancelling it is covered in
            ' the next test.
            Using New UserAnswers(UserAnswers.Press("OK"))
                Frm.CmdDel.PerformClick()
            End Using
            Assert.Equal({"6", "1", "4", "2"}, Session.Column(Frm.Grid, "ID"))
        End Using
    End Sub

    <Fact>
    Public Sub BagEditsAreRefusedOrSkippedBeforeTheServerIsAsked()
        Using S As New Session
            Dim Frm = CType(S.Main.DoMod(1001), FrmWP)
            ' The rows are taken right after the form opens, so any change that reached the server
            ' during the steps below would show as a differing row at the end.
            Dim Before = Session.Rows(Frm.Grid)
            ' A price that is no number is refused with a message; cancelling a name or a deletion
            ' sends nothing.
            Dim Answers As New UserAnswers(UserAnswers.Type("消毒包"), UserAnswers.Type("abc"), UserAnswers.Press("OK"))
            Using Answers
                Frm.CmdAdd.PerformClick()
            End Using
            ' Messages records each message shown while the answers were in use. Here there is
            ' exactly one: the refusal of "abc".
            Assert.Equal({"出错:请输入有效的数字:abc"}, Answers.Messages)
            Using New UserAnswers(UserAnswers.Press("Cancel"))
                Frm.CmdAdd.PerformClick()
            End Using
            ' A row is selected so that the Cancel is spent on the deletion prompt and not on some
            ' other question.
            Session.SelectRow(Frm.Grid, 0)
            Using New UserAnswers(UserAnswers.Press("Cancel"))
                Frm.CmdDel.PerformClick()
            End Using
            ' With no row selected, the moves and the edit do nothing.
            Frm.Grid.ClearSelection()
            Frm.置底ToolStripMenuItem.PerformClick()
            Frm.CmdEdit.PerformClick()
            Frm.CmdRef.PerformClick()
            Assert.Equal(Before, Session.Rows(Frm.Grid))
        End Using
    End Sub

    <Fact>
    Public Sub BoxesAreStoppedStartedAndRenamed()
        Using S As New Session
            Dim Frm = CType(S.Main.DoMod(1002), FrmKS)
            ' The last field is the stop flag. Disabling the row at index 1 (ID 2) turns it to
            ' True, and enabling the row at index 4 (ID 5) turns it back to False.
            Assert.Equal({"1|ICU|True|False", "2|ICU|False|False", "3|外科|True|False", "4|外科|False|False", "5|内科|True|True"}, Session.Rows(Frm.Grid))

            Session.SelectRow(Frm.Grid, 1)
            Frm.CmdDisable.PerformClick()
            Assert.Equal("2|ICU|False|True", Session.Rows(Frm.Grid)(1))
            Session.SelectRow(Frm.Grid, 4)
            Frm.CmdEnable.PerformClick()
            Assert.Equal("5|内科|True|False", Session.Rows(Frm.Grid)(4))
            Session.SelectRow(Frm.Grid, 0)
            Using New UserAnswers(UserAnswers.Type("重症监护室"))
                Frm.CmdRename.PerformClick()
            End Using
            Assert.Equal("1|重症监护室|True|False", Session.Rows(Frm.Grid)(0))
        End Using
    End Sub

    <Fact>
    Public Sub PasswordChangeIsRefusedThenTakenByTheNextLogin()
        Using S As New Session
            ' The three attempts are all answered while the form opens. A wrong old password comes
            ' first, then new passwords that differ, then a valid change. An OK follows each
            ' attempt to close its message, and the messages are checked in that order below.
            Dim Answers As New UserAnswers(UserAnswers.Type("bad", "n1", "n1"), UserAnswers.Press("OK"),
                                           UserAnswers.Type(Session.Password, "n1", "n2"), UserAnswers.Press("OK"),
                                           UserAnswers.Type(Session.Password, "n1", "n1"), UserAnswers.Press("OK"))
            Dim Frm As Form
            Using Answers
                Frm = S.Main.DoMod(1003)
            End Using
            Assert.IsType(Of FrmChangePassword)(Frm)
            Assert.Equal({"出错:原密码错误", "出错:两次输入的新密码不一致", "密码已修改"}, Answers.Messages)

            Using New UserAnswers(UserAnswers.Press("OK"))
                ' The old password is tried first, with an OK ready for whatever it raises. Its
                ' result is not asserted; only the login with "n1" must succeed.
                Session.Login(Session.Mob, Session.Password)
            End Using
            Assert.Equal(DialogResult.OK, Session.Login(Session.Mob, "n1").DialogResult)
        End Using
    End Sub
End Class
