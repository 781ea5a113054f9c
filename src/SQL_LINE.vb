' Queues outgoing app notifications by inserting rows into a notification table, and manages the
' user and permission records that decide who receives them. A caller passes a permission code, a
' recipient name and up to two variable texts to LIN訊息通知. These land in module-level fields, and
' LINE_通知模塊 then finds matching recipients, fetches the template for that code, builds the text
' and inserts one row per channel and address. Each query opens the shared conn and sets the
' shared SQL1 before calling a CmdSet helper, so that order must be kept. PA201–PA205 carry one
' outgoing row's values into SQL_LINE_新增發送通知.
Imports System.Data.SqlClient

Module SQL_LINE
    Public 發送對象 As String
    Public LINE_公司名稱 As String = "FENRADEX"
    Public LINE_權限代號, PA201, PA202, PA203, PA204, PA205,
        通知變數X, 通知變數Y, ConStringLINE As String 'APP通知
    Public LINE_權限數量 As Integer = 61
    ''' <summary>
    ''' Declared with upper bound 61, so it holds 62 Booleans, but only indexes 0–60 are written to
    ''' the 61 columns CC200–CC260, matching LINE_權限數量.
    ''' </summary>
    Public linecc(61) As Boolean
    Public LINE_系統權限 As String = "CC200,CC201,CC202,CC203,CC204,CC205,CC206,CC207,CC208,CC209,CC210,CC211,CC212,CC213,CC214,CC215,CC216,CC217,
                                            CC218,CC219,CC220,CC221,CC222,CC223,CC224,CC225,CC226,CC227,CC228,CC229,CC230,CC231,CC232,CC233,CC234,CC235,CC236,CC237,
                                            CC238,CC239,CC240,CC241,CC242,CC243,CC244,CC245,CC246,CC247,CC248,CC249,CC250,CC251,CC252,CC253,CC254,CC255,CC256,CC257,
                                            CC258,CC259,CC260"
    ''' <summary>
    ''' The column order here is the order later code reads by index; the SELECT renames 帳號 to 公司名稱,
    ''' while the _IN variant keeps the real column name because INSERT needs it.
    ''' </summary>
    Public LINE_登入權限 As String = "姓名, 帳號 AS 公司名稱,token,通知語言,電話號碼1,電話號碼2,電話號碼3,Line,WhatsApp,Message," & LINE_系統權限
    Public LINE_登入權限_IN As String = "姓名, 帳號 ,token,通知語言,電話號碼1,電話號碼2,電話號碼3,Line,WhatsApp,Message," & LINE_系統權限
    Public LINE_登入權限2 As String = "使用者權限管理表_1.姓名, 使用者權限管理表_1.帳號, 使用者權限管理表.token, 使用者權限管理表.通知語言, 使用者權限管理表.電話號碼1, 
                                       使用者權限管理表.電話號碼2, 使用者權限管理表.電話號碼3, 使用者權限管理表.Line, 使用者權限管理表.WhatsApp, 使用者權限管理表.Message," & LINE_系統權限

    Friend Sub SQL_連線字串_測試_LINE_SQL()
        ConStringLINE = "Data Source=" & My.Settings.SCADA伺服器 & ";Initial Catalog=TORRIDOR-SCADA;Persist Security Info=True;User ID=<USER_ID>;Password=<PASSWORD>;Max pool size = 200; Connection Timeout=0"
    End Sub

    ''' <summary>
    ''' Closes the shared connection first because the connection string can only be replaced while
    ''' the connection is closed, so after Close the State check passes and conn is repointed at the
    ''' SCADA server.
    ''' </summary>
    Friend Sub ConnOpen_LINE_SQL()
        Call SQL_連線字串_測試_LINE_SQL()
        conn.Close()
        If conn.State = 0 Then 'ConnectionState CLOSED的值為0
            conn.ConnectionString = ConStringLINE
            conn.Open()
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside an N'...' literal, for example it's
    ''' becomes it''s.
    ''' </summary>
    Private Function SQL_文字值(ByVal 值 As String) As String
        Return Replace(值, "'", "''")
    End Function

    ''' <summary>
    ''' Entry point for sending: the arguments are copied into module fields because LINE_通知模塊 and
    ''' the SQL builders read those fields rather than parameters.
    ''' </summary>
    Public Sub LIN訊息通知(ByVal 代號 As String, ByVal 對象 As String, Optional ByVal 變數X As String = "", Optional ByVal 變數Y As String = "")
        LINE_權限代號 = 代號
        發送對象 = 對象
        通知變數X = 變數X
        通知變數Y = 變數Y
        Call LINE_通知模塊()
    End Sub

    ''' <summary>
    ''' Unlike the other lists, this one opens through ConnOpen, not ConnOpen_LINE_SQL.
    ''' </summary>
    Friend Sub SQL_系統使用者_清單()
        Call ConnOpen()
        SQL1 = "SELECT   姓名 FROM    使用者權限管理表   ORDER BY   姓名"
        Call CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_LINE使用者_清單()
        Call ConnOpen_LINE_SQL()
        ' LIKE without wildcards, so only rows whose 帳號 equals the fixed company name are listed.
        SQL1 = "SELECT   " & LINE_登入權限 & "  FROM LINE_使用者權限管理表 WHERE 帳號 LIKE N'" & LINE_公司名稱 & "'  ORDER BY  姓名"
        Call CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_LINE權限一覽_dgv_清單()
        Call ConnOpen_LINE_SQL()
        ' Lists only permissions whose names start with WS or with the second fixed prefix, sorted
        ' by code.
        SQL1 = "SELECT   權限代號, 權限名稱  FROM LINE_權限一覽表 WHERE (權限名稱 LIKE N'WS%') OR (權限名稱 LIKE N'TORRIDOR%') " &
               "ORDER BY 權限代號"
        Call CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_LINE_新增使用者資料()
        Call ConnOpen_LINE_SQL()
        ' Values must follow LINE_登入權限_IN: name, company, token, language, three phones, the three
        ' channel flags, then linecc(0) to linecc(60) for CC200 to CC260. Booleans concatenate as
        ' True or False, which is the text the recipient search compares with 'True'.
        SQL1 = "INSERT INTO LINE_使用者權限管理表 (" & LINE_登入權限_IN & ") 
                VALUES (N'" & SQL_文字值(LINE_使用者管理表.姓名_tb.Text) & "', N'" & LINE_公司名稱 & "', N'" & SQL_文字值(LINE_使用者管理表.token_tb.Text) & "',N'" & SQL_文字值(LINE_使用者管理表.通知語言_cb.Text) &
               "',N'" & SQL_文字值(LINE_使用者管理表.電話號碼1_tb.Text) & "',N'" & SQL_文字值(LINE_使用者管理表.電話號碼2_tb.Text) & "',N'" & SQL_文字值(LINE_使用者管理表.電話號碼3_tb.Text) & "',N'" & LINE_使用者管理表.Line_cb.Checked &
               "',N'" & LINE_使用者管理表.WhatsApp_cb.Checked & "',N'" & LINE_使用者管理表.Message_cb.Checked & "','" & linecc(0) & "','" & linecc(1) & "','" & linecc(2) & "','" & linecc(3) & "','" & linecc(4) & "','" & linecc(5) & "','" &
      linecc(6) & "','" & linecc(7) & "','" & linecc(8) & "','" & linecc(9) & "','" & linecc(10) & "','" & linecc(11) & "','" & linecc(12) & "','" & linecc(13) & "','" & linecc(14) & "','" & linecc(15) & "','" & linecc(16) & "','" & linecc(17) & "','" & linecc(18) & "','" & linecc(19) & "','" &
      linecc(20) & "','" & linecc(21) & "','" & linecc(22) & "','" & linecc(23) & "','" & linecc(24) & "','" & linecc(25) & "','" & linecc(26) & "','" & linecc(27) & "','" & linecc(28) & "','" & linecc(29) & "','" & linecc(30) & "','" & linecc(31) & "','" & linecc(32) & "','" & linecc(33) & "','" & linecc(34) & "','" &
      linecc(35) & "','" & linecc(36) & "','" & linecc(37) & "','" & linecc(38) & "','" & linecc(39) & "','" & linecc(40) & "','" & linecc(41) & "','" & linecc(42) & "','" & linecc(43) & "','" & linecc(44) & "','" & linecc(45) & "','" & linecc(46) & "','" & linecc(47) & "','" & linecc(48) & "','" & linecc(49) & "','" & linecc(50) & "','" & linecc(51) & "','" & linecc(52) & "','" & linecc(53) & "','" & linecc(54) & "','" & linecc(55) & "','" &
      linecc(56) & "','" & linecc(57) & "','" & linecc(58) & "','" & linecc(59) & "','" & linecc(60) & "')"

        Call CmdSet_For_dr()
    End Sub
    Friend Sub SQL_LINE_搜尋符合通知對象()
        Call ConnOpen_LINE_SQL()
        ' LINE_權限代號 is used as a column name, so it must be one of CC200–CC260. Matching users
        ' come from this company or from TORRIDOR.
        SQL1 = "SELECT  token,通知語言,電話號碼1,電話號碼2,電話號碼3,Line,WhatsApp,Message  FROM LINE_使用者權限管理表 WHERE(" & LINE_權限代號 & "='True' and 姓名 LIKE N'" & SQL_文字值(發送對象) & "' and (帳號 LIKE N'" & LINE_公司名稱 & "'  OR  帳號 LIKE N'TORRIDOR' )    )"
        Call CmdSet_For_DGV()
    End Sub

    Friend Sub SQL_LINE_通知內容()
        Call ConnOpen_LINE_SQL()
        SQL1 = "SELECT  通知格式,變數位置,通知內容1,通知內容2,通知內容3  FROM LINE_通知內容設定表 WHERE (權限代號 LIKE N'" & SQL_文字值(LINE_權限代號) & "')"
        Call CmdSet_For_DGV()
    End Sub
    Friend Sub SQL_LINE_新增發送通知()
        Call ConnOpen_LINE_SQL()
        ' PA201 to PA205 must all be set beforehand; they map in order to token, content, random
        ' code, language and app.
        SQL1 = "INSERT INTO LINE_通知設定表 (token,發送內容,隨機碼,通知語言,發送APP) VALUES (N'" & SQL_文字值(PA201) & "',N'" & SQL_文字值(PA202) & "',N'" & SQL_文字值(PA203) & "',N'" & SQL_文字值(PA204) & "',N'" & SQL_文字值(PA205) & "')"
        Call CmdSet_For_dr()
    End Sub

    ''' <summary>
    ''' Builds a 14-digit local timestamp (year padded to 4, the rest to 2) and appends a random
    ''' 0–999 padded to 4, so a draw of 7 adds 0007. Static keeps one Random across calls so quick
    ''' repeats do not reuse a seed.
    ''' </summary>
    Public Function SQL_LINE_隨機碼()
        Dim LINE_隨機號碼 As String
        Static 隨機 As New Random
        LINE_隨機號碼 = Str(Now.Year).Trim.PadLeft(4, "0") & Str(Now.Month).Trim.PadLeft(2, "0") & Str(Now.Day).Trim.PadLeft(2, "0") & Str(Now.Hour).Trim.PadLeft(2, "0") & Str(Now.Minute).Trim.PadLeft(2, "0") & Str(Now.Second).Trim.PadLeft(2, "0") & Str(隨機.Next(1000)).Trim.PadLeft(4, "0")
        Return LINE_隨機號碼
    End Function
    ''' <summary>
    ''' Looks up recipients into the list grid, then for each row fetches the template, composes
    ''' PA202 and inserts one queued row per enabled channel and non-empty address.
    ''' </summary>
    Friend Sub LINE_通知模塊()
        Dim dt As New DataSet, dt2 As New DataSet
        dt.Clear() : dt2.Clear()
        Call SQL_LINE_搜尋符合通知對象()
        da.Fill(dt)
        LINE_使用者管理表.LINE_需通知清單_dgv.DataSource = dt.Tables(0)
        conn.Close()
        Dim 通知格式, wang1, wang2, wang3, wang4 As String
        Dim 通知內容1, 通知內容2 As String
        ' Empty variables become fixed placeholder text rather than empty strings, so a template
        ' still shows that a value was missing.
        If 通知變數X = "" Then
            通知內容1 = "未設定通知變數X"
        Else
            通知內容1 = 通知變數X
        End If
        If 通知變數Y = "" Then
            通知內容2 = "未設定通知變數Y"
        Else
            通知內容2 = 通知變數Y
        End If
        Dim Line判斷, WhatsApp判斷, Message判斷 As Boolean
        ' Each row's three channel flags are read by column name before the template query rebinds
        ' the content grid.
        For i = 0 To LINE_使用者管理表.LINE_需通知清單_dgv.Rows.Count - 1 Step 1
            Line判斷 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells("Line").Value
            WhatsApp判斷 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells("WhatsApp").Value
            Message判斷 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells("Message").Value

            Call SQL_LINE_通知內容()
            ' dt2 is reused on every pass, but only row 0 of the bound grid is read below.
            da.Fill(dt2)
            LINE_使用者管理表.LINE_通知內容清單_dgv.DataSource = dt2.Tables(0)
            conn.Close()
            ' A recipient is skipped when no template exists for the permission code.
            If LINE_使用者管理表.LINE_通知內容清單_dgv.Rows.Count = 0 Then Continue For

            通知格式 = LINE_使用者管理表.LINE_通知內容清單_dgv.Rows(0).Cells(0).Value
            ' Column 1 is the layout code; A, B and C are template texts from columns 2, 3 and 4,
            ' and X and Y are the caller's variables.
            wang2 = Convert.ToString(LINE_使用者管理表.LINE_通知內容清單_dgv.Rows(0).Cells(1).Value)
            wang3 = Convert.ToString(LINE_使用者管理表.LINE_通知內容清單_dgv.Rows(0).Cells(2).Value)
            wang4 = Convert.ToString(LINE_使用者管理表.LINE_通知內容清單_dgv.Rows(0).Cells(3).Value)
            wang1 = Convert.ToString(LINE_使用者管理表.LINE_通知內容清單_dgv.Rows(0).Cells(4).Value)


            ' For example, layout A+X with A as Temp: and X as 85 gives Temp: 85. A layout
            ' matching no branch leaves PA202 with the value from the previous row or call.
            If wang2 = "A" Then
                PA202 = wang3
            ElseIf wang2 = "X" Then
                PA202 = 通知內容1

            ElseIf wang2 = "A+X" Then
                PA202 = wang3 & 通知內容1

            ElseIf wang2 = "X+A" Then
                PA202 = 通知內容1 & wang3

            ElseIf wang2 = "X+A+Y" Then
                PA202 = 通知內容1 & wang3 & 通知內容2

            ElseIf wang2 = "A+X+B" Then
                PA202 = wang3 & 通知內容1 & wang4

            ElseIf wang2 = "X+A+Y+B" Then
                PA202 = 通知內容1 & wang3 & 通知內容2 & wang4
            ElseIf wang2 = "A+X+B+Y" Then
                PA202 = wang3 & 通知內容1 & wang4 & 通知內容2
            ElseIf wang2 = "A+X+B+Y+C" Then
                PA202 = wang3 & 通知內容1 & wang4 & 通知內容2 & wang1


            End If

            ' Language comes from grid column 1 and applies to every row inserted for this
            ' recipient.
            PA204 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(1).Value
            If Line判斷 = True Then
                ' Every inserted row gets a fresh code of company name, a dash and SQL_LINE_隨機碼.
                PA203 = LINE_公司名稱 & "-" & SQL_LINE_隨機碼()
                ' A Line row is addressed by the token, not a phone number.
                PA201 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(0).Value.ToString
                PA205 = "Line"
                Call SQL_LINE_新增發送通知()
            End If
            ' WhatsApp adds one row for each non-empty phone number, so up to three rows per
            ' recipient.
            If WhatsApp判斷 = True Then
                If LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(2).Value.ToString <> "" Then
                    PA203 = LINE_公司名稱 & "-" & SQL_LINE_隨機碼()
                    PA201 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(2).Value.ToString
                    PA205 = "WhatsApp"
                    Call SQL_LINE_新增發送通知()
                End If
                If LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(3).Value.ToString <> "" Then
                    PA203 = LINE_公司名稱 & "-" & SQL_LINE_隨機碼()
                    PA201 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(3).Value.ToString
                    PA205 = "WhatsApp"
                    Call SQL_LINE_新增發送通知()
                End If
                If LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(4).Value.ToString <> "" Then
                    PA203 = LINE_公司名稱 & "-" & SQL_LINE_隨機碼()
                    PA201 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(4).Value.ToString
                    PA205 = "WhatsApp"
                    Call SQL_LINE_新增發送通知()
                End If

            End If
            ' Message follows the same rule over the same three phone columns, only with a
            ' different app value.
            If Message判斷 = True Then

                If LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(2).Value.ToString <> "" Then
                    PA203 = LINE_公司名稱 & "-" & SQL_LINE_隨機碼()
                    PA201 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(2).Value.ToString
                    PA205 = "Message"
                    Call SQL_LINE_新增發送通知()
                End If
                If LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(3).Value.ToString <> "" Then
                    PA203 = LINE_公司名稱 & "-" & SQL_LINE_隨機碼()
                    PA201 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(3).Value.ToString
                    PA205 = "Message"
                    Call SQL_LINE_新增發送通知()
                End If
                If LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(4).Value.ToString <> "" Then
                    PA203 = LINE_公司名稱 & "-" & SQL_LINE_隨機碼()
                    PA201 = LINE_使用者管理表.LINE_需通知清單_dgv.Rows(i).Cells(4).Value.ToString
                    PA205 = "Message"
                    Call SQL_LINE_新增發送通知()
                End If

            End If
        Next

        ' The variables are reset so a later call that omits them gets the placeholders instead of
        ' this call's values.
        dt.Clear() : dt2.Clear()

        通知變數X = ""
        通知變數Y = ""
    End Sub

End Module
