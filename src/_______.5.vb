Imports System.Reflection
Imports Microsoft.Office.Interop
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class 採購單歷史檔案
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 電子簽名
    ''' </summary>
    ''' <param name="myExcel">Excel每個檔案控制 改成new</param>
    ''' <param name="xlSheet">頁面</param>
    Private Sub DD(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)

        '貼上CPBT1
        Clipboard.SetDataObject(QRCode_pb.Image)
        xlSheet.Range("H5", Missing.Value).Select()
        ' Paste lands at the selected cell of the active sheet, so xlSheet must be the active
        ' sheet.
        myExcel.ActiveSheet.Pictures.Paste.Select()
        '設定CPBT1大小
        myExcel.Selection.ShapeRange.Height = 90
        '調整CPBT1位置
        myExcel.Selection.ShapeRange.IncrementLeft(30)
        myExcel.Selection.ShapeRange.IncrementTop(5)
    End Sub
    Private Sub GG(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet) '室長

        '貼上CPBT2
        Clipboard.SetDataObject(請購單核准.PB1.Image)
        xlSheet.Range("A1", Missing.Value).Select()
        myExcel.ActiveSheet.Pictures.Paste.Select()
        '設定CPBT2大小
        myExcel.Selection.ShapeRange.Height = 93
        '調整CPBT2位置
        myExcel.Selection.ShapeRange.IncrementLeft(50)
        myExcel.Selection.ShapeRange.IncrementTop(0)
    End Sub

    '儲存設定
    Private Sub FF(ByVal myExcel As Excel.Application, ByVal xlSheet As Excel.Worksheet)
        ' With PrintCommunication off, the settings are batched and sent together once it is
        ' turned back on, so each block must end with it True.
        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            ' Rows 1 to 11 repeat at the top of every printed page.
            .PrintTitleRows = "$1:$11"
            .PrintTitleColumns = ""
        End With
        myExcel.Application.PrintCommunication = True
        ' PrintArea is set while communication is on; an empty string clears any print area so the
        ' whole used range prints.
        myExcel.ActiveSheet.PageSetup.PrintArea = ""
        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            .LeftHeader = ""
            .CenterHeader = ""
            .RightHeader = ""
            .LeftFooter = ""
            .CenterFooter = "第 &P 頁，共 &N 頁"
            .RightFooter = ""
            ' These inch values are metric margins converted to points: 0.236 in = 0.6 cm, 0.748
            ' in = 1.9 cm, 0.315 in = 0.8 cm.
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
            .FirstPageNumber = Excel.Constants.xlAutomatic
            .BlackAndWhite = False
            ' Zoom must be False, or Excel ignores FitToPagesWide; FitToPagesTall = False leaves
            ' the page count in height unlimited.
            .Zoom = False
            .FitToPagesWide = 1
            .FitToPagesTall = False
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
        myExcel.Application.PrintCommunication = True
    End Sub

    '選取資料
    Private Sub 供應商_cb_Click(sender As Object, e As EventArgs) Handles 供應商_cb.Click
        CB選擇清單(供應商_cb, 供應商_cb.Text)
        Set_清單1()
    End Sub

End Class
