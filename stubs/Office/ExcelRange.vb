' Stands in for Excel's Range, Font, Borders, Border and Style (Microsoft.Office.Interop.Excel) with the
' members the program calls: values are kept in the worksheet's cells; formatting (fonts, borders,
' alignment, widths, merging, number formats, filters) is taken and kept by the range's address, not
' rendered. Also the A1-style address arithmetic these need.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Friend Enum RangeKind
        Cells
        Columns
        Rows
    End Enum

    Public Class Range
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly Row1 As Integer
        Friend ReadOnly Col1 As Integer
        Friend ReadOnly Row2 As Integer
        Friend ReadOnly Col2 As Integer
        Friend ReadOnly Kind As RangeKind

        Friend Sub New(Sheet As Worksheet, Row1 As Integer, Col1 As Integer, Row2 As Integer, Col2 As Integer, Kind As RangeKind)
            If Row1 < 1 Or Col1 < 1 Or Row2 > Worksheet.MaxRows Or Col2 > Worksheet.MaxColumns Then
                Throw New COMException("Application-defined or object-defined error")
            End If
            Me.Sheet = Sheet
            Me.Row1 = Row1
            Me.Col1 = Col1
            Me.Row2 = Row2
            Me.Col2 = Col2
            Me.Kind = Kind
        End Sub

        ''' <summary>
        ''' Cells(row, column) with the column as letters or a number, counted from this range's
        ''' top left cell; Columns("C:E") or Cells("B2") by address. Setting it sets the cell's value.
        ''' </summary>
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Return ItemRange(RowIndex, ColumnIndex)
            End Get
            Set(value As Object)
                ItemRange(RowIndex, ColumnIndex).Value = value
            End Set
        End Property

        Private Function ItemRange(RowIndex As Object, ColumnIndex As Object) As Range
            If ColumnIndex Is Nothing Then
                If TypeOf RowIndex Is String AndAlso Not IsNumeric(RowIndex) Then
                    Dim Part As Range = ExcelAddress.Parse(Sheet, CStr(RowIndex))
                    Return New Range(Sheet, Row1 + Part.Row1 - 1, Col1 + Part.Col1 - 1,
                                     Math.Min(Row1 + Part.Row2 - 1, Worksheet.MaxRows), Math.Min(Col1 + Part.Col2 - 1, Worksheet.MaxColumns), Part.Kind)
                End If
                Dim Index As Integer = CInt(RowIndex)
                Select Case Kind
                    Case RangeKind.Columns
                        Return New Range(Sheet, Row1, Col1 + Index - 1, Row2, Col1 + Index - 1, RangeKind.Columns)
                    Case RangeKind.Rows
                        Return New Range(Sheet, Row1 + Index - 1, Col1, Row1 + Index - 1, Col2, RangeKind.Rows)
                    Case Else
                        Dim Width As Integer = Col2 - Col1 + 1
                        Return New Range(Sheet, Row1 + (Index - 1) \ Width, Col1 + (Index - 1) Mod Width,
                                         Row1 + (Index - 1) \ Width, Col1 + (Index - 1) Mod Width, RangeKind.Cells)
                End Select
            End If
            Dim Row As Integer = Row1 + CInt(RowIndex) - 1
            Dim Column As Integer = Col1 + ExcelAddress.ToColumn(ColumnIndex) - 1
            Return New Range(Sheet, Row, Column, Row, Column, RangeKind.Cells)
        End Function

        ''' <summary>
        ''' One cell: its value (Nothing when empty). Several cells: an array (1-based) of values
        ''' to read; setting a single value fills every cell, setting an array fills cell by cell.
        ''' </summary>
        Public Property Value As Object
            Get
                If Row1 = Row2 And Col1 = Col2 Then Return Sheet.GetValue(Row1, Col1)
                Dim Result As Array = Array.CreateInstance(GetType(Object), {Row2 - Row1 + 1, Col2 - Col1 + 1}, {1, 1})
                For R As Integer = Row1 To Row2
                    For C As Integer = Col1 To Col2
                        Result.SetValue(Sheet.GetValue(R, C), R - Row1 + 1, C - Col1 + 1)
                    Next
                Next
                Return Result
            End Get
            Set(value As Object)
                ' A 2-D array smaller than the range leaves the remaining cells as they were,
                ' where Excel fills them with #N/A. A 1-D array is not taken as one row, as Excel
                ' takes it, but stored whole in every cell like a single value.
                Dim Values As Array = TryCast(value, Array)
                If Values IsNot Nothing AndAlso Values.Rank = 2 Then
                    For R As Integer = 0 To Math.Min(Values.GetLength(0), Row2 - Row1 + 1) - 1
                        For C As Integer = 0 To Math.Min(Values.GetLength(1), Col2 - Col1 + 1) - 1
                            Sheet.SetValue(Row1 + R, Col1 + C, Values.GetValue(Values.GetLowerBound(0) + R, Values.GetLowerBound(1) + C))
                        Next
                    Next
                Else
                    For R As Integer = Row1 To Row2
                        For C As Integer = Col1 To Col2
                            Sheet.SetValue(R, C, value)
                        Next
                    Next
                End If
            End Set
        End Property

        ''' <summary>The number of the range's first row.</summary>
        Public ReadOnly Property Row As Integer
            Get
                Return Row1
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me)
            End Get
        End Property

        ''' <summary>The workbook's "Normal" style, as in Excel.</summary>
        Public ReadOnly Property Style As Object
            Get
                Return Sheet.Book.NormalStyle
            End Get
        End Property

        Public Property HorizontalAlignment As Object
            Get
                Return GetFormat("HorizontalAlignment")
            End Get
            Set(value As Object)
                SetFormat("HorizontalAlignment", value)
            End Set
        End Property

        Public Property ColumnWidth As Object
            Get
                Return GetFormat("ColumnWidth")
            End Get
            Set(value As Object)
                SetFormat("ColumnWidth", value)
            End Set
        End Property

        Public Property RowHeight As Object
            Get
                Return GetFormat("RowHeight")
            End Get
            Set(value As Object)
                SetFormat("RowHeight", value)
            End Set
        End Property

        Public Property MergeCells As Object
            Get
                Return GetFormat("MergeCells")
            End Get
            Set(value As Object)
                SetFormat("MergeCells", value)
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                Return GetFormat("NumberFormat")
            End Get
            Set(value As Object)
                SetFormat("NumberFormat", value)
            End Set
        End Property

        ''' <summary>The same cells taken as columns.</summary>
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Sheet, Row1, Col1, Row2, Col2, RangeKind.Columns)
            End Get
        End Property

        ''' <summary>The whole columns the range spans.</summary>
        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Sheet, 1, Col1, Worksheet.MaxRows, Col2, RangeKind.Columns)
            End Get
        End Property

        ''' <summary>
        ''' Sets each column's width to the length of its longest cell text (columns only, as the
        ''' program calls it).
        ''' </summary>
        Public Function AutoFit() As Object
            ' Only column ranges are fitted here; Excel also fits row heights when AutoFit is
            ' called on rows. The width is the character count of each cell's text, not a measure
            ' of the font, and columns without values keep their width.
            If Kind <> RangeKind.Columns Then Throw New COMException("AutoFit method of Range class failed")
            Dim Longest As New Dictionary(Of Integer, Integer)
            For Each Cell In Sheet.Values
                Dim R As Integer = CInt(Cell.Key \ Worksheet.MaxColumns) + 1
                Dim C As Integer = CInt(Cell.Key Mod Worksheet.MaxColumns) + 1
                If R >= Row1 And R <= Row2 And C >= Col1 And C <= Col2 Then
                    Dim Length As Integer = ExcelText.CellText(Cell.Value).Length
                    Dim Known As Integer
                    If Not Longest.TryGetValue(C, Known) OrElse Length > Known Then Longest(C) = Length
                End If
            Next
            For Each Column In Longest
                Dim Whole As New Range(Sheet, Row1, Column.Key, Row2, Column.Key, RangeKind.Columns)
                Whole.ColumnWidth = CDbl(Column.Value)
            Next
            Return True
        End Function

        Public Function [Select]() As Object
            Sheet.SelectedAddress = Address
            Return True
        End Function

        ''' <summary>Turns on filtering for the range; the field asked for is kept.</summary>
        Public Function AutoFilter(Optional Field As Object = Nothing) As Object
            ' Filtering is always turned on here. Excel's AutoFilter with no arguments toggles it,
            ' so a second call turns it off.
            SetFormat("AutoFilter", True)
            SetFormat("AutoFilter.Field", Field)
            Return True
        End Function

        ''' <summary>xlCellTypeLastCell: the cell at the last used row and last used column.</summary>
        Public Function SpecialCells(Type As XlCellType) As Range
            ' Only cells holding values count here; Excel's last cell also takes in cells that are
            ' only formatted.
            Dim LastRow As Integer = 1
            Dim LastColumn As Integer = 1
            For Each Cell In Sheet.Values.Keys
                LastRow = Math.Max(LastRow, CInt(Cell \ Worksheet.MaxColumns) + 1)
                LastColumn = Math.Max(LastColumn, CInt(Cell Mod Worksheet.MaxColumns) + 1)
            Next
            Return New Range(Sheet, LastRow, LastColumn, LastRow, LastColumn, RangeKind.Cells)
        End Function

        ''' <summary>A1-style address, e.g. "B3" or "A1:J200".</summary>
        Friend ReadOnly Property Address As String
            Get
                Dim First As String = ExcelAddress.ColumnLetters(Col1) & Row1
                If Row1 = Row2 And Col1 = Col2 Then Return First
                Return First & ":" & ExcelAddress.ColumnLetters(Col2) & Row2
            End Get
        End Property

        ''' <summary>
        ''' Only formatting set on exactly this address is found, and a property never set gives
        ''' Nothing. Excel reads the cells' actual formatting instead, so there a property set on
        ''' "A1:J200" also shows on "B3", and an unset one gives Excel's default, such as Bold
        ''' False, not Nothing.
        ''' </summary>
        Friend Function GetFormat(Name As String) As Object
            Dim Bag As Dictionary(Of String, Object) = Nothing
            Dim Found As Object = Nothing
            If Sheet.Formats.TryGetValue(Address, Bag) Then Bag.TryGetValue(Name, Found)
            Return Found
        End Function

        Friend Sub SetFormat(Name As String, value As Object)
            Dim Bag As Dictionary(Of String, Object) = Nothing
            If Not Sheet.Formats.TryGetValue(Address, Bag) Then
                Bag = New Dictionary(Of String, Object)
                Sheet.Formats(Address) = Bag
            End If
            Bag(Name) = value
        End Sub
    End Class

    Public Class Font
        Private ReadOnly _Range As Range

        Friend Sub New(Range As Range)
            _Range = Range
        End Sub

        Public Property Bold As Object
            Get
                Return _Range.GetFormat("Font.Bold")
            End Get
            Set(value As Object)
                _Range.SetFormat("Font.Bold", value)
            End Set
        End Property

        Public Property Size As Object
            Get
                Return _Range.GetFormat("Font.Size")
            End Get
            Set(value As Object)
                _Range.SetFormat("Font.Size", value)
            End Set
        End Property

        Public Property Color As Object
            Get
                Return _Range.GetFormat("Font.Color")
            End Get
            Set(value As Object)
                _Range.SetFormat("Font.Color", value)
            End Set
        End Property

        Public Property Name As Object
            Get
                Return _Range.GetFormat("Font.Name")
            End Get
            Set(value As Object)
                _Range.SetFormat("Font.Name", value)
            End Set
        End Property
    End Class

    Public Class Borders
        Private ReadOnly _Range As Range

        Friend Sub New(Range As Range)
            _Range = Range
        End Sub

        Default Public ReadOnly Property Item(Index As XlBordersIndex) As Border
            Get
                Return New Border(_Range, Index)
            End Get
        End Property
    End Class

    Public Class Border
        Private ReadOnly _Range As Range
        Private ReadOnly _Index As XlBordersIndex

        Friend Sub New(Range As Range, Index As XlBordersIndex)
            _Range = Range
            _Index = Index
        End Sub

        Public Property LineStyle As Object
            Get
                Return _Range.GetFormat("Borders(" & CInt(_Index) & ").LineStyle")
            End Get
            Set(value As Object)
                _Range.SetFormat("Borders(" & CInt(_Index) & ").LineStyle", value)
            End Set
        End Property
    End Class

    ''' <summary>A named cell style; the program sets WrapText on the "Normal" style through a cell.</summary>
    Public Class Style
        Friend ReadOnly Name As String

        Friend Sub New(Name As String)
            Me.Name = Name
        End Sub

        Public Property WrapText As Object = False
    End Class

    ''' <summary>A1-style addresses: "B3", "$B$3", "A1:J200", "C:E" (columns), "3:5" (rows).</summary>
    Friend Module ExcelAddress

        Friend Function ColumnLetters(Column As Integer) As String
            Dim Letters As String = ""
            Do While Column > 0
                Letters = ChrW(AscW("A"c) + (Column - 1) Mod 26) & Letters
                Column = (Column - 1) \ 26
            Loop
            Return Letters
        End Function

        ''' <summary>A column given as letters ("AB") or as a number (28 or "28").</summary>
        Friend Function ToColumn(Column As Object) As Integer
            If TypeOf Column Is String AndAlso Not IsNumeric(Column) Then
                Dim Letters As String = CStr(Column).Trim().ToUpperInvariant()
                If Letters = "" Then Throw New COMException("Application-defined or object-defined error")
                Dim Number As Integer = 0
                For Each Letter As Char In Letters
                    If Letter < "A"c Or Letter > "Z"c Then Throw New COMException("Application-defined or object-defined error")
                    Number = Number * 26 + (AscW(Letter) - AscW("A"c) + 1)
                    If Number > Worksheet.MaxColumns Then Throw New COMException("Application-defined or object-defined error")
                Next
                Return Number
            End If
            Return CInt(Column)
        End Function

        ''' <summary>A range given as an address or as a Range.</summary>
        Friend Function ToRange(Sheet As Worksheet, Cell As Object) As Range
            Dim Given As Range = TryCast(Cell, Range)
            If Given IsNot Nothing Then Return Given
            Return Parse(Sheet, CStr(Cell))
        End Function

        Friend Function Parse(Sheet As Worksheet, Address As String) As Range
            Dim Parts() As String = Address.Replace("$", "").Trim().Split(":"c)
            If Parts.Length > 2 Then Throw New COMException("Method 'Range' of object '_Worksheet' failed")
            Dim First = ParseCell(Parts(0))
            Dim Last = If(Parts.Length = 2, ParseCell(Parts(1)), First)
            Dim Kind As RangeKind = RangeKind.Cells
            ' A whole column is given by letters alone (no row), a whole row by a number alone.
            If First.Row = 0 And Last.Row = 0 Then Kind = RangeKind.Columns
            If First.Column = 0 And Last.Column = 0 Then Kind = RangeKind.Rows
            If (First.Row = 0) <> (Last.Row = 0) Or (First.Column = 0) <> (Last.Column = 0) Then
                Throw New COMException("Method 'Range' of object '_Worksheet' failed")
            End If
            Dim R1 As Integer = If(Kind = RangeKind.Columns, 1, Math.Min(First.Row, Last.Row))
            Dim R2 As Integer = If(Kind = RangeKind.Columns, Worksheet.MaxRows, Math.Max(First.Row, Last.Row))
            Dim C1 As Integer = If(Kind = RangeKind.Rows, 1, Math.Min(First.Column, Last.Column))
            Dim C2 As Integer = If(Kind = RangeKind.Rows, Worksheet.MaxColumns, Math.Max(First.Column, Last.Column))
            Return New Range(Sheet, R1, C1, R2, C2, Kind)
        End Function

        ''' <summary>"B3" gives (3, 2); "B" gives (0, 2); "3" gives (3, 0).</summary>
        Private Function ParseCell(Text As String) As (Row As Integer, Column As Integer)
            Text = Text.Trim().ToUpperInvariant()
            Dim Split As Integer = 0
            Do While Split < Text.Length AndAlso Char.IsLetter(Text(Split))
                Split += 1
            Loop
            Dim Letters As String = Text.Substring(0, Split)
            Dim Digits As String = Text.Substring(Split)
            If Text = "" Or (Digits <> "" AndAlso Not Digits.All(AddressOf Char.IsDigit)) Then
                Throw New COMException("Method 'Range' of object '_Worksheet' failed")
            End If
            Dim Row As Integer = If(Digits = "", 0, CInt(Digits))
            Dim Column As Integer = If(Letters = "", 0, ToColumn(Letters))
            Return (Row, Column)
        End Function

    End Module

End Namespace
