' Drives a purchase-entry form: it fills the search box with medicine names, looks up matching
' medicines into the dgItem grid, and recomputes each row's base, tax and gross amounts as
' quantity, rate, discount or tax percent are typed. When opened with a pending purchase number,
' it reloads that purchase's header and items from the PURCHASE and PURCHASEITEMS tables into the
' bill grid and total labels. Saving rounds the grand total if asked, then saves or updates
' depending on whether lblPurchaseNumber is blank, and recalculates stock afterwards.
Imports System.Data.SqlClient

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of the purchase being edited; set only when the form opens on an existing purchase.
    ''' </summary>
    Dim PurchaseNumber As String
    Dim jItemRow As Integer

    Private Sub Items_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Beginner runs before OldLoader, so the search list is filled whether the form opens blank or
    ''' on a saved purchase.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        cmbVATMethod.Text = "Inclusive"
        dtBillTime.Value = Today
        dtBillTime.Checked = False
        Beginner()
        ' subPurchaseNumber is cleared once copied, so the next Purchase form opens blank unless
        ' it is set again.
        If subPurchaseNumber <> "" Then
            PurchaseNumber = subPurchaseNumber
            subPurchaseNumber = ""
            OldLoader()
        End If
    End Sub
    Private Sub cmbSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.GotFocus
        If cmbSearch.Text.Trim = "Search..." Then
            cmbSearch.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter searches with the typed text, ignoring the placeholder and empty input. Square
    ''' brackets are refused because SQL Server's LIKE treats them as a character class, and an
    ''' apostrophe is turned into a backtick.
    ''' </summary>
    Private Sub cmbSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        If e.KeyChar = vbCr Then
            If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                Loader(cmbSearch.Text.Trim)
            End If
            e.Handled = True
        Else
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        End If
    End Sub
    Private Sub cmbSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then
            cmbSearch.Text = "Search..."
        End If
    End Sub
    ''' <summary>
    ''' Fills cmbSearch with every medicine name in alphabetical order, replacing any earlier
    ''' entries.
    ''' </summary>
    Private Sub Beginner()
        Dim myCon As New SqlConnection
        Try
        myCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        myCon.Open()
        Dim myCmd As SqlCommand = myCon.CreateCommand
        myCmd.CommandText = "SELECT Name FROM MEDICINE ORDER BY Name ASC"
        Dim myRead As SqlDataReader = myCmd.ExecuteReader
        myCmd.Dispose()
        cmbSearch.Items.Clear()
        While myRead.Read
            cmbSearch.Items.Add(myRead("Name"))
        End While
        myRead.Close()
        myCon.Close()
        Finally
            myCon.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Puts each medicine whose name contains strItem into dgItem. Columns run: action, name,
    ''' quantity, unit, rate, discount, base, tax percent, tax amount, price.
    ''' </summary>
    Private Sub Loader(ByVal strItem As String)
        Dim myCon As New SqlConnection
        Dim Vat As Double = 0.0
        Dim Disc As Double = 0.0
        Dim Price As Double = 0.0
        Dim myCmd As SqlCommand
        Dim myRead As SqlDataReader
        Try
        myCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        myCon.Open()
        myCmd = myCon.CreateCommand
        myCmd.CommandText = "SELECT * FROM MEDICINE WHERE Name LIKE @Name"
        myCmd.Parameters.AddWithValue("@Name", "%" & strItem & "%")
        myRead = myCmd.ExecuteReader
        myCmd.Dispose()
        dgItem.Rows.Clear()
        While myRead.Read
            ' Each row starts with tax percent 0, so in either mode base and price equal the rate;
            ' rate 45 gives 45.00 in columns 4, 6 and 9.
            If cmbVATMethod.Text = "Inclusive" Then
                Vat = ((100 * myRead("Rate")) / 100)
                Disc = 0.0
                Price = myRead("Rate")
            Else
                Vat = myRead("Rate")
                Disc = 0.0
                Price = Vat + Disc
            End If
            dgItem.Rows.Add("Add", myRead("Name"), "1.00", "-", FormatNumber(myRead("Rate"), 2), "0.00", FormatNumber(Vat, 2), FormatNumber(0, 2), FormatNumber(Disc, 2), FormatNumber(Price, 2))
        End While
        myRead.Close()
        ' With no match, a zero-priced row carrying the search text is added, so row 0 always
        ' exists for the CurrentCell line below.
        If dgItem.Rows.Count = 0 Then
            dgItem.Rows.Add("Add", strItem, "1.00", "-", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00")
        End If
        dgItem.Focus()
        ' Puts the cursor on the quantity cell of the first row so the user can type a quantity
        ' straight away.
        dgItem.CurrentCell = dgItem.Rows.Item(0).Cells(2)
        myCon.Close()
        Finally
            myCon.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the current row only when quantity (2), rate (4), discount (5) or tax percent (7)
    ''' changes. Inclusive: qty 2, rate 59, disc 0, tax 18 gives gross 118, base 100, tax 18.
    ''' Exclusive: base 118, tax 21.24, gross 139.24.
    ''' </summary>
    Private Sub dgItem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        Dim Y As Integer
        Dim jQty, jRate, DiscAmt, TaxPercent, BaseAmt, TaxAmt, GrossAmt As Double
        Dim c As DataGridViewRow = dgItem.CurrentRow
        If IsNothing(dgItem.CurrentRow) = False Then
            Y = e.ColumnIndex
            If Y = 2 Or Y = 4 Or Y = 5 Or Y = 7 Then
                ' Blank cells become 0 through Val, and thousands separators are stripped first so
                ' "1,200" reads as 1200.
                jQty = Val((c.Cells(2).Value & "").Trim.Replace(",", ""))
                jRate = Val((c.Cells(4).Value & "").Trim.Replace(",", ""))
                DiscAmt = Val((c.Cells(5).Value & "").Trim.Replace(",", ""))
                TaxPercent = Val((c.Cells(7).Value & "").Trim.Replace(",", ""))
                If cmbVATMethod.Text = "Inclusive" Then
                    GrossAmt = (jQty * jRate) - DiscAmt
                    BaseAmt = (100 * GrossAmt) / (100 + TaxPercent)
                    TaxAmt = (BaseAmt * TaxPercent) / 100
                Else
                    BaseAmt = (jQty * jRate) - DiscAmt
                    TaxAmt = (BaseAmt * TaxPercent) / 100
                    GrossAmt = BaseAmt + TaxAmt
                End If
                c.Cells(6).Value = FormatNumber(BaseAmt)
                c.Cells(8).Value = FormatNumber(TaxAmt)
                c.Cells(9).Value = FormatNumber(GrossAmt)
            End If
        End If
        c = Nothing
    End Sub
    ''' <summary>
    ''' The grid reuses its editing TextBox for each cell, so handlers are removed before being
    ''' added to keep each key from firing them twice.
    ''' </summary>
    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
        RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        AddHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
        AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
    End Sub
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Records the row being edited in jItemRow before calling dgItemKeyPress.
            jItemRow = dgItem.CurrentCell.RowIndex
            dgItemKeyPress()
        End If
    End Sub
    ''' <summary>
    ''' Accepts digits, backspace and one decimal point. A second "." is refused unless the whole
    ''' text is selected, because typing then replaces it.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." Then
                e.Handled = True
                Beep()
            End If
        End If
        If e.KeyChar = "." Then
            If CType(sender, TextBox).SelectedText.Length <> CType(sender, TextBox).Text.Length Then
                If CType(sender, TextBox).Text.Trim.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the header of the purchase in PurchaseNumber, then its items into dgBill. It fills
    ''' lblPurchaseNumber, which makes the save button update this purchase rather than create a new
    ''' one.
    ''' </summary>
    Private Sub OldLoader()
        Dim myCon As New SqlConnection
        Dim myCmd As SqlCommand
        Dim myRead As SqlDataReader
        Dim TotalDisc As Double = 0.0
        Dim TotalGross As Double = 0.0
        Dim TotalTax As Double = 0.0
        Dim TotalAmount As Double = 0.0
        Try
        myCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        myCon.Open()
        myCmd = myCon.CreateCommand
        myCmd.CommandText = "SELECT * FROM PURCHASE WHERE PurchaseNumber LIKE @PurchaseNumber"
        myCmd.Parameters.AddWithValue("@PurchaseNumber", PurchaseNumber)
        myRead = myCmd.ExecuteReader
        myCmd.Dispose()
        If myRead.Read Then
            dtBillTime.Value = DateTime.Parse(myRead("BillTime"))
            PurchaseNumber = myRead("PurchaseNumber").ToString()
            cmbname.Text = myRead("Name").ToString
            txtcontact.Text = myRead("Phone").ToString
            txtTIN.Text = myRead("TIN").ToString
            txtBillNumber.Text = myRead("BillNumber").ToString
            txtadd.Text = myRead("Address").ToString
            ' Only the last 8 characters of the stored number are shown.
            lblPurchaseNumber.Text = Microsoft.VisualBasic.Right(PurchaseNumber, 8)
            txtRoundOff.Text = FormatNumber(myRead("RoundOff"), 2)
            lblGrdTotal.Text = FormatNumber(myRead("Total"), 2)
        End If
        myRead.Close()
        myCmd.CommandText = "SELECT * FROM PURCHASEITEMS WHERE PurchaseNumber LIKE @PurchaseNumber"
        myCmd.Parameters.Clear()
        myCmd.Parameters.AddWithValue("@PurchaseNumber", PurchaseNumber)
        myRead = myCmd.ExecuteReader
        myCmd.Dispose()
        While myRead.Read
            ' Column 6 is rebuilt as qty × rate − discount rather than read from storage.
            dgBill.Rows.Add("Dlt", myRead("Item"), FormatNumber(myRead("Qty"), 2), myRead("Unit"), FormatNumber(myRead("Rate"), 2), FormatNumber(myRead("Discount"), 2), FormatNumber(((myRead("Qty") * myRead("Rate")) - myRead("Discount")), 2), FormatNumber(myRead("TaxPercent"), 2), FormatNumber(myRead("TaxAmount"), 2), FormatNumber(myRead("Amount"), 2))

            ' lblGross receives the sum of qty × rate − discount, and lblDisc the sum of
            ' discounts.
            TotalDisc = TotalDisc + (myRead("Qty") * myRead("Rate")) - myRead("Discount")
            TotalGross = TotalGross + myRead("Discount")
            TotalTax = TotalTax + myRead("TaxAmount")
            TotalAmount = TotalAmount + myRead("Amount")
        End While
        myRead.Close()
        lblGross.Text = FormatNumber(TotalDisc, 2)
        lblDisc.Text = FormatNumber(TotalGross, 2)
        lblTax.Text = FormatNumber(TotalTax, 2)
        lblTotal.Text = FormatNumber(TotalAmount, 2)
        myCon.Close()
        Finally
            myCon.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Requires a distributor name and asks for confirmation before saving an empty bill. The
    ''' round-off is refreshed before saving.
    ''' </summary>
    Private Sub cmdSaveInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveInvoice.Click
        If cmbname.Text.Trim = "" Then
            MsgBox("Please do not leave the Distributor Name field blank.", MsgBoxStyle.Exclamation, "Empty Field")
            cmbname.Focus()
        Else
            If dgBill.Rows.Count = 0 Then
                If MsgBox("The Invoice contains no particulars in the list. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then Exit Sub
            End If
            txtRoundOff.Text = ""
            ' Round-off is the grand total rounded to a whole number minus the total. For 1,234.56
            ' that is 1235 − 1234.56 = 0.44, and a .50 fraction rounds away from zero.
            If chkRoundOff.Checked = True Then _
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), 2)
            ' A blank purchase-number label means a new entry; otherwise the loaded purchase is
            ' updated. Stock is recalculated after either path.
            If lblPurchaseNumber.Text.Trim = "" Then
                Saver()
                stockCalculator()
                MsgBox("Entry saved successfully.", MsgBoxStyle.Information, "Saved")
            Else
                Updater()
                stockCalculator()
                MsgBox("Entry updated successfully.", MsgBoxStyle.Information, "Updated")
            End If
        End If
    End Sub
End Class
