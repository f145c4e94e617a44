' The main window, its left menu (xMenuItem) and its menu bar.
Public Class MainTests
    Private Shared Function LeftMenus(ByVal Main As FrmMain) As List(Of xMenuItem)
        ' Sorting by Top gives the groups in on-screen order.
        Return Main.PanMenu.Controls.OfType(Of xMenuItem).OrderBy(Function(m) m.Top).ToList
    End Function

    Private Shared Function Links(ByVal Menu As xMenuItem) As List(Of LinkLabel)
        ' A group's links, top to bottom.
        Return Menu.PanWork.Controls.OfType(Of LinkLabel).OrderBy(Function(l) l.Top).ToList
    End Function

    <Fact>
    Public Sub LeftMenuEntriesOpenTheirScreensAndGroupsCollapseAndExpand()
        Using S As New Session
            Dim Menus = LeftMenus(S.Main)
            Assert.Equal({"系统配置", "查询/报表"}, Menus.Select(Function(m) m.Title))
            Assert.Equal({"物品包配置", "科室（中转箱）配置", "修改我的密码"}, Links(Menus(0)).Select(Function(l) l.Text))
            Assert.Equal({"无菌物品收发明细表", "无菌物品收发汇总表"}, Links(Menus(1)).Select(Function(l) l.Text))

            ' The first two links of the first group and every link of the second are clicked;
            ' 修改我的密码 is left out.
            For Each Link In Links(Menus(0)).Take(2).Concat(Links(Menus(1)))
                Session.Raise(Link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Link.Links(0), MouseButtons.Left))
            Next
            ' Each click opened one MDI child, in click order.
            Assert.Equal({"物品包配置", "科室（中转箱）配置", "无菌物品收发明细表", "无菌物品收发汇总表"}, S.Main.MdiChildren.Select(Function(f) f.Text))
            ' An open screen is brought back, not opened twice.
            Dim First = Links(Menus(0))(0)
            Session.Raise(First, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(First.Links(0), MouseButtons.Left))
            ' Clicking an open screen again still leaves four children.
            Assert.Equal(4, S.Main.MdiChildren.Length)

            ' Clicking a group's title collapses it to its title bar, and again expands it.
            Session.Raise(Menus(0).LabTitle, "OnClick", EventArgs.Empty)
            Assert.False(Menus(0).ExState)
            ' Collapsed to its 24-high title bar; setting ExState False again keeps 24, so it does
            ' not shrink further.
            Assert.Equal(24, Menus(0).Height)
            Menus(0).ExState = False
            Assert.Equal(24, Menus(0).Height)
            Session.Raise(Menus(0).PicTitle, "OnClick", EventArgs.Empty)
            ' Expanded height is 27 plus 24 per link: with three links, 27 + 72 = 99.
            Assert.Equal(27 + 3 * 24, Menus(0).Height)
            Assert.Equal(3, Links(Menus(0)).Count)
        End Using
    End Sub

    <Fact>
    Public Sub WindowMenuClosesArrangesAndExitEndsTheMainWindow()
        Using S As New Session
            S.Main.DoMod(1001)
            S.Main.DoMod(1004)
            Dim Windows = S.Main.MnuWindows.DropDownItems.Cast(Of ToolStripItem).ToList
            Assert.Equal({"关闭所有窗口", "", "层叠", "水平平铺", "垂直平铺"}, Windows.Take(5).Select(Function(i) i.Text))
            ' 层叠 leaves every child in the Normal state.
            Windows(2).PerformClick()
            Assert.All(S.Main.MdiChildren, Sub(f) Assert.Equal(FormWindowState.Normal, f.WindowState))
            ' 关闭所有窗口 hides the children; they are still listed in MdiChildren.
            Windows(0).PerformClick()
            Assert.All(S.Main.MdiChildren, Sub(f) Assert.False(f.Visible))
            ' A hidden screen comes back when it is opened again.
            Dim Bags = S.Main.DoMod(1001)
            Assert.True(Bags.Visible)
            ' Reopening 1001 shows the hidden form rather than adding another, so the count stays
            ' 2.
            Assert.Equal(2, S.Main.MdiChildren.Length)

            S.Main.退出ToolStripMenuItem.PerformClick()
            ' 退出 disposes the main window.
            Assert.True(S.Main.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub MenusRefuseEmptyNamesDuplicateKeysAndAFifthLevel()
        Using S As New Session
            Assert.Equal("菜单名称为空", Assert.Throws(Of Exception)(Function() S.Main.MenuItemAdd(1, "", 1)).Message)
            Assert.Equal("菜单名称无效", Assert.Throws(Of Exception)(Function() S.Main.MenuItemAdd(1, "-", 1)).Message)
            Assert.Equal("1级菜单不支持分隔线", Assert.Throws(Of Exception)(Function() S.Main.MenuItemAdd(1, "-")).Message)
            ' One menu per level from 1 to 4, each keyed by its level.
            For Level = 1 To 4
                S.Main.MenuItemAdd(Level, "级" & Level, Level)
            Next
            Assert.Equal("最多增加4级菜单", Assert.Throws(Of Exception)(Function() S.Main.MenuItemAdd(5, "级5", 5)).Message)

            Dim Menu = LeftMenus(S.Main)(0)
            ' K1001 is already a key in the first group, so adding it again throws.
            Assert.Equal("ItemKeyText 重复", Assert.Throws(Of Exception)(Sub() Menu.ItemAdd("又一个", "K1001")).Message)
            ' Without a key, the title is the key.
            Menu.ItemAdd("其他")
            ' The second 其他 repeats the title that serves as its key.
            Assert.Throws(Of Exception)(Sub() Menu.ItemAdd("其他"))
        End Using
    End Sub
End Class
