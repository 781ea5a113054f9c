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
        ' The QR code image replaces whatever the clipboard held. Selecting H5 sets the anchor
        ' cell, and the pasted picture is then resized and nudged from that corner.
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
    ''' <summary>
    ''' Works like DD but pastes the approval image from 請購單核准.PB1. Its anchor is A1, it is 93
    ''' points high and it is moved 50 points to the right.
    ''' </summary>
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
        ' PageSetup is read from ActiveSheet, not xlSheet. For a workbook just created by
        ' Workbooks.Add, Worksheets(1) is the active sheet, so both refer to the same sheet here.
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
            ' &P and &N are Excel footer codes for the current page and the page count. Page 2 of
            ' 3 prints as 第 2 頁，共 3 頁.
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
            ' xlAutomatic lets Excel number the pages itself, starting at 1.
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
        ' The combo's current text is passed in before Set_清單1 reloads the list.
        CB選擇清單(供應商_cb, 供應商_cb.Text)
        Set_清單1()
    End Sub

    '全部資料: 勾選時依供應商篩選已核准清單, 不勾選時列出未轉完財務的全部已核准單
    Private Sub 全部資料_cb_Click(sender As Object, e As EventArgs) Handles 全部資料_cb.Click
        Set_清單1()
    End Sub

    Private Sub 打開清單_bt_Click(sender As Object, e As EventArgs) Handles 打開清單_bt.Click
        打開清單()
    End Sub

    '點選已核准或已作廢的採購單: 帶出抬頭、供應商資料與簽名檔, 再列出明細
    Private Sub 已核准_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 已核准_dgv.CellClick, 已作廢_dgv.CellClick
        ' A click on the header row has no data row to read.
        If e.RowIndex = -1 Then Exit Sub
        ' The same handler serves both grids, so the row is taken from whichever grid raised the
        ' event. 欄值 returns "" for columns that the voided list lacks.
        Dim r As DataGridViewRow = CType(sender, DataGridView).Rows(e.RowIndex)
        採購單號_tb.Text = 欄值(r, "採購單號")
        供應商編碼_tb.Text = 欄值(r, "供應商編號")
        使用地點_tb.Text = 欄值(r, "使用地點")
        ' The need date is changed only when the text parses as a date. Otherwise the picker keeps
        ' its previous value.
        If IsDate(欄值(r, "需求日期")) Then 需求日期_dtp.Value = CDate(欄值(r, "需求日期"))
        核對員_tb.Text = 欄值(r, "核對員")
        核對日期_tb.Text = 欄值(r, "核對日期")
        詢價員_tb.Text = 欄值(r, "詢價員")
        尋價日期_tb.Text = 欄值(r, "尋價日期")
        圖片編碼_tb.Text = 欄值(r, "簽名檔編號")
        驗證碼_tb.Text = 欄值(r, "驗證碼")
        驗證碼1_tb.Text = 驗證碼_tb.Text
        折扣比_tb.Text = Val(欄值(r, "DISC"))
        稅金計算_ch.Checked = (欄值(r, "稅") = "True")
        稅金比_tb.Text = Val(欄值(r, "PPN"))
        審核日期1_tb.Text = 欄值(r, "一級核准核准日期")
        審核日期2_tb.Text = 欄值(r, "核准日期")
        採購人員_tb.Text = 欄值(r, "採購員")
        採購日期_tb.Text = 欄值(r, "採購日期")
        手動號碼_tb.Text = 欄值(r, "手動號碼")
        簽名檔1_pb.Image = 簽名檔圖片(欄值(r, "一級核准簽名檔編號"))
        簽名檔2_pb.Image = 簽名檔圖片(圖片編碼_tb.Text)

        ' Supplier details take two lookups. The code gives the company name, then the name gives
        ' address, phone, fax, mail and payment terms. If the first lookup finds nothing, 廠商_cb
        ' keeps its previous text and the second lookup uses that text.
        PA1 = 供應商編碼_tb.Text
        SQL_建築物料採購單生成_供應商資料一()
        If dr.Read Then 廠商_cb.Text = dr("公司名").ToString
        PA1 = 廠商_cb.Text
        SQL_建築物料採購單生成_供應商資料二()
        If dr.Read Then
            地址_tb.Text = dr("公司地址").ToString
            電話_tb.Text = dr("公司電話1").ToString
            傳真_tb.Text = dr("公司傳真1").ToString
            郵件_tb.Text = dr("聯繫人1郵箱").ToString
            付款條件_tb.Text = dr("付款條件").ToString
        End If
        conn.Close()
        ' This runs last because Set_清單 ends in 總金額計算, which reads the discount, tax box and tax
        ' rate just filled in above.
        Set_清單()
    End Sub

    '已作廢清單沒有的欄位回傳空白
    Private Function 欄值(r As DataGridViewRow, 欄名 As String) As String
        ' A DBNull cell gives "" through ToString.
        If r.DataGridView.Columns.Contains(欄名) Then Return r.Cells(欄名).Value.ToString
        Return ""
    End Function

    ''' <summary>
    ''' Returns Nothing when no row matches the number, so the picture box is cleared.
    ''' </summary>
    Private Function 簽名檔圖片(圖片流水號 As String) As Image
        簽名檔圖片 = Nothing
        PA1 = 圖片流水號
        SQL_主管簽名檔管理_圖片流水號()
        ' The MemoryStream is left open because Image.FromStream needs its stream for the whole
        ' life of the image.
        If dr.Read Then 簽名檔圖片 = Image.FromStream(New IO.MemoryStream(CType(dr("簽名檔圖片"), Byte())))
        conn.Close()
    End Function

    '列印採購單: 首次列印記錄採購員與日期, 再以 Excel 輸出(第1-11列為每頁重複的抬頭)
    Private Sub 確認列印_bt_Click(sender As Object, e As EventArgs) Handles 確認列印_bt.Click
        If 採購單號_tb.Text = "" Then
            MsgBox("沒有選擇資料!!")
            Exit Sub
        End If
        ' A blank 採購員 marks an order that was never printed. After SQL_物料採購單_首次列印 runs, the form
        ' shows gUserName and today's date, so a reprint of the same selection skips this block.
        If 採購人員_tb.Text = "" Then
            SQL_物料採購單_首次列印()
            conn.Close()
            採購人員_tb.Text = gUserName
            採購日期_tb.Text = Today
        End If

        ' Each print starts its own late-bound Excel instance with a new workbook, which is never
        ' saved.
        xlApp = CreateObject("Excel.Application")
        xlBook = xlApp.Workbooks.Add()
        xlSheet = xlBook.Worksheets(1)
        xlSheet.Range("C1").Value = "採購單 PURCHASE ORDER"
        xlSheet.Range("A2").Value = "採購單號" : xlSheet.Range("B2").Value = 採購單號_tb.Text
        xlSheet.Range("E2").Value = "手動號碼" : xlSheet.Range("F2").Value = 手動號碼_tb.Text
        xlSheet.Range("A3").Value = "供應商" : xlSheet.Range("B3").Value = 廠商_cb.Text
        xlSheet.Range("E3").Value = "供應商編碼" : xlSheet.Range("F3").Value = 供應商編碼_tb.Text
        xlSheet.Range("A4").Value = "地址" : xlSheet.Range("B4").Value = 地址_tb.Text
        xlSheet.Range("A5").Value = "電話" : xlSheet.Range("B5").Value = 電話_tb.Text
        xlSheet.Range("E5").Value = "傳真" : xlSheet.Range("F5").Value = 傳真_tb.Text
        xlSheet.Range("A6").Value = "郵件" : xlSheet.Range("B6").Value = 郵件_tb.Text
        xlSheet.Range("E6").Value = "付款條件" : xlSheet.Range("F6").Value = 付款條件_tb.Text
        xlSheet.Range("A7").Value = "需求日期" : xlSheet.Range("B7").Value = Format(需求日期_dtp.Value, "yyyy/MM/dd")
        xlSheet.Range("E7").Value = "使用地點" : xlSheet.Range("F7").Value = 使用地點_tb.Text
        xlSheet.Range("A8").Value = "採購員" : xlSheet.Range("B8").Value = 採購人員_tb.Text
        xlSheet.Range("E8").Value = "採購日期" : xlSheet.Range("F8").Value = 採購日期_tb.Text
        xlSheet.Range("A9").Value = "核准日期" : xlSheet.Range("B9").Value = 審核日期2_tb.Text
        xlSheet.Range("E9").Value = "驗證碼" : xlSheet.Range("F9").Value = 驗證碼_tb.Text
        ' 欄 serves both as the captions for row 11 and as the column names read from 明細1_dgv, so
        ' every name must exist in that grid.
        Dim 欄() As String = {"No", "品名", "規格", "備註", "數量", "單位", "單價", "金額"}
        For c As Integer = 0 To 7
            xlSheet.Cells(11, c + 1).Value = 欄(c)
        Next
        ' N1 ends on the last detail row. With 3 lines, rows 12 to 14 hold the items and the
        ' discount, tax and total go to rows 15 to 17 in columns G and H.
        N1 = 11
        For x As Integer = 0 To 明細1_dgv.Rows.Count - 1
            N1 = N1 + 1
            For c As Integer = 0 To 7
                xlSheet.Cells(N1, c + 1).Value = 明細1_dgv.Rows(x).Cells(欄(c)).Value
            Next
        Next
        xlSheet.Cells(N1 + 1, 7).Value = "折扣" : xlSheet.Cells(N1 + 1, 8).Value = 折扣金額_tb.Text
        xlSheet.Cells(N1 + 2, 7).Value = "稅金" : xlSheet.Cells(N1 + 2, 8).Value = 稅金金額_tb.Text
        xlSheet.Cells(N1 + 3, 7).Value = "總金額" : xlSheet.Cells(N1 + 3, 8).Value = 總金額_tb.Text

        ' Each image is pasted only when present, since DD and GG first copy it to the clipboard.
        ' Both run before FF, which then sets up the page.
        If 請購單核准.PB1.Image IsNot Nothing Then GG(xlApp, xlSheet)
        If QRCode_pb.Image IsNot Nothing Then DD(xlApp, xlSheet)
        FF(xlApp, xlSheet)
        ' PrintOut with no arguments sends the sheet to Excel's default printer.
        xlSheet.PrintOut()
        ' With alerts off, Quit does not ask to save the workbook, so it is discarded.
        xlApp.DisplayAlerts = False
        xlApp.Quit()
    End Sub
End Class
