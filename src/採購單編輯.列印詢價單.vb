' Builds a purchase-order inquiry sheet in a new Excel workbook through COM interop and prints it.
' The button handler writes the order header and the detail grid into the class-level xlSheet,
' then calls GG to paste a picture at A1 and FF to set up the printed page. Finally it prints the
' sheet and quits Excel. GG and FF take the sheet as a parameter that shadows the field, but they
' mostly act through myExcel's ActiveSheet and Selection. They therefore rely on the freshly added
' workbook's first sheet being the active one.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.SqlClient
Imports DotNetBarcode

Partial Public Class 採購單編輯
    Inherits System.Windows.Forms.Form

    Dim xlSheet As Excel.Worksheet

    '畫公司圖案
    Private Sub GG(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        '畫圖
        Clipboard.SetDataObject(請購單核准.PB1.Image)

        ' Selecting A1 sets where the paste lands. Paste.Select then makes the pasted picture the
        ' current selection, so the Selection.ShapeRange calls below resize and move that picture.
        xlSheet.Range("A1").Select()
        myExcel.ActiveSheet.Pictures.Paste.Select()
        With myExcel.Selection.ShapeRange
            .Height = 93
        End With
        ' Shifts the picture 50 points to the right of A1. IncrementTop(0) leaves its vertical
        ' position unchanged.
        myExcel.Selection.ShapeRange.IncrementLeft(50)
        myExcel.Selection.ShapeRange.IncrementTop(0)

    End Sub

    '設置成頁首  頁尾
    Private Sub FF(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        '設置第一頁和奇數頁頁首(頁尾)不同指定欄或行用於列印的頁面設置
        myExcel.Application.PrintCommunication = False
        ' Turning PrintCommunication off lets these page-setup changes be sent to the printer as
        ' one batch when it is switched back on.
        With myExcel.ActiveSheet.PageSetup
            .PrintTitleRows = "$1:$11"
            .PrintTitleColumns = ""
        End With
        myExcel.Application.PrintCommunication = True
        ' An empty print area means the whole used range prints, however many grid rows were
        ' written.
        myExcel.ActiveSheet.PageSetup.PrintArea = ""


        '頁面設置整頁
        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            '頁眉/頁尾
            .LeftHeader = ""
            .CenterHeader = ""
            .RightHeader = ""
            .LeftFooter = ""
            ' &P and &N are Excel footer codes for the current page number and the total page
            ' count.
            .CenterFooter = "第 &P 頁，共 &N 頁"
            .RightFooter = ""

            '邊界
            .LeftMargin = myExcel.Application.InchesToPoints(0.236220472440945)
            .RightMargin = myExcel.Application.InchesToPoints(0.236220472440945)
            .TopMargin = myExcel.Application.InchesToPoints(0.748031496062992)
            .BottomMargin = myExcel.Application.InchesToPoints(0.748031496062992)
            .HeaderMargin = myExcel.Application.InchesToPoints(0.31496062992126)
            .FooterMargin = myExcel.Application.InchesToPoints(0.31496062992126)

            '設置工作表
            .PrintHeadings = False
            .PrintGridlines = False
            .CenterHorizontally = False
            .CenterVertically = False
            .Draft = False
            .FirstPageNumber = Excel.Constants.xlAutomatic
            .BlackAndWhite = False
            ' With Zoom off, FitToPagesWide = 1 and FitToPagesTall = False, the sheet shrinks to
            ' one page across but may run onto as many pages down as the rows need.
            .Zoom = False
            .FitToPagesWide = 1
            .FitToPagesTall = False
            .OddAndEvenPagesHeaderFooter = False
            .DifferentFirstPageHeaderFooter = False
            .ScaleWithDocHeaderFooter = True
            .AlignMarginsHeaderFooter = True

            '單元格偶數頁的設置
            .EvenPage.LeftHeader.Text = ""
            .EvenPage.CenterHeader.Text = ""
            .EvenPage.RightHeader.Text = ""
            .EvenPage.LeftFooter.Text = ""
            .EvenPage.CenterFooter.Text = ""
            .EvenPage.RightFooter.Text = ""

            '單元格第一頁的設置
            .FirstPage.LeftHeader.Text = ""
            .FirstPage.CenterHeader.Text = ""
            .FirstPage.RightHeader.Text = ""
            .FirstPage.LeftFooter.Text = ""
            .FirstPage.CenterFooter.Text = ""
            .FirstPage.RightFooter.Text = ""
        End With
        myExcel.Application.PrintCommunication = True

    End Sub

    '列印成詢價單
    ''' <summary>
    ''' The order as an inquiry sheet: rows 1-11 are the title block that FF repeats on every page
    ''' (GG pastes the logo at A1 over rows 1-5, rows 6-10 hold the order header, row 11 the column
    ''' titles), the lines of 明細_dgv follow from row 12.
    ''' </summary>
    Private Sub 列印成詢價單_bt_Click(sender As Object, e As EventArgs) Handles 列印成詢價單_bt.Click
        Dim myExcel As Excel.Application = CreateObject("Excel.Application")
        Dim xlBook As Excel.Workbook = myExcel.Workbooks.Add()
        xlSheet = xlBook.Worksheets(1)

        xlSheet.Range("A6").Value = "詢價單"
        xlSheet.Range("E6").Value = 選擇公司_cb.Text
        xlSheet.Range("A7").Value = "採購單號"
        xlSheet.Range("B7").Value = 採購單號_tb.Text
        xlSheet.Range("E7").Value = "日期"
        ' The header date is the day of printing, while F10 below comes from the date picker.
        xlSheet.Range("F7").Value = Format(Today, "yyyy/MM/dd")
        xlSheet.Range("G7").Value = "詢價員"
        xlSheet.Range("H7").Value = 詢價員_tb.Text
        xlSheet.Range("A8").Value = "供應商"
        xlSheet.Range("B8").Value = 廠商_cb.Text
        xlSheet.Range("E8").Value = "電話"
        xlSheet.Range("F8").Value = 電話_tb.Text
        xlSheet.Range("G8").Value = "傳真"
        xlSheet.Range("H8").Value = 傳真_tb.Text
        xlSheet.Range("A9").Value = "地址"
        xlSheet.Range("B9").Value = 地址_tb.Text
        xlSheet.Range("E9").Value = "郵件"
        xlSheet.Range("F9").Value = 郵件_tb.Text
        xlSheet.Range("G9").Value = "付款條件"
        xlSheet.Range("H9").Value = 付款條件_tb.Text
        xlSheet.Range("A10").Value = "使用地點"
        xlSheet.Range("B10").Value = 使用地點_tb.Text
        xlSheet.Range("E10").Value = "需求日期"
        xlSheet.Range("F10").Value = Format(需求日期_dtp.Value, "yyyy/MM/dd")

        ' The column titles are the grid's own column names, so one array serves both.
        Dim aryStr1() As String = {"No", "料號", "品名", "規格", "單位", "數量", "單價", "備註"}
        For c As Integer = 0 To aryStr1.Length - 1
            xlSheet.Cells(11, c + 1).Value = aryStr1(c)
            ' Grid row r lands on sheet row 12 + r, so grid row 0 goes to row 12 and grid row 2 to
            ' row 14. An empty grid leaves only the titles in row 11.
            For r As Integer = 0 To 明細_dgv.Rows.Count - 1
                xlSheet.Cells(12 + r, c + 1).Value = 明細_dgv.Rows(r).Cells(aryStr1(c)).Value
            Next r
        Next c

        ' GG runs after the cells are filled, and FF is applied before PrintOut so that the
        ' printed copy uses its layout.
        Call GG(myExcel, xlSheet)
        Call FF(myExcel, xlSheet)
        xlSheet.PrintOut()
        myExcel.Quit()
    End Sub

End Class
