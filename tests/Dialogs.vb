Imports System.Reflection

' Shared by both test projects: a user's input raised through the screens' own handlers (buttons, keys, grid
' cells, closing) and the message boxes and folder dialogs a step shows answered, the way a user would.
Friend Module Dialogs
    Private Watching As Boolean

    Friend Function Answer(reply As DialogResult, stepToRun As Action) As List(Of String)
        ClearDisposed()
        Dim shown As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If box.GetType().Name = "MessageBoxForm" AndAlso answered.Add(box) Then
                        Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        shown.Add(box.Text & "|" & CStr(text.GetValue(box)))
                        box.DialogResult = reply
                    ElseIf box.Text = "Browse For Folder" Then
                        ' A folder dialog is answered OK on the folder the test set as its SelectedPath.
                        box.DialogResult = DialogResult.OK
                    End If
                Next
            End Sub
        watcher.Start()
        Try
            stepToRun()
        Finally
            watcher.Stop()
            watcher.Dispose()
        End Try
        Return shown
    End Function

    ''' <summary>Starts a test on a clean screen: the screens an earlier test left open are disposed (so the
    ''' default instances come new), and what Mono still delivers to a disposed screen is dropped.</summary>
    Friend Sub CloseAll()
        If Not Watching Then
            Watching = True
            AddHandler Application.ThreadException,
                Sub(sender, e)
                    If Not TypeOf e.Exception Is ObjectDisposedException Then Console.WriteLine(e.Exception)
                End Sub
        End If
        For Each leftOpen In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.IsDisposed).ToList()
            If Not leftOpen.IsDisposed Then leftOpen.Dispose()
        Next
        ClearDisposed()
    End Sub

    ' Under Mono a closed screen whose MDI parent was never shown can stay in Application.OpenForms, disposed,
    ' and the next modal dialog then returns at once: such forms are taken out.
    Private Sub ClearDisposed()
        Dim open = Application.OpenForms
        Dim remove = open.GetType().GetMethod("Remove", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each gone In open.Cast(Of Form)().Where(Function(f) f.IsDisposed).ToList()
            remove.Invoke(open, {gone})
        Next
    End Sub

    ''' <summary>Runs a step that opens the program's report viewer (PrintBill) and returns what the viewer shows,
    ''' closing it as a user would.</summary>
    Friend Function Viewed(stepToRun As Action) As String
        Dim shown As String = Nothing
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                For Each viewer In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "PrintBill" AndAlso f.Visible).ToList()
                    shown = viewer.Controls.Find("crvbill", True).Single().Text
                    viewer.Close()
                Next
            End Sub
        watcher.Start()
        Try
            stepToRun()
        Finally
            watcher.Stop()
            watcher.Dispose()
        End Try
        Return shown
    End Function

    ''' <summary>Raises a control's Click as a user's click does, also where the control is not on screen
    ''' (a screen whose MDI parent the test does not show).</summary>
    Friend Sub Press(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub
    ''' <summary>What closing a screen does to its entry (its FormClosing). Mono raises none for an MDI child whose
    ''' parent is not shown, and closing one there breaks later message boxes, so the window itself stays.</summary>
    Friend Sub CloseScreen(screen As Form)
        Raise(screen, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
    End Sub

    Friend Sub ClickCell(grid As DataGridView, row As Integer, col As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        Raise(grid, "OnCellContentClick", New DataGridViewCellEventArgs(col, row))
    End Sub

    ''' <summary>Double-clicks a grid cell as a user does: the pointer moves onto the cell and the grid's window
    ''' receives the button messages of a double-click (down, up, double-click, up).</summary>
    Friend Sub DoubleClickCell(grid As DataGridView, row As Integer, col As Integer)
        MouseOnCell(grid, row, col, {&H201, &H202, &H203, &H202})
    End Sub

    ''' <summary>Ticks or unticks a check-box cell as a click of the mouse on it does (button down, up).</summary>
    Friend Sub Tick(grid As DataGridView, row As Integer, col As Integer)
        MouseOnCell(grid, row, col, {&H201, &H202})
    End Sub

    Private Sub MouseOnCell(grid As DataGridView, row As Integer, col As Integer, messages As Integer())
        Dim cell = grid.GetCellDisplayRectangle(col, row, False)
        Dim x = cell.X + cell.Width \ 2, y = cell.Y + cell.Height \ 2
        Cursor.Position = grid.PointToScreen(New Drawing.Point(x, y))
        For Each msg In messages
            grid.WindowTarget.OnMessage(Message.Create(grid.Handle, msg, New IntPtr(If(msg = &H202, 0, 1)), New IntPtr(y << 16 Or x)))
        Next
    End Sub

    Friend Sub Key(control As Control, key As Char)
        Raise(control, "OnKeyPress", New KeyPressEventArgs(key))
    End Sub

    Friend Sub KeyDown(control As Control, key As Keys)
        Raise(control, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    Friend Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

End Module
