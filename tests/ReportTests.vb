' 无菌物品收发明细表 and 无菌物品收发汇总表, opened as FrmMain opens them.
Public Class ReportTests
    Private Shared Function Menu(ByVal Frm As FrmPP, ByVal Text As String) As ToolStripItem
        ' Finds the CmdOpt entry by exact text; First throws if no entry matches.
        Return Frm.CmdOpt.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = Text)
    End Function

    <Fact>
    Public Sub RecordsOfOneDepartmentAreListedChangedAndDeleted()
        Using S As New Session
            Dim Frm = CType(S.Main.DoMod(1004), FrmPPRec)
            ' The first department (洁:ICU), today.
            Assert.Equal({"1", "2"}, Session.Column(Frm.Grid, "ID"))
            Assert.Equal({Today.ToString("yyyy-MM-dd") & " 08:30:00", Today.ToString("yyyy-MM-dd") & " 09:15:00"}, Session.Column(Frm.Grid, "时间"))
            Assert.Equal({"换药包", "缝合包"}, Session.Column(Frm.Grid, "包名"))
            Assert.Equal({"37.50", "50.00"}, Session.Column(Frm.Grid, "金额"))

            Session.SelectRow(Frm.Grid, 0)
            ' The first reply types 7 into the input box, and the second presses OK on the result
            ' message.
            Dim Answers As New UserAnswers(UserAnswers.Type("7"), UserAnswers.Press("OK"))
            Using Answers
                Menu(Frm, "修改数量...").PerformClick()
            End Using
            Assert.Equal({"数量已改为7"}, Answers.Messages)
            Assert.Equal({"7", "2"}, Session.Column(Frm.Grid, "数量"))
            ' 金额 is recomputed from the unit price: 12.50 × 7 = 87.50.
            Assert.Equal({"87.50", "50.00"}, Session.Column(Frm.Grid, "金额"))

            Session.SelectRow(Frm.Grid, 1)
            ' One OK is given for each modal window the deletion opens.
            Using New UserAnswers(UserAnswers.Press("OK"), UserAnswers.Press("OK"))
                Menu(Frm, "删除记录...").PerformClick()
            End Using
            Assert.Equal({"1"}, Session.Column(Frm.Grid, "ID"))

            ' Another department, over the last days.
            Frm.CmbKS.SelectedIndex = 3
            ' A start 31 days back lies within the 32-day limit.
            Frm.DTP1.Value = Today.AddDays(-31)
            Frm.CmdRef.PerformClick()
            Assert.Equal({"6"}, Session.Column(Frm.Grid, "ID"))
        End Using
    End Sub

    <Fact>
    Public Sub RecordOptionsNeedARowAndTheRangeAtMost32Days()
        Using S As New Session
            Dim Frm = CType(S.Main.DoMod(1004), FrmPPRec)
            Frm.Grid.ClearSelection()
            ' No replies are set up, so deleting without a selection must open no modal window and
            ' must leave both records in place.
            Menu(Frm, "删除记录...").PerformClick()
            Assert.Equal({"1", "2"}, Session.Column(Frm.Grid, "ID"))

            Session.SelectRow(Frm.Grid, 0)
            Dim Answers As New UserAnswers(UserAnswers.Type("x"), UserAnswers.Press("OK"))
            Using Answers
                Menu(Frm, "修改数量...").PerformClick()
            End Using
            ' Input that is not a number is refused with a message that quotes it.
            Assert.Equal({"出错:请输入正确的数量:x"}, Answers.Messages)

            ' A start 32 days back is refused, while 31 days back is accepted.
            Frm.DTP1.Value = Today.AddDays(-32)
            Answers = New UserAnswers(UserAnswers.Press("OK"))
            Using Answers
                Frm.CmdRef.PerformClick()
            End Using
            Assert.Equal({"出错:日期段不能超过32天"}, Answers.Messages)
            ' A start after the end date is refused.
            Frm.DTP1.Value = Today.AddDays(1)
            Answers = New UserAnswers(UserAnswers.Press("OK"))
            Using Answers
                Frm.CmdRef.PerformClick()
            End Using
            Assert.Equal({"出错:日期段选择有误"}, Answers.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SumsHaveSubtotalsPerDepartmentAndATotal()
        Using S As New Session
            Dim Frm = CType(S.Main.DoMod(1005), FrmPPSumFid2)
            ' Each department's rows are followed by a 小计 with a 单价 of 0.00, then the 合计 sums
            ' them: 5 + 4 = 9 and 87.50 + 50.00 = 137.50.
            Assert.Equal({"ICU|换药包|12.50|3|37.50", "ICU|缝合包|25.00|2|50.00", "小计||0.00|5|87.50", "外科|换药包|12.50|4|50.00", "小计||0.00|4|50.00", "合计||0.00|9|137.50"}, Session.Rows(Frm.Grid))

            ' 回收: the other boxes' records, over the last days.
            Frm.CmbKS.SelectedIndex = 1
            Frm.DTP1.Value = Today.AddDays(-3)
            Frm.CmdRef.PerformClick()
            ' The totals here are 2 + 1 = 3 and 25.00 + 30.00 = 55.00.
            Assert.Equal({"ICU|换药包|12.50|2|25.00", "小计||0.00|2|25.00", "外科|穿刺包|30.00|1|30.00", "小计||0.00|1|30.00", "合计||0.00|3|55.00"}, Session.Rows(Frm.Grid))

            ' A range without records has no total row.
            Frm.DTP1.Value = Today.AddDays(10)
            Frm.DTP2.Value = Today.AddDays(10)
            Frm.CmdRef.PerformClick()
            ' With no records there are no 小计 rows and no 合计 row.
            Assert.Empty(Session.Rows(Frm.Grid))
        End Using
    End Sub
End Class
