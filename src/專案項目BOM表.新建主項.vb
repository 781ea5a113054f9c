' Splits a typed code into up to six numbered item boxes, creates a new main BOM item, and lets
' the 物料群組1_P panel be dragged with the left mouse button. 新建主項 refuses a duplicate name, then
' reads the last serial and builds the next one. It shows the group dialog and inserts the item
' only when PA40 is non-empty afterwards. The SQL_業務系統管理 calls share dr, conn, PA and PA40 with
' this form, so PA and PA40 must be set before the insert runs.
Partial Public Class 專案項目BOM表
    Inherits System.Windows.Forms.Form

    Sub ParseDataToTextBoxes(input As String)
        ' Dots and dashes both separate pieces and empty pieces are dropped, so "3.12-7" fills
        ' boxes 1–3 with 3, 12 and 7, and the other boxes stay cleared.
        Dim parts() As String = input.Split({"."c, "-"c}, StringSplitOptions.RemoveEmptyEntries)
        ClearAllTextBoxes()
        ' Caps the loop at index 5 so at most six pieces are used; an empty input gives -1 and the
        ' loop does not run.
        Dim limit As Integer = Math.Min(parts.Length - 1, 5)
        For i As Integer = 0 To limit
            Dim num As Integer
            ' A piece that is not a number or lies outside 1–99 leaves its box empty but still
            ' takes up its position.
            If Integer.TryParse(parts(i), num) Then
                If num >= 1 AndAlso num <= 99 Then
                    SetTextBoxValue(i + 1, num.ToString())
                End If
            End If
        Next
    End Sub
    Private Sub ClearAllTextBoxes()
        For i As Integer = 1 To 6
            SetTextBoxValue(i, String.Empty)
        Next
    End Sub
    Private Sub SetTextBoxValue(index As Integer, value As String)
        ' Indexes outside 1–6 match no case and are ignored.
        Select Case index
            Case 1 : 項1_tb.Text = value
            Case 2 : 項2_tb.Text = value
            Case 3 : 項3_tb.Text = value
            Case 4 : 項4_tb.Text = value
            Case 5 : 項5_tb.Text = value
            Case 6 : 項6_tb.Text = value
        End Select
    End Sub

    Private Sub 新建主項()
        SQL_業務系統管理.SQL_BOM表控制_項目查詢()
        If dr.Read Then
            MsgBox("主項目名稱重複，無法存檔!!")
            不再動作1 = True
            Exit Sub
        Else
            不再動作1 = False
        End If

        SQL_業務系統管理.SQL_BOM表控制流水號查詢()
        If dr.Read Then
            ' Takes the last eight characters of the stored serial as the number, so "BOM00000042"
            ' gives 42 and the new serial uses 43.
            EDR = Double.Parse(Microsoft.VisualBasic.Right(dr("流水號").ToString, 8))
        Else
            EDR = 0
        End If
        conn.Close()
        EDR += 1
        ' Pads the number to eight digits after "BOM", so 43 becomes "BOM00000043".
        If EDR < 10 Then
            ESTR = "BOM0000000" & EDR
        ElseIf EDR > 9 And EDR < 100 Then
            ESTR = "BOM000000" & EDR
        ElseIf EDR > 99 And EDR < 1000 Then
            ESTR = "BOM00000" & EDR
        ElseIf EDR > 999 And EDR < 10000 Then
            ESTR = "BOM0000" & EDR
        ElseIf EDR > 9999 And EDR < 100000 Then
            ESTR = "BOM000" & EDR
        ElseIf EDR > 99999 And EDR < 1000000 Then
            ESTR = "BOM00" & EDR
        ElseIf EDR > 999999 And EDR < 10000000 Then
            ESTR = "BOM0" & EDR
        ElseIf EDR > 9999999 Then
            ESTR = "BOM" & EDR
        End If

        PA = ESTR
        ' PA40 is cleared first so that a group left over from an earlier run does not count as a
        ' selection.
        PA40 = ""


        '建立新的主項
        專案項目BOM表_選擇群組.ShowDialog()
        專案項目BOM表_選擇群組.BringToFront()
        If PA40 = "" Then
            MsgBox("沒有選擇群組!!")
            Exit Sub
        End If
        SQL_業務系統管理.SQL_BOM表控制_新增()

        項目流水_tb.Text = PA
        ' The same index is applied to all three group combo boxes, which assumes their item lists
        ' are in the same order; an unknown group leaves them unchanged.
        Dim Index As Integer = 群組碼_cb.Items.IndexOf(PA40) '找要套用項目的索引
        If Index <> -1 Then
            群組碼_cb.SelectedIndex = Index '選中該項
            Me.群組碼中_cb.SelectedIndex = Index '選中該項
            群組碼印_cb.SelectedIndex = Index '選中該項
        End If

        PA40 = ""
    End Sub
    Private Sub 物料群組1_Panel_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles 物料群組1_P.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' e.X and e.Y are relative to the panel, so MouseMove shifts the panel by the
            ' pointer's offset from this grab point, which keeps the point under the cursor.
            OldX = e.X
            OldY = e.Y
            drag = True
        End If
    End Sub
    Private Sub 物料群組1_Panel_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles 物料群組1_P.MouseMove
        If drag = False Then Exit Sub
        物料群組1_P.Left += e.X - OldX
        物料群組1_P.Top += e.Y - OldY
    End Sub

    Private Sub 物料群組1_Panel_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles 物料群組1_P.MouseUp
        drag = False
    End Sub

End Class
