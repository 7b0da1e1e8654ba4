Imports System.Reflection
Imports PELDEVO_PROFIT

' Shared by the entry screens' tests (receipts, payments, bank, cash, customers, service, SMS, members):
' a grid's button cell is clicked as a user clicks it, and a screen is shut.
Friend Module EntryScreens
    ''' <summary>Makes the cell current and raises the grid's CellClick and CellContentClick, as a click on a
    ''' button cell does (the screens handle one or the other).</summary>
    Friend Sub ClickButtonCell(grid As DataGridView, row As Integer, col As Integer)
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

End Module
