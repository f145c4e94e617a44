Imports System.Drawing
Imports System.Reflection

' A report's grid: export to Excel (the stand-in), printing (the CUPS PDF printer)
' and the grid's right-click menus.
Public Class GridTests
    ' Runs an export and reads back the file that "showing" Excel wrote; its path is printed.
    Private Shared Function Export(ByVal Job As Action) As String()
        ' Console.Out is redirected only while Job runs, so that the path the export prints can be
        ' read afterwards. The Finally restores the previous writer even when Job throws, so later
        ' output is not swallowed.
        Dim Out As New IO.StringWriter
        Dim Before = Console.Out
        Console.SetOut(Out)
        Try
            Job()
        Finally
            Console.SetOut(Before)
        End Try
        ' The last line printed, trimmed, is read as the workbook's path. For example, output
        ' "opening" then "/tmp/a.xls" gives "/tmp/a.xls", and that file's lines are returned so
        ' rows can be compared as text.
        Return IO.File.ReadAllLines(Out.ToString.Trim.Split(ControlChars.Lf).Last.Trim)
    End Function

    Private Shared Function Item(ByVal Items As ToolStripItemCollection, ParamArray Path As String()) As ToolStripMenuItem
        ' OfType skips separators and other item kinds. The match is on the exact Text, ampersands
        ' included, and First throws when no item matches, which fails the test.
        Dim Found = Items.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = Path(0))
        ' When one name is left, the match is returned; otherwise the search recurses into its
        ' drop-down with the remaining names. So Item(items, "显示格式(&F)", "仅日期(&D)") reaches the
        ' submenu entry.
        Return If(Path.Length = 1, Found, Item(Found.DropDownItems, Path.Skip(1).ToArray))
    End Function

    Private Shared Function CellMenu(ByVal Grid As xGrid, ByVal ColumnIndex As Integer, ByVal RowIndex As Integer) As ContextMenuStrip
        Dim Popup As ContextMenuStrip = Nothing
        ' The handler keeps the popup the grid passes to ACellMouseRightClick listeners; Popup
        ' stays Nothing if the grid raises no such event for that cell.
        Dim Keep As xGrid.ACellMouseRightClickEventHandler = Sub(sender, e) Popup = e.MnuPopup
        AddHandler Grid.ACellMouseRightClick, Keep
        ' A right-button click at the given column and row is passed to the grid's
        ' OnCellMouseClick, as the toolkit would pass a user's click.
        Session.Raise(Grid, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(ColumnIndex, RowIndex, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        ' Removing the handler right away keeps repeated calls in one test from leaving several
        ' listeners attached to the grid.
        RemoveHandler Grid.ACellMouseRightClick, Keep
        Return Popup
    End Function

    Private Shared Function HeaderMenu(ByVal Grid As xGrid, ByVal Name As String) As ContextMenuStrip
        ' Row index -1 marks a header click. The column is looked up by Name, so that column must
        ' exist.
        Session.Raise(Grid, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(Grid.Columns(Name).Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        ' No event hands the header menu out here, so it is read from the grid's non-public field
        ' _MnuP by reflection. GetField gives Nothing if that field does not exist, and the call
        ' then throws.
        Return CType(GetType(xGrid).GetField("_MnuP", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Grid), ContextMenuStrip)
    End Function

    ''' <summary>
    ''' Hides 操作员 and moves 金额 to the front, then checks that the button, the cell menu and a save
    ''' to file all write the visible headers in display order followed by the records. An empty
    ''' range gives a message instead.
    ''' </summary>
    <Fact>
    Public Sub ExportWritesTheVisibleColumnsInDisplayOrder()
        Using S As New Session
            ' DoMod(1004) returns the screen a menu link would open; CType throws if it is not an
            ' FrmPPRec.
            Dim Frm = CType(S.Main.DoMod(1004), FrmPPRec)
            Frm.Grid.Columns("操作员").Visible = False
            Frm.Grid.Columns("金额").DisplayIndex = 0
            ' Shown is the expected header line: visible columns sorted by DisplayIndex, so 金额
            ' comes first and 操作员 is left out.
            Dim Shown = Frm.Grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.HeaderText).ToArray
            ' If 金额 were already last, an export that ignored DisplayIndex could still pass.
            Assert.NotEqual("金额", Shown.Last)
            Dim Lines = Export(Sub() Frm.CmdOutToExcel.PerformClick())
            ' The three lines are the header and the two records of the first department for
            ' today.
            Assert.Equal(3, Lines.Length)
            Assert.Equal(Shown, Lines(0).Split(ControlChars.Tab))
            Dim Row = Lines(1).Split(ControlChars.Tab)
            ' Each value is checked by its column name, whose position in Shown picks the field.
            ' For example, 金额 is at position 0, so Row(0) must be 37.50, whatever the display
            ' order.
            For Each Pair In {"ID=1", "洁包=True", "科室=ICU", "包名=换药包", "单价=12.50", "数量=3", "金额=37.50"}
                Assert.Equal(Pair, Pair.Split("="c)(0) & "=" & Row(Array.IndexOf(Shown, Pair.Split("="c)(0))))
            Next
            ' The grid's right-click 导出到Excel writes the same.
            Assert.Equal(Lines, Export(Sub() Item(CellMenu(Frm.Grid, 0, 0).Items, "导出到Excel").PerformClick()))
            ' Saved to a file, the workbook holds the same; a file that can't be written is an error.
            Dim Saved = IO.Path.GetTempFileName
            ' With SaveToFileAndClose the workbook goes to the given path, and success is reported
            ' as an empty string.
            Assert.Equal("", Frm.Grid.OutToExcel("明细", "", xGrid.EnOutToExcelType.SaveToFileAndClose, Saved, False))
            Assert.Equal(Lines, IO.File.ReadAllLines(Saved))
            ' Saved is a file, so a path beneath it cannot be created; the failure comes back as
            ' text starting with 出错: rather than as an exception.
            Assert.StartsWith("出错:", Frm.Grid.OutToExcel("明细", "", xGrid.EnOutToExcelType.SaveToFileAndClose, IO.Path.Combine(Saved, "x.xls"), False))

            ' A range starting and ending ten days ahead holds no records.
            Frm.DTP1.Value = Today.AddDays(10)
            Frm.DTP2.Value = Today.AddDays(10)
            Frm.CmdRef.PerformClick()
            Dim Answers As New UserAnswers(UserAnswers.Press("OK"))
            Using Answers
                Frm.CmdOutToExcel.PerformClick()
            End Using
            ' Exactly one message box appears, and Dispose of Answers also asserts that the single
            ' OK reply was used.
            Assert.Equal({"没有记录"}, Answers.Messages)
        End Using
    End Sub

    ' Draws the report's pages as the preview does, then prints them, as the preview's print button
    ' does; gives the pages' images, the PDF's text and what pdfinfo says of it.
    Private Shared Function Print(ByVal Job As Action) As Object()
        ' Only a PDF that was not in this folder before the job counts as the printout.
        Dim Folder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        IO.Directory.CreateDirectory(Folder)
        Dim Before = IO.Directory.GetFiles(Folder, "*.pdf")
        Dim Pages As Bitmap() = Nothing
        ' The reply runs when the preview dialog opens modally: it prints once to capture page
        ' images, then again to the printer, and closes the dialog so Job can return.
        Using New UserAnswers(Sub(F)
                                  Dim Doc = CType(F, PrintPreviewDialog).Document
                                  Dim Preview As New Printing.PreviewPrintController
                                  ' The same PrintDocument is printed twice; the controller set
                                  ' before each Print decides whether the pages become preview
                                  ' images or go to the printer.
                                  Doc.PrintController = Preview
                                  Doc.Print()
                                  ' One Bitmap per page, in page order.
                                  Pages = Preview.GetPreviewPageInfo().Select(Function(p) CType(p.Image, Bitmap)).ToArray
                                  Doc.PrintController = New Printing.StandardPrintController
                                  Doc.Print()
                                  F.Close()
                              End Sub)
            Job()
        End Using
        Dim Pdf As String = Nothing
        ' The PDF is written after Print returns, so the folder is polled every 500 ms for up to
        ' 60 tries, about 30 seconds. A file counts only once its length is above zero, since it
        ' can appear before it is filled.
        For i = 1 To 60
            Threading.Thread.Sleep(500)
            Pdf = IO.Directory.GetFiles(Folder, "*.pdf").Except(Before).FirstOrDefault
            If Pdf IsNot Nothing AndAlso New IO.FileInfo(Pdf).Length > 0 Then Exit For
        Next
        ' If no new PDF appeared in that time, the test fails here.
        Assert.NotNull(Pdf)
        ' Index 0 holds the page images, 1 pdftotext's text (the trailing - sends it to standard
        ' output) and 2 pdfinfo's report; the path is quoted in case it has spaces.
        Return {Pages, Run("pdftotext", """" & Pdf & """ -"), Run("pdfinfo", """" & Pdf & """")}
    End Function

    Private Shared Function Run(ByVal Program As String, ByVal Args As String) As String
        ' Redirecting standard output requires UseShellExecute to be False.
        Dim P = Process.Start(New ProcessStartInfo(Program, Args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before WaitForExit, so the child cannot block on a full pipe
        ' while this side waits for it to exit.
        Dim Text = P.StandardOutput.ReadToEnd
        P.WaitForExit()
        Return Text
    End Function

    ''' <summary>
    ''' A pixel darker than mid-grey (brightness below 0.5) counts as ink, and the scan stops at the
    ''' first one. Right and Bottom are exclusive, and the whole Area must lie inside Page or
    ''' GetPixel throws.
    ''' </summary>
    Private Shared Function HasInk(ByVal Page As Bitmap, ByVal Area As Rectangle) As Boolean
        For x = Area.Left To Area.Right - 1
            For y = Area.Top To Area.Bottom - 1
                If Page.GetPixel(x, y).GetBrightness < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub PrintingDrawsTitleHeaderAndEachRowInPortraitAndLandscape()
        Using S As New Session
            Dim Frm = CType(S.Main.DoMod(1005), FrmPPSumFid2)
            Dim Grid = Frm.Grid
            ' Portrait is printed with CmdPrint, then landscape with CmdPrintHenXiang.
            For Each Landscape In {False, True}
                Dim Button = If(Landscape, Frm.CmdPrintHenXiang, Frm.CmdPrint)
                Dim Result = Print(Sub() Button.PerformClick())
                Dim Page = CType(Result(0), Bitmap())(0)
                ' The footer lies 31 below the bottom margin of the page as it is turned.
                Dim PageHeight = If(Landscape, Math.Min(Page.Width, Page.Height), Math.Max(Page.Width, Page.Height))
                ' With PageHeight 1169, the strip starts at 1169 − 100 + 31 = 1100 and is 16 high.
                Assert.True(HasInk(Page, New Rectangle(100, PageHeight - 100 + 31, 600, 16)))
                ' Margins of 100: the title above the table, then the header row (33) and a row (22)
                ' per grid row, each cell as wide as its column; a cell shows ink where it has text.
                Assert.True(HasInk(Page, New Rectangle(100, 40, 400, 50)))
                ' Left is the current column's left edge: it starts at the margin of 100 and grows
                ' by each column's width in display order.
                Dim Left = 100
                For Each Col In Grid.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex)
                    ' Cells are inset by 3 on each side and checked 27 high inside the 33-high
                    ' header, so the borders are not taken for text; the column name labels a
                    ' failure.
                    Assert.True(HasInk(Page, New Rectangle(Left + 3, 103, Col.Width - 6, 27)), Col.Name)
                    For r = 0 To Grid.Rows.Count - 1
                        ' Row r's box starts at 100 + 33 + 22r + 3, so row 2 starts at 180. Ink is
                        ' expected exactly where the formatted text is not empty, such as the
                        ' blank 物品名称 of a 小计 row.
                        Dim Filled = Grid.Rows(r).Cells(Col.Index).FormattedValue.ToString <> ""
                        Assert.Equal(Filled, HasInk(Page, New Rectangle(Left + 3, 100 + 33 + 22 * r + 3, Col.Width - 6, 16)))
                    Next
                    Left += Col.Width
                Next
                ' The printer stand-in wrote the page as a PDF, in the same orientation.
                Assert.Contains("无菌物品收发汇总表", CStr(Result(1)))
                ' The numeric words of the "Page size" line are kept; "Page size: 842 x 595 pts"
                ' gives 842 and 595, and a width above the height means landscape.
                Dim Size = CStr(Result(2)).Split(ControlChars.Lf).First(Function(l) l.StartsWith("Page size")).Split(" "c).Where(Function(w) IsNumeric(w)).Select(Function(w) CDbl(w)).ToArray
                Assert.Equal(Landscape, Size(0) > Size(1))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ALongReportPrintsOnMorePages()
        Using S As New Session
            Dim Frm = CType(S.Main.DoMod(1005), FrmPPSumFid2)
            ' Forty-three records, each in its own department, replace the grid's data so that the
            ' report no longer fits on one page.
            Frm.Grid.DataSourceWebserviceArray = Enumerable.Range(1, 43).Select(Function(i) New AppWS.BagRecSumFid2Rec With {.科室 = "科" & i, .物品名称 = "包", .单价 = 1, .数量 = i, .金额 = i}).ToArray
            Dim Pages = CType(Print(Sub() Frm.CmdPrint.PerformClick())(0), Bitmap())
            Assert.Equal(2, Pages.Length)
            ' The second page starts again with the header row, then the rows that did not fit.
            Dim Width = Frm.Grid.Columns.Cast(Of DataGridViewColumn).Sum(Function(c) c.Width)
            ' The second page's header sits at the same offset of 103 as on the first page.
            Assert.True(HasInk(Pages(1), New Rectangle(103, 103, Width - 6, 27)))
            Assert.True(HasInk(Pages(1), New Rectangle(103, 100 + 33 + 3, Width - 6, 16)))
            ' The box for r = 5, at 100 + 33 + 110 + 3 = 246, is blank, so the rows carried over
            ' fill fewer than six lines.
            Assert.False(HasInk(Pages(1), New Rectangle(103, 100 + 33 + 22 * 5 + 3, Width - 6, 16)))
        End Using
    End Sub

    <Fact>
    Public Sub RowHelpersWithoutASelectionOrAValue()
        Using S As New Session
            Dim Grid = CType(S.Main.DoMod(1004), FrmPPRec).Grid
            Grid.ClearSelection()
            Dim Answers As New UserAnswers(UserAnswers.Press("OK"))
            Using Answers
                ' With nothing selected, ShowDeletesSure shows 没有选择记录! and returns False without
                ' asking.
                Assert.False(Grid.ShowDeletesSure())
            End Using
            Assert.Equal({"没有选择记录!"}, Answers.Messages)
        End Using
        ' Empty cells count as an empty item; the new-row placeholder is no record.
        Dim Plain As New xGrid
        Plain.Columns.Add("项", "项")
        Plain.Rows.Add("a")
        Plain.Rows.Add("a")
        Plain.Rows.Add()
        ' Here the empty item counts once and "a" twice, followed by 合计 with 3.
        Dim Sum = Plain.ColumnRowSum("项")
        ' Each summary row is joined as item, then count.
        Assert.Equal({"|1", "a|2", "合计|3"}, Sum.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray)
    End Sub

    <Fact>
    Public Sub CellMenuCopiesTheCellRowColumnAndTable()
        Using S As New Session
            Dim Frm = CType(S.Main.DoMod(1005), FrmPPSumFid2)
            ' Column 1 of the first row is its 物品名称.
            Item(CellMenu(Frm.Grid, 1, 0).Items, "复制本单元格").PerformClick()
            Assert.Equal("换药包", Clipboard.GetText)
            Item(CellMenu(Frm.Grid, 1, 0).Items, "复制本行").PerformClick()
            ' The row is copied as its visible formatted values, joined with commas.
            Assert.Equal("ICU,换药包,12.50,3,37.50", Clipboard.GetText)
            Item(CellMenu(Frm.Grid, 0, 0).Items, "复制本列").PerformClick()
            ' The column is copied top to bottom, including 小计 and 合计 rows, one value per line.
            Assert.Equal(String.Join(vbNewLine, {"ICU", "ICU", "小计", "外科", "小计", "合计"}), Clipboard.GetText)
            Item(CellMenu(Frm.Grid, 0, 0).Items, "复制本表（Table格式）").PerformClick()
            Dim Lines = Clipboard.GetText.Split({vbNewLine}, StringSplitOptions.None)
            Assert.Equal({"科室" & vbTab & "物品名称" & vbTab & "单价" & vbTab & "数量" & vbTab & "金额", "合计" & vbTab & vbTab & "0.00" & vbTab & "9" & vbTab & "137.50"}, {Lines.First, Lines.Last})
            ' Seven lines: the header plus six grid rows.
            Assert.Equal(7, Lines.Length)
        End Using
    End Sub

    <Fact>
    Public Sub HeaderMenuRenamesFormatsAlignsHidesAndShowsColumns()
        Using S As New Session
            Dim Frm = CType(S.Main.DoMod(1004), FrmPPRec)
            Dim Grid = Frm.Grid
            ' 物品 is typed into the rename input box, and its accept button is pressed.
            Using New UserAnswers(UserAnswers.Type("物品"))
                Item(HeaderMenu(Grid, "包名").Items, "修改名称(&N)...").PerformClick()
            End Using
            Assert.Equal("物品", Grid.Columns("包名").HeaderText)
            ' The restore entry carries the column's original name in its text.
            Item(HeaderMenu(Grid, "包名").Items, "恢复为原名称:包名").PerformClick()
            Assert.Equal("包名", Grid.Columns("包名").HeaderText)

            Item(HeaderMenu(Grid, "时间").Items, "显示格式(&F)", "仅日期(&D)").PerformClick()
            ' The first record is dated today, so date-only formatting shows just yyyy-MM-dd.
            Assert.Equal(Today.ToString("yyyy-MM-dd"), Grid.Rows(0).Cells("时间").FormattedValue)
            Item(HeaderMenu(Grid, "数量").Items, "两位小数并右对齐(&L)").PerformClick()
            ' The integer value is shown with two decimals, so a quantity of 3 appears as 3.00.
            Assert.Equal(CInt(Grid.Rows(0).Cells("数量").Value).ToString("0.00"), Grid.Rows(0).Cells("数量").FormattedValue)
            Assert.Equal(DataGridViewContentAlignment.MiddleRight, Grid.Columns("数量").DefaultCellStyle.Alignment)
            Item(HeaderMenu(Grid, "数量").Items, "对齐方式(&A)", "居中(&C)").PerformClick()
            Assert.Equal(DataGridViewContentAlignment.MiddleCenter, Grid.Columns("数量").DefaultCellStyle.Alignment)

            Item(HeaderMenu(Grid, "操作员").Items, "隐藏(&H)").PerformClick()
            Assert.False(Grid.Columns("操作员").Visible)
            ' A hidden column has no header to click, so it is shown again from another column's
            ' menu, whose 显示 submenu lists columns by name.
            Item(HeaderMenu(Grid, "ID").Items, "显示(&V)", "操作员").PerformClick()
            Assert.True(Grid.Columns("操作员").Visible)
            ' Closes the popup the last HeaderMenu call opened.
            HeaderMenu(Grid, "ID").Close()
        End Using
    End Sub
End Class
