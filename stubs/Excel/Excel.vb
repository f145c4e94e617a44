' Stand-in for Microsoft.Office.Interop.Excel: Excel is a COM program, and there is no COM here.
' It has only the members the client's xGrid calls (OutToExcel, OpenFromExcel). It keeps the
' cells it is given; "showing" Excel (Visible = True) writes the first sheet as tab-separated
' lines to a text file in the temp folder and prints that file's path on standard output.
' Workbook.SaveAs writes the same lines to the given file, and Workbooks.Open reads such a file
' back into Sheet1. PageSetup, PrintPreview and PrintOutEx keep what they are given and do
' nothing more.
Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Friend ActiveSheet As Worksheet

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return ActiveSheet.Cells
            End Get
        End Property

        Public ReadOnly Property Columns(ByVal Index As Integer) As Range
            Get
                Return ActiveSheet.Cells.Item(1, Index)
            End Get
        End Property

        Private mVisible As Boolean
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                If value Then
                    Dim FileName = IO.Path.Combine(IO.Path.GetTempPath(), "excel-" & Guid.NewGuid.ToString("N") & ".txt")
                    Workbooks.Item(1).SaveAs(FileName)
                    Console.WriteLine(FileName)
                End If
            End Set
        End Property

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly mApp As Application
        Private ReadOnly mBooks As New List(Of Workbook)

        Friend Sub New(ByVal App As Application)
            mApp = App
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Workbook
            Get
                Return mBooks(Index - 1)
            End Get
        End Property

        Public Function Add() As Workbook
            Dim Book As New Workbook
            mBooks.Add(Book)
            mApp.ActiveSheet = Book.Sheets.Item(1)
            Return Book
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Dim Book = Add()
            Dim r As Integer = 0
            For Each Line In IO.File.ReadAllLines(Filename)
                r += 1
                Dim Values = Line.Split(ControlChars.Tab)
                For c = 1 To Values.Length
                    If Values(c - 1) <> "" Then Book.Sheets.Item(1).Cells.Item(r, c) = Values(c - 1)
                Next
            Next
            Return Book
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As New Sheets

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return Sheets
            End Get
        End Property

        Public Sub New()
            Sheets.Add(New Worksheet With {.Name = "Sheet1"})
        End Sub

        Public Sub SaveAs(ByVal Filename As Object)
            IO.File.WriteAllLines(CStr(Filename), Sheets.Item(1).Cells.ToLines())
        End Sub

        Public Sub PrintOutEx()
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly mSheets As New List(Of Worksheet)

        Friend Sub Add(ByVal Sheet As Worksheet)
            mSheets.Add(Sheet)
        End Sub

        ' Sheets are found by their 1-based position or by name, without regard to case.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    Return mSheets.First(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                End If
                Return mSheets(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mSheets.GetEnumerator
        End Function
    End Class

    Public Class Worksheet
        Public Property Name As String = ""
        Public ReadOnly Property Cells As New Range
        Public ReadOnly Property PageSetup As New PageSetup
        Public Sub PrintPreview()
        End Sub
    End Class

    ' One class serves the sheet's cell collection and each cell in it: Item(r, c) gives the
    ' cell, and assigning to Item(r, c) sets that cell's value, as Excel's Cells(r, c) = v does.
    Public Class Range
        Private ReadOnly mCells As Dictionary(Of Long, Range)
        Public Property Value As Object
        Public Property NumberFormatLocal As Object
        Public Property ColumnWidth As Object
        Public ReadOnly Property Font As New Font

        Public Sub New()
            mCells = New Dictionary(Of Long, Range)
        End Sub

        Private Sub New(ByVal Cell As Boolean)
        End Sub

        Default Public Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Object
            Get
                Dim Key = CLng(RowIndex) << 16 Or ColumnIndex
                If Not mCells.ContainsKey(Key) Then mCells(Key) = New Range(True)
                Return mCells(Key)
            End Get
            Set(value As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        Friend Function ToLines() As List(Of String)
            Dim Filled = mCells.Where(Function(k) k.Value.Value IsNot Nothing).Select(Function(k) k.Key).ToList
            Dim Lines As New List(Of String)
            If Filled.Count = 0 Then Return Lines
            Dim MaxRow = CInt(Filled.Max(Function(k) k >> 16))
            Dim MaxCol = CInt(Filled.Max(Function(k) k And &HFFFF))
            For r = 1 To MaxRow
                Dim Values As New List(Of String)
                For c = 1 To MaxCol
                    Dim v = CType(Item(r, c), Range).Value
                    Values.Add(If(v Is Nothing, "", v.ToString))
                Next
                Lines.Add(String.Join(ControlChars.Tab, Values))
            Next
            Return Lines
        End Function
    End Class

    Public Class Font
        Public Property Size As Object
    End Class

    Public Class PageSetup
        Public Property CenterHeader As String
        Public Property LeftFooter As String
        Public Property RightFooter As String
        Public Property PrintGridlines As Boolean
    End Class
End Namespace
