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

        xlSheet.Range("A1").Select()
        ' Pastes onto the active sheet, not xlSheet, so xlSheet must be active for the picture to
        ' land at A1.
        myExcel.ActiveSheet.Pictures.Paste.Select()
        With myExcel.Selection.ShapeRange
            .Height = 93
        End With
        myExcel.Selection.ShapeRange.IncrementLeft(50)
        myExcel.Selection.ShapeRange.IncrementTop(0)

    End Sub

    '設置成頁首  頁尾
    Private Sub FF(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        '設置第一頁和奇數頁頁首(頁尾)不同指定欄或行用於列印的頁面設置
        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            ' Rows 1 to 11 repeat at the top of every printed page.
            .PrintTitleRows = "$1:$11"
            .PrintTitleColumns = ""
        End With
        myExcel.Application.PrintCommunication = True
        myExcel.ActiveSheet.PageSetup.PrintArea = ""


        '頁面設置整頁
        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            '頁眉/頁尾
            .LeftHeader = ""
            .CenterHeader = ""
            .RightHeader = ""
            .LeftFooter = ""
            ' &P is the current page and &N the total, for example "第 2 頁，共 5 頁".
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
            ' Zoom must be False for FitToPagesWide to apply; with FitToPagesTall False, the page
            ' count follows the number of rows.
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
        ' Batched settings are applied only once this is set back to True.
        myExcel.Application.PrintCommunication = True

    End Sub

End Class
