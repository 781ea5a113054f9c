' Adds two Excel helpers to the purchase-inquiry form; both work through the active sheet of the
' Excel instance passed in. GG copies the picture from another form's picture box and pastes it
' into the sheet's top-left corner. FF sets up printing: repeated title rows, a page-number
' footer, fixed margins, and scaling to one page wide.
Imports System.Math
Imports System.Net.Mail
Imports Excel = Microsoft.Office.Interop.Excel
Imports Excel2 = Microsoft.Office.Interop.Excel
Imports System.Drawing.Printing

Partial Public Class 採購單詢價
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both methods take their own xlSheet parameter, which hides this field inside them.
    ''' </summary>
    Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet

    Private Sub GG(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)
        ' Pictures.Paste reads from the clipboard, so the image must go there first; this replaces
        ' whatever the user had copied.
        Clipboard.SetDataObject(My.Forms.請購單核准.PB1.Image)
        ' Selecting A1 makes the pasted picture land at that cell's top-left.
        xlSheet.Range("A1").Select()
        myExcel.ActiveSheet.Pictures.Paste.Select()
        ' Sets the height to 93 points, then moves the picture 50 points right with no vertical
        ' shift.
        myExcel.Selection.ShapeRange.Height = 93
        myExcel.Selection.ShapeRange.IncrementLeft(50)
        myExcel.Selection.ShapeRange.IncrementTop(0)

    End Sub

    Private Sub FF(ByVal myExcel As Microsoft.Office.Interop.Excel.Application, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet)
        ' With PrintCommunication off, the page setup changes are batched; turning it back on
        ' applies them.
        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            ' Rows 1 to 11 repeat at the top of every printed page.
            .PrintTitleRows = "$1:$11"
            .PrintTitleColumns = ""
        End With
        myExcel.Application.PrintCommunication = True
        myExcel.ActiveSheet.PageSetup.PrintArea = ""

        myExcel.Application.PrintCommunication = False
        With myExcel.ActiveSheet.PageSetup
            .LeftHeader = ""
            .CenterHeader = ""
            .RightHeader = ""
            .LeftFooter = ""
            ' Excel replaces &P with the current page number and &N with the page count.
            .CenterFooter = "第 &P 頁，共 &N 頁"
            .RightFooter = ""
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
            .FirstPageNumber = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
            .BlackAndWhite = False
            ' Zoom must be False for the FitTo settings to work: one page wide, with no limit on
            ' page count.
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

End Class
