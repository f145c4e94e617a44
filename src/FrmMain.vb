''' <summary>
''' Serves as the MDI parent window that builds the program's menus and opens module windows by
''' number. On load it registers itself as DB.DoMod.MdiForm, raises AddMenus so that handlers (its
''' own included) fill the left link panel and the top menu strip, and then appends a Windows menu.
''' Clicks on left links and on tagged top-menu items become module numbers that are raised through
''' aDoMod, and the form's own handler passes them to DoMod, which maps each number to a child form.
''' Menu building remembers the last item added at each level, so parents must be added before their
''' children, in top-down order.
''' </summary>
Public Class FrmMain
    ''' <summary>
    ''' These four fields hold the most recently added item at each menu level. Adding at level n+1
    ''' attaches to the level-n item, so a level-2 add before any level-1 add throws a
    ''' NullReferenceException.
    ''' </summary>
    Private mNowMenuLev1 As ToolStripMenuItem = Nothing
    Private mNowMenuLev2 As ToolStripMenuItem = Nothing
    Private mNowMenuLev3 As ToolStripMenuItem = Nothing
    Private mNowMenuLev4 As ToolStripMenuItem = Nothing
    ''' <summary>
    ''' This field is set only by LeftMenuAdd. LeftMenuItemAdd adds to it, so calling
    ''' LeftMenuItemAdd before any LeftMenuAdd fails.
    ''' </summary>
    Private mLeftMenu As xMenuItem '当前左边菜单组

    Public Event aLoaded(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Hands the form's MenuStrip to AddMenus handlers so they can add their own top-level items.
    ''' </summary>
    Public Class AddMenusEventArgs
        Inherits System.EventArgs
        Sub New(ByVal MnuStrip As MenuStrip)
            Mnu = MnuStrip
        End Sub
        Property Mnu As MenuStrip
    End Class
    Public Event AddMenus(ByVal sender As Object, ByVal e As AddMenusEventArgs)
    ''' <summary>
    ''' Carries the module number that DoMod switches on.
    ''' </summary>
    Public Class DoModEventArgs
        Inherits System.EventArgs
        Sub New(ByVal ModIndex As Integer)
            Me.ModIndex = ModIndex
        End Sub
        Property ModIndex As Integer
    End Class
    Public Event aDoMod(ByVal sender As Object, ByVal e As DoModEventArgs)

    Private Sub 退出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub 修改我的密码ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 修改我的密码ToolStripMenuItem.Click
        ' Sends the change-password request through the same numbered dispatch that the left panel
        ' uses.
        Me.DoMod(1003)
    End Sub

    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The window is maximized only outside debug mode, so in debug mode it keeps its
            ' designer size.
            If DB.isDebug = False Then
                Me.WindowState = FormWindowState.Maximized
            End If
            ' The form registers itself with DB.DoMod before any menu exists, so no module can be
            ' opened before this point.
            DB.DoMod.MdiForm = Me
            ' FrmMain_AddMenus and any outside subscribers run here. The Windows menu is added
            ' afterwards, so it lands after every item they add.
            RaiseEvent AddMenus(sender, New AddMenusEventArgs(Mnu))
            AddMenus_Windows()
        Catch ex As Exception
            ' A failure during loading is only reported in a message box, and the form still opens
            ' with whatever menus were built.
            MsgBox("出错:" + ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Each LeftMenuItemAdd goes into the group created by the nearest LeftMenuAdd above it, so
    ''' reordering these lines moves links between groups.
    ''' </summary>
    Private Sub FrmMain_AddMenus(ByVal sender As Object, ByVal e As AddMenusEventArgs) Handles Me.AddMenus
        LeftMenuAdd("系统配置")
        LeftMenuItemAdd("物品包配置", 1001)
        LeftMenuItemAdd("科室（中转箱）配置", 1002)
        LeftMenuItemAdd("修改我的密码", 1003)
        LeftMenuAdd("查询/报表")
        LeftMenuItemAdd("无菌物品收发明细表", 1004)
        LeftMenuItemAdd("无菌物品收发汇总表", 1005)
    End Sub
    Private Sub FrmMain_aDoMod(ByVal sender As Object, ByVal e As DoModEventArgs) Handles Me.aDoMod
        DoMod(e.ModIndex)
    End Sub

    ''' <summary>
    ''' If DB.TestFormShowed reports the module as already shown, the method returns
    ''' DB.DoMod.NowForm instead of creating a second window. An unknown number returns Nothing
    ''' without any message.
    ''' </summary>
    Public Function DoMod(ByVal Index As Integer) As Form
        Try
            If DB.TestFormShowed(Index) Then Return DB.DoMod.NowForm
            Dim frm As Form = Nothing
            Select Case Index
                Case 1001
                    frm = DB.ShowForm(New FrmWP)
                Case 1002
                    frm = DB.ShowForm(New FrmKS)
                Case 1003
                    ' Case 1003 is modal and disposes its form before returning, so callers
                    ' receive a disposed Form and cannot show it again.
                    frm = New FrmChangePassword
                    frm.ShowDialog()
                    frm.Dispose()
                Case 1004
                    frm = DB.ShowForm(New FrmPPRec)

                Case 1005
                    frm = DB.ShowForm(New FrmPPSumFid2)

                Case Else
                    Return Nothing

            End Select
            ' A Nothing result from DB.ShowForm becomes a "failed to load window" error. The Catch
            ' block reports it and returns Nothing.
            If frm Is Nothing Then Throw New Exception("加载窗口失败")
            Return frm
        Catch ex As Exception
            MsgBox("出错:" + ex.Message, MsgBoxStyle.Information)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Hides each left group that has no items, and hides the whole panel when no group has any
    ''' items. Groups that have items are not made visible again, and the spacer labels are left
    ''' untouched.
    ''' </summary>
    Private Sub RefMenuVisible()
        Dim IsVis As Boolean = False
        For Each ctl In PanMenu.Controls
            If ctl.GetType Is GetType(xMenuItem) Then
                With CType(ctl, xMenuItem)
                    If .ListItem.Count < 1 Then
                        .Visible = False
                    Else
                        IsVis = True
                    End If

                End With
            End If
        Next
        PanMenu.Visible = IsVis
    End Sub

    ''' <summary>
    ''' Rejects "-" because separators are added only through the two-argument overload. MenuID goes
    ''' into Tag, where AllDropDownItemClicked reads it. For example, MenuItemAdd(1, "A", 0, h)
    ''' followed by MenuItemAdd(2, "B", 5, h) places B, tagged 5, under A.
    ''' </summary>
    Public Function MenuItemAdd(ByVal MenuLev As Integer, ByVal MenuText As String, ByVal MenuID As Integer, ByVal ClickEvent As EventHandler) As ToolStripMenuItem
        If String.IsNullOrEmpty(MenuText) Then
            Throw New Exception("菜单名称为空")
        End If
        If MenuText = "-" Then
            Throw New Exception("菜单名称无效")
        End If
        Select Case MenuLev
            Case 1
                mNowMenuLev1 = CType(Me.Mnu.Items.Add(MenuText, Nothing, ClickEvent), ToolStripMenuItem)
                mNowMenuLev1.Tag = MenuID
                Return mNowMenuLev1
            Case 2
                mNowMenuLev2 = CType(mNowMenuLev1.DropDownItems.Add(MenuText, Nothing, ClickEvent), ToolStripMenuItem)
                mNowMenuLev2.Tag = MenuID
                Return mNowMenuLev2
            Case 3
                mNowMenuLev3 = CType(mNowMenuLev2.DropDownItems.Add(MenuText, Nothing, ClickEvent), ToolStripMenuItem)
                mNowMenuLev3.Tag = MenuID
                Return mNowMenuLev3
            Case 4
                mNowMenuLev4 = CType(mNowMenuLev3.DropDownItems.Add(MenuText, Nothing, ClickEvent), ToolStripMenuItem)
                mNowMenuLev4.Tag = MenuID
                Return mNowMenuLev4
            Case Else
                Throw New Exception("最多增加4级菜单")
        End Select
    End Function
    Public Function MenuItemAdd(ByVal MenuLev As Integer, ByVal MenuText As String, ByVal MenuID As Integer) As ToolStripMenuItem
        ' The empty handler means a click does nothing by itself. Only the Tag matters, and only
        ' if MenuAddHandle later wires the item.
        Return MenuItemAdd(MenuLev, MenuText, MenuID, New EventHandler(Sub()
                                                                       End Sub))
    End Function
    ''' <summary>
    ''' Given "-", ToolStripItemCollection.Add creates a ToolStripSeparator under the parent level.
    ''' The separator is not stored in any level field, and the method returns Nothing. Items added
    ''' through this overload get no Tag, so AllDropDownItemClicked ignores them.
    ''' </summary>
    Public Function MenuItemAdd(ByVal MenuLev As Integer, ByVal MenuText As String) As ToolStripMenuItem
        If String.IsNullOrEmpty(MenuText) Then
            Throw New Exception("菜单名称为空")
        End If
        If MenuText = "-" Then
            Select Case MenuLev
                Case 1
                    Throw New Exception("1级菜单不支持分隔线")
                Case 2
                    mNowMenuLev1.DropDownItems.Add(MenuText)
                Case 3
                    mNowMenuLev2.DropDownItems.Add(MenuText)
                Case 4
                    mNowMenuLev3.DropDownItems.Add(MenuText)
                Case Else
                    Throw New Exception("最多增加4级菜单")
            End Select
            Return Nothing
        Else
            Select Case MenuLev
                Case 1
                    mNowMenuLev1 = CType(Me.Mnu.Items.Add(MenuText), ToolStripMenuItem)
                    Return mNowMenuLev1
                Case 2
                    mNowMenuLev2 = CType(mNowMenuLev1.DropDownItems.Add(MenuText), ToolStripMenuItem)
                    Return mNowMenuLev2
                Case 3
                    mNowMenuLev3 = CType(mNowMenuLev2.DropDownItems.Add(MenuText), ToolStripMenuItem)
                    Return mNowMenuLev3
                Case 4
                    mNowMenuLev4 = CType(mNowMenuLev3.DropDownItems.Add(MenuText), ToolStripMenuItem)
                    Return mNowMenuLev4
                Case Else
                    Throw New Exception("最多增加4级菜单")
            End Select
        End If

    End Function

    ''' <summary>
    ''' Calling BringToFront on a top-docked control places it below the controls docked earlier, so
    ''' groups appear in the order they are added. Each group is followed by an empty 8-pixel label
    ''' that acts as a gap.
    ''' </summary>
    Public Function LeftMenuAdd(ByVal Title As String) As xMenuItem
        Dim item As New xMenuItem
        item.Title = Title
        Me.PanMenu.Controls.Add(item)
        item.Visible = True
        item.BringToFront()
        item.Dock = DockStyle.Top
        Dim lb As New Label
        lb.AutoSize = False
        lb.Text = ""
        lb.Height = 8
        Me.PanMenu.Controls.Add(lb)
        lb.Visible = True
        lb.BringToFront()
        lb.Dock = DockStyle.Top
        AddHandler item.aLinkClicked, AddressOf LeftMenuItemClick
        mLeftMenu = item
        Return item
    End Function
    Private Sub LeftMenuItemClick(ByVal sender As Object, ByVal e As xMenuItem.LinkClickedArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' KeyText has the form "K" + ModID, as set by LeftMenuItemAdd, so Substring(1) removes
            ' the K. For example, "K1004" becomes 1004. Only left-button clicks are acted on.
            Dim t As Integer = CInt(e.Item.KeyText.Substring(1))
            RaiseEvent aDoMod(sender, New DoModEventArgs(t))
        End If
    End Sub
    Public Sub LeftMenuItemAdd(ByVal Title As String, ByVal ModID As Integer)
        mLeftMenu.ItemAdd(Title, "K" + ModID.ToString)
    End Sub

    ''' <summary>
    ''' These items are created in code rather than in the designer, and AddMenus_Windows names and
    ''' wires them.
    ''' </summary>
    Friend WithEvents 关闭所有窗口ToolStripMenuItem As New ToolStripMenuItem
    Friend WithEvents MnuWindows As New ToolStripMenuItem
    Private Sub AddMenus_Windows()
        MnuWindows.Name = "MnuWindows"
        MnuWindows.Text = "窗口"
        Me.关闭所有窗口ToolStripMenuItem.Name = "关闭所有窗口ToolStripMenuItem"
        Me.关闭所有窗口ToolStripMenuItem.Text = "关闭所有窗口"
        AddHandler Me.关闭所有窗口ToolStripMenuItem.Click, AddressOf 关闭所有窗口ToolStripMenuItem_Click
        Me.Mnu.Items.Add(MnuWindows)
        Me.MnuWindows.DropDownItems.Add(Me.关闭所有窗口ToolStripMenuItem)

        ' Setting MdiWindowListItem makes WinForms append the list of open MDI children to this
        ' menu automatically.
        Me.Mnu.MdiWindowListItem = MnuWindows
        Me.MainMenuStrip = Mnu
        MnuWindows.DropDownItems.Add(New ToolStripSeparator)
        MnuWindows.DropDownItems.Add(New ToolStripMenuItem("层叠", Nothing, Sub() Me.LayoutMdi(MdiLayout.Cascade)))
        MnuWindows.DropDownItems.Add(New ToolStripMenuItem("水平平铺", Nothing, Sub() Me.LayoutMdi(MdiLayout.TileHorizontal)))
        MnuWindows.DropDownItems.Add(New ToolStripMenuItem("垂直平铺", Nothing, Sub() Me.LayoutMdi(MdiLayout.TileVertical)))

    End Sub
    Private Sub 关闭所有窗口ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Matching forms are hidden rather than closed, so they keep their state. Forms named
            ' FrmLogin or FrmMenus are skipped.
            For Each frm In Me.MdiChildren
                Select Case frm.Name
                    Case "FrmLogin", "FrmMenus"
                        Continue For
                    Case Else
                        frm.Hide()
                End Select
            Next
        Catch ex As Exception
            MsgBox("出错:" + ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Attaches AllDropDownItemClicked to this item and, recursively, to every descendant
    ''' ToolStripMenuItem, skipping separators. Calling it twice on the same tree makes each click
    ''' raise aDoMod twice.
    ''' </summary>
    Private Sub MenuAddHandle(ByVal MenuItem As ToolStripMenuItem)
        AddHandler MenuItem.Click, AddressOf AllDropDownItemClicked
        For Each t In MenuItem.DropDownItems
            If t.GetType Is GetType(ToolStripMenuItem) Then
                MenuAddHandle(CType(t, ToolStripMenuItem))
            End If
        Next
    End Sub
    Private Sub AllDropDownItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim Mnu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            ' Items with no Tag, or with a Tag that does not parse as an integer, are ignored.
            ' Parsing relies on VB's implicit conversion of the boxed Integer to a String.
            If Mnu.Tag Is Nothing Then Return
            Dim MnuID As Integer
            If Integer.TryParse(Mnu.Tag, MnuID) = False Then Exit Sub
            RaiseEvent aDoMod(sender, New DoModEventArgs(MnuID))
        Catch ex As Exception
            MsgBox("出错:" + ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
