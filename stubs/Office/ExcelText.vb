' Stands in for Excel's file output: the files Excel writes for the program (SaveAs, ExportAsFixedFormat,
' PrintOut, PrintPreview) and reads back (Workbooks.Open), kept as plain text rows instead of Excel and
' PDF formats and instead of a printer:
'   one line a row, from row 1 to the last used row (blank rows kept as empty lines); cells of a row
'   separated by a tab, up to the row's last used cell; a cell holding a tab, a line break or a double
'   quote is written in double quotes with its quotes doubled, as Excel's tab-delimited text does; the
'   next sheet of a workbook, if any, starts after a line holding only a form feed. UTF-8.
' Printing writes a new file into the print folder named by the environment variable
' WELNOVIA_PRINT_FOLDER (default: the folder WelnoVia/Print under the temp folder).
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Friend Module ExcelText

        Friend Const PrintFolderSetting As String = "WELNOVIA_PRINT_FOLDER"

        ''' <summary>How a value reads in a cell: the Visual Basic text of it (CStr).</summary>
        Friend Function CellText(Value As Object) As String
            If Value Is Nothing Then Return ""
            Return CStr(Value)
        End Function

        Private Function Field(Value As Object) As String
            Dim Text As String = CellText(Value)
            If Text.IndexOfAny({ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, """"c}) >= 0 Then
                Return """" & Text.Replace("""", """""") & """"
            End If
            Return Text
        End Function

        Friend Function SheetText(Sheet As Worksheet) As String
            Dim Rows As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Object))
            For Each Cell In Sheet.Values
                Dim R As Integer = CInt(Cell.Key \ Worksheet.MaxColumns) + 1
                Dim C As Integer = CInt(Cell.Key Mod Worksheet.MaxColumns) + 1
                If Not Rows.ContainsKey(R) Then Rows(R) = New SortedDictionary(Of Integer, Object)
                Rows(R)(C) = Cell.Value
            Next
            Dim Text As New StringBuilder()
            Dim LastRow As Integer = If(Rows.Count = 0, 0, Rows.Keys.Last())
            For R As Integer = 1 To LastRow
                Dim Cells As SortedDictionary(Of Integer, Object) = Nothing
                If Rows.TryGetValue(R, Cells) Then
                    Dim LastColumn As Integer = Cells.Keys.Last()
                    For C As Integer = 1 To LastColumn
                        If C > 1 Then Text.Append(ControlChars.Tab)
                        Dim Value As Object = Nothing
                        If Cells.TryGetValue(C, Value) Then Text.Append(Field(Value))
                    Next
                End If
                Text.Append(Environment.NewLine)
            Next
            Return Text.ToString()
        End Function

        Friend Function WorkbookText(Book As Workbook) As String
            Dim Text As New StringBuilder()
            For Each Sheet In Book.Worksheets.List
                If Text.Length > 0 Then Text.Append(ControlChars.FormFeed).Append(Environment.NewLine)
                Text.Append(SheetText(Sheet))
            Next
            Return Text.ToString()
        End Function

        Friend Sub WriteFile(Target As String, Text As String)
            File.WriteAllText(Target, Text, New UTF8Encoding(False))
        End Sub

        ''' <summary>The print folder (made if missing): WELNOVIA_PRINT_FOLDER, or WelnoVia/Print under the temp folder.</summary>
        Friend Function PrintFolder() As String
            Dim Folder As String = Environment.GetEnvironmentVariable(PrintFolderSetting)
            If String.IsNullOrEmpty(Folder) Then Folder = Path.Combine(Path.GetTempPath(), "WelnoVia", "Print")
            Directory.CreateDirectory(Folder)
            Return Folder
        End Function

        ''' <summary>Writes a print job as a new file "name[-preview]-yyyyMMdd-HHmmss-fff[-n].txt" in the print folder.</summary>
        Friend Function WritePrint(BookName As String, Marker As String, Text As String) As String
            Dim Folder As String = PrintFolder()
            Dim Stem As String = Path.GetFileNameWithoutExtension(BookName) & Marker & "-" & DateTime.Now.ToString("yyyyMMdd-HHmmss-fff")
            Dim Target As String = Path.Combine(Folder, Stem & ".txt")
            Dim Count As Integer = 1
            Do While File.Exists(Target)
                Count += 1
                Target = Path.Combine(Folder, Stem & "-" & Count & ".txt")
            Loop
            WriteFile(Target, Text)
            Return Target
        End Function

        ''' <summary>
        ''' The file Workbooks.Open reads: the name as given, or, when it has no extension and is
        ''' not there, the same name with a workbook extension (.xlsx, .xlsm, .xls, any case).
        ''' </summary>
        Friend Function FindWorkbookFile(Filename As String) As String
            If File.Exists(Filename) Then Return Filename
            If Path.GetExtension(Filename) = "" Then
                Dim Folder As String = Path.GetDirectoryName(Path.GetFullPath(Filename))
                If Directory.Exists(Folder) Then
                    For Each Extension In {".xlsx", ".xlsm", ".xls"}
                        For Each Candidate In Directory.GetFiles(Folder)
                            If String.Equals(Path.GetFileName(Candidate), Path.GetFileName(Filename) & Extension, StringComparison.OrdinalIgnoreCase) Then Return Candidate
                        Next
                    Next
                End If
            End If
            Throw New COMException("'" & Filename & "' could not be found. Check the spelling of the file name, and verify that the file location is correct.")
        End Function

        ''' <summary>Reads a file written by WriteFile into the workbook's sheets (the first named after the file).</summary>
        Friend Sub ReadWorkbook(Book As Workbook, Source As String)
            Dim Bytes() As Byte = File.ReadAllBytes(Source)
            If Array.IndexOf(Bytes, CByte(0)) >= 0 Then
                Throw New COMException("Excel cannot open the file '" & Path.GetFileName(Source) & "' because the file format or file extension is not valid. (This stand-in reads plain text workbooks only.)")
            End If
            Dim Text As String
            Using Reader As New StreamReader(New MemoryStream(Bytes), New UTF8Encoding(False), True)
                Text = Reader.ReadToEnd()
            End Using
            Dim Sheet As Worksheet = Book.Worksheets.AddSheet(Path.GetFileNameWithoutExtension(Source))
            Dim R As Integer = 0
            For Each Row In ParseRows(Text)
                If Row.Count = 1 AndAlso Row(0) = ControlChars.FormFeed Then
                    Sheet = Book.Worksheets.AddSheet("Sheet" & (Book.Worksheets.List.Count + 1))
                    R = 0
                    Continue For
                End If
                R += 1
                For C As Integer = 0 To Row.Count - 1
                    Sheet.SetValue(R, C + 1, Row(C))
                Next
            Next
        End Sub

        ''' <summary>
        ''' Rows of tab-separated cells; a cell in double quotes may hold tabs, line breaks and
        ''' doubled quotes. Lines end with CR LF, LF or CR; a last line with no end counts too.
        ''' </summary>
        Friend Function ParseRows(Text As String) As List(Of List(Of String))
            Dim Rows As New List(Of List(Of String))
            Dim Row As New List(Of String)
            Dim Cell As New StringBuilder()
            Dim I As Integer = 0
            Dim AtCellStart As Boolean = True
            Do While I < Text.Length
                Dim Ch As Char = Text(I)
                If AtCellStart AndAlso Ch = """"c Then
                    I += 1
                    Do While I < Text.Length
                        If Text(I) = """"c Then
                            If I + 1 < Text.Length AndAlso Text(I + 1) = """"c Then
                                Cell.Append(""""c)
                                I += 2
                            Else
                                I += 1
                                Exit Do
                            End If
                        Else
                            Cell.Append(Text(I))
                            I += 1
                        End If
                    Loop
                    AtCellStart = False
                    Continue Do
                End If
                If Ch = ControlChars.Tab Then
                    Row.Add(Cell.ToString())
                    Cell.Clear()
                    AtCellStart = True
                ElseIf Ch = ControlChars.Cr Or Ch = ControlChars.Lf Then
                    Row.Add(Cell.ToString())
                    Cell.Clear()
                    Rows.Add(Row)
                    Row = New List(Of String)
                    AtCellStart = True
                    If Ch = ControlChars.Cr AndAlso I + 1 < Text.Length AndAlso Text(I + 1) = ControlChars.Lf Then I += 1
                Else
                    Cell.Append(Ch)
                    AtCellStart = False
                End If
                I += 1
            Loop
            If Cell.Length > 0 Or Row.Count > 0 Then
                Row.Add(Cell.ToString())
                Rows.Add(Row)
            End If
            Return Rows
        End Function

    End Module

End Namespace
