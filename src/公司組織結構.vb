''' <summary>
''' Shows the company organization as four pairs of tree views, by department, 處, 課 and 組, plus a
''' grid of supervisors for whichever person is picked. The 分流計算 timer, started on Load, builds all
''' the trees once. For each level, a unit query fills a full-name tree and a parallel _1 tree whose
''' unit labels are cut at the first space (組 labels are kept whole). A per-unit query then adds
''' staff names in red under the same index in both trees. Picking a person in a _1 tree finds the
''' same name in its full tree and routes it to 組織圖_tv_AfterSelect; each full-tree handler skips
''' unit nodes by testing a fixed character position, stores the name in PA47 and calls Set_清單1 to
''' fill 主管_dgv. Queries come through shared members (dr, da, conn, PA), so each query is read and
''' closed before the next one is called.
''' </summary>
Public Class 公司組織結構
    Private RI As Integer = -1
    Private SK As String = "要查找的 KEY"
    Dim Str As String = Application.StartupPath() '取執行檔之路徑
    Dim 對話框(15) As String
    ''' <summary>
    ''' Fills 主管_dgv for the person in PA47, uppercases columns 0 and 2, and shortens each 職稱 to the
    ''' text before its first "/". It returns at once when PA47 holds the root company label, which
    ''' the tree handlers pass through because none of their unit-character tests match the root's
    ''' text.
    ''' </summary>
    Private Sub Set_清單1()

        If PA47 = "BLUEFIELD TRADING LIMITED" Then

            Exit Sub

        End If

        Dim ds As New DataSet
        主管_dgv.DataSource = Nothing
        ds.Clear()
        主管_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing '調整欄位標題列高
        主管_dgv.ColumnHeadersHeight = 25

        主管_dgv.AllowUserToAddRows = False

        主管_dgv.RowTemplate.Height = 45


        ' The query routine runs right before da.Fill and conn is closed right after, so this fill
        ' uses whatever adapter and connection state the routine leaves.
        SQL_系統組織結構圖_單位主管1()

        da.Fill(ds)

        主管_dgv.DataSource = ds.Tables(0)
        conn.Close()

        主管_dgv.Columns(0).FillWeight = 100
        主管_dgv.Columns(1).FillWeight = 50
        主管_dgv.Columns(2).FillWeight = 150

        ' AllowUserToAddRows was switched off above, so Rows.Count includes no blank new-row
        ' placeholder, and every row visited holds query values.
        For i As Integer = 0 To 主管_dgv.Rows.Count - 1

            主管_dgv.Item(0, i).Value = 主管_dgv.Item(0, i).Value.ToString.ToUpper() '大寫

            主管_dgv.Item(2, i).Value = 主管_dgv.Item(2, i).Value.ToString.ToUpper() '大寫
            Dim M As String = ""

            Dim V As String = 主管_dgv.Rows(i).Cells("職稱").Value.ToString()

            NN1 = 0
            ' For example, "經理/Manager" yields M = "經理". Text with no "/" is kept up to 20
            ' characters, and an empty value stays empty because Mid past the end returns "". NN1
            ' ends as the kept length.
            For N = 1 To 20
                If N = 1 Then
                    M = Microsoft.VisualBasic.Left(V, N)
                    NN1 = NN1 + 1
                Else
                    If Microsoft.VisualBasic.Mid(V, N, 1) = "/" Then
                        Exit For
                    Else
                        M = M & Microsoft.VisualBasic.Mid(V, N, 1)
                        NN1 = NN1 + 1
                    End If
                End If
            Next
            主管_dgv.Rows(i).Cells("職稱").Value = M
        Next

    End Sub

    ''' <summary>
    ''' Load only attaches the form to the MDI parent, maximizes it and starts 分流計算; the trees are
    ''' built in that timer's first Tick.
    ''' </summary>
    Private Sub 公司組織結構_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.MdiParent = FH_ERP_SYS
        Me.WindowState = FormWindowState.Maximized

        AutoScroll = True

        分流計算.Enabled = True
    End Sub

    ''' <summary>
    ''' Any mouse movement resets timeNow and restarts FH_ERP_SYS.Timer1; switching Enabled off and
    ''' back on restarts the timer's interval from zero.
    ''' </summary>
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True


    End Sub
    ''' <summary>
    ''' Key presses get the same idle reset as mouse movement.
    ''' </summary>
    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress

        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' The timer is disabled first, so the build runs once per Load, and all eight trees are
    ''' cleared so that a rebuild does not duplicate nodes.
    ''' </summary>
    Private Sub 分流計算_Tick(sender As Object, e As EventArgs) Handles 分流計算.Tick
        分流計算.Enabled = False
        組織圖_tv.Nodes.Clear()
        組織圖1_tv.Nodes.Clear()
        組織圖2_tv.Nodes.Clear()
        組織圖3_tv.Nodes.Clear()
        組織圖_1_tv.Nodes.Clear()
        組織圖1_1_tv.Nodes.Clear()
        組織圖2_1_tv.Nodes.Clear()
        組織圖3_1_tv.Nodes.Clear()

        組織圖_tv.Nodes.Add("BLUEFIELD TRADING LIMITED")
        組織圖_1_tv.Nodes.Add("BLUEFIELD TRADING LIMITED")

        ' Units are added to both trees in reader order, so index i under each root refers to the
        ' same unit in 組織圖_tv and 組織圖_1_tv; the staff loop below depends on this.
        SQL_系統組織結構圖_部門()

        Do While (dr.Read())

            組織圖_tv.Nodes(0).Nodes.Add(dr("部門"))
            Dim M As String = ""
            ' The short label keeps the text up to the first space, capped at 20 characters. For
            ' example, "財務部 Finance" becomes "財務部".
            Dim V As String = dr("部門").ToString()
            NN1 = 0

            For N = 1 To 20
                If N = 1 Then
                    M = Microsoft.VisualBasic.Left(V, N)
                    NN1 = NN1 + 1
                Else
                    If Microsoft.VisualBasic.Mid(V, N, 1) = " " Then
                        Exit For
                    Else
                        M = M & Microsoft.VisualBasic.Mid(V, N, 1)
                        NN1 = NN1 + 1
                    End If
                End If
            Next

            組織圖_1_tv.Nodes(0).Nodes.Add(M)

        Loop
        ' Each reader is fully read and conn closed before the next SQL_ routine is called.
        conn.Close()

        For i As Integer = 0 To 組織圖_tv.Nodes(0).Nodes.Count - 1

            ' PA carries the full unit name from the full tree, not the shortened label, into the
            ' staff query.
            PA = 組織圖_tv.Nodes(0).Nodes(i).Text

            SQL_系統組織結構圖_部門_人員()
            ' cou is the index of the staff node just added. It is the same in both trees because
            ' both receive names in the same order, which lets ForeColor be set on the matching
            ' node.
            Dim cou As Integer = 0
            Do While (dr.Read())

                組織圖_tv.Nodes(0).Nodes(i).Nodes.Add((dr("姓名")))

                組織圖_1_tv.Nodes(0).Nodes(i).Nodes.Add(dr("姓名"))
                組織圖_1_tv.Nodes(0).Nodes(i).Nodes(cou).ForeColor = Color.Red

                組織圖_tv.Nodes(0).Nodes(i).Nodes(cou).ForeColor = Color.Red

                cou = cou + 1
            Loop
            conn.Close()
        Next
        組織圖_tv.ExpandAll()
        組織圖_1_tv.ExpandAll()


        組織圖1_tv.Nodes.Add("BLUEFIELD TRADING LIMITED")
        組織圖1_1_tv.Nodes.Add("BLUEFIELD TRADING LIMITED")

        ' The 處 level repeats the department pattern: full names go in 組織圖1_tv, and labels cut at
        ' the first space go in 組織圖1_1_tv.
        SQL_系統組織結構圖_處別1()

        Do While (dr.Read())

            組織圖1_tv.Nodes(0).Nodes.Add(dr("處"))
            Dim M As String = ""
            Dim V As String = dr("處").ToString()
            NN1 = 0

            For N = 1 To 20
                If N = 1 Then
                    M = Microsoft.VisualBasic.Left(V, N)
                    NN1 = NN1 + 1
                Else
                    If Microsoft.VisualBasic.Mid(V, N, 1) = " " Then
                        Exit For
                    Else
                        M = M & Microsoft.VisualBasic.Mid(V, N, 1)
                        NN1 = NN1 + 1
                    End If
                End If
            Next
            組織圖1_1_tv.Nodes(0).Nodes.Add(M)

        Loop
        conn.Close()

        For i As Integer = 0 To 組織圖1_tv.Nodes(0).Nodes.Count - 1

            PA = 組織圖1_tv.Nodes(0).Nodes(i).Text
            SQL_系統組織結構圖_處別_人員()

            Dim cou As Integer = 0
            Do While (dr.Read())


                組織圖1_tv.Nodes(0).Nodes(i).Nodes.Add((dr("姓名")))
                組織圖1_1_tv.Nodes(0).Nodes(i).Nodes.Add(dr("姓名"))
                組織圖1_1_tv.Nodes(0).Nodes(i).Nodes(cou).ForeColor = Color.Red

                組織圖1_tv.Nodes(0).Nodes(i).Nodes(cou).ForeColor = Color.Red
                cou = cou + 1
            Loop
            conn.Close()
        Next
        組織圖1_tv.ExpandAll()
        組織圖1_1_tv.ExpandAll()

        組織圖2_tv.Nodes.Add("BLUEFIELD TRADING LIMITED")
        組織圖2_1_tv.Nodes.Add("BLUEFIELD TRADING LIMITED")

        ' The 課 level repeats the same pattern for 組織圖2_tv and 組織圖2_1_tv.
        SQL_系統組織結構圖_課別1()

        Do While (dr.Read())
            組織圖2_tv.Nodes(0).Nodes.Add(dr("課"))
            Dim M As String = ""
            Dim V As String = dr("課").ToString()
            NN1 = 0
            For N = 1 To 20
                If N = 1 Then
                    M = Microsoft.VisualBasic.Left(V, N)
                    NN1 = NN1 + 1
                Else
                    If Microsoft.VisualBasic.Mid(V, N, 1) = " " Then
                        Exit For
                    Else
                        M = M & Microsoft.VisualBasic.Mid(V, N, 1)
                        NN1 = NN1 + 1
                    End If
                End If
            Next
            組織圖2_1_tv.Nodes(0).Nodes.Add((M))
        Loop
        conn.Close()

        For i As Integer = 0 To 組織圖2_tv.Nodes(0).Nodes.Count - 1

            PA = 組織圖2_tv.Nodes(0).Nodes(i).Text
            SQL_系統組織結構圖_課別_人員()

            Dim cou As Integer = 0

            Do While (dr.Read())

                組織圖2_tv.Nodes(0).Nodes(i).Nodes.Add((dr("姓名")))

                組織圖2_1_tv.Nodes(0).Nodes(i).Nodes.Add(dr("姓名"))
                組織圖2_1_tv.Nodes(0).Nodes(i).Nodes(cou).ForeColor = Color.Red
                組織圖2_tv.Nodes(0).Nodes(i).Nodes(cou).ForeColor = Color.Red

                cou = cou + 1
            Loop
            conn.Close()

        Next
        組織圖2_tv.ExpandAll()
        組織圖2_1_tv.ExpandAll()

        組織圖3_tv.Nodes.Add("BLUEFIELD TRADING LIMITED")
        組織圖3_1_tv.Nodes.Add("BLUEFIELD TRADING LIMITED")

        SQL_系統組織結構圖_組別1()

        ' 組 names are added in full to both trees, unlike the other three levels.
        Do While (dr.Read())

            組織圖3_tv.Nodes(0).Nodes.Add(dr("組"))
            組織圖3_1_tv.Nodes(0).Nodes.Add(dr("組"))

        Loop
        conn.Close()

        For i As Integer = 0 To 組織圖3_tv.Nodes(0).Nodes.Count - 1

            PA = 組織圖3_tv.Nodes(0).Nodes(i).Text
            SQL_系統組織結構圖_組別_人員()

            Dim cou As Integer = 0

            Do While (dr.Read())

                組織圖3_tv.Nodes(0).Nodes(i).Nodes.Add((dr("姓名")))

                組織圖3_1_tv.Nodes(0).Nodes(i).Nodes.Add(dr("姓名"))
                組織圖3_1_tv.Nodes(0).Nodes(i).Nodes(cou).ForeColor = Color.Red

                組織圖3_tv.Nodes(0).Nodes(i).Nodes(cou).ForeColor = Color.Red

                cou = cou + 1
            Loop
            conn.Close()

        Next
        組織圖3_tv.ExpandAll()
        組織圖3_1_tv.ExpandAll()
    End Sub

    ''' <summary>
    ''' Searches depth-first in pre-order from the given collection and returns the first node whose
    ''' text matches exactly, or Nothing. When the same name appears under two units, the node under
    ''' the earlier unit is returned.
    ''' </summary>
    Private Function FindNodeByText(ByVal nodes As TreeNodeCollection, ByVal text As String) As TreeNode
        For Each node As TreeNode In nodes
            If node.Text = text Then
                Return node
            End If

            Dim result As TreeNode = FindNodeByText(node.Nodes, text)
            If result IsNot Nothing Then
                Return result
            End If
        Next

        Return Nothing
    End Function

    Private Sub 組織圖_1_tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles 組織圖_1_tv.AfterSelect
        ' Level 0 is the root, 1 a unit and 2 a person. Only people are looked up; selecting any
        ' other node clears the grid.
        If e.Node.Level = 2 Then
            ' 在 組織圖_tv 中查找具有相同文本的節點
            Dim DD As TreeNode = FindNodeByText(組織圖_tv.Nodes, e.Node.Text)

            If DD IsNot Nothing Then
                ' 找到了匹配的節點，選擇它
                組織圖_tv.SelectedNode = DD
                組織圖_tv_AfterSelect(組織圖_tv, New TreeViewEventArgs(DD))
            End If
        Else
            主管_dgv.DataSource = Nothing
        End If
    End Sub

    Private Sub 組織圖_tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles 組織圖_tv.AfterSelect

        ' Department units are recognized by 部 as the fifth character. Any other text, whether a
        ' person or the root, is treated as a person name.
        Dim a As String = Mid(e.Node.Text, 5, 1)

        Select Case a
            Case "部"
                人員_tb.Text = ""
                級別_tb.Text = ""
                主管_dgv.DataSource = Nothing
                Exit Sub

        End Select

        人員_tb.Text = e.Node.Text
        ' Set_清單1 reads PA47; PA46 is read once it returns and is not assigned in this file.
        PA47 = 人員_tb.Text

        Set_清單1()

        級別_tb.Text = PA46

    End Sub


    Private Sub 組織圖1_1_tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles 組織圖1_1_tv.AfterSelect
        If e.Node.Level = 2 Then
            ' 在 組織圖1_tv 中查找具有相同文本的節點
            Dim DD As TreeNode = FindNodeByText(組織圖1_tv.Nodes, e.Node.Text)

            If DD IsNot Nothing Then
                ' 找到了匹配的節點，選擇它
                組織圖1_tv.SelectedNode = DD
                組織圖_tv_AfterSelect(組織圖1_tv, New TreeViewEventArgs(DD))
            End If
        Else
            主管_dgv.DataSource = Nothing
        End If
    End Sub
    Private Sub 組織圖1_tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles 組織圖1_tv.AfterSelect

        ' Two shapes of 處 labels are told apart here. When character 5 is 工, 處 is checked at
        ' character 7; otherwise it is checked at character 6. A match marks a unit node and
        ' clears the panel.
        Select Case Mid(e.Node.Text, 5, 1)
            Case "工"
                Dim a As String = Mid(e.Node.Text, 7, 1)

                Select Case a
                    Case "處"
                        人員_tb.Text = ""
                        級別_tb.Text = ""

                        主管_dgv.DataSource = Nothing
                        Exit Sub
                End Select
                人員_tb.Text = e.Node.Text

                PA47 = 人員_tb.Text

                Set_清單1()
                級別_tb.Text = PA46
            Case Else
                Dim a As String = Mid(e.Node.Text, 6, 1)

                Select Case a
                    Case "處"
                        人員_tb.Text = ""
                        級別_tb.Text = ""
                        主管_dgv.DataSource = Nothing
                        Exit Sub
                End Select
                人員_tb.Text = e.Node.Text
                PA47 = 人員_tb.Text

                Set_清單1()
                級別_tb.Text = PA46

        End Select

    End Sub


    Private Sub 組織圖2_1_tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles 組織圖2_1_tv.AfterSelect
        If e.Node.Level = 2 Then
            ' 在 組織圖2_tv 中查找具有相同文本的節點
            Dim DD As TreeNode = FindNodeByText(組織圖2_tv.Nodes, e.Node.Text)

            If DD IsNot Nothing Then
                ' 找到了匹配的節點，選擇它
                組織圖2_tv.SelectedNode = DD
                組織圖_tv_AfterSelect(組織圖2_tv, New TreeViewEventArgs(DD))
            End If
        Else
            主管_dgv.DataSource = Nothing
        End If
    End Sub
    Private Sub 組織圖2_tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles 組織圖2_tv.AfterSelect

        ' 課 units are recognized by 課 at character 7; every other node is loaded as a person.
        Dim a As String = Mid(e.Node.Text, 7, 1)

        Select Case a
            Case "課"
                人員_tb.Text = ""
                級別_tb.Text = ""

                主管_dgv.DataSource = Nothing
                Exit Sub
        End Select
        人員_tb.Text = e.Node.Text
        PA47 = 人員_tb.Text

        Set_清單1()
        級別_tb.Text = PA46

    End Sub

    Private Sub 組織圖3_1_tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles 組織圖3_1_tv.AfterSelect
        If e.Node.Level = 2 Then
            ' 在 組織圖3_tv 中查找具有相同文本的節點
            Dim DD As TreeNode = FindNodeByText(組織圖3_tv.Nodes, e.Node.Text)

            If DD IsNot Nothing Then
                ' 找到了匹配的節點，選擇它
                組織圖3_tv.SelectedNode = DD
                組織圖_tv_AfterSelect(組織圖3_tv, New TreeViewEventArgs(DD))
            End If
        Else
            主管_dgv.DataSource = Nothing
        End If
    End Sub
    Private Sub 組織圖3_tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles 組織圖3_tv.AfterSelect

        ' 組 units are recognized by 組 at character 8; every other node is loaded as a person.
        Dim a As String = Mid(e.Node.Text, 8, 1)

        Select Case a
            Case "組"
                人員_tb.Text = ""
                級別_tb.Text = ""

                主管_dgv.DataSource = Nothing
                Exit Sub

        End Select

        人員_tb.Text = e.Node.Text
        PA47 = 人員_tb.Text

        Set_清單1()

        級別_tb.Text = PA46

    End Sub
End Class
