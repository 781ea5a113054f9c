Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test code on one UI thread with a message loop, as the program runs: the program's default
''' form instances (My.Forms) belong to the thread that makes them, so every test step goes through
''' Ui.Run. A timer on that thread answers the modal windows the code opens (MsgBox, InputBox, the
''' program's own dialogs) from the scripts a test gives, and records what they said.
''' </summary>
Friend Module Ui
    Private marshal As Control
    Private ReadOnly started As New ManualResetEvent(False)
    Private WithEvents driver As System.Windows.Forms.Timer

    ''' <summary>Texts of every message box shown, oldest first.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for InputBox, in order; an empty queue answers Cancel ("").</summary>
    Public ReadOnly Inputs As New Queue(Of String)
    ''' <summary>Buttons to press in message boxes ("Yes", "No", "OK"); empty presses the first.</summary>
    Public ReadOnly Answers As New Queue(Of String)
    Private ReadOnly handlers As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly seen As New Dictionary(Of Form, DateTime)

    ''' <summary>The program's default form instances on the UI thread.</summary>
    Public ReadOnly Property Forms As Global.FH_ERP_SYS.My.MyProject.MyForms
        Get
            Return Global.FH_ERP_SYS.My.MyProject.Forms
        End Get
    End Property

    Private Sub Start()
        SyncLock started
            If marshal IsNot Nothing Then Return
            Dim t As New Thread(
                Sub()
                    marshal = New Control()
                    marshal.CreateControl()
                    Dim h = marshal.Handle
                    driver = New System.Windows.Forms.Timer With {.Interval = 50}
                    driver.Start()
                    started.Set()
                    Application.Run()
                End Sub)
            t.IsBackground = True
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            started.WaitOne()
        End SyncLock
    End Sub

    ''' <summary>Runs the step on the UI thread and waits for it; its exception is rethrown here.</summary>
    Public Sub Run(stepToRun As Action)
        Start()
        Dim err As Exception = Nothing
        marshal.Invoke(New MethodInvoker(
            Sub()
                Try
                    stepToRun()
                Catch ex As Exception
                    err = ex
                End Try
            End Sub))
        If err IsNot Nothing Then Throw New Exception("UI step failed: " & err.Message, err)
    End Sub

    Public Function Run(Of T)(stepToRun As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = stepToRun())
        Return result
    End Function

    ''' <summary>Lets the UI thread work (timers, Shown events) for the given time.</summary>
    Public Sub Pump(milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Run(Sub()
                Do While DateTime.Now < until
                    Application.DoEvents()
                    Thread.Sleep(10)
                Loop
            End Sub)
    End Sub

    ''' <summary>Pumps until the condition holds (checked on the UI thread) or the time runs out.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 10000) As Boolean
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            If Run(condition) Then Return True
            If DateTime.Now > until Then Return False
            Pump(50)
        Loop
    End Function

    ''' <summary>The next time a modal form of type T opens, the action handles it (fill it, click a button).</summary>
    Public Sub WhenShown(Of T As Form)(action As Action(Of T))
        SyncLock handlers
            handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(CType(f, T))))
        End SyncLock
    End Sub

    ''' <summary>Forgets the answers and messages of an earlier test.</summary>
    Public Sub Reset()
        SyncLock handlers
            handlers.Clear()
        End SyncLock
        Messages.Clear()
        Inputs.Clear()
        Answers.Clear()
    End Sub

    ''' <summary>Raises a control's event the way Windows Forms does, through its protected On(Event) method.</summary>
    Public Sub Raise(control As Object, onMethod As String, args As EventArgs)
        control.GetType().GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
    End Sub

    ''' <summary>A user's click on a grid cell: selects it and raises CellClick and CellContentClick.</summary>
    Public Sub ClickCell(grid As DataGridView, rowIndex As Integer, Optional column As Object = 0)
        Dim col = If(TypeOf column Is String, grid.Columns(CStr(column)).Index, CInt(column))
        If rowIndex >= 0 Then grid.CurrentCell = grid.Rows(rowIndex).Cells(col)
        Dim args As New DataGridViewCellEventArgs(col, rowIndex)
        Raise(grid, "OnCellClick", args)
        Raise(grid, "OnCellContentClick", args)
    End Sub

    ''' <summary>A user's click as the grid sees it: a mouse press and release on the cell, so the grid makes it
    ''' current (in EditOnEnter opening its editor) before it raises CellClick.</summary>
    Public Sub MouseClickCell(grid As DataGridView, rowIndex As Integer, column As String)
        Dim r = grid.GetCellDisplayRectangle(grid.Columns(column).Index, rowIndex, False)
        Dim at As New MouseEventArgs(MouseButtons.Left, 1, r.X + 3, r.Y + 3, 0)
        Raise(grid, "OnMouseDown", at)
        Raise(grid, "OnMouseUp", at)
    End Sub

    Public Function LastMessage() As String
        Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
    End Function

    Private Sub 重新顯示(sender As Object, e As EventArgs)
        Dim f = CType(sender, Form)
        If Not f.Visible Then
            seen.Remove(f)
            RemoveHandler f.VisibleChanged, AddressOf 重新顯示
        End If
    End Sub

    Private Sub driver_Tick(sender As Object, e As EventArgs) Handles driver.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If seen.ContainsKey(f) Then
                ' A dialog that its handler left open (or that failed) would hold the test for ever.
                If DateTime.Now - seen(f) > TimeSpan.FromSeconds(30) Then
                    Messages.Add("timed out " & f.GetType().Name)
                    seen(f) = DateTime.Now
                    f.Close()
                End If
                Continue For
            End If
            seen.Add(f, DateTime.Now)
            ' A dialog closed and shown again between two ticks is answered again.
            AddHandler f.VisibleChanged, AddressOf 重新顯示
            Dim typeName = f.GetType().Name
            If typeName = "MessageBoxForm" Then
                Dim text = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                Messages.Add(text)
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim wanted = If(Answers.Count > 0, Answers.Dequeue(), "")
                Dim target = buttons.FirstOrDefault(Function(b) wanted <> "" AndAlso b.Text.Contains(wanted))
                If target Is Nothing Then target = buttons.First()
                target.PerformClick()
                Continue For
            End If
            Dim handler As Action(Of Form) = Nothing
            SyncLock handlers
                Dim i = handlers.FindIndex(Function(p) p.Key.IsInstanceOfType(f))
                If i >= 0 Then handler = handlers(i).Value : handlers.RemoveAt(i)
            End SyncLock
            If handler IsNot Nothing Then
                ' Posted, so this tick returns first and the timer can answer what the handler opens.
                marshal.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            handler(f)
                        Catch ex As Exception
                            Messages.Add("failed " & f.GetType().Name & ": " & ex.Message)
                            f.Close()
                        End Try
                    End Sub))
            ElseIf f.GetType().Assembly Is GetType(Form).Assembly AndAlso f.Controls.OfType(Of TextBox)().Any() Then
                ' Microsoft.VisualBasic's InputBox: a plain Form with a TextBox and OK/Cancel.
                Dim answer = If(Inputs.Count > 0, Inputs.Dequeue(), Nothing)
                If answer Is Nothing Then
                    f.Controls.OfType(Of Button)().First(Function(b) b.Text.Contains("Cancel")).PerformClick()
                Else
                    f.Controls.OfType(Of TextBox)().First().Text = answer
                    f.Controls.OfType(Of Button)().First(Function(b) b.Text.Contains("OK")).PerformClick()
                End If
            Else
                Messages.Add("closed " & typeName)
                f.Close()
            End If
        Next
        For Each f In seen.Keys.Where(Function(k) k.IsDisposed OrElse Not k.Visible).ToList()
            seen.Remove(f)
        Next
    End Sub
End Module
