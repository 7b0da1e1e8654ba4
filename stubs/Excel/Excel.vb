' Stand-in for Microsoft Excel driven through Microsoft.Office.Interop.Excel, which cannot be had here.
' Written from PROFIT's calls only (client.vb customer export, GSTR1.ExcelExport.vb GSTR-1 workbook, ItemsExcel.vb
' item import). A plain host: a workbook keeps the cells written in memory, SaveAs writes the active
' sheet as comma-separated text, Workbooks.Open reads such text back, and showing the application
' (Visible = True) writes each open workbook's sheets as comma-separated text to the temp folder
' (<temp>/<book> <sheet>.csv), since there is no Excel window to show them in.
Imports System.IO
Imports System.Text

Namespace Global.Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' These numbers differ from the interop library's, where xlCSV is 6, xlCenter -4108 and
    ''' xlRight -4152.
    ''' </summary>
    Public Enum XlFileFormat
        xlCSV = 1
    End Enum

    Public Enum XlRangeValueDataType
        xlRangeValueDefault = 1
    End Enum

    Public Enum Constants
        xlCenter = 1
        xlRight = 2
    End Enum

    Public Class Application
        Private _visible As Boolean

        Public ReadOnly Property Workbooks As Workbooks
        Public Property ActiveWorkbook As Workbook

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Showing the host writes every open workbook's sheets as text to the temp folder.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                If value Then
                    For Each b As Workbook In Workbooks.OpenBooks
                        For Each s As Worksheet In b.Sheets.List
                            s.WriteText(Path.Combine(Path.GetTempPath(), b.Name & " " & s.Name & ".csv"))
                        Next
                    Next
                End If
            End Set
        End Property
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application
        Private made As Integer
        Friend ReadOnly OpenBooks As New List(Of Workbook)

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            made += 1
            Dim b As New Workbook(Me, "Book" & made)
            b.Sheets.Add()
            Return Opened(b)
        End Function

        ''' <summary>Opens comma-separated text (whatever the file's extension) as a one-sheet workbook.</summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim bytes As Byte() = File.ReadAllBytes(Filename)
            ' A file that begins with the zip signature, as .xlsx workbooks do, is refused here,
            ' where Excel would open it.
            If bytes.Length > 1 AndAlso bytes(0) = AscW("P"c) AndAlso bytes(1) = AscW("K"c) Then
                Throw New IOException("This stand-in for Excel reads only comma-separated text: " & Filename)
            End If
            Dim b As New Workbook(Me, Path.GetFileName(Filename))
            Dim s As Worksheet = b.Sheets.Add()
            s.Name = Path.GetFileNameWithoutExtension(Filename)
            s.ReadText(New StreamReader(New MemoryStream(bytes), Encoding.UTF8, True).ReadToEnd())
            Return Opened(b)
        End Function

        Private Function Opened(ByVal b As Workbook) As Workbook
            OpenBooks.Add(b)
            app.ActiveWorkbook = b
            Return b
        End Function

        Friend Sub Closed(ByVal b As Workbook)
            OpenBooks.Remove(b)
            If app.ActiveWorkbook Is b Then app.ActiveWorkbook = If(OpenBooks.Count > 0, OpenBooks(OpenBooks.Count - 1), Nothing)
        End Sub
    End Class

    Public Class Workbook
        Private ReadOnly books As Workbooks

        Public Property Name As String
        Public ReadOnly Property Sheets As Sheets
        Public ReadOnly Property Styles As New Styles

        Friend Sub New(ByVal books As Workbooks, ByVal name As String)
            Me.books = books
            Me.Name = name
            Sheets = New Sheets(Me)
        End Sub

        Public Property ActiveSheet As Object

        ''' <summary>Saves the active sheet as comma-separated text (the only format the code asks for).</summary>
        Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing)
            ' FileFormat is ignored, so the sheet is always written as comma-separated text, even
            ' where Excel would save in its own workbook format.
            CType(ActiveSheet, Worksheet).WriteText(CStr(Filename))
            Name = Path.GetFileName(CStr(Filename))
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            ' SaveChanges is ignored and nothing is written, where Excel would save the workbook
            ' when it is True.
            books.Closed(Me)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly book As Workbook
        Friend ReadOnly List As New List(Of Worksheet)

        Friend Sub New(ByVal book As Workbook)
            Me.book = book
        End Sub

        ''' <summary>A sheet by its 1-based number or by its name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                ' A name that matches no sheet gives Nothing here, where Excel throws.
                If TypeOf Index Is String Then Return List.Find(Function(s) s.Name = CStr(Index))
                Return List(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>Adds a sheet before the active one (or before/after the sheet given) and makes it active.</summary>
        Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing,
                            Optional ByVal Count As Object = Nothing, Optional ByVal Type As Object = Nothing) As Object
            Dim s As New Worksheet With {.Name = "Sheet" & (List.Count + 1)}
            Dim at As Integer = List.IndexOf(TryCast(book.ActiveSheet, Worksheet))
            If Before IsNot Nothing Then at = List.IndexOf(Before)
            If After IsNot Nothing Then at = List.IndexOf(After) + 1
            List.Insert(Math.Max(at, 0), s)
            book.ActiveSheet = s
            Return s
        End Function
    End Class

    Public Class Worksheet
        ''' <summary>What the sheet keeps for one cell.</summary>
        Friend Class Cell
            Public Value As Object
            Public Style As Object
            Public HorizontalAlignment As Object
            Public NumberFormat As Object
        End Class

        Friend ReadOnly CellMap As New Dictionary(Of Point, Cell)
        Friend SheetStyle As Object

        Public Property Name As String

        ''' <summary>All cells of the sheet; Cells(row, column) is one cell.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 0, 0)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                ' Columns and Rows are the same block as Cells here, so Columns(2) is cell A2, not
                ' Excel's whole column B.
                Return Cells
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return Cells
            End Get
        End Property

        ''' <summary>The rectangle from the first to the last cell holding a value.</summary>
        Public ReadOnly Property UsedRange As Range
            Get
                Dim used = CellMap.Where(Function(c) c.Value.Value IsNot Nothing).Select(Function(c) c.Key).ToList()
                If used.Count = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, used.Min(Function(p) p.Y), used.Min(Function(p) p.X), used.Max(Function(p) p.Y), used.Max(Function(p) p.X))
            End Get
        End Property

        Friend Function CellAt(ByVal row As Integer, ByVal col As Integer) As Cell
            Dim c As Cell = Nothing
            If Not CellMap.TryGetValue(New Point(col, row), c) Then
                c = New Cell
                CellMap(New Point(col, row)) = c
            End If
            Return c
        End Function

        Friend Sub WriteText(ByVal file As String)
            Dim used = CellMap.Where(Function(c) c.Value.Value IsNot Nothing).Select(Function(c) c.Key).ToList()
            Dim text As New StringBuilder
            For r As Integer = 1 To If(used.Count = 0, 0, used.Max(Function(p) p.Y))
                Dim fields As New List(Of String)
                For c As Integer = 1 To used.Max(Function(p) p.X)
                    Dim kept As Cell = Nothing
                    Dim v As String = If(CellMap.TryGetValue(New Point(c, r), kept), Convert.ToString(kept.Value), "")
                    If v.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then v = """" & v.Replace("""", """""") & """"
                    fields.Add(v)
                Next
                text.Append(String.Join(",", fields)).Append(ControlChars.CrLf)
            Next
            IO.File.WriteAllText(file, text.ToString())
        End Sub

        Friend Sub ReadText(ByVal text As String)
            Dim r As Integer = 1, c As Integer = 1, i As Integer = 0
            Dim field As New StringBuilder
            Dim quoted As Boolean = False
            Do While i < text.Length
                Dim ch As Char = text(i)
                If quoted Then
                    If ch = """"c AndAlso i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                        field.Append(ch)
                        i += 1
                    ElseIf ch = """"c Then
                        quoted = False
                    Else
                        field.Append(ch)
                    End If
                ElseIf ch = """"c Then
                    quoted = True
                ElseIf ch = ","c Then
                    PutText(r, c, field)
                    c += 1
                ElseIf ch = ControlChars.Lf OrElse ch = ControlChars.Cr Then
                    If ch = ControlChars.Cr AndAlso i + 1 < text.Length AndAlso text(i + 1) = ControlChars.Lf Then i += 1
                    PutText(r, c, field)
                    r += 1
                    c = 1
                Else
                    field.Append(ch)
                End If
                i += 1
            Loop
            PutText(r, c, field)
        End Sub

        Private Sub PutText(ByVal r As Integer, ByVal c As Integer, ByVal field As StringBuilder)
            ' Every field is kept as a String, where Excel would turn numeric and date text into
            ' numbers and dates.
            If field.Length > 0 Then CellAt(r, c).Value = field.ToString()
            field.Clear()
        End Sub
    End Class

    ''' <summary>A block of cells (rows r1 to r2, columns c1 to c2); r2 = 0 means the whole sheet.</summary>
    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly r1, c1, r2, c2 As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            Me.sheet = sheet
            Me.r1 = r1 : Me.c1 = c1 : Me.r2 = r2 : Me.c2 = c2
        End Sub

        ''' <summary>Cell (RowIndex, ColumnIndex) counted from this block's top left; setting it writes the cell's value.</summary>
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Dim r = r1 + CInt(RowIndex) - 1, c = c1 + CInt(If(ColumnIndex, 1)) - 1
                Return New Range(sheet, r, c, r, c)
            End Get
            Set(ByVal value As Object)
                sheet.CellAt(r1 + CInt(RowIndex) - 1, c1 + CInt(If(ColumnIndex, 1)) - 1).Value = value
            End Set
        End Property

        Private ReadOnly Property OneCell As Worksheet.Cell
            Get
                Return If(r2 = r1 AndAlso c2 = c1, sheet.CellAt(r1, c1), Nothing)
            End Get
        End Property

        ''' <summary>One cell's value; for a larger block a 1-based Object(rows, columns), or Nothing when it is all empty.</summary>
        Public ReadOnly Property Value(Optional ByVal RangeValueDataType As Object = Nothing) As Object
            Get
                If OneCell IsNot Nothing Then Return OneCell.Value
                ' The whole-sheet block (r2 = 0) gives Nothing, where Excel returns an array of
                ' every cell.
                If r2 = 0 Then Return Nothing
                ' VB bounds start at 0, so the array has an extra empty row 0 and column 0, where
                ' Excel's array starts at 1; a 2-by-2 block gives a 3-by-3 array.
                Dim values(r2 - r1 + 1, c2 - c1 + 1) As Object
                For Each p As KeyValuePair(Of Point, Worksheet.Cell) In sheet.CellMap
                    If p.Key.Y >= r1 AndAlso p.Key.Y <= r2 AndAlso p.Key.X >= c1 AndAlso p.Key.X <= c2 Then
                        values(p.Key.Y - r1 + 1, p.Key.X - c1 + 1) = p.Value.Value
                    End If
                Next
                Return values
            End Get
        End Property

        ''' <summary>The name of a style from Styles.Add (or the Style itself); on the whole sheet it is every cell's default.</summary>
        Public Property Style As Object
            Get
                Return If(OneCell IsNot Nothing, If(OneCell.Style, sheet.SheetStyle), sheet.SheetStyle)
            End Get
            Set(ByVal value As Object)
                ' Setting a style on a block of more than one cell sets the sheet's default
                ' instead, where Excel styles only those cells.
                If OneCell IsNot Nothing Then OneCell.Style = value Else sheet.SheetStyle = value
            End Set
        End Property

        Public Property HorizontalAlignment As Object
            Get
                Return If(OneCell Is Nothing, Nothing, OneCell.HorizontalAlignment)
            End Get
            Set(ByVal value As Object)
                ' On a block of more than one cell the value is dropped, where Excel sets every
                ' cell in it; NumberFormat below does the same.
                If OneCell IsNot Nothing Then OneCell.HorizontalAlignment = value
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                Return If(OneCell Is Nothing, Nothing, OneCell.NumberFormat)
            End Get
            Set(ByVal value As Object)
                If OneCell IsNot Nothing Then OneCell.NumberFormat = value
            End Set
        End Property

        ''' <summary>Column widths and row heights belong to a display; plain text has none to fit.</summary>
        Public Function AutoFit() As Object
            Return True
        End Function
    End Class

    Public Class Styles
        Private ReadOnly List As New List(Of Style)

        Public Function Add(ByVal Name As String, Optional ByVal BasedOn As Object = Nothing) As Style
            If List.Exists(Function(s) s.Name = Name) Then Throw New ArgumentException("A style named " & Name & " already exists.")
            Dim st As New Style With {.Name = Name}
            List.Add(st)
            Return st
        End Function
    End Class

    Public Class Style
        Public Property Name As String
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Interior As New Interior
    End Class

    Public Class Font
        Public Property Name As Object
        Public Property Size As Object
        Public Property Bold As Object
        Public Property Color As Object
    End Class

    Public Class Interior
        Public Property Color As Object
    End Class

End Namespace
