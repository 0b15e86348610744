' Stands in for Microsoft Excel as the program drives it through Microsoft.Office.Interop.Excel:
' the application, its workbooks, worksheets, page setup, page breaks and window, and the enums and
' constants the program names. Not COM: CreateObject("Excel.Application") finds Application through
' its ProgId attribute, and New makes one too. Cells keep what the report writes (ExcelRange.vb);
' saving, exporting and printing write the cells as plain text rows (ExcelText.vb).
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly _Workbooks As Workbooks
        Friend ActiveBook As Workbook

        Public Sub New()
            _Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _Workbooks
            End Get
        End Property

        Public Property Visible As Boolean

        ''' <summary>
        ''' The Excel release whose behaviour this stand-in follows: SaveAs without an extension
        ''' gives an .xlsx workbook, as Excel 2007 (12.0) and later do.
        ''' </summary>
        Public ReadOnly Property Version As String
            Get
                Return "16.0"
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                If ActiveBook Is Nothing Then Return Nothing
                Return ActiveBook.Window
            End Get
        End Property

        ''' <summary>
        ''' Closes every workbook without saving, as Quit does once the program has saved.
        ''' </summary>
        Public Sub Quit()
            _Workbooks.CloseAll()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly _App As Application
        Private ReadOnly _Books As New List(Of Workbook)
        Private _Made As Integer

        Friend Sub New(App As Application)
            _App = App
        End Sub

        ''' <summary>A new workbook "BookN" with one empty sheet "Sheet1".</summary>
        Public Function Add() As Workbook
            _Made += 1
            Dim Book As New Workbook(_App, "Book" & _Made)
            Book.Worksheets.AddSheet("Sheet1")
            Keep(Book)
            Return Book
        End Function

        ''' <summary>
        ''' Reads a workbook written by SaveAs (plain text rows). A name without an extension is
        ''' also looked for with a workbook extension, as SaveAs adds one.
        ''' </summary>
        Public Function Open(Filename As String) As Workbook
            Dim FullPath As String = ExcelText.FindWorkbookFile(Filename)
            Dim Book As New Workbook(_App, Path.GetFileName(FullPath))
            Book.FullName = Path.GetFullPath(FullPath)
            ExcelText.ReadWorkbook(Book, FullPath)
            Keep(Book)
            Return Book
        End Function

        Private Sub Keep(Book As Workbook)
            _Books.Add(Book)
            _App.ActiveBook = Book
        End Sub

        Friend Sub Remove(Book As Workbook)
            _Books.Remove(Book)
            If _App.ActiveBook Is Book Then
                _App.ActiveBook = If(_Books.Count > 0, _Books(_Books.Count - 1), Nothing)
            End If
        End Sub

        Friend Sub CloseAll()
            _Books.Clear()
            _App.ActiveBook = Nothing
        End Sub
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Private ReadOnly _Sheets As Sheets
        Friend ReadOnly Window As New Window()
        Friend ReadOnly NormalStyle As New Style("Normal")
        Private _Name As String
        Friend FullName As String

        Friend Sub New(App As Application, Name As String)
            Me.App = App
            _Name = Name
            FullName = Name
            _Sheets = New Sheets(Me)
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _Name
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _Sheets
            End Get
        End Property

        ''' <summary>
        ''' Writes the cells as plain text rows to the path given; like Excel, a path without an
        ''' extension gets the workbook extension. It is written ".XLSX", as the program writes it
        ''' when it looks for the file again: Windows does not tell the cases apart, this machine
        ''' does. The workbook then takes that name.
        ''' </summary>
        Public Sub SaveAs(Filename As Object)
            Dim Target As String = CStr(Filename)
            If Path.GetExtension(Target) = "" Then Target = Target & ".XLSX"
            ExcelText.WriteFile(Target, ExcelText.WorkbookText(Me))
            FullName = Path.GetFullPath(Target)
            _Name = Path.GetFileName(Target)
        End Sub

        ''' <summary>
        ''' Writes the cells as plain text rows to the path given (a path without an extension
        ''' gets ".PDF", written as the program writes it). Nothing is laid out as a page.
        ''' </summary>
        Public Sub ExportAsFixedFormat(Type As XlFixedFormatType, Filename As Object)
            Dim Target As String = CStr(Filename)
            If Path.GetExtension(Target) = "" Then Target = Target & ".PDF"
            ExcelText.WriteFile(Target, ExcelText.WorkbookText(Me))
        End Sub

        ''' <summary>Writes the cells to a new file in the print folder (ExcelText.PrintFolder).</summary>
        Public Sub PrintOut()
            ExcelText.WritePrint(Name, "", ExcelText.WorkbookText(Me))
        End Sub

        ''' <summary>Writes the cells to a new file in the print folder, its name marked "-preview".</summary>
        Public Sub PrintPreview()
            ExcelText.WritePrint(Name, "-preview", ExcelText.WorkbookText(Me))
        End Sub

        ''' <summary>Closes without saving; the program saves first with SaveAs.</summary>
        Public Sub Close()
            App.Workbooks.Remove(Me)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly _Book As Workbook
        Friend ReadOnly List As New List(Of Worksheet)

        Friend Sub New(Book As Workbook)
            _Book = Book
        End Sub

        Friend Function AddSheet(Name As String) As Worksheet
            Dim Sheet As New Worksheet(_Book, Name)
            List.Add(Sheet)
            Return Sheet
        End Function

        ''' <summary>A sheet by position (from 1) or by name.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String AndAlso Not IsNumeric(Index) Then
                    For Each Sheet In List
                        If String.Equals(Sheet.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return Sheet
                    Next
                    Throw New COMException("Subscript out of range")
                End If
                Dim Position As Integer = CInt(Index)
                If Position < 1 Or Position > List.Count Then Throw New COMException("Subscript out of range")
                Return List(Position - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend Const MaxRows As Integer = 1048576
        Friend Const MaxColumns As Integer = 16384

        Friend ReadOnly Book As Workbook
        ''' <summary>Cell values by (row - 1) * MaxColumns + (column - 1); empty cells are absent.</summary>
        Friend ReadOnly Values As New Dictionary(Of Long, Object)
        ''' <summary>Formatting set on a range, by the range's address and the property's name.</summary>
        Friend ReadOnly Formats As New Dictionary(Of String, Dictionary(Of String, Object))
        ''' <summary>Pictures pasted from the clipboard, with the address they were pasted at.</summary>
        Friend ReadOnly Pictures As New List(Of KeyValuePair(Of String, Object))
        Friend SelectedAddress As String = "A1"
        Private ReadOnly _PageSetup As New PageSetup()
        Private ReadOnly _HPageBreaks As New HPageBreaks()
        Private ReadOnly _VPageBreaks As New VPageBreaks()

        Friend Sub New(Book As Workbook, Name As String)
            Me.Book = Book
            Me.Name = Name
        End Sub

        Public Property Name As String

        Public ReadOnly Property Cells As Excel.Range
            Get
                Return New Excel.Range(Me, 1, 1, MaxRows, MaxColumns, RangeKind.Cells)
            End Get
        End Property

        Public ReadOnly Property Columns As Excel.Range
            Get
                Return New Excel.Range(Me, 1, 1, MaxRows, MaxColumns, RangeKind.Columns)
            End Get
        End Property

        Public ReadOnly Property Rows As Excel.Range
            Get
                Return New Excel.Range(Me, 1, 1, MaxRows, MaxColumns, RangeKind.Rows)
            End Get
        End Property

        ''' <summary>
        ''' Range("A1:J200"), Range("A1", "Z200") or Range(Cells(..), Cells(..)): the smallest
        ''' range holding both cells.
        ''' </summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Excel.Range
            Get
                Dim First As Excel.Range = ExcelAddress.ToRange(Me, Cell1)
                If Cell2 Is Nothing Then Return First
                Dim Second As Excel.Range = ExcelAddress.ToRange(Me, Cell2)
                Return New Excel.Range(Me, Math.Min(First.Row1, Second.Row1), Math.Min(First.Col1, Second.Col1),
                                       Math.Max(First.Row2, Second.Row2), Math.Max(First.Col2, Second.Col2), RangeKind.Cells)
            End Get
        End Property

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return _PageSetup
            End Get
        End Property

        Public ReadOnly Property HPageBreaks As HPageBreaks
            Get
                Return _HPageBreaks
            End Get
        End Property

        Public ReadOnly Property VPageBreaks As VPageBreaks
            Get
                Return _VPageBreaks
            End Get
        End Property

        Public Sub ResetAllPageBreaks()
            _HPageBreaks.Breaks.Clear()
            _VPageBreaks.Breaks.Clear()
        End Sub

        ''' <summary>
        ''' Pastes the clipboard at Destination (or the selection): a picture is kept with its
        ''' address, text goes into the cells (tabs between columns, lines between rows).
        ''' </summary>
        Public Sub Paste(Optional Destination As Object = Nothing)
            Dim Target As Excel.Range = ExcelAddress.ToRange(Me, If(Destination, SelectedAddress))
            If System.Windows.Forms.Clipboard.ContainsImage() Then
                Pictures.Add(New KeyValuePair(Of String, Object)(Target.Address, System.Windows.Forms.Clipboard.GetImage()))
            ElseIf System.Windows.Forms.Clipboard.ContainsText() Then
                Dim Rows = ExcelText.ParseRows(System.Windows.Forms.Clipboard.GetText())
                For R As Integer = 0 To Rows.Count - 1
                    For C As Integer = 0 To Rows(R).Count - 1
                        SetValue(Target.Row1 + R, Target.Col1 + C, Rows(R)(C))
                    Next
                Next
            Else
                Throw New COMException("Paste method of Worksheet class failed")
            End If
        End Sub

        ''' <summary>Writes this sheet's cells to a new file in the print folder.</summary>
        Public Sub PrintOut()
            ExcelText.WritePrint(Book.Name, "", ExcelText.SheetText(Me))
        End Sub

        Friend Shared Function Key(Row As Integer, Column As Integer) As Long
            Return CLng(Row - 1) * MaxColumns + (Column - 1)
        End Function

        Friend Function GetValue(Row As Integer, Column As Integer) As Object
            Dim Found As Object = Nothing
            Values.TryGetValue(Key(Row, Column), Found)
            Return Found
        End Function

        ''' <summary>Nothing or "" empties the cell.</summary>
        Friend Sub SetValue(Row As Integer, Column As Integer, Value As Object)
            If Value Is Nothing OrElse (TypeOf Value Is String AndAlso CStr(Value) = "") OrElse TypeOf Value Is DBNull Then
                Values.Remove(Key(Row, Column))
            Else
                Values(Key(Row, Column)) = Value
            End If
        End Sub
    End Class

    Public Class PageSetup
        Public Property Orientation As XlPageOrientation = XlPageOrientation.xlPortrait
        ''' <summary>Object-typed as in Excel: a percentage, or False to fit to pages.</summary>
        Public Property Zoom As Object = 100
        Public Property FitToPagesTall As Object = 1
        Public Property FitToPagesWide As Object = 1
        Public Property TopMargin As Double
        Public Property BottomMargin As Double
        Public Property LeftMargin As Double
        Public Property RightMargin As Double
        Public Property CenterHeader As String = ""
        Public Property CenterFooter As String = ""
    End Class

    Public Class HPageBreak
        Friend ReadOnly Location As String

        Friend Sub New(Location As String)
            Me.Location = Location
        End Sub
    End Class

    Public Class VPageBreak
        Friend ReadOnly Location As String

        Friend Sub New(Location As String)
            Me.Location = Location
        End Sub
    End Class

    Public Class HPageBreaks
        Friend ReadOnly Breaks As New List(Of HPageBreak)

        ''' <summary>A page break above the row of Before (a cell).</summary>
        Public Function Add(Before As Object) As HPageBreak
            Dim Break As New HPageBreak(DirectCast(Before, Excel.Range).Address)
            Breaks.Add(Break)
            Return Break
        End Function
    End Class

    Public Class VPageBreaks
        Friend ReadOnly Breaks As New List(Of VPageBreak)

        ''' <summary>A page break left of the column of Before (a cell).</summary>
        Public Function Add(Before As Object) As VPageBreak
            Dim Break As New VPageBreak(DirectCast(Before, Excel.Range).Address)
            Breaks.Add(Break)
            Return Break
        End Function
    End Class

    Public Class Window
        Public Property FreezePanes As Boolean
    End Class

    ''' <summary>Stands in for Excel's Global object (UpgradeSupport keeps one); no member is used.</summary>
    Public Class [Global]
    End Class

    Public Enum XlPageOrientation
        xlPortrait = 1
        xlLandscape = 2
    End Enum

    Public Enum XlBordersIndex
        xlEdgeBottom = 9
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlFixedFormatType
        xlTypePDF = 0
    End Enum

    Public Enum XlCellType
        xlCellTypeLastCell = 11
    End Enum

    Public Enum Constants
        xlCenter = -4108
        xlLeft = -4131
        xlRight = -4152
    End Enum

End Namespace
