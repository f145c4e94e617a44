''' <summary>
''' A reusable grid list form whose toolbar exports, prints and refreshes the grid, while the host
''' code supplies the data through the aLoad and aRef events. Load sets both date pickers from
''' ModPublic.DB.BP(Now), raises aLoad so the host can add option menu items, hides the option
''' button if none were added, optionally fills CmbKS, and then raises aRef. The toolbar refresh
''' button, the grid's right-click refresh item and RefGrid all raise aRef, so the host's aRef
''' handler is what actually loads data. The record-count label follows the grid's rows as they are
''' added and removed.
''' </summary>
Public Class FrmPP
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub

    Private Sub CmdOutToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOutToExcel.Click
        Grid.OutToExcel(Me.Text, "管理员", xGrid.EnOutToExcelType.Out, "", True)
    End Sub

    Private Function GetBeginAndEndDatetime() As String
        ' The time range is printed only when both the tool panel and the date panel are visible;
        ' otherwise PrintGrid receives an empty range string.
        If Me.PanTool.Visible And Me.PanDate.Visible Then
            Return "查询时段:" & ModPublic.DB.BP.GetDate(BeginDate).FyyyyMMddHHmmss & "  --  " & ModPublic.DB.BP.GetDate(EndDate).FyyyyMMddHHmmss
        Else
            Return ""
        End If
    End Function

    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint.Click
        Grid.PrintGrid(Me.Text, "管理员", Now, GetBeginAndEndDatetime(), True, False)
    End Sub

    Private Sub CmdPrintHenXiang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrintHenXiang.Click
        ' Same call as CmdPrint_Click except that the final PrintGrid flag is True.
        Grid.PrintGrid(Me.Text, "管理员", Now, GetBeginAndEndDatetime(), True, True)
    End Sub

    Public ReadOnly Property BeginDate() As Date
        Get
            Return DTP1.Value
        End Get
    End Property
    Public ReadOnly Property EndDate() As Date
        Get
            Return DTP2.Value
        End Get
    End Property

    ''' <summary>
    ''' The getter reads only CmdOpt, but the setter shows or hides CmdOpt and CmdOptLine together.
    ''' </summary>
    Public Property OptVisible() As Boolean
        Get
            Return CmdOpt.Visible
        End Get
        Set(ByVal value As Boolean)
            CmdOpt.Visible = value
            CmdOptLine.Visible = value
        End Set
    End Property

    Public ReadOnly Property GridObj() As xGrid
        Get
            Return Grid
        End Get
    End Property

    ''' <summary>
    ''' 添加任意选项菜单
    ''' </summary>
    ''' <param name="MenuText"></param>
    ''' <param name="MenuHandler"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AddOptMenu(ByVal MenuText As String, ByVal MenuHandler As System.EventHandler) As System.Windows.Forms.ToolStripMenuItem
        Dim MnuTmp As System.Windows.Forms.ToolStripMenuItem = Nothing

        MnuTmp = Me.CmdOpt.DropDownItems.Add(MenuText)
        ' The wrapper passes the menu item, not the original sender, as the handler's sender, and
        ' turns any exception into a message box instead of letting it escape the click.
        AddHandler MnuTmp.Click, Sub(sender, e)
                                      Try
                                          MenuHandler.Invoke(MnuTmp, New System.EventArgs)
                                      Catch ex As Exception
                                          MsgBox("出错:" & ex.Message, vbInformation)
                                      End Try
                                  End Sub
        Return MnuTmp
    End Function
    ''' <summary>
    ''' 添加必须有选定行的菜单（没有选定行不能点）
    ''' </summary>
    ''' <param name="MenuText"></param>
    ''' <param name="MenuHandler"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AddOptMenuMustSelRow(ByVal MenuText As String, ByVal MenuHandler As System.EventHandler) As System.Windows.Forms.ToolStripMenuItem
        Dim MnuTmp As System.Windows.Forms.ToolStripMenuItem = Nothing

        MnuTmp = Me.CmdOpt.DropDownItems.Add(MenuText)
        AddHandler MnuTmp.Click, Sub(sender, e)
                                      Try
                                          ' When SelectedRowDataTable(True) returns Nothing, the
                                          ' click ends quietly without calling the handler.
                                          If Grid.SelectedRowDataTable(True) Is Nothing Then
                                              Exit Sub
                                          End If
                                          MenuHandler.Invoke(MnuTmp, New System.EventArgs)
                                      Catch ex As Exception
                                          MsgBox("出错:" & ex.Message, vbInformation)
                                      End Try
                                  End Sub
        Return MnuTmp
    End Function
    ''' <summary>
    ''' aLoad is raised once during Load, before the empty-menu check, so option items must be added
    ''' in its handler for CmdOpt to stay visible.
    ''' </summary>
    Public Event aLoad(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event aRef(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' 刷新当前的DataGridView
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefGrid()
        RaiseEvent aRef(Me, New System.EventArgs)
    End Sub

    Private Sub Grid_ACellMouseRightClick(ByVal sender As Object, ByVal e As xGrid.CellMouseRightClickEventArgs) Handles Grid.ACellMouseRightClick
        ' The popup's refresh item copies CmdRef.Enabled, so after a failed Load it is disabled
        ' too.
        e.MnuPopup.Items.Add("刷新", My.Resources.pngRef, AddressOf CmdRef_Click).Enabled = CmdRef.Enabled
    End Sub

    Private Sub Grid_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles Grid.RowsAdded
        ' The count is re-read from Grid.Rows.Count rather than incremented, so it stays right
        ' when many rows are added at once.
        LabCount.Text = "记录数:" & Grid.Rows.Count
    End Sub

    Private Sub Grid_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles Grid.RowsRemoved
        LabCount.Text = "记录数:" & Grid.Rows.Count
    End Sub

    Private Sub CmdRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRef.Click
        Try
            ' RaiseEvent runs the handlers synchronously, so their exceptions are caught here.
            RaiseEvent aRef(sender, e)
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, vbInformation)
        End Try
    End Sub

    ''' <summary>
    ''' This is read only once, during Load, so it must be set before the form is shown.
    ''' </summary>
    Public Property AutoRefCmbKS As Boolean = False
    Private Sub FrmPP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The dates are set before aLoad and aRef, so their handlers already see the initial
            ' range.
            Me.DTP1.Value = ModPublic.DB.BP(Now).BeginDate
            Me.DTP2.Value = ModPublic.DB.BP(Now).EndDate

            RaiseEvent aLoad(sender, e)

            If Me.CmdOpt.DropDownItems.Count < 1 Then
                OptVisible = False
            End If
            If AutoRefCmbKS Then
                Me.CmbKS.Items.Clear()
                For Each obj In ModPublic.DB.Service.KeHuBoxSelect(ModPublic.DB.UserKey, 0)
                    ' Each item is a two-character prefix chosen by BoxTypeIsJieBao, then KSName
                    ' padded to 200 characters, then the ID; a name of length 1 therefore puts the
                    ' ID at index 202.
                    Me.CmbKS.Items.Add(IIf(obj.BoxTypeIsJieBao, "洁:", "污:") & obj.KSName.PadRight(200) & obj.ID)
                Next
                If CmbKS.Items.Count < 1 Then
                    ' An empty list skips aRef and lands in the catch block, which disables
                    ' refresh.
                    Throw New Exception("没有科室")
                End If
                ' The first entry is selected before aRef so that refresh handlers find a
                ' selection.
                CmbKS.SelectedItem = CmbKS.Items.Item(0)
            End If

            RaiseEvent aRef(sender, e)
        Catch ex As Exception
            MsgBox("出错:" & ex.Message, vbInformation)
            ' After any Load failure, both the toolbar refresh and the popup refresh stay
            ' disabled.
            Me.CmdRef.Enabled = False
        End Try
    End Sub

End Class
