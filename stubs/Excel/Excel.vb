' Stand-in for Microsoft.Office.Interop.Excel (Excel's COM automation), which can't be had on
' this machine. CreateObject("Excel.Application") finds the Application class below by its
' ProgId. It has the members the program binds and calls: cells keep the values written to them,
' formatting is accepted, pasted pictures are recorded, and PrintOut / SaveAs write the sheet's
' used cells to a UTF-8 CSV file that can be read back (PrintOut: into the folder named by the
' environment variable EXCEL_PRINT_DIR, else the temp folder).
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Global.Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public Property Selection As Object
        Public Property PrintCommunication As Boolean = True
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public Property ScreenUpdating As Boolean = True
        Public ReadOnly Property ActiveWindow As New Window
        Public Property ActiveWorkbook As Workbook

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return If(ActiveWorkbook Is Nothing, Nothing, ActiveWorkbook.ActiveSheet)
            End Get
        End Property

        Public Function InchesToPoints(inches As Double) As Double
            Return inches * 72
        End Function

        Public Sub Quit()
            Workbooks.Items.Clear()
            ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class Window
        Public Property DisplayGridlines As Boolean = True
    End Class

    Public Class Workbooks
        Implements IEnumerable
        Private ReadOnly app As Application
        Friend ReadOnly Items As New List(Of Workbook)
        Friend Sub New(app As Application)
            Me.app = app
        End Sub
        Public Function Add(Optional template As Object = Nothing) As Workbook
            Dim book As New Workbook(app)
            Items.Add(book)
            app.ActiveWorkbook = book
            Return book
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Object) As Workbook
            Get
                ' Takes only a 1-based number, so a workbook name, which Excel accepts, fails in
                ' CInt here.
                Return Items(CInt(index) - 1)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Public ReadOnly Property Worksheets As Sheets
        Public Property ActiveSheet As Worksheet
        Friend Sub New(app As Application)
            Me.App = app
            Worksheets = New Sheets(Me)
            ActiveSheet = Worksheets.Add()
        End Sub
        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property
        Public ReadOnly Property Application As Application
            Get
                Return App
            End Get
        End Property
        Public Sub SaveAs(Filename As Object, ParamArray rest As Object())
            ' Writes only the active sheet as CSV to the given name and ignores further arguments
            ' such as the file format; Excel saves the whole workbook in the requested format.
            ActiveSheet.WriteCsv(CStr(Filename))
        End Sub
        ''' <summary>
        ''' Nothing reaches a printer; each sheet is written to its own CSV file instead.
        ''' </summary>
        Public Sub PrintOut(ParamArray args As Object())
            For Each sheet As Worksheet In Worksheets
                sheet.PrintOut()
            Next
        End Sub
        Public Sub Close(ParamArray args As Object())
            App.Workbooks.Items.Remove(Me)
            If App.ActiveWorkbook Is Me Then App.ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly book As Workbook
        Private ReadOnly items As New List(Of Worksheet)
        Friend Sub New(book As Workbook)
            Me.book = book
        End Sub
        Public Function Add(ParamArray args As Object()) As Worksheet
            ' The new sheet goes at the end and is not made active, and any Before, After or Count
            ' argument is ignored; by default Excel inserts the sheet before the active one and
            ' activates it.
            Dim sheet As New Worksheet(book, "Sheet" & (items.Count + 1))
            items.Add(sheet)
            Return sheet
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Object) As Worksheet
            Get
                ' An unknown name gives Nothing here, where Excel raises an error.
                If TypeOf index Is String Then Return items.Find(Function(s) s.Name = CStr(index))
                Return items(CInt(index) - 1)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly Values As New Dictionary(Of Long, Object)
        Friend ReadOnly RowHeights As New Dictionary(Of Integer, Object)
        Friend ReadOnly ColumnWidths As New Dictionary(Of Integer, Object)
        Friend ReadOnly Merges As New List(Of String)
        Friend ActiveRow As Integer = 1, ActiveColumn As Integer = 1
        Public Property Name As String
        Public ReadOnly Property PageSetup As New PageSetup
        Public ReadOnly Property Pictures As Pictures

        Friend Sub New(book As Workbook, name As String)
            Me.Book = book
            Me.Name = name
            Pictures = New Pictures(Me)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Book.App
            End Get
        End Property

        ''' <summary>Range("A1"), Range("A1:C3"), Range("A1", "C3"), Range("A:A"), Range("1:3").</summary>
        Public Function Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Dim first = Excel.Range.Parse(Me, CStr(Cell1))
            If TypeOf Cell2 Is String Then
                Dim last = Excel.Range.Parse(Me, CStr(Cell2))
                Return New Range(Me, first.Row1, first.Col1, last.Row2, last.Col2)
            ElseIf TypeOf Cell2 Is Range Then
                Dim last = CType(Cell2, Range)
                Return New Range(Me, first.Row1, first.Col1, last.Row2, last.Col2)
            End If
            Return first
        End Function

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, Excel.Range.MaxRows, Excel.Range.MaxColumns)
            End Get
        End Property

        Public Function Columns(index As Object) As Range
            If TypeOf index Is String Then
                Dim parts = CStr(index).Split(":"c)
                Return New Range(Me, 1, Excel.Range.ColumnNumber(parts(0)), Excel.Range.MaxRows, Excel.Range.ColumnNumber(parts(parts.Length - 1)))
            End If
            Return New Range(Me, 1, CInt(index), Excel.Range.MaxRows, CInt(index))
        End Function

        Public Function Rows(index As Object) As Range
            If TypeOf index Is String Then
                Dim parts = CStr(index).Split(":"c)
                Return New Range(Me, CInt(parts(0)), 1, CInt(parts(parts.Length - 1)), Excel.Range.MaxColumns)
            End If
            Return New Range(Me, CInt(index), 1, CInt(index), Excel.Range.MaxColumns)
        End Function

        Public Sub [Select](Optional Replace As Object = Nothing)
            Activate()
        End Sub

        Public Sub Activate()
            Book.ActiveSheet = Me
        End Sub

        Public Sub PrintOut(ParamArray args As Object())
            Dim folder = Environment.GetEnvironmentVariable("EXCEL_PRINT_DIR")
            If String.IsNullOrEmpty(folder) Then folder = Path.GetTempPath()
            Directory.CreateDirectory(folder)
            WriteCsv(Path.Combine(folder, "ExcelPrint_" & Name & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss_fff") & ".csv"))
        End Sub

        ''' <summary>Writes the used cells row by row, then one "#picture" line per pasted picture.</summary>
        Friend Sub WriteCsv(file As String)
            Dim maxRow = 0, maxCol = 0
            For Each key In Values.Keys
                maxRow = Math.Max(maxRow, CInt(key \ 100000))
                maxCol = Math.Max(maxCol, CInt(key Mod 100000))
            Next
            Dim sb As New StringBuilder
            For r = 1 To maxRow
                Dim cells As New List(Of String)
                For c = 1 To maxCol
                    Dim v As Object = Nothing
                    Values.TryGetValue(Excel.Range.Key(r, c), v)
                    Dim text = If(v Is Nothing, "", Convert.ToString(v))
                    cells.Add(If(text.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0, """" & text.Replace("""", """""") & """", text))
                Next
                sb.AppendLine(String.Join(",", cells))
            Next
            For Each pic In Pictures.Items
                sb.AppendLine("#picture," & Excel.Range.Address(pic.Row, pic.Column) & "," & pic.Width & "x" & pic.Height)
            Next
            IO.File.WriteAllText(file, sb.ToString(), New UTF8Encoding(True))
        End Sub
    End Class

    Public Class Range
        Friend Const MaxRows As Integer = 1048576, MaxColumns As Integer = 16384
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly Row1, Col1, Row2, Col2 As Integer
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Interior As New Interior
        Public Property Style As Object
        Public Property NumberFormat As Object
        Public Property NumberFormatLocal As Object
        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object
        Public Property WrapText As Object
        Public Property Orientation As Object
        Public Property AddIndent As Object
        Public Property IndentLevel As Object
        Public Property ShrinkToFit As Object
        Public Property ReadingOrder As Object
        Private ReadOnly borderList As New Dictionary(Of Integer, Border)

        Friend Sub New(sheet As Worksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            Me.Sheet = sheet
            Me.Row1 = row1 : Me.Col1 = col1 : Me.Row2 = row2 : Me.Col2 = col2
        End Sub

        Friend Shared Function Key(row As Integer, col As Integer) As Long
            Return CLng(row) * 100000 + col
        End Function

        Friend Shared Function ColumnNumber(letters As String) As Integer
            Dim n = 0
            For Each ch In letters.Trim("$"c).ToUpperInvariant()
                n = n * 26 + (AscW(ch) - AscW("A"c) + 1)
            Next
            Return n
        End Function

        Friend Shared Function Address(row As Integer, col As Integer) As String
            Dim letters = ""
            Do While col > 0
                letters = ChrW(AscW("A"c) + (col - 1) Mod 26) & letters
                col = (col - 1) \ 26
            Loop
            Return letters & row
        End Function

        ''' <summary>Parses "B3", "$B$3", "A1:C3", "A:C" or "1:3".</summary>
        Friend Shared Function Parse(sheet As Worksheet, text As String) As Range
            ' Handles one area only; comma-separated unions and defined names, which Excel's Range
            ' accepts, are not parsed.
            Dim parts = text.Replace("$", "").Split(":"c)
            Dim a = ParseCell(parts(0)), b = ParseCell(parts(parts.Length - 1))
            Return New Range(sheet, If(a.Item1 = 0, 1, a.Item1), If(a.Item2 = 0, 1, a.Item2),
                             If(b.Item1 = 0, MaxRows, b.Item1), If(b.Item2 = 0, MaxColumns, b.Item2))
        End Function

        Private Shared Function ParseCell(cell As String) As Tuple(Of Integer, Integer)
            Dim i = 0
            Do While i < cell.Length AndAlso Char.IsLetter(cell(i))
                i += 1
            Loop
            Dim col = If(i = 0, 0, ColumnNumber(cell.Substring(0, i)))
            Dim row = If(i = cell.Length, 0, CInt(cell.Substring(i)))
            Return Tuple.Create(row, col)
        End Function

        Public ReadOnly Property Row As Integer
            Get
                Return Row1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return Col1
            End Get
        End Property

        ''' <summary>Cells(row, column) relative to the range's top-left cell.</summary>
        Default Public ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
            Get
                ' With one index the offset is taken as a row in the first column, so
                ' Range("A1:C3")(2) is A2 here; Excel counts a single index across each row first
                ' and gives B1.
                Dim r = Row1 + CInt(RowIndex) - 1
                Dim c = Col1 + If(ColumnIndex Is Nothing, 1, CInt(ColumnIndex)) - 1
                Return New Range(Sheet, r, c, r, c)
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return Me
            End Get
        End Property

        ''' <summary>The top-left cell's value; setting it fills every cell of the range.</summary>
        Public Property Value As Object
            Get
                ' Returns the top-left value even for a multi-cell range, where Excel returns a
                ' two-dimensional array.
                Dim v As Object = Nothing
                Sheet.Values.TryGetValue(Key(Row1, Col1), v)
                Return v
            End Get
            Set(value As Object)
                ' Writes at most 10000 rows by 1000 columns, and an array value is stored whole in
                ' every cell rather than spread over the cells as Excel does: Range("A1:B1").Value
                ' = {1, 2} puts the same array in A1 and B1.
                For r = Row1 To Math.Min(Row2, Row1 + 9999)
                    For c = Col1 To Math.Min(Col2, Col1 + 999)
                        If value Is Nothing Then Sheet.Values.Remove(Key(r, c)) Else Sheet.Values(Key(r, c)) = value
                    Next
                Next
            End Set
        End Property

        Public Property Value2 As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Value = v
            End Set
        End Property

        Public Property Formula As Object
            Get
                ' A formula is kept as plain text and never calculated, so reading Value back
                ' gives the formula string rather than its result as in Excel.
                Return Value
            End Get
            Set(v As Object)
                Value = v
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                ' Ignores NumberFormat, unlike Excel's Text, which gives the cell as displayed.
                Return Convert.ToString(Value)
            End Get
        End Property

        Public Property ColumnWidth As Object
            Get
                Dim v As Object = Nothing
                Sheet.ColumnWidths.TryGetValue(Col1, v)
                Return v
            End Get
            Set(value As Object)
                For c = Col1 To Math.Min(Col2, Col1 + 999)
                    Sheet.ColumnWidths(c) = value
                Next
            End Set
        End Property

        Public Property RowHeight As Object
            Get
                Dim v As Object = Nothing
                Sheet.RowHeights.TryGetValue(Row1, v)
                Return v
            End Get
            Set(value As Object)
                For r = Row1 To Math.Min(Row2, Row1 + 9999)
                    Sheet.RowHeights(r) = value
                Next
            End Set
        End Property

        Public Property MergeCells As Object
            Get
                Return Sheet.Merges.Contains(Address(Row1, Col1) & ":" & Address(Row2, Col2))
            End Get
            Set(value As Object)
                ' Unmerging removes only a merge with exactly this address, and merging keeps
                ' every cell's value; Excel unmerges any merged area in the range and keeps only
                ' the top-left value.
                If CBool(value) Then Merge() Else Sheet.Merges.Remove(Address(Row1, Col1) & ":" & Address(Row2, Col2))
            End Set
        End Property

        Public Sub Merge(Optional Across As Object = Nothing)
            Dim a = Address(Row1, Col1) & ":" & Address(Row2, Col2)
            If Not Sheet.Merges.Contains(a) Then Sheet.Merges.Add(a)
        End Sub

        Public ReadOnly Property Borders(Optional index As Object = Nothing) As Border
            Get
                Dim i = If(index Is Nothing, 0, CInt(index))
                If Not borderList.ContainsKey(i) Then borderList(i) = New Border
                Return borderList(i)
            End Get
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(Sheet, Row1, 1, Row2, MaxColumns)
            End Get
        End Property

        ''' <summary>
        ''' Empty body: widths and heights stay as set, where Excel sizes them to fit the contents.
        ''' </summary>
        Public Sub AutoFit()
        End Sub

        Public Sub [Select]()
            Sheet.Activate()
            Sheet.ActiveRow = Row1
            Sheet.ActiveColumn = Col1
            Sheet.Application.Selection = Me
        End Sub
    End Class

    Public Class Font
        Public Property Name As Object
        Public Property FontStyle As Object
        Public Property Size As Object
        Public Property Bold As Object
        Public Property Italic As Object
        Public Property Strikethrough As Object
        Public Property Superscript As Object
        Public Property Subscript As Object
        Public Property OutlineFont As Object
        Public Property Shadow As Object
        Public Property Underline As Object
        Public Property Color As Object
        Public Property ColorIndex As Object
        Public Property ThemeColor As Object
        Public Property TintAndShade As Object
        Public Property ThemeFont As Object
    End Class

    Public Class Interior
        Public Property Pattern As Object
        Public Property PatternColorIndex As Object
        Public Property Color As Object
        Public Property ColorIndex As Object
        Public Property ThemeColor As Object
        Public Property TintAndShade As Object
        Public Property PatternTintAndShade As Object
    End Class

    Public Class Border
        Public Property LineStyle As Object
        Public Property ColorIndex As Object
        Public Property Color As Object
        Public Property TintAndShade As Object
        Public Property Weight As Object
    End Class

    Public Class HeaderFooter
        Public Property Text As Object
    End Class

    Public Class Page
        Public ReadOnly Property LeftHeader As New HeaderFooter
        Public ReadOnly Property CenterHeader As New HeaderFooter
        Public ReadOnly Property RightHeader As New HeaderFooter
        Public ReadOnly Property LeftFooter As New HeaderFooter
        Public ReadOnly Property CenterFooter As New HeaderFooter
        Public ReadOnly Property RightFooter As New HeaderFooter
    End Class

    Public Class Graphic
        Public Property Filename As Object
    End Class

    Public Class PageSetup
        Public Property PrintTitleRows As Object
        Public Property PrintTitleColumns As Object
        Public Property PrintArea As Object
        Public Property LeftHeader As Object
        Public Property CenterHeader As Object
        Public Property RightHeader As Object
        Public Property LeftFooter As Object
        Public Property CenterFooter As Object
        Public Property RightFooter As Object
        Public Property LeftMargin As Object
        Public Property RightMargin As Object
        Public Property TopMargin As Object
        Public Property BottomMargin As Object
        Public Property HeaderMargin As Object
        Public Property FooterMargin As Object
        Public Property PrintHeadings As Object
        Public Property PrintGridlines As Object
        Public Property PrintComments As Object
        Public Property CenterHorizontally As Object
        Public Property CenterVertically As Object
        Public Property Orientation As Object
        Public Property Draft As Object
        Public Property PaperSize As Object
        Public Property BlackAndWhite As Object
        Public Property Zoom As Object
        Public Property FitToPagesWide As Object
        Public Property FitToPagesTall As Object
        Public Property FirstPageNumber As Object
        Public Property OddAndEvenPagesHeaderFooter As Object
        Public Property DifferentFirstPageHeaderFooter As Object
        Public Property ScaleWithDocHeaderFooter As Object
        Public Property AlignMarginsHeaderFooter As Object
        Public ReadOnly Property CenterHeaderPicture As New Graphic
        Public ReadOnly Property EvenPage As New Page
        Public ReadOnly Property FirstPage As New Page
    End Class

    Public Class Pictures
        Private ReadOnly sheet As Worksheet
        Friend ReadOnly Items As New List(Of Picture)
        Friend Sub New(sheet As Worksheet)
            Me.sheet = sheet
        End Sub
        ''' <summary>Pastes the clipboard's image at the sheet's active cell.</summary>
        Public Function Paste(Optional Link As Object = Nothing) As Picture
            ' With no image on the clipboard a 0 by 0 picture is still recorded, where Excel's
            ' paste raises an error.
            Dim image = System.Windows.Forms.Clipboard.GetImage()
            Dim pic As New Picture(sheet.Application, sheet.ActiveRow, sheet.ActiveColumn,
                                   If(image Is Nothing, 0, image.Width), If(image Is Nothing, 0, image.Height))
            Items.Add(pic)
            Return pic
        End Function
    End Class

    Public Class Picture
        Private ReadOnly app As Application
        Friend ReadOnly Row, Column As Integer
        Friend Width, Height, Left, Top As Double
        Friend Sub New(app As Application, row As Integer, column As Integer, width As Double, height As Double)
            Me.app = app : Me.Row = row : Me.Column = column : Me.Width = width : Me.Height = height
        End Sub
        Public Sub [Select](Optional Replace As Object = Nothing)
            app.Selection = Me
        End Sub
        Public ReadOnly Property ShapeRange As ShapeRange
            Get
                Return New ShapeRange(Me)
            End Get
        End Property
    End Class

    Public Class ShapeRange
        Private ReadOnly pic As Picture
        Friend Sub New(pic As Picture)
            Me.pic = pic
        End Sub
        ''' <summary>Setting the height keeps the aspect ratio.</summary>
        Public Property Height As Double
            Get
                Return pic.Height
            End Get
            Set(value As Double)
                If pic.Height > 0 Then pic.Width = pic.Width * value / pic.Height
                pic.Height = value
            End Set
        End Property
        Public Sub IncrementLeft(increment As Double)
            pic.Left += increment
        End Sub
        Public Sub IncrementTop(increment As Double)
            pic.Top += increment
        End Sub
    End Class

    Public Enum Constants
        xlAutomatic = -4105
        xlNone = -4142
        xlCenter = -4108
        xlContext = -5002
        xlBoth = 1
        xlLeft = -4131
    End Enum
    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum
    Public Enum XlBorderWeight
        xlThin = 2
    End Enum
    Public Enum XlBordersIndex
        xlDiagonalDown = 5
        xlDiagonalUp = 6
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum
    Public Enum XlThemeColor
        xlThemeColorLight1 = 2
        xlThemeColorAccent2 = 6
    End Enum
    Public Enum XlThemeFont
        xlThemeFontNone = 0
    End Enum
    Public Enum XlUnderlineStyle
        xlUnderlineStyleNone = -4142
    End Enum
End Namespace
