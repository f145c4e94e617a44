Imports System.Drawing.Printing
Partial Public Class xGrid
    ''' <summary>
    ''' Prints a grid page by page: Print orders the visible columns and shows the dialogs,
    ''' BeginPrint resets the counters, and each PrintPage call draws rows from RowPos on, so the
    ''' fields below carry position between calls.
    ''' </summary>
    Private Class PrintService
        Dim StrFormat As StringFormat
        ''' <summary>
        ''' Next grid row to print; BeginPrint resets it to 0, so the preview pass and the printer
        ''' pass each start at the first row.
        ''' </summary>
        Dim RowPos As Integer
        Dim NewPage As Boolean
        Dim PageNo As Integer
        Dim CellHeight As Integer
        ''' <summary>
        ''' Counts only the rows printed on page 1; the footer divides by it to get the page total.
        ''' </summary>
        Dim RowsPerPage As Integer
        Dim printDoc As PrintDocument = New PrintDocument
        ''' <summary>
        ''' Left edge and width of each printed column, filled on page 1 and indexed by position in
        ''' gridDispCols.
        ''' </summary>
        Dim ColumnLefts As ArrayList = New ArrayList()
        Dim ColumnWidths As ArrayList = New ArrayList()
        Private PrintTitle As String = ""
        Dim AvailableColumns As List(Of String) = New List(Of String)
        Dim HeaderHeight As Integer = 0  '打印列头高度 
        Dim grid As DataGridView
        ''' <summary>
        ''' Visible columns sorted by DisplayIndex, so print order follows what the user sees rather
        ''' than the Columns collection order.
        ''' </summary>
        Dim gridDispCols As List(Of DataGridViewColumn)
        Dim mUserName As String
        Dim mBeginAndEndDatetime As String
        Dim mNowDate As DateTime
        Public Sub Print(ByVal grid As DataGridView,
                         Title As String,
                         UserName As String,
                         NowDate As Date,
                         BeginAndEndDatetime As String,
                         Optional ByVal isDefPrinter As Boolean = True,
                         Optional ByVal Landscape As Boolean = False)
            Dim PrintDial As New PrintDialog
            Dim PrvDialog = New PrintPreviewDialog
            Try

                Me.grid = grid
                mUserName = UserName
                mBeginAndEndDatetime = BeginAndEndDatetime
                mNowDate = NowDate
                AvailableColumns.Clear()
                gridDispCols = New List(Of DataGridViewColumn)
                If grid.Columns.Count > 0 Then
                    Dim gridCols As New List(Of DataGridViewColumn)
                    ' Example: visible columns at display indexes 2, 0 and 5 give minI 0 and MaxI
                    ' 5; the loop below yields the order 0, 2, 5, and indexes 1, 3 and 4 match
                    ' nothing and are skipped.
                    Dim minI As Integer = Integer.MaxValue
                    Dim MaxI As Integer = Integer.MinValue
                    For Each c As DataGridViewColumn In grid.Columns
                        If c.Visible Then
                            gridCols.Add(c)
                            If c.DisplayIndex < minI Then minI = c.DisplayIndex
                            If c.DisplayIndex > MaxI Then MaxI = c.DisplayIndex
                        End If
                    Next
                    For i1 = minI To MaxI
                        For Each c As DataGridViewColumn In gridCols
                            If c.DisplayIndex = i1 Then
                                gridDispCols.Add(c)
                                Exit For
                            End If
                        Next
                    Next
                    For Each c As DataGridViewColumn In gridDispCols
                        AvailableColumns.Add(c.HeaderText)
                    Next
                End If
                PrintTitle = Title
                RowsPerPage = 0
                ' The document name becomes the title only after the last page has been drawn.
                printDoc.DocumentName = " "
                PrintDial.PrintToFile = False
                PrintDial.Document = printDoc
                PrintDial.UseEXDialog = True
                PrintDial.Document.DefaultPageSettings.Landscape = Landscape
                ' With the default printer the printer dialog is skipped; otherwise cancelling it
                ' ends Print before any preview.
                If Not isDefPrinter Then
                    If PrintDial.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                End If

                PrvDialog.WindowState = FormWindowState.Maximized
                PrvDialog.Document = printDoc

                ' Handlers are attached for this run only and removed on both the cancel path and
                ' the print path, so a later Print on the same instance does not attach a second
                ' copy.
                AddHandler printDoc.BeginPrint, AddressOf PrintGridDoc_BeginPrint
                AddHandler printDoc.PrintPage, AddressOf PrintGridDoc_PrintPage
                ' The preview draws the document through these handlers; only when ShowDialog
                ' returns OK does printDoc.Print run them again for the printer.
                If PrvDialog.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                    RemoveHandler printDoc.BeginPrint, AddressOf PrintGridDoc_BeginPrint
                    RemoveHandler printDoc.PrintPage, AddressOf PrintGridDoc_PrintPage
                    Exit Sub
                End If
                printDoc.Print()
                RemoveHandler printDoc.BeginPrint, AddressOf PrintGridDoc_BeginPrint
                RemoveHandler printDoc.PrintPage, AddressOf PrintGridDoc_PrintPage
            Catch ex As Exception
                MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Finally
                ' Finally runs on every way out, including the early Exit Sub paths, so both
                ' dialogs are always disposed.
                PrvDialog.Dispose()
                PrintDial.Dispose()
            End Try
        End Sub
        Private Sub PrintGridDoc_BeginPrint(ByVal sender As Object, ByVal e As Drawing.Printing.PrintEventArgs)
            Try
                StrFormat = New StringFormat()
                StrFormat.Alignment = StringAlignment.Center
                StrFormat.LineAlignment = StringAlignment.Center
                StrFormat.Trimming = StringTrimming.EllipsisCharacter
                ' PrintPage refills these lists on page 1 of each run; without clearing, every run
                ' would append another set of entries.
                ColumnLefts.Clear()
                ColumnWidths.Clear()
                CellHeight = 0
                RowsPerPage = 0
                ' PageNo 1 makes PrintPage lay out the columns, and NewPage True makes the first
                ' page draw its title and header row.
                PageNo = 1
                NewPage = True
                RowPos = 0
            Catch ex As Exception
                MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            End Try

        End Sub
        Private Sub PrintGridDoc_PrintPage(ByVal Sender As Object, ByVal e As Drawing.Printing.PrintPageEventArgs)
            ' Y position of the next line on this page, starting at the top margin.
            Dim NTopMargin As Integer = e.MarginBounds.Top
            Dim NLeftMargin As Integer = e.MarginBounds.Left
            Dim f1 = New Font("宋体", 9)
            Dim f2 = New Font("宋体", 15.5)
            Dim f3 = New Font("宋体", 9)

            Try
                ' Layout happens only on page 1, with left edges accumulating from the left
                ' margin: a margin of 100 and widths 80 and 120 give lefts 100 and 180.
                If PageNo = 1 Then
                    For Each GridCol As DataGridViewColumn In gridDispCols
                        If GridCol.Visible Then
                            Dim NewWidth As Integer = GridCol.Width
                            HeaderHeight = 33
                            ColumnLefts.Add(NLeftMargin)
                            ColumnWidths.Add(NewWidth)
                            NLeftMargin += NewWidth
                        End If
                    Next
                End If

                While Me.RowPos <= grid.Rows.Count - 1

                    Dim GridRow As DataGridViewRow = grid.Rows(RowPos)
                    ' Every row is drawn 22 units high, whatever its height on screen.
                    CellHeight = 22

                    ' If this row would reach the bottom margin, the footer is drawn, the page
                    ' ends with HasMorePages True and RowPos stays on this row, so the next call
                    ' prints it first.
                    If NTopMargin + CellHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then
                        DrawGridFooter(e, RowsPerPage)
                        NewPage = True
                        PageNo += 1
                        e.HasMorePages = True
                        Exit Sub
                    Else
                        If NewPage Then

                            ' 画字符串列头
                            e.Graphics.DrawString(PrintTitle, New Font(f2, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(PrintTitle, New Font(f2, FontStyle.Bold), e.MarginBounds.Width).Width) \ 2, e.MarginBounds.Top - e.Graphics.MeasureString(PrintTitle, New Font(f2, FontStyle.Bold), e.MarginBounds.Width).Height - 13, StrFormat)
                            Dim PrintedBy As String = "打印:" & mUserName
                            e.Graphics.DrawString(PrintedBy, New Font(f1, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top - e.Graphics.MeasureString(PrintTitle, New Font(f1, FontStyle.Bold), e.MarginBounds.Width).Height - 10)
                            e.Graphics.DrawString(Me.mBeginAndEndDatetime, f1, Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - (e.Graphics.MeasureString(Me.mBeginAndEndDatetime, f1, e.MarginBounds.Width).Width)), e.MarginBounds.Top - e.Graphics.MeasureString(PrintTitle, New Font(f1, FontStyle.Bold), e.MarginBounds.Width).Height - 10)

                            ' The header row starts at the top margin; the title, printed-by line
                            ' and date range were drawn above it, inside the margin.
                            NTopMargin = e.MarginBounds.Top

                            Dim HeadNum = 0
                            For Each GridCol As DataGridViewColumn In gridDispCols
                                If GridCol.Visible Then
                                    ' HeadNum indexes ColumnLefts and ColumnWidths, which hold one
                                    ' entry per visible column in gridDispCols order.
                                    e.Graphics.FillRectangle(Brushes.LightGray, New Rectangle(ColumnLefts(HeadNum), NTopMargin, ColumnWidths(HeadNum), HeaderHeight))
                                    e.Graphics.DrawRectangle(Pens.Black, New Rectangle(ColumnLefts(HeadNum), NTopMargin, ColumnWidths(HeadNum), HeaderHeight))
                                    ' The data loop changes the alignment per cell, so headers set
                                    ' it back to centered each time.
                                    StrFormat.Alignment = StringAlignment.Center
                                    e.Graphics.DrawString(GridCol.HeaderText, New Font(f3, FontStyle.Bold), Brushes.Black, New RectangleF(ColumnLefts(HeadNum), NTopMargin, ColumnWidths(HeadNum), HeaderHeight), StrFormat)
                                    HeadNum += 1
                                End If
                            Next
                            NewPage = False
                            NTopMargin = NTopMargin + HeaderHeight
                        End If
                    End If

                    Dim mNum As Integer = 0
                    For Each GridCol As DataGridViewColumn In gridDispCols
                        ' GridCol.Index picks the cell by collection position while mNum counts
                        ' print positions, so cells land in display order.
                        Dim GridCell As DataGridViewCell = GridRow.Cells(GridCol.Index)
                        If Not grid.Columns.Item(GridCell.ColumnIndex).Visible Then
                        Else
                            ' Any Center alignment maps to Center, any Right to Far, and
                            ' everything else, NotSet included, to Near.
                            Select Case Me.grid.Columns.Item(GridCell.ColumnIndex).DefaultCellStyle.Alignment
                                Case System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter, System.Windows.Forms.DataGridViewContentAlignment.BottomCenter, System.Windows.Forms.DataGridViewContentAlignment.TopCenter
                                    StrFormat.Alignment = StringAlignment.Center
                                Case System.Windows.Forms.DataGridViewContentAlignment.BottomRight, System.Windows.Forms.DataGridViewContentAlignment.MiddleRight, System.Windows.Forms.DataGridViewContentAlignment.TopRight
                                    StrFormat.Alignment = StringAlignment.Far
                                Case Else
                                    StrFormat.Alignment = StringAlignment.Near
                            End Select
                            ' FormattedValue applies the column's Format, so formats chosen from
                            ' the column menu show up in print.
                            e.Graphics.DrawString(GridCell.FormattedValue.ToString, f1, Brushes.Black, New RectangleF(ColumnLefts(mNum), NTopMargin, ColumnWidths(mNum), CellHeight), StrFormat)

                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(ColumnLefts(mNum), NTopMargin, ColumnWidths(mNum), CellHeight))
                            mNum += 1
                        End If
                    Next
                    NTopMargin += CellHeight
                    RowPos += 1
                    ' Only page 1 counts rows, so RowsPerPage ends up as the number of rows that
                    ' fit on the first page.
                    If PageNo = 1 Then RowsPerPage += 1
                End While
                ' With no rows counted on page 1, for example an empty grid, no footer is drawn,
                ' so DrawGridFooter never computes a page total over zero rows.
                If RowsPerPage = 0 Then Exit Sub
                DrawGridFooter(e, RowsPerPage)
                e.HasMorePages = False
                printDoc.DocumentName = PrintTitle
            Catch ex As Exception
                MsgBox("出错:" & ex.Message, MsgBoxStyle.Information)
            Finally
                f1.Dispose()
                f2.Dispose()
                f3.Dispose()
            End Try
        End Sub
        Private Sub DrawGridFooter(ByVal e As Drawing.Printing.PrintPageEventArgs, ByVal RowsPerPage As Integer)
            Dim f3 = New Font("宋体", 9)
            Dim NumTotal As Double = grid.Rows.Count
            ' Page total is the ceiling of all rows over rows on page 1: 95 rows with 30 on page 1
            ' gives 3.17, shown as 4; NumTotal is a Double so the fraction survives until it is
            ' rounded up.
            Dim FooterText As String = " 第 " & PageNo.ToString() & " 页 共 " & Math.Ceiling(NumTotal / RowsPerPage).ToString() & " 页        打印时间:" & mNowDate.ToString("yyyy-MM-dd HH:mm:ss")
            ' Centered across the margin width and placed 31 units below the bottom margin.
            e.Graphics.DrawString(FooterText, f3, Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(FooterText, f3, e.MarginBounds.Width).Width) / 2, e.MarginBounds.Top + e.MarginBounds.Height + 31)
            f3.Dispose()
        End Sub
    End Class
End Class
