' Lays out a printable sheet in Excel through COM Interop, writing only formatting and no cell
' values. The single method AA sets fonts, column widths and row heights, alignment, two merged
' title rows, borders and a shaded table header. It then sets the page header picture, the footer
' and the print layout. Each step selects a range and then edits myExcel.Selection, so every
' Select must come right before the edit that follows it. Row 9 acts as the table header and rows
' 10 through N1 as the body; where ranges overlap, later steps overwrite earlier ones.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Excel.Constants
Imports Microsoft.Office.Interop.Excel.XlUnderlineStyle
Imports Microsoft.Office.Interop.Excel.XlThemeColor
Imports Microsoft.Office.Interop.Excel.XlThemeFont
Imports Microsoft.Office.Interop.Excel.XlBordersIndex
Imports Microsoft.Office.Interop.Excel.XlLineStyle
Imports Microsoft.Office.Interop.Excel.XlBorderWeight
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports ZXing
Imports DGVPrinterHelper
Partial Public Class 請購單核准
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works through myExcel.Selection, ActiveSheet and ActiveWindow, so xlSheet must already be
    ''' the active sheet of myExcel. Range.Select on an inactive sheet raises a COM error, and the
    ''' page setup at the end would land on whichever sheet is active.
    ''' </summary>
    Private Sub AA(myExcel As Microsoft.Office.Interop.Excel.Application, xlSheet As Microsoft.Office.Interop.Excel.Worksheet)
        ' Sets the base font for the whole sheet, so it must run first; later blocks change the
        ' size for rows 1 to 3 (18) and for the body (10).
        xlSheet.Cells.Select
        '外觀設定

        With myExcel.Selection.Font
            .Name = "微軟正黑體"
            .Size = 12
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = xlUnderlineStyleNone
            .ThemeColor = xlThemeColorLight1
            .TintAndShade = 0
            .ThemeFont = xlThemeFontNone
        End With

        xlSheet.Range("1:3").Select
        With myExcel.Selection.Font
            .Name = "微軟正黑體"
            .Size = 18
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = xlUnderlineStyleNone
            .ThemeColor = xlThemeColorLight1
            .TintAndShade = 0
            .ThemeFont = xlThemeFontNone
        End With
        '欄寬
        xlSheet.Columns("A:A").Select
        ' Widths are in characters of the default font: A and E stay narrow, while B to D get 30
        ' so their text can wrap inside the body.
        myExcel.Selection.ColumnWidth = 5
        xlSheet.Columns("B:B").Select
        myExcel.Selection.ColumnWidth = 30
        xlSheet.Columns("C:C").Select
        myExcel.Selection.ColumnWidth = 30
        xlSheet.Columns("D:D").Select
        myExcel.Selection.ColumnWidth = 30
        xlSheet.Columns("E:E").Select
        myExcel.Selection.ColumnWidth = 8
        xlSheet.Columns("F:F").Select
        myExcel.Selection.ColumnWidth = 10
        xlSheet.Columns("G:G").Select
        myExcel.Selection.ColumnWidth = 20
        '欄高
        xlSheet.Rows("1:1").Select
        ' Row 1 is tall at 85 points and rows 2, 5 to 7 and 9 are 25; rows 4 and 8, at 5 points,
        ' act as thin gaps between the blocks.
        myExcel.Selection.RowHeight = 85
        xlSheet.Rows("2:2").Select
        myExcel.Selection.RowHeight = 25
        xlSheet.Rows("4:4").Select
        myExcel.Selection.RowHeight = 5
        xlSheet.Rows("8:8").Select
        myExcel.Selection.RowHeight = 5
        xlSheet.Rows("9:9").Select
        myExcel.Selection.RowHeight = 25
        xlSheet.Rows("5:7").Select
        myExcel.Selection.RowHeight = 25

        ' The body height of 60 holds only until the AutoFit pass near the end, which recomputes
        ' rows 9 through N1.
        xlSheet.Rows("10:" & N1).Select
        myExcel.Selection.RowHeight = 60

        ' The body gets size 10 and wrapping, and wrapping must be on before AutoFit so that
        ' heights follow the wrapped lines.
        xlSheet.Range("A10:G" & N1).Select
        With myExcel.Selection.Font
            .Name = "微軟正黑體"
            .Size = 10
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = xlUnderlineStyleNone
            .ThemeColor = xlThemeColorLight1
            .TintAndShade = 0
            .ThemeFont = xlThemeFontNone
        End With
        With myExcel.Selection
            .HorizontalAlignment = xlBoth
            .VerticalAlignment = xlCenter
            .WrapText = True
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = xlContext
            .MergeCells = False
        End With

        ' Centring the whole sheet after the body block replaces the body's horizontal alignment;
        ' WrapText is not set here, so wrapping survives. Columns B and C are set back to left
        ' just below.
        xlSheet.Cells.Select
        With myExcel.Selection
            .HorizontalAlignment = xlCenter
            .VerticalAlignment = xlCenter
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = xlContext
            .MergeCells = False
        End With

        ' Formats column D of the body with the Comma style and then a zero-decimal format.
        ' 1234567 shows as 1,234,567, a negative value gets a leading minus, and zero shows as a
        ' dash.
        xlSheet.Range("D10:D" & N1).Select
        myExcel.Selection.Style = "Comma"
        myExcel.Selection.NumberFormatLocal = "_-* #,##0_-;-* #,##0_-;_-* ""-""??_-;_-@_-"

        xlSheet.Range("B10:C" & N1).Select

        With myExcel.Selection
            .HorizontalAlignment = xlLeft
            .VerticalAlignment = xlCenter
            .WrapText = True
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = xlContext
            .MergeCells = False
        End With

        ' The merged A2:G2 is cleared of merging first and then merged again, so the title shows
        ' the value of A2 centred across A to G.
        xlSheet.Range("A2:G2").Select
        With myExcel.Selection
            .HorizontalAlignment = xlCenter
            .VerticalAlignment = xlCenter
            .WrapText = False
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = xlContext
            .MergeCells = False
        End With
        myExcel.Selection.Merge
        With myExcel.Selection.Font
            .Name = "微軟正黑體"
            .Size = 18
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = xlUnderlineStyleNone
            .ThemeColor = xlThemeColorLight1
            .TintAndShade = 0
            .ThemeFont = xlThemeFontNone
        End With

        'boarder
        xlSheet.Range("A3:G3").Select

        ' A3:G3 is merged the same way as row 2, then gets only a thin bottom line; every other
        ' edge and inside line is cleared.
        With myExcel.Selection
            .HorizontalAlignment = xlCenter
            .VerticalAlignment = xlCenter
            .WrapText = False
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = xlContext
            .MergeCells = False
        End With
        myExcel.Selection.Merge

        myExcel.Selection.Borders(xlDiagonalDown).LineStyle = xlNone
        myExcel.Selection.Borders(xlDiagonalUp).LineStyle = xlNone
        myExcel.Selection.Borders(xlEdgeLeft).LineStyle = xlNone
        myExcel.Selection.Borders(xlEdgeTop).LineStyle = xlNone
        With myExcel.Selection.Borders(xlEdgeBottom)
            .LineStyle = xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = xlThin
        End With
        myExcel.Selection.Borders(xlEdgeRight).LineStyle = xlNone
        myExcel.Selection.Borders(xlInsideVertical).LineStyle = xlNone
        myExcel.Selection.Borders(xlInsideHorizontal).LineStyle = xlNone

        ' The block from rows 5 to 7 is left-aligned without wrapping, so long text there runs
        ' across the neighbouring empty cells.
        xlSheet.Range("A5:G7").Select
        With myExcel.Selection
            .HorizontalAlignment = xlLeft
            .VerticalAlignment = xlCenter
            .WrapText = False
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = xlContext
            .MergeCells = False
        End With
        ' A thin bottom line on row 7 closes the block from rows 5 to 7, above the 5-point gap row
        ' 8.
        xlSheet.Range("A7:G7").Select
        myExcel.Selection.Borders(xlDiagonalDown).LineStyle = xlNone
        myExcel.Selection.Borders(xlDiagonalUp).LineStyle = xlNone
        myExcel.Selection.Borders(xlEdgeLeft).LineStyle = xlNone
        myExcel.Selection.Borders(xlEdgeTop).LineStyle = xlNone
        With myExcel.Selection.Borders(xlEdgeBottom)
            .LineStyle = xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = xlThin
        End With
        myExcel.Selection.Borders(xlEdgeRight).LineStyle = xlNone
        myExcel.Selection.Borders(xlInsideVertical).LineStyle = xlNone
        myExcel.Selection.Borders(xlInsideHorizontal).LineStyle = xlNone


        ' Draws a full thin grid, outer edges and inside lines alike, over the table from the
        ' header row 9 down to row N1.
        xlSheet.Range("A9:G" & N1).Select
        myExcel.Selection.Borders(xlDiagonalDown).LineStyle = xlNone
        myExcel.Selection.Borders(xlDiagonalUp).LineStyle = xlNone
        With myExcel.Selection.Borders(xlEdgeLeft)
            .LineStyle = xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = xlThin
        End With
        With myExcel.Selection.Borders(xlEdgeTop)
            .LineStyle = xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = xlThin
        End With
        With myExcel.Selection.Borders(xlEdgeBottom)
            .LineStyle = xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = xlThin
        End With
        With myExcel.Selection.Borders(xlEdgeRight)
            .LineStyle = xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = xlThin
        End With
        With myExcel.Selection.Borders(xlInsideVertical)
            .LineStyle = xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = xlThin
        End With
        With myExcel.Selection.Borders(xlInsideHorizontal)
            .LineStyle = xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = xlThin
        End With

        ' Shades header row 9 with the Accent2 theme colour; a TintAndShade of about 0.8 lightens
        ' it roughly 80% toward white.
        xlSheet.Range("A9:G9").Select
        With myExcel.Selection.Interior
            .Pattern = xlBoth
            .PatternColorIndex = xlAutomatic
            .ThemeColor = xlThemeColorAccent2
            .TintAndShade = 0.799981688894314
            .PatternTintAndShade = 0
        End With

        ' Selecting A1 leaves the cursor at the top-left. Hiding gridlines affects only the
        ' window; printing is controlled by PrintGridlines further down.
        xlSheet.Range("A1").Select

        myExcel.ActiveWindow.DisplayGridlines = False

        xlSheet.Rows("9:" & N1).Select
        ' AutoFit runs after the widths and wrapping are set, then each row gets 20 points of
        ' padding. For example, a row that fits to 32 ends at 52. If N1 is below 9, the loop does
        ' nothing.
        xlSheet.Rows("9:" & N1).EntireRow.AutoFit
        Dim IK As Single
        For i = 9 To N1
            xlSheet.Rows(i & ":" & i).Select
            IK = xlSheet.Rows(i & ":" & i).RowHeight
            xlSheet.Rows(i & ":" & i).Select
            myExcel.Selection.RowHeight = IK + 20
        Next

        'FHBWLOG.png
        myExcel.ActiveSheet.PageSetup.CenterHeaderPicture.Filename = 全域變數.Str01 & "\" & "FHBWLOG.png"

        ' The picture file set above appears only where &G sits in CenterHeader.
        ' PrintCommunication False batches the page-setup writes and True sends them, and it is
        ' switched back on before PrintArea is assigned.
        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            ' Rows 1 to 9, the title and the table header, repeat at the top of every printed
            ' page.
            .PrintTitleRows = "$1:$9"
            .PrintTitleColumns = ""
        End With
        myExcel.Application.PrintCommunication = True
        ' The print area covers whole columns A to G, so its height follows however many rows hold
        ' content.
        myExcel.ActiveSheet.PageSetup.PrintArea = "$A:$G"
        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            .LeftHeader = ""
            ' &G places the header picture; the eight empty lines before it push the picture down
            ' within the header band.
            .CenterHeader = "" & vbLf & "" & vbLf & "" & vbLf & "" & vbLf & "" & vbLf & "" & vbLf & "" & vbLf & "" & vbLf & "&G"
            .RightHeader = ""
            .LeftFooter = ""
            ' &P is the current page and &N the page count, which prints as, for example, 第 2 頁，共
            ' 5 頁.
            .CenterFooter = "第 &P 頁，共 &N 頁"
            .RightFooter = ""
            ' The left and right margins of 0.236 inches are about 6 mm (17 points), top and
            ' bottom of 0.748 inches about 19 mm, and header and footer of 0.315 inches about 8
            ' mm.
            .LeftMargin = myExcel.Application.InchesToPoints(0.236220472440945)
            .RightMargin = myExcel.Application.InchesToPoints(0.236220472440945)
            .TopMargin = myExcel.Application.InchesToPoints(0.748031496062992)
            .BottomMargin = myExcel.Application.InchesToPoints(0.748031496062992)
            .HeaderMargin = myExcel.Application.InchesToPoints(0.31496062992126)
            .FooterMargin = myExcel.Application.InchesToPoints(0.31496062992126)
            .PrintHeadings = False
            .PrintGridlines = False
            .CenterHorizontally = False
            .CenterVertically = False
            .Draft = False
            .FirstPageNumber = xlAutomatic
            .BlackAndWhite = False
            ' Zoom must be False for the FitToPages settings to apply. The width is shrunk to one
            ' page, and FitToPagesTall False lets the sheet run to as many pages tall as needed.
            .Zoom = False
            .FitToPagesWide = 1
            .FitToPagesTall = False
            ' With a single header and footer for all pages, the even-page and first-page texts
            ' cleared below are not used for printing.
            .OddAndEvenPagesHeaderFooter = False
            .DifferentFirstPageHeaderFooter = False
            .ScaleWithDocHeaderFooter = True
            .AlignMarginsHeaderFooter = True
            .EvenPage.LeftHeader.Text = ""
            .EvenPage.CenterHeader.Text = ""
            .EvenPage.RightHeader.Text = ""
            .EvenPage.LeftFooter.Text = ""
            .EvenPage.CenterFooter.Text = ""
            .EvenPage.RightFooter.Text = ""
            .FirstPage.LeftHeader.Text = ""
            .FirstPage.CenterHeader.Text = ""
            .FirstPage.RightHeader.Text = ""
            .FirstPage.LeftFooter.Text = ""
            .FirstPage.CenterFooter.Text = ""
            .FirstPage.RightFooter.Text = ""
        End With
        ' Turning PrintCommunication back on sends the queued page settings to the printer driver
        ' in one batch.
        myExcel.Application.PrintCommunication = True

    End Sub

End Class
