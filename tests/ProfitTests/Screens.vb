Imports System.Reflection
Imports PELDEVO_PROFIT

' Shared by PROFIT's screen tests: file and folder dialogs answered and the screen the program opened last.
Friend Module Screens
    ''' <summary>The screen of that kind that the program opened last.</summary>
    Friend Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Runs a step that opens a file or folder dialog and presses its OK, taking the name set on it beforehand.</summary>
    Friend Sub Choose(stepToRun As Action)
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Namespace = "System.Windows.Forms" AndAlso f.GetType().Name <> "MessageBoxForm" AndAlso f.Visible Then
                        Dim ok = Buttons(f).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open")
                        If ok Is Nothing Then f.DialogResult = DialogResult.OK Else ok.PerformClick()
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
    End Sub

    Private Function Buttons(parent As Control) As IEnumerable(Of Button)
        Return parent.Controls.OfType(Of Button)().Concat(parent.Controls.Cast(Of Control)().SelectMany(Function(c) Buttons(c)))
    End Function

End Module
