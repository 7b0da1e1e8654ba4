Imports System.Reflection

' Shared by both test projects: presses a screen's buttons and answers the message boxes and folder dialogs a
' step shows, the way a user would, returning each message box as "caption|message".
Friend Module Dialogs
    Friend Function Answer(reply As DialogResult, stepToRun As Action) As List(Of String)
        ' Under Mono a closed screen whose MDI parent was never shown can stay in Application.OpenForms,
        ' disposed, and the next modal dialog then returns at once: such forms are taken out first.
        Dim open = Application.OpenForms
        Dim remove = open.GetType().GetMethod("Remove", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each gone In open.Cast(Of Form)().Where(Function(f) f.IsDisposed).ToList()
            remove.Invoke(open, {gone})
        Next
        Dim shown As New List(Of String)
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If box.GetType().Name = "MessageBoxForm" Then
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

    ''' <summary>Raises a control's Click as a user's click does, also where the control is not on screen
    ''' (a screen whose MDI parent the test does not show).</summary>
    Friend Sub Press(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub
End Module
