Imports System
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Drawing.Printing
Imports DotNetBarcode
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class 物料資料庫
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves edits to a material rule and its names once the group code, rule and all three name
    ''' boxes are filled. When 改料號原則_ts is checked, the rule code itself is changed, behind a
    ''' duplicate check and the admin password. Otherwise only names and units are written, using
    ''' the grids below.
    ''' </summary>
    Private Sub 物料原則修改_tb_Click(sender As Object, e As EventArgs) Handles 修改品名後存檔_bt.Click
        If 群組碼1_tb.Text = "" Or 物料原則_tb.Text = "" Or 品名1_tb.Text = "" Or 品名2_tb.Text = "" Or 品名3_tb.Text = "" Then
            MsgBox("資料有缺或有誤，請重新檢查!!")
        Else
            If 改料號原則_ts.Checked = True Then
                PA = 物料原則_tb.Text
                SQL_物料資料庫_物料編碼庫重複確認()
                ' A row from the duplicate query means the rule text is already in use, so nothing
                ' is saved and both the connection and the reader are closed.
                If dr.Read = True Then
                    MsgBox("資料重複，請從新輸入或檢查?")
                    conn.Close()
                    dr.Close()
                Else
                    輸入密碼.ShowDialog()

                    ' PA held the rule text for the duplicate check and is compared with the
                    ' stored admin password once the dialog closes. A mismatch ends the handler
                    ' with no message.
                    If PA = My.Settings.管理密碼 Then
                        conn.Close()
                        dr.Close()

                        ' The six 修改品名後存檔 calls read PA1 to PA4: the rule, the name, the group
                        ' code and the value from 料號原則_tb, in that order.
                        PA1 = 物料原則_tb.Text
                        PA2 = 物料品名_tb.Text
                        PA3 = 群組碼1_tb.Text
                        PA4 = 料號原則_tb.Text
                        SQL_物料資料庫_修改品名後存檔1()
                        SQL_物料資料庫_修改品名後存檔2()
                        SQL_物料資料庫_修改品名後存檔3()
                        SQL_物料資料庫_修改品名後存檔4()
                        SQL_物料資料庫_修改品名後存檔5()
                        SQL_物料資料庫_修改品名後存檔6()
                        ' PA, PA1 and PA2 are reloaded with the group code and rule for the
                        ' translation lookup, replacing the values the six updates used.
                        PA = 物料原則_tb.Text
                        PA1 = 群組碼1_tb.Text
                        PA2 = 物料原則_tb.Text
                        SQL_物料資料庫_物料編碼庫語轉重複確認()
                        ' The three translation rows are updated if they exist and inserted if
                        ' not, so each rule ends up with one set of them.
                        If dr.Read = True Then
                            PA = 物料原則_tb.Text
                            PA3 = 群組碼1_tb.Text
                            PA4 = 物料原則_tb.Text
                            SQL_物料資料庫_修改品名後存檔_語轉1()
                            SQL_物料資料庫_修改品名後存檔_語轉2()
                            SQL_物料資料庫_修改品名後存檔_語轉3()
                        Else
                            SQL_物料資料庫_物料編碼庫新增_語轉1()
                            SQL_物料資料庫_物料編碼庫新增_語轉2()
                            SQL_物料資料庫_物料編碼庫新增_語轉3()
                        End If

                        ' Reloads the material list so the grid shows the saved rule.
                        Set_清單1()


                        MsgBox("存檔完成!!")
                    End If
                End If
            Else

                ' This path only changes names, keyed by group code and 料號原則_tb. The connection is
                ' closed after each SQL call.
                PA2 = 物料品名_tb.Text
                PA3 = 群組碼1_tb.Text
                PA4 = 料號原則_tb.Text
                '重點 只更只二次碼
                SQL_物料編碼庫_品名修改()
                conn.Close()
                SQL_物料資訊控制表_品名修改()
                conn.Close()
                PA = 物料原則_tb.Text
                PA1 = 群組碼1_tb.Text
                PA2 = 物料原則_tb.Text
                SQL_物料資料庫_物料編碼庫語轉重複確認()
                If dr.Read = True Then
                    PA = 物料原則_tb.Text
                    PA3 = 群組碼1_tb.Text
                    PA4 = 物料原則_tb.Text
                    SQL_物料資料庫_修改品名後存檔_語轉1()
                    SQL_物料資料庫_修改品名後存檔_語轉2()
                    SQL_物料資料庫_修改品名後存檔_語轉3()
                Else
                    SQL_物料資料庫_物料編碼庫新增_語轉1()
                    SQL_物料資料庫_物料編碼庫新增_語轉2()
                    SQL_物料資料庫_物料編碼庫新增_語轉3()
                End If


                ' Compares each row with the row at the same index in 物料編碼_存_dgv. A changed 單位
                ' ticks 存檔, so both grids must list the same rows in the same order.
                For i = 0 To 物料編碼_dgv.Rows.Count - 1
                    If 物料編碼_dgv.Rows(i).Cells("單位").Value.ToString <> 物料編碼_存_dgv.Rows(i).Cells("單位").Value.ToString Then
                        物料編碼_dgv.Rows(i).Cells("存檔").Value = True
                    End If
                Next
                '=========================================================================================================================
                '==============判斷是否有修改"單位"
                '=========================================================================================================================
                For P = 0 To 物料編碼_dgv.Rows.Count - 1
                    '單位為單位再
                    資料數 = 物料編碼_dgv.Rows.Count
                    ' 資料數 gives the progress bar its total. The bar and 最終數 are reset after the
                    ' save finishes.
                    MyMod.進度條()
                    ' Only rows flagged by the unit comparison above get their unit written, keyed
                    ' by group code and rule.
                    If 物料編碼_dgv.Rows(P).Cells("存檔").Value = True Then
                        PA1 = 物料編碼_dgv.Rows(P).Cells("單位").Value.ToString
                        PA2 = 物料編碼_dgv.Rows(P).Cells("群組碼").Value.ToString
                        PA3 = 物料編碼_dgv.Rows(P).Cells("料號原則").Value.ToString
                        SQL_物料編碼庫_單位修改()
                        conn.Close()
                    End If
                    '=========================================================================================================================
                    '============判斷是否有選到字碼一
                    '=========================================================================================================================
                    If 物料編碼_dgv.Item("選擇", P).Value = True Then
                        ' Rows ticked in 選擇 get their own name written with the same two calls as
                        ' the single-name save above.
                        PA2 = 物料編碼_dgv.Rows(P).Cells("物料品名").Value.ToString
                        PA3 = 物料編碼_dgv.Rows(P).Cells("群組碼").Value.ToString
                        PA4 = 物料編碼_dgv.Rows(P).Cells("料號原則").Value.ToString
                        SQL_物料編碼庫_品名修改()
                        conn.Close()
                        SQL_物料資訊控制表_品名修改()
                        conn.Close()

                    End If
                Next

                式共用1()
                ' Refreshes the list before the progress bar is cleared and batch selection is
                ' switched off.
                Set_清單1()

                MsgBox("存檔完成!!")
                FH_ERP_SYS.ToolStripProgressBar1.Value = 0
                最終數 = 0
                批量選擇_ts.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes a rule only after the admin password and a typed uppercase "YES". PA1 (group code)
    ''' and PA2 (rule) drive all five delete calls, which cover the coding library, info control
    ''' table, spec table, image library and translated specs.
    ''' </summary>
    Private Sub 物料原則刪除_tb_Click(sender As Object, e As EventArgs) Handles 物料原則刪除_tb.Click
        輸入密碼.ShowDialog()
        If PA = My.Settings.管理密碼 Then
            訊息回應 = InputBox("確定要刪除該筆資料?、請輸入大寫 [YES] 來繼續後續動作!!")
            If 訊息回應 = "YES" Then
                PA1 = 群組碼1_tb.Text
                PA2 = 物料原則_tb.Text
                SQL_物料資料庫_物料編碼庫刪除()
                SQL_物料資料庫_物料資訊控制表刪除3()
                SQL_物料資料庫_物料規格表刪除()
                SQL_物料資料庫_物料圖庫刪除()

                SQL_物料資料庫_物料規格表刪除_語轉()
                MsgBox("刪除完成!!")
            End If
            ' Runs whether or not the deletion went ahead, so the refresh and field clearing below
            ' happen on a cancel too.
            conn.Close()

            精準 = True
            ' Set_清單1 runs with 精準 set to True and PA1 holding the rule text. The flag is reset
            ' afterwards so later calls run with it False.
            PA1 = 物料原則_tb.Text
            Set_清單1()
            精準 = False

            群組碼10_tb.Text = ""
            物料原則_tb.Text = ""
            ' Clears the B1–B4 and name boxes so the form is empty after a delete attempt.
            B1_tb.Text = ""
            B2_tb.Text = ""
            B3_tb.Text = ""
            B4_tb.Text = ""
            品名1_tb.Text = ""
            品名2_tb.Text = ""
            品名3_tb.Text = ""
        Else
            ' Any password that does not match the stored setting ends here and deletes nothing.
            MsgBox("你沒有權限刪除物料!!")
        End If
    End Sub

    ''' <summary>
    ''' With batch unchecked, one image is added under a newly generated number, and only if 圖檔編號_tb
    ''' is empty. With batch checked, every grid row whose Image No is empty gets its own new number
    ''' and the same file.
    ''' </summary>
    Private Sub 圖檔入系統_bt_Click_1(sender As Object, e As EventArgs) Handles 圖檔入系統_bt.Click
        '方便強匯入大量圖片進入系統這區可以針對一個群組同時匯入用

        If 批量導入預設圖片_ch.Checked = False Then
            If 圖檔編號_tb.Text = "" Then
                ' The next number is the last stored serial's rightmost eight characters plus one,
                ' or 1 when no image exists. For example, "PG00000041" gives 41, then 42.
                ' Double.Parse throws if those eight characters are not numeric.
                SQL_物料資料庫_物料圖片流水號最後一筆()
                If dr.Read Then
                    EDR = Double.Parse(Microsoft.VisualBasic.Right(dr.Item("圖片流水號").ToString, 8))
                Else
                    EDR = 0
                End If

                conn.Close()
                EDR += 1
                '========================================
                If EDR < 10 Then
                    ' Pads the number to eight digits after "PG". 42 gives "PG00000042" and
                    ' 12345678 gives "PG12345678". Numbers above eight digits are written in full.
                    ESTR = "PG0000000" & EDR
                ElseIf EDR > 9 And EDR < 100 Then
                    ESTR = "PG000000" & EDR
                ElseIf EDR > 99 And EDR < 1000 Then
                    ESTR = "PG00000" & EDR
                ElseIf EDR > 999 And EDR < 10000 Then
                    ESTR = "PG0000" & EDR
                ElseIf EDR > 9999 And EDR < 100000 Then
                    ESTR = "PG000" & EDR
                ElseIf EDR > 99999 And EDR < 1000000 Then
                    ESTR = "PG00" & EDR
                ElseIf EDR > 999999 And EDR < 10000000 Then
                    ESTR = "PG0" & EDR
                ElseIf EDR > 9999999 Then
                    ESTR = "PG" & EDR
                End If

                圖檔編號_tb.Text = ESTR
                ' Nothing is uploaded until a file name is chosen. The generated number stays in
                ' 圖檔編號_tb.
                If 檔案名稱_tb.Text = "" Then
                    MsgBox("請先確定圖片資料已準備完畢!!")
                Else
                    ' The extension is found by reversing the name and collecting characters up to
                    ' the first dot, checking at most ten positions. "photo.jpeg" reverses to
                    ' "gepj.otohp", collects "gepj" and stops at the dot, which gives "jpeg". With
                    ' no dot in that range the collected text stays reversed and fails the check.
                    Dim Qr, Qe As String, Qt As Integer
                    Qe = ""
                    Qr = StrReverse(檔案名稱_tb.Text)
                    For Qt = 1 To 10
                        If Qt = 1 Then
                            Qe = Microsoft.VisualBasic.Left(Qr, 1)
                        Else
                            If Mid(Qr, Qt, 1) = "." Then
                                Qe = StrReverse(Qe)
                                Exit For
                            Else
                                Qe = Qe & Mid(Qr, Qt, 1)
                            End If
                        End If
                    Next
                    ' Only all-upper or all-lower spellings of PNG, GIF, BMP, JPG and JPEG pass. A
                    ' mixed case such as "Jpg" is rejected.
                    If Qe = "PNG" Or Qe = "png" Or Qe = "GIF" Or Qe = "gif" Or Qe = "BMP" Or Qe = "bmp" Or Qe = "JPG" Or Qe = "jpg" Or Qe = "JPEG" Or Qe = "jpeg" Then
                        ' PA49 passes the chosen file's path to the upload call.
                        PA49 = 檔案路徑_be.Text
                        SQL_物料資料庫_圖檔入系統()
                        conn.Close()
                        MsgBox("上傳完畢!!")
                    Else
                        MsgBox("上傳文件並非常用圖片格式，文件已自動刪除，請專換成常用圖片檔案再行操作!!")
                    End If

                    檔案名稱_tb.Text = ""
                    ' Reloads the list and clears the number so the next upload generates a fresh
                    ' one.
                    Set_清單1()
                    圖檔編號_tb.Text = ""
                End If
            Else
                ' In single mode an existing number in 圖檔編號_tb blocks the upload.
                MsgBox("該欄位已經有物料圖片無法再加入圖片!!")
            End If
        Else
            If 檔案名稱_tb.Text = "" Then
                MsgBox("請先確定圖片資料已準備完畢!!")
            Else
                Dim Qr, Qe As String, Qt As Integer
                Qe = ""
                Qr = StrReverse(檔案名稱_tb.Text)
                For Qt = 1 To 10
                    If Qt = 1 Then
                        Qe = Microsoft.VisualBasic.Left(Qr, 1)
                    Else
                        If Mid(Qr, Qt, 1) = "." Then
                            Qe = StrReverse(Qe)
                            Exit For
                        Else
                            Qe = Qe & Mid(Qr, Qt, 1)
                        End If
                    End If
                Next
                If Qe = "PNG" Or Qe = "png" Or Qe = "GIF" Or Qe = "gif" Or Qe = "BMP" Or Qe = "bmp" Or Qe = "JPG" Or Qe = "jpg" Or Qe = "JPEG" Or Qe = "jpeg" Then
                    ' The last serial is queried again inside the loop. Each insert therefore
                    ' raises the next row's number, so rows get consecutive serials.
                    For T = 0 To 物料編碼_dgv.Rows.Count - 1
                        If 物料編碼_dgv.Item("Image No", T).Value.ToString = "" Then

                            SQL_物料資料庫_物料圖片流水號最後一筆()
                            If dr.Read Then
                                EDR = Double.Parse(Microsoft.VisualBasic.Right(dr.Item("圖片流水號").ToString, 8))
                            Else
                                EDR = 0
                            End If

                            conn.Close()
                            EDR += 1
                            '========================================
                            If EDR < 10 Then
                                ESTR = "PG0000000" & EDR
                            ElseIf EDR > 9 And EDR < 100 Then
                                ESTR = "PG000000" & EDR
                            ElseIf EDR > 99 And EDR < 1000 Then
                                ESTR = "PG00000" & EDR
                            ElseIf EDR > 999 And EDR < 10000 Then
                                ESTR = "PG0000" & EDR
                            ElseIf EDR > 9999 And EDR < 100000 Then
                                ESTR = "PG000" & EDR
                            ElseIf EDR > 99999 And EDR < 1000000 Then
                                ESTR = "PG00" & EDR
                            ElseIf EDR > 999999 And EDR < 10000000 Then
                                ESTR = "PG0" & EDR
                            ElseIf EDR > 9999999 Then
                                ESTR = "PG" & EDR
                            End If

                            圖檔編號_tb.Text = ESTR

                            ' PA20 (new serial), PA21 (group code) and PA22 (rule) tie the image
                            ' to this grid row.
                            PA49 = 檔案路徑_be.Text
                            PA20 = 圖檔編號_tb.Text
                            PA21 = 物料編碼_dgv.Item("群組碼", T).Value.ToString
                            PA22 = 物料編碼_dgv.Item("料號原則", T).Value.ToString
                            SQL_物料資料庫_圖檔入系統1()
                            conn.Close()

                            圖檔編號_tb.Text = ""
                        End If
                    Next

                    MsgBox("上傳完畢!!")
                    Set_清單1()
                Else
                    MsgBox("上傳文件並非常用圖片格式，文件已自動刪除，請專換成常用圖片檔案再行操作!!")
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Behaves exactly like a click on 圖片修改1_bt, the group image replace.
    ''' </summary>
    Private Sub 圖檔入系統1_bt_Click(sender As Object, e As EventArgs) Handles 圖檔入系統1_bt.Click
        圖片修改1_bt.PerformClick()
    End Sub

    ''' <summary>
    ''' Replaces the image behind an existing number in 圖檔編號_tb and raises its version. The
    ''' extension check is the same as for uploads.
    ''' </summary>
    Private Sub 圖片修改_bt_Click(sender As Object, e As EventArgs) Handles 圖片修改_bt.Click
        If 圖檔編號_tb.Text = "" Then
            MsgBox("請先將要入系統的編號準備好!!")
        Else

            If 檔案名稱_tb.Text = "" Then
                MsgBox("請先確定圖片資料已準備完畢!!")
            Else
                Dim Qr, Qe As String, Qt As Integer, QV As Integer
                Qe = ""
                Qr = StrReverse(檔案名稱_tb.Text)
                For Qt = 1 To 10
                    If Qt = 1 Then
                        Qe = Microsoft.VisualBasic.Left(Qr, 1)
                    Else
                        If Mid(Qr, Qt, 1) = "." Then
                            Qe = StrReverse(Qe)
                            Exit For
                        Else
                            Qe = Qe & Mid(Qr, Qt, 1)
                        End If
                    End If
                Next
                If Qe = "PNG" Or Qe = "png" Or Qe = "GIF" Or Qe = "gif" Or Qe = "BMP" Or Qe = "bmp" Or Qe = "JPG" Or Qe = "jpg" Or Qe = "JPEG" Or Qe = "jpeg" Then
                    ' The version is characters 2–3 of the stored 版本 plus one. "V04" gives "04",
                    ' then 5, then "V05". When no row is found, QV stays 0 and the version becomes
                    ' "V00".
                    SQL_物料圖庫_圖片版本()
                    If dr.Read Then
                        QV = Mid(dr.Item("版本").ToString, 2, 2) + 1
                    End If
                    ' Pads single digits to two, so 5 gives "V05". From 10 up the number is used
                    ' as is.
                    If QV < 10 Then
                        PA48 = "V" & "0" & QV
                    Else
                        PA48 = "V" & QV
                    End If

                    PA49 = 檔案路徑_be.Text
                    SQL_物料圖庫_圖片修改()
                    conn.Close()
                    MsgBox("存檔完成!!")
                Else
                    MsgBox("上傳文件並非常用圖片格式，文件已自動刪除，請專換成常用圖片檔案再行操作!!")
                End If

                檔案名稱_tb.Text = ""
                Set_清單1()
                圖檔編號_tb.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Group image counterpart of 圖片修改_bt. It is keyed by 群組碼_tb, reads the file name from 檔案名稱1_tb
    ''' and reloads the group list, not the material list.
    ''' </summary>
    Private Sub 圖片修改1_bt_Click(sender As Object, e As EventArgs) Handles 圖片修改1_bt.Click
        If 群組碼_tb.Text = "" Then
            MsgBox("請先將要入系統的編號準備好!!")
        Else
            If 檔案名稱1_tb.Text = "" Then
                MsgBox("請先確定圖片資料已準備完畢!!")
            Else
                Dim Qr, Qe As String, Qt As Integer, QV As Integer
                Qe = ""
                Qr = StrReverse(檔案名稱1_tb.Text)
                For Qt = 1 To 10
                    If Qt = 1 Then
                        Qe = Microsoft.VisualBasic.Left(Qr, 1)
                    Else
                        If Mid(Qr, Qt, 1) = "." Then
                            Qe = StrReverse(Qe)
                            Exit For
                        Else
                            Qe = Qe & Mid(Qr, Qt, 1)
                        End If
                    End If
                Next
                If Qe = "PNG" Or Qe = "png" Or Qe = "GIF" Or Qe = "gif" Or Qe = "BMP" Or Qe = "bmp" Or Qe = "JPG" Or Qe = "jpg" Or Qe = "JPEG" Or Qe = "jpeg" Then
                    SQL_物料圖庫_群組圖片版本()
                    If dr.Read Then
                        ' An empty stored version starts the group at "V00" instead of failing the
                        ' numeric conversion.
                        If dr.Item("版本").ToString = "" Then
                            QV = 0
                        Else
                            QV = Mid(dr.Item("版本").ToString, 2, 2) + 1
                        End If

                    End If
                    If QV < 10 Then
                        PA48 = "V" & "0" & QV
                    Else
                        PA48 = "V" & QV
                    End If

                    ' Uses the same 檔案路徑_be path box as the single-item handlers.
                    PA49 = 檔案路徑_be.Text
                    SQL_物料圖庫_群組圖片修改()
                    conn.Close()
                    檔案名稱1_tb.Text = ""

                    MsgBox("存檔完成!!")

                    Set_群組清單()
                Else
                    MsgBox("上傳文件並非常用圖片格式，文件已自動刪除，請專換成常用圖片檔案再行操作!!")
                End If


            End If
        End If
    End Sub
    ''' <summary>
    ''' Needs the admin password and a typed uppercase "YES". This handler sets no PA parameters
    ''' before the delete call.
    ''' </summary>
    Private Sub 刪除圖檔_bt_Click(sender As Object, e As EventArgs) Handles 刪除圖檔_bt.Click
        輸入密碼.ShowDialog()
        If PA = My.Settings.管理密碼 Then
            訊息回應 = InputBox("確定要刪除該筆資料?、請輸入大寫 [YES] 來繼續後續動作!!")
            If 訊息回應 = "YES" Then
                SQL_物料資料庫_物料圖庫()
                Set_清單1()
                圖檔編號_tb.Text = ""
            End If
        Else
            MsgBox("你沒有權限刪除圖片!!")
        End If

    End Sub

    ''' <summary>
    ''' Adds a spec header after checking that the name and A1–A3 are filled and that no duplicate
    ''' exists.
    ''' </summary>
    Private Sub 規格表頭新增_tb_Click(sender As Object, e As EventArgs) Handles 規格表頭新增_tb.Click
        If 規格庫抬頭指定_tb.Text = "" Or A1_tb.Text = "" Or A2_tb.Text = "" Or A3_tb.Text = "" Then
            MsgBox("資料有缺或有誤，請重新檢查!!")
        Else
            SQL_物料資料庫_規格庫抬頭指定重複查詢()
            If dr.Read = True Then
                MsgBox("資料重複，請從新輸入或檢查?")
                conn.Close()
                dr.Close()
            Else

                conn.Close()
                dr.Close()
                ' The insert runs three times with PA set to each language name, giving one header
                ' row per language.
                For i = 1 To 3
                    If i = 1 Then
                        PA = "繁體中文"
                    ElseIf i = 2 Then
                        PA = "English"
                    ElseIf i = 3 Then
                        PA = "Indonesian"
                    End If
                    SQL_物料資料庫_規格庫抬頭指定新增()
                Next
                conn.Close()
                dr.Close()

                MsgBox("新增完成!!")
            End If
        End If

        ' The refresh and dropdown reload run on every path, including rejected input and
        ' duplicates.
        Set_物料規格庫()

        規格庫抬頭指定_cb_下拉表單資料載入()
    End Sub

End Class
