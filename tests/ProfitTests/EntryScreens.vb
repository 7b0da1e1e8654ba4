Imports System.Reflection
Imports PELDEVO_PROFIT

' Shared by the entry screens' tests (receipts, payments, bank, cash, customers, service, SMS, members):
' a grid's cell is clicked as a user clicks it, and the report viewer's text is read as a user sees it.
Friend Module EntryScreens
    ''' <summary>Makes the cell current and raises the grid's CellClick and CellContentClick, as a click on a
    ''' button cell does (the screens handle one or the other).</summary>
    Friend Sub ClickCell(grid As DataGridView, row As Integer, col As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        Dim args As New DataGridViewCellEventArgs(col, row)
        For Each raiser In {"OnCellClick", "OnCellContentClick"}
            GetType(DataGridView).GetMethod(raiser, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {args})
        Next
    End Sub

    ''' <summary>Closes a screen and lets its closing messages through before the next screen opens (Mono
    ''' otherwise hands them to the next window shown while the MDI parent is hidden).</summary>
    Friend Sub Shut(screen As Form)
        screen.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>Runs a step that opens the report viewer (PrintBill) and returns the text it showed, closing it
    ''' as a user would.</summary>
    Friend Function Viewed(stepToRun As Action) As String
        Dim shown As String = Nothing
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                For Each viewer In Application.OpenForms.OfType(Of PrintBill)().ToList()
                    shown = viewer.crvbill.Text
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
End Module
