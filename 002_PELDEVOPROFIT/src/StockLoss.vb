' Records stock losses for a chosen date: the user picks an item by name, barcode or a
' specification list, then enters a reason, quantity and amount. Each saved entry is inserted into
' STOCKLOSS and subtracted from that item's stock in ITEMS. Settings from FORMAT are read first on
' load and control quantity decimals, the currency label, barcode-first entry, VAT handling of the
' amount and whether zero-stock rows are listed. The grid dgPay mirrors the day's STOCKLOSS rows.
' Its Edit column loads a row back into the fields and switches cmdAdd to updating, while its
' Delete column restores the stock and removes the row. Flag fields such as BC, barcodePress,
' SpecListClick and EnAlt carry state between event handlers that trigger one another when code
' sets control text.
Imports System.Data.SqlClient
Public Class StockLoss
    Dim cr As String
    Dim BarCode As String
    Dim VATMethod As String
    ''' <summary>
    ''' j is the grid row loaded by Edit, which cmdAdd_Click removes once the edit is saved; idu is
    ''' the per-date ID of the entry being saved, edited or deleted.
    ''' </summary>
    Dim j, idu As Integer
    ''' <summary>
    ''' Set to 1 by Ctrl+Enter so the Enter keystroke that follows in cmbcat or cmbReason is
    ''' swallowed once, after which the flag goes back to 0.
    ''' </summary>
    Dim EnAlt As Integer
    Dim QtyDecimal As Integer
    ''' <summary>
    ''' ItemRate and ItemVAt feed the amount computed whenever the quantity changes; catgen resets
    ''' them, and barcode or list lookups overwrite the rate.
    ''' </summary>
    Dim tot, OrgValue, ItemRate, ItemVAt, RateVal As Double
    ''' <summary>
    ''' BC is 1 only while txtBarCode holds a code found by a barcode lookup or a list selection; at
    ''' 0, cmdAdd_Click discards whatever text is in an enabled txtBarCode.
    ''' </summary>
    Dim BC As Integer = 0
    Dim OrgUnit As String
    ''' <summary>
    ''' barcodePress is True during a barcode lookup so cmbItemSpec_TextChanged keeps the code;
    ''' SpecListClick does the same during a list selection and also skips the list requery.
    ''' </summary>
    Dim barcodePress As Boolean = False
    Dim SpecListClick As Boolean = False
    ''' <summary>
    ''' Loaded from FORMAT.ShowZeroStock; when False, catgen lists only item rows whose Stock is not
    ''' zero.
    ''' </summary>
    Dim ZeroStock As Boolean

    Private Sub StockLoss_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then
            EnAlt = 1
            cmdAdd_Click(sender, e) 'Adding with save option
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub StockLoss_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer

        ' currncy must run before display, because display formats quantities with QtyDecimal,
        ' which currncy reads from FORMAT.
        currncy()
        Beginer()
        display()
        ReasonAdder()
    End Sub
    Private Sub Beginer()
        Dim cn As New SqlConnection
        Dim comm As SqlCommand
        Dim dr As SqlDataReader

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand
        cmbcat.Items.Clear()
        ' Fills the item combo with each present item name once; the open reader is closed
        ' together with the connection.
        comm.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE Present=1"
        dr = comm.ExecuteReader
        comm.Dispose()
        While dr.Read
            cmbcat.Items.Add(dr("Name").ToString)
        End While
        cn.Close()
    End Sub
    Private Sub ReasonAdder()
        Dim cn As New SqlConnection
        Dim comm As SqlCommand
        Dim dr As SqlDataReader

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand
        ' GROUP BY yields each stored reason once, so the combo offers every reason used before;
        ' ReArrange calls this again so a newly typed reason appears after saving.
        comm.CommandText = "SELECT Reason FROM STOCKLOSS GROUP BY Reason"
        dr = comm.ExecuteReader
        comm.Dispose()
        cmbReason.Items.Clear()
        While dr.Read
            cmbReason.Items.Add(dr("Reason").ToString)
        End While
        dr.Close()
        cn.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' A code in txtBarCode is kept only when BC is 1, meaning it came from a lookup or the
        ' spec list; a hand-typed code is dropped. In edit mode the box is disabled and its text
        ' is kept.
        If BC = 0 And txtBarCode.Enabled = True Then
            txtBarCode.Text = ""
        End If

        If cmbcat.Text.Trim = "" Then
            MsgBox("Don't leave the Item field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbcat.Focus()
            Exit Sub
        End If
        If txtQty.Text.Trim = "" Then
            MsgBox("Don't leave the Quantity field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtQty.Focus()
            Exit Sub
        End If
        If txtamt.Text.Trim.Replace(",", "") = "" Then
            MsgBox("Don't leave the Amount field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtamt.Focus()
            Exit Sub
        End If
        If cmbUnit.Text.Trim = "" Then
            MsgBox("Don't leave the Unit field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbUnit.Focus()
            Exit Sub
        End If

        ' When the chosen item has specification rows (listSpec not empty), both specification and
        ' code are required, and the specification message wins when both are blank. Items without
        ' specification rows skip this check.
        If listSpec.Items.Count > 0 And (txtBarCode.Text.Trim = "" Or cmbItemSpec.Text.Trim = "") Then
            If cmbItemSpec.Text.Trim = "" Then
                MsgBox("*Don't leave the Specification field blank.", MsgBoxStyle.Exclamation, "Validation")
                cmbItemSpec.Focus()

            ElseIf txtBarCode.Text.Trim = "" Then
                MsgBox("*Don't leave the ItemCode field blank.", MsgBoxStyle.Exclamation, "Validation")
                txtBarCode.Focus()
            End If
        Else

            ' The button caption is the mode switch: the grid's Edit link sets "Save Edit" and
            ' ReArrange restores "Add entry". An edit only rewrites the STOCKLOSS row, and stock
            ' is left alone because quantity, unit and item fields are disabled while editing.
            If cmdAdd.Text = "Save Edit" Then
                updater()
                ' The old grid row is removed here and re-added below with the new values.
                dgPay.Rows.RemoveAt(j)
            Else
                saver()
                StockChangerSaver()
            End If
            BC = 0
            barcodePress = False

            ' Column 10 holds quantity divided by txtValue, the figure taken off stock; e.g.
            ' quantity "1,250.5" with txtValue "1" gives 1250.5. Column 11 holds idu so Edit and
            ' Delete can find the database row.
            dgPay.Rows.Add("Edit", "Delete", txtBarCode.Text.Trim, cmbcat.Text.Trim, cmbItemSpec.Text.Trim, lblBatch.Text.Trim, cmbReason.Text.Trim, FormatNumber(Val(txtQty.Text.Trim.Replace(",", "")), QtyDecimal), cmbUnit.Text.Trim, FormatNumber(Val(txtamt.Text.Trim.Replace(",", "")), 2), Val(txtQty.Text.Trim.Replace(",", "")) / Val(txtValue.Text.Trim.Replace(",", "")), idu)

            ' After sorting the grid, ReArrange clears the fields and returns the form to insert
            ' mode.
            dgPay.Sort(Column5, System.ComponentModel.ListSortDirection.Ascending)
            ReArrange()
        End If
    End Sub
    Private Sub StockChangerSaver()
        Dim cn As New SqlConnection
        Dim comm As SqlCommand

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand
        ' Subtracts the same quantity-over-txtValue figure that saver stores as UnitValue, so
        ' StockChangerDeleter can later add back exactly that. LIKE without wildcards compares the
        ' code and batch text as given; a % or _ in that text would act as a wildcard.
        comm.CommandText = "UPDATE ITEMS SET Stock=Stock-@Qty WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
        comm.Parameters.AddWithValue("@Qty", Val(txtQty.Text.Trim.Replace(",", "")) / Val(txtValue.Text.Trim.Replace(",", "")))
        comm.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)
        comm.Parameters.AddWithValue("@Batch", lblBatch.Text.Trim)
        comm.ExecuteNonQuery()
        comm.Dispose()
        cn.Close()
    End Sub
    Private Sub StockChangerDeleter()
        Dim cn As New SqlConnection
        Dim comm As SqlCommand

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand
        comm.CommandText = "UPDATE ITEMS SET Stock=Stock+@Qty WHERE ItemCode LIKE @ItemCode AND  Batch LIKE @Batch"
        ' Reads CurrentRow, so it must run before the grid row is removed; it adds column 10
        ' (UnitValue) back to the ITEMS row matching column 2 (code) and column 5 (batch).
        comm.Parameters.AddWithValue("@Qty", Val(dgPay.CurrentRow.Cells(10).Value.ToString.Replace(",", "")))
        comm.Parameters.AddWithValue("@ItemCode", dgPay.CurrentRow.Cells(2).Value.ToString)
        comm.Parameters.AddWithValue("@Batch", dgPay.CurrentRow.Cells(5).Value.ToString)
        comm.ExecuteNonQuery()
        comm.Dispose()
        cn.Close()
    End Sub
    Private Sub ReArrange()
        cmbcat.Enabled = True
        cmbItemSpec.Enabled = True
        txtQty.Enabled = True
        cmbUnit.Enabled = True
        txtBarCode.Enabled = True
        txtBarCode.Text = ""
        lblBatch.Text = ""
        cmbReason.Text = ""
        ' Setting SelectedIndex to -1 can raise cmbcat_SelectedIndexChanged, which runs catgen
        ' with an empty name and clears the dependent fields and the spec list.
        cmbcat.SelectedIndex = -1
        txtQty.Text = ""
        txtValue.Text = ""
        cmbUnit.Items.Clear()
        ' The amount is cleared after the quantity because clearing txtQty fires
        ' txtQty_TextChanged, which writes "0.00" into txtamt.
        txtamt.Text = ""

        cmdAdd.Text = "Add entry"
        If BarCode = "Yes" Then
            txtBarCode.TabStop = True
            cmbcat.TabStop = False
            txtBarCode.Focus()
        Else
            cmbcat.Focus()
        End If

        ReasonAdder()
    End Sub
    Private Sub updater()
        Dim cn As New SqlConnection
        Dim comm As SqlCommand
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand
        ' Rows are keyed by LossDate plus ID. All fields are written back, though only reason and
        ' amount can differ in practice because the others are disabled during an edit.
        comm.CommandText = "UPDATE STOCKLOSS SET Category=@Category, ItemSpec=@ItemSpec, ItemCode=@ItemCode, Batch=@Batch, Reason=@Reason, Quantity=@Quantity, Unit=@Unit, Amount=@Amount WHERE LossDate=@LossDate AND ID=@ID"
        comm.Parameters.AddWithValue("@Category", cmbcat.Text.Trim)
        comm.Parameters.AddWithValue("@ItemSpec", cmbItemSpec.Text.Trim)
        comm.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)
        comm.Parameters.AddWithValue("@Batch", lblBatch.Text.Trim)
        comm.Parameters.AddWithValue("@Reason", cmbReason.Text.Trim)
        comm.Parameters.AddWithValue("@Quantity", Val(txtQty.Text.Trim.Replace(",", "")))
        comm.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
        comm.Parameters.AddWithValue("@Amount", Val(txtamt.Text.Trim.Replace(",", "")))
        ' saver, display, updater and deleter all pass the date as CStr text, so they must format
        ' it the same way to reach the same rows.
        comm.Parameters.AddWithValue("@LossDate", CStr(dtDate.Value))
        comm.Parameters.AddWithValue("@ID", idu)
        comm.ExecuteNonQuery()
        comm.Dispose()
        cn.Close()
    End Sub
    Private Sub display()
        Dim cn As New SqlConnection
        Dim comm As SqlCommand
        Dim dr As SqlDataReader

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand
        ' Loads the date's entries into the same twelve-column layout that cmdAdd_Click builds,
        ' with UnitValue in column 10 and ID in column 11.
        comm.CommandText = "SELECT * FROM STOCKLOSS WHERE LossDate=@LossDate"
        comm.Parameters.AddWithValue("@LossDate", CStr(dtDate.Value))
        dr = comm.ExecuteReader
        ' The grid is cleared even when the date has no entries, so an empty day shows an empty
        ' grid.
        dgPay.Rows.Clear()
        While dr.Read
            dgPay.Rows.Add("Edit", "Delete", dr("ItemCode").ToString, dr("Category").ToString, dr("ItemSpec").ToString, dr("Batch").ToString, dr("Reason").ToString, FormatNumber(dr("Quantity"), QtyDecimal), dr("Unit").ToString, FormatNumber(dr("Amount"), 2), dr("UnitValue"), dr("ID").ToString)
        End While
        comm.Dispose()
        dr.Close()
        cn.Close()
    End Sub

    Private Sub currncy()
        Dim cn As New SqlConnection
        Dim comm As SqlCommand
        Dim dr As SqlDataReader

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand
        ' Only the first FORMAT row is read, and the field reads below need that row to exist.
        comm.CommandText = "SELECT * FROM FORMAT"
        dr = comm.ExecuteReader
        dr.Read()
        comm.Dispose()
        cr = dr("Currency").ToString
        QtyDecimal = dr("QtyDecimal")
        BarCode = dr("BarCode").ToString
        VATMethod = dr("InputVATMethod").ToString
        ZeroStock = dr("ShowZeroStock")
        dr.Close()
        cn.Close()

        lblamt.Text = "*Amount(" & cr & ") :"
        dgPay.Columns(9).HeaderText = "Amount(" & cr & ")"
        ' With BarCode "Yes", the tab order starts at txtBarCode and skips cmbcat, so scanning
        ' becomes the first step of each entry.
        If BarCode = "Yes" Then
            txtBarCode.TabStop = True
            cmbcat.TabStop = False
            txtBarCode.Focus()
        Else
            cmbcat.Focus()
        End If

    End Sub

    Private Sub saver()
        Dim cn As New SqlConnection
        Dim comm As SqlCommand
        Dim dr As SqlDataReader

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand
        Dim dtCheck As Date = Date.Parse(dtDate.Value)
        ' Next ID within the day: ISNULL turns an empty day into 0, so the first loss of a date
        ' gets ID 1; with IDs 1 to 3 already stored, idu becomes 4. idu stays in the field for the
        ' grid row cmdAdd_Click adds.
        comm.CommandText = "SELECT ISNULL(MAX(ID),0) AS ID FROM STOCKLOSS WHERE LossDate=@LossDate"
        comm.Parameters.AddWithValue("@LossDate", CStr(dtCheck))
        dr = comm.ExecuteReader
        comm.Dispose()
        If dr.Read Then
            idu = dr("ID") + 1
        End If
        dr.Close()
        ' VALUES is positional, so the parameter order here must follow the STOCKLOSS column
        ' order.
        comm.CommandText = "INSERT INTO STOCKLOSS VALUES(@LossDate,@Category,@Reason,@Quantity,@Unit,@Amount,@UnitValue,@ID,@ItemCode,@ItemSpec,@Batch)"
        comm.Parameters.Clear()
        comm.Parameters.AddWithValue("@LossDate", CStr(Date.Parse(dtDate.Value)))
        comm.Parameters.AddWithValue("@Category", cmbcat.Text.Trim)
        comm.Parameters.AddWithValue("@Reason", cmbReason.Text.Trim)
        comm.Parameters.AddWithValue("@Quantity", Val(txtQty.Text.Trim.Replace(",", "")))
        comm.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
        comm.Parameters.AddWithValue("@Amount", Val(txtamt.Text.Trim.Replace(",", "")))
        ' UnitValue is quantity over txtValue, the same figure StockChangerSaver subtracts and
        ' StockChangerDeleter later adds back.
        comm.Parameters.AddWithValue("@UnitValue", Val(txtQty.Text.Trim.Replace(",", "")) / Val(txtValue.Text.Replace(",", "")))
        comm.Parameters.AddWithValue("@ID", idu)
        comm.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)
        comm.Parameters.AddWithValue("@ItemSpec", cmbItemSpec.Text.Trim)
        comm.Parameters.AddWithValue("@Batch", lblBatch.Text.Trim)
        comm.ExecuteNonQuery()
        comm.Dispose()
        cn.Close()
    End Sub
    Private Sub deleter()
        Dim cn As New SqlConnection
        Dim comm As SqlCommand


        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand
        ' idu must already hold the row's ID, which the Delete link takes from grid column 11.
        comm.CommandText = "DELETE FROM STOCKLOSS WHERE LossDate=@LossDate AND ID=@ID"
        comm.Parameters.AddWithValue("@LossDate", CStr(dtDate.Value))
        comm.Parameters.AddWithValue("@ID", idu)
        comm.ExecuteNonQuery()
        comm.Dispose()
        cn.Close()
    End Sub

    Private Sub txtamt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtamt.KeyPress
        ' Enter saves the entry. Otherwise only digits, backspace and a single decimal point pass;
        ' commas are refused, and formatted amounts have theirs stripped with Replace before Val
        ' reads them.
        If e.KeyChar = Chr(13) Then
            cmdAdd_Click(sender, e)
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                Dim i As Integer
                ' Scans the current text for an existing point; e.g. with "12.5" typed, another
                ' "." beeps and is dropped, even if the existing point is selected for
                ' replacement.
                For i = 1 To Len(txtamt.Text)
                    If Mid(txtamt.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub cmbDistributor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            dtDate.Focus()
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub dgPay_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPay.CellContentClick
        ' Any exception raised while loading or deleting a row is caught and discarded without a
        ' message.
        Try
            With dgPay
                ' j comes from the current cell and is kept for cmdAdd_Click, which removes this
                ' row once the edit is saved.
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    txtBarCode.Text = .Rows(j).Cells(2).Value.ToString
                    cmbcat.Text = .Rows(j).Cells(3).Value.ToString
                    cmbItemSpec.Text = .Rows(j).Cells(4).Value.ToString
                    lblBatch.Text = .Rows(j).Cells(5).Value.ToString
                    cmbReason.Text = .Rows(j).Cells(6).Value.ToString
                    txtQty.Text = .Rows(j).Cells(7).Value.ToString
                    ' ReArrange empties the unit list, so the stored unit is added back before it
                    ' is shown.
                    cmbUnit.Items.Add(.Rows(j).Cells(8).Value.ToString)
                    cmbUnit.Text = .Rows(j).Cells(8).Value.ToString
                    ' The amount is set after the quantity, so the stored amount replaces the
                    ' figure txtQty_TextChanged computes from the quantity.
                    txtamt.Text = .Rows(j).Cells(9).Value.ToString
                    idu = Integer.Parse(.CurrentRow.Cells(11).Value.ToString)
                    ' Locking code, item, specification, quantity and unit leaves reason and
                    ' amount as the editable fields, so the stock already deducted stays in step
                    ' with the unchanged quantity.
                    txtBarCode.Enabled = False
                    cmbcat.Enabled = False
                    cmbItemSpec.Enabled = False
                    txtQty.Enabled = False
                    cmbUnit.Enabled = False
                    cmdAdd.Text = "Save Edit"
                    cmbReason.Focus()

                ElseIf .CurrentCell.ColumnIndex = 1 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' Stock is restored first, then the STOCKLOSS row is deleted and the grid
                        ' row removed; StockChangerDeleter reads CurrentRow, so it cannot run
                        ' after the removal.
                        idu = Integer.Parse(.CurrentRow.Cells(11).Value.ToString)
                        StockChangerDeleter()
                        deleter()
                        .Rows.RemoveAt(j)
                        ReArrange()
                    End If
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub

    Private Sub dtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtDate.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbcat.Focus()
            e.Handled = True
        Else
        End If
    End Sub

    Private Sub cmbcat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcat.KeyPress
        ' When EnAlt is 1, this keypress is the Enter from Ctrl+Enter: it is swallowed and the
        ' flag cleared.
        If EnAlt <> 1 Then
            If e.KeyChar = Chr(13) Then
                If cmbcat.Text <> "" Then
                    cmbItemSpec.Focus()
                    e.Handled = True
                End If
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub
    Private Sub cmbcat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcat.SelectedIndexChanged
        catgen()
    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress

        If e.KeyChar = Chr(13) Then
            If txtQty.Text.Trim <> "" Then
                ' In edit mode cmbUnit is disabled, so Enter skips straight to the amount.
                If cmbUnit.Enabled = True Then
                    cmbUnit.Focus()
                Else
                    txtamt.Focus()

                End If
                e.Handled = True
            End If
        ElseIf (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                Dim i As Integer
                For i = 1 To Len(txtQty.Text)
                    If Mid(txtQty.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub txtQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.TextChanged
        ' Inclusive takes the amount as quantity times rate; otherwise VAT is added. E.g. quantity
        ' 3, rate 20, VAT 5 gives 60.00 inclusive and 3*20*0.05 + 60 = 63.00 otherwise.
        If VATMethod = "Inclusive" Then
            txtamt.Text = FormatNumber(Val(txtQty.Text.Trim.Replace(",", "")) * ItemRate, 2)
        Else
            txtamt.Text = FormatNumber(Val(txtQty.Text.Trim.Replace(",", "")) * ItemRate * (ItemVAt / 100) + Val(txtQty.Text.Trim.Replace(",", "")) * ItemRate, 2)
        End If
    End Sub

    Private Sub txtamt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtamt.TextChanged

    End Sub

    Private Sub cmbUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbUnit.KeyPress
        If e.KeyChar = Chr(13) Then
            txtamt.Focus()
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub cmbUnit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnit.TextChanged

    End Sub
    Private Sub catgen()
        Dim cn As New SqlConnection
        Dim k As Integer = 0
        Dim comm As SqlCommand
        Dim dr As SqlDataReader
        Dim SpecStock As String = ""
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand


        ' The first row matching the name, whatever its Present value, supplies the default unit,
        ' VAT and purchase price.
        comm.CommandText = "SELECT * FROM ITEMS WHERE Name LIKE @Name"
        comm.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)

        dr = comm.ExecuteReader
        comm.Dispose()

        ' After a lookup, choosing another item discards the found code. During a barcode lookup
        ' BC is still 0 when catgen runs, so the scanned code survives.
        If BC = 1 Then
            BC = 0
            txtBarCode.Text = ""
        End If

        ' Everything is reset before reading, so a name with no ITEMS row leaves the fields blank
        ' and the spec list empty.
        ItemRate = 0.0
        ItemVAt = 0.0
        txtQty.Text = ""
        cmbUnit.Items.Clear()
        txtValue.Text = ""
        txtamt.Text = ""
        cmbItemSpec.Text = ""
        lblBatch.Text = ""
        listSpec.Items.Clear()
        OrgValue = 0.0
        RateVal = 0.0

        If dr.Read Then
            OrgUnit = dr("Unit")
            cmbUnit.Items.Add(OrgUnit)
            cmbUnit.Text = OrgUnit
            ' A txtValue of "1" makes a quantity in the default unit equal the stock units
            ' subtracted.
            txtValue.Text = "1"

            ItemVAt = dr("VAT")

            ItemRate = dr("PurchasePrice")
            OrgValue = dr("PurchasePrice")

            dr.Close()

            ' When ShowZeroStock is off, the appended condition hides rows whose Stock is zero.
            If ZeroStock = False Then
                SpecStock = " AND Stock!=0"
            End If
            comm.CommandText = "SELECT * FROM ITEMS WHERE Name LIKE @Name" & SpecStock & " AND Present=1 ORDER BY ItemSpec ASC"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)
            dr = comm.ExecuteReader
            comm.Dispose()
            While dr.Read
                listSpec.Items.Add(dr("ItemCode").ToString)
                listSpec.Items(k).SubItems.Add(dr("ItemSpec").ToString)
                listSpec.Items(k).SubItems.Add(dr("Batch").ToString)
                listSpec.Items(k).SubItems.Add(FormatNumber(dr("PurchasePrice"), 2))
                ' The listed stock is Stock plus OStock, formatted to QtyDecimal places.
                listSpec.Items(k).SubItems.Add(FormatNumber(dr("Stock") + dr("OStock"), QtyDecimal))
                k += 1
            End While
        End If

        dr.Close()
        cn.Close()
    End Sub
    Private Sub UnitAdder()
        Dim cn As New SqlConnection
        Dim comm As SqlCommand
        Dim dr As SqlDataReader

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cn.Open()
        comm = cn.CreateCommand
        comm.CommandText = "SELECT * FROM UNITS WHERE Name LIKE @Name"
        comm.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)
        dr = comm.ExecuteReader
        comm.Dispose()
        While dr.Read
            cmbUnit.Items.Add(dr("Unit").ToString)
        End While
        dr.Close()
        cn.Close()
    End Sub
    Private Sub txtBarCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarCode.KeyPress
        ' BC is cleared on every key, so any typing invalidates an earlier lookup until Enter
        ' finds a code again.
        BC = 0
        If e.KeyChar = Chr(13) Then
            barcodePress = True
            ' The two assignments move cmbcat off any selected item, so assigning the found name
            ' below raises SelectedIndexChanged and catgen even when the same item is scanned
            ' twice.
            cmbcat.Text = "TRS"
            cmbcat.Text = ""
            If txtBarCode.Text.Trim <> "" Then
                Dim cn As New SqlConnection
                Dim comm As SqlCommand
                Dim dr As SqlDataReader
                cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
                cn.Open()
                comm = cn.CreateCommand
                ' The first present row whose ItemCode matches the typed text supplies the item.
                comm.CommandText = "SELECT Name, ItemSpec, PurchasePrice FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Present=1"
                comm.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)

                dr = comm.ExecuteReader
                comm.Dispose()

                If dr.Read Then

                    ' Setting cmbcat.Text runs catgen, which clears the specification and resets
                    ' the rate, so both are assigned afterwards. barcodePress keeps
                    ' cmbItemSpec_TextChanged from clearing the code, and BC is set last so catgen
                    ' did not discard it.
                    cmbcat.Text = dr("Name").ToString
                    cmbItemSpec.Text = dr("ItemSpec").ToString
                    cmbReason.Focus()
                    ItemRate = dr("PurchasePrice")
                    OrgValue = dr("PurchasePrice")
                    BC = 1
                Else
                    txtBarCode.Text = ""
                    cmbcat.Focus()
                End If
                dr.Close()
                cn.Close()
            Else
                cmbcat.Focus()
            End If
            barcodePress = False
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub cmbReason_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbReason.KeyPress
        ' Same Ctrl+Enter handling as cmbcat_KeyPress: with EnAlt at 1 the Enter is swallowed and
        ' the flag cleared.
        If EnAlt <> 1 Then
            If e.KeyChar = Chr(13) Then
                txtQty.Focus()
                e.Handled = True
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub

    Private Sub dtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtDate.ValueChanged
        ' Changing the date reloads the grid with that date's stored entries.
        display()
    End Sub

    Private Sub cmbItemSpec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItemSpec.Click
        DropDownSpec()
    End Sub

    Private Sub cmbItemSpec_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbItemSpec.KeyDown
        If e.KeyCode = Keys.Down Then
            DropDownSpec()
        End If
    End Sub

    Private Sub cmbItemSpec_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbItemSpec.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbReason.Focus()
            listSpec.Visible = False
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
        ' Handled is set for every key, so typed characters never enter the box; the specification
        ' changes only through code, such as a list selection or a barcode lookup.
        e.Handled = True
    End Sub

    Private Sub DropDownSpec()
        ' listSpec stands in for the native dropdown: the dropdown is always closed, and the list
        ' toggles, opening only when it has rows and taking focus for arrow-key selection.
        If listSpec.Visible = True Then
            listSpec.Visible = False
            cmbItemSpec.DroppedDown = False
        Else
            If listSpec.Items.Count > 0 Then
                listSpec.Visible = True
                listSpec.Focus()
                cmbItemSpec.DroppedDown = False
            End If
        End If
    End Sub

    Private Sub listSpec_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listSpec.DoubleClick
        listSpec.Visible = False
        cmbItemSpec.Focus()
    End Sub

    Private Sub listSpec_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles listSpec.KeyPress
        If e.KeyChar = Chr(13) Then
            listSpec.Visible = False
            cmbReason.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub listSpec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listSpec.SelectedIndexChanged
        If listSpec.SelectedItems.Count > 0 Then
            ' SpecListClick stops cmbItemSpec_TextChanged from clearing the code and re-querying,
            ' which would rebuild listSpec and lose this selection.
            SpecListClick = True
            txtBarCode.Text = ""
            ' Code, specification and batch come from subitems 0 to 2; BC is set to 1 so
            ' cmdAdd_Click keeps the code.
            txtBarCode.Text = listSpec.SelectedItems(0).SubItems(0).Text
            cmbItemSpec.Text = listSpec.SelectedItems(0).SubItems(1).Text
            lblBatch.Text = listSpec.SelectedItems(0).SubItems(2).Text
            BC = 1

            Dim cn As New SqlConnection
            Dim comm As SqlCommand
            Dim dr As SqlDataReader

            cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
            cn.Open()
            comm = cn.CreateCommand
            ' The price is read again by code so that ItemRate matches the chosen row for the
            ' amount calculation.
            comm.CommandText = "SELECT PurchasePrice, DiscountPercent FROM ITEMS WHERE ItemCode LIKE @ItemCode"
            comm.Parameters.AddWithValue("@ItemCode", listSpec.SelectedItems(0).SubItems(0).Text)

            dr = comm.ExecuteReader
            comm.Dispose()

            If dr.Read Then
                ItemRate = dr("PurchasePrice")
                OrgValue = dr("PurchasePrice")
            End If
            dr.Close()
            cn.Close()
            SpecListClick = False

        End If
    End Sub

    Private Sub cmbItemSpec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItemSpec.TextChanged
        ' Outside a list selection, a specification change re-filters the list; outside a barcode
        ' lookup it also clears the code and BC, so an old code is not saved with a different
        ' specification.
        If SpecListClick = False Then
            If barcodePress = False Then
                txtBarCode.Text = ""
                BC = 0
            End If

            Dim cn As New SqlConnection
            Dim k As Integer = 0
            Dim comm As SqlCommand
            Dim dr As SqlDataReader

            cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
            cn.Open()
            comm = cn.CreateCommand

            comm.CommandText = "SELECT * FROM ITEMS WHERE Name LIKE @Name AND ItemSpec LIKE @ItemSpec AND Present=1 ORDER BY ItemSpec ASC"
            comm.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)
            ' The trailing % makes this a prefix match; e.g. "Red" lists both "Red" and "Red
            ' Large" for the same item. Unlike catgen, this query has no Stock condition.
            comm.Parameters.AddWithValue("@ItemSpec", cmbItemSpec.Text.Trim & "%")

            dr = comm.ExecuteReader
            comm.Dispose()

            listSpec.Items.Clear()

            While dr.Read
                listSpec.Items.Add(dr("ItemCode").ToString)
                listSpec.Items(k).SubItems.Add(dr("ItemSpec").ToString)
                listSpec.Items(k).SubItems.Add(dr("Batch").ToString)
                listSpec.Items(k).SubItems.Add(FormatNumber(dr("PurchasePrice"), 2))
                listSpec.Items(k).SubItems.Add(FormatNumber(dr("Stock") + dr("OStock"), QtyDecimal))
                k += 1
            End While
            dr.Close()
            cn.Close()
        End If

    End Sub

    Private Sub cmbItemSpec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItemSpec.SelectedIndexChanged

    End Sub


End Class
