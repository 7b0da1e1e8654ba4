' Fills the item-entry controls of the billing form from the database and keeps the line amount in
' step with what the user types. Each loader opens its own SQL Server connection built from
' ServerName and DBName. It reads settings, item, fee, sub-item or unit-conversion rows into combo
' boxes, labels and shared form fields such as cr, InExCOT, OrgValue and RatePurVal. Changing
' cmbcat runs catgen, which resets the entry fields and loads the item's rate, VAT, stock and
' specifications; ValueAdder can then swap in a per-unit rate. Edits to quantity or rate rerun
' amount, which combines those fields with the VAT-mode buttons into the line total and purchase
' cost.
Imports System.Data.SqlClient

Partial Public Class ZZZZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first FORMATSMS row is used; with no row both SMS checkboxes keep their previous
    ''' enabled state and CompName, OwnerNumber and SMSSign keep their old values.
    ''' </summary>
    Private Sub SmsTrans()
        Dim scon As New SqlConnection
        scon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        scon.Open()
        Dim com2 As SqlCommand = scon.CreateCommand()
        com2.CommandText = "SELECT * FROM FORMATSMS"
        Dim dr As SqlDataReader = com2.ExecuteReader()
        com2.Dispose()
        If dr.Read Then
            ChkSendSMS.Enabled = True
            chkSendOwner.Enabled = True
            ' The column values are converted implicitly to CheckState, so they must be numbers
            ' the enum accepts, e.g. 1 gives Checked.
            ChkSendSMS.CheckState = dr.Item("TransSMS")
            chkSendOwner.CheckState = dr.Item("SendOwner")
            CompName = dr.Item("CompName")
            OwnerNumber = dr.Item("OwnerNumber")
            SMSSign = dr.Item("Signature")
        End If
        dr.Close()
        scon.Close()
    End Sub

    Private Sub displaydoc()
        Dim scon As New SqlConnection
        scon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        scon.Open()
        Dim com3 As SqlCommand = scon.CreateCommand()
        com3.CommandText = "SELECT * FROM REFERENCE"
        Dim dr4 As SqlDataReader = com3.ExecuteReader()
        com3.Dispose()
        ' Clearing first keeps repeated calls from duplicating the REFERENCE names.
        cmbdc.Items.Clear()

        While dr4.Read()
            cmbdc.Items.Add(dr4.Item("Name"))
        End While
        dr4.Close()
        scon.Close()
    End Sub

    Private Sub currncy()
        Dim scon As New SqlConnection()
        ' Defaults to "Yes" so that, when FORMAT has no row, the later check does not hide the
        ' purchase columns on this flag alone.
        Dim BarCodeEnabled As String = "Yes"
        scon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        scon.Open()
        Dim com As SqlCommand = scon.CreateCommand()
        Dim dr As SqlDataReader

        com.CommandText = "SELECT * FROM FORMAT"
        dr = com.ExecuteReader()
        com.Dispose()
        If dr.Read Then
            cr = dr.Item("Currency").ToString
            ' InExCOT records the VAT method as 0 for Exclusive and 1 for Inclusive; any other
            ' stored text gives 2 and checks BtnCOT.
            If dr.Item("OutputVATMethod") = "Exclusive" Then
                BtnExclusive.Checked = True
                InExCOT = 0
            ElseIf dr.Item("OutputVATMethod") = "Inclusive" Then
                BtnInclusive.Checked = True
                InExCOT = 1
            Else
                BtnCOT.Checked = True
                InExCOT = 2
            End If
            BarCode = dr.Item("BarCode").ToString
            DefCust = dr.Item("DefaultCustomer").ToString

            chkAutoAmount.Checked = dr.Item("AutoAmount")

            QtyDecimal = dr.Item("QtyDecimal")

            ' BarCodeEnabled actually holds DisplayPRateColumn; "No" hides ColumnPAmount and
            ' cmdProfit further down.
            BarCodeEnabled = dr.Item("DisplayPRateColumn")
            If dr.Item("DisplayPStatus") = "No" Then
                ColumnPS.Visible = False
            End If

            ' The default customer goes into cmbname only when EstLoaded is False; the flag is
            ' cleared either way, so the next call fills it again.
            If EstLoaded = False Then cmbname.Text = DefCust
            EstLoaded = False
        End If
        dr.Close()

        com.CommandText = "SELECT * FROM FORMATPRINT"
        dr = com.ExecuteReader()
        com.Dispose()
        If dr.Read Then
            FootNote = dr.Item("Note").ToString
            txtNote.Text = FootNote
            ItemDesc = dr.Item("ItemDescription").ToString
            txtDesc.Text = ItemDesc
        End If
        dr.Close()
        scon.Close()
        ' Columns 6, 7, 9, 10 and 12 are fixed positions in dgbill; with cr "USD" the first header
        ' reads "Rate(USD)".
        dgbill.Columns(6).HeaderText = "Rate" & "(" & cr & ")"
        dgbill.Columns(7).HeaderText = "Discount" & "(" & cr & ")"
        dgbill.Columns(9).HeaderText = "VAT" & "(" & cr & ")"
        dgbill.Columns(10).HeaderText = "Amount" & "(" & cr & ")"
        dgbill.Columns(12).HeaderText = "Pur.Rate" & "(" & cr & ")"


        listSpec.Columns(2).Text = "Rate(" & cr & ")"
        listOtherSpec.Columns(2).Text = "Rate(" & cr & ")"
        lblrt.Text = "Rate(" & cr & ") :"
        lblamt.Text = "Amount(" & cr & ") :"
        lblDiscCur.Text = cr & " : "
        lblDiscBar.Text = "Or " & cr & " :"
        lblRoundOff.Text = "Round off(" & cr & ") :"
        lblGrdBar.Text = "Grand total(" & cr & ") :"
        GrpAmountPaid.Text = "Amount Paid(" & cr & ") :"

        ' Without barcodes the form loses 75 pixels and centred controls shift right by half of
        ' that; Left is an Integer, so adding 37.5 rounds half to even, e.g. 100 becomes 138 and
        ' 101 also becomes 138.
        If BarCode = "Yes" Then
            txtBarCode.TabStop = True
            cmbcat.TabStop = False
        Else
            Width = Width - 75
            dtDate.Left += 37.5  'DisplayedDate
            chkEditDate.Left += 37.5  'ChekEditDate
            TabBill.Width = TabBill.Width - 75
            TabBill.Left += 37.5
            lbllblbar.Width = lbllblbar.Width - 75
            lbllblbar.Left += 37.5
            lblGrdTotal.Left -= 37.5
            cmdProfit.Left -= 37.5
            ColumnItemCode.Visible = False
        End If
        ' This shrink is independent of the barcode one, so a nonzero TransPerm with barcodes off
        ' narrows the form by 150 in total.
        If TransPerm <> 0 Or BarCodeEnabled = "No" Then  'User perm
            Width = Width - 75
            TabBill.Width = TabBill.Width - 75
            TabBill.Left += 37.5

            lbllblbar.Width = lbllblbar.Width - 75
            lbllblbar.Left += 37.5
            lblGrdTotal.Left += 37.5
            ColumnPAmount.Visible = False
            cmdProfit.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' cmbcat gets every FEES name followed by every ITEMS name with Present=1, while cmbOtherItems
    ''' receives only the item names.
    ''' </summary>
    Private Sub beginer()

        Dim scon As New SqlConnection
        scon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        scon.Open()
        Dim com As SqlCommand = scon.CreateCommand()
        Dim dr As SqlDataReader
        cmbcat.Items.Clear()
        cmbOtherItems.Items.Clear()
        com.CommandText = "SELECT * FROM FEES"

        dr = com.ExecuteReader()
        com.Dispose()
        While dr.Read
            Me.cmbcat.Items.Add(dr.Item("Name").ToString)
        End While
        dr.Close()

        com.CommandText = "SELECT * FROM ITEMS WHERE Present=1"
        dr = com.ExecuteReader()
        com.Dispose()
        While dr.Read
            Me.cmbcat.Items.Add(dr.Item("Name").ToString)
            Me.cmbOtherItems.Items.Add(dr.Item("Name").ToString)
        End While
        scon.Close()
    End Sub

    ''' <summary>
    ''' Every entry field and per-line value is reset before the lookup, so text matching neither an
    ''' item nor a fee leaves an empty line with VATPer, OrgValue and RatePurVal at zero.
    ''' </summary>
    Private Sub catgen()
        Dim R As Integer = 0
        Dim scon As New SqlConnection
        scon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        scon.Open()
        Dim com As SqlCommand = scon.CreateCommand()
        ' LIKE on the trimmed text means any % or _ typed acts as a wildcard; only the first
        ' matching row is read.
        com.CommandText = "SELECT * FROM ITEMS WHERE Name LIKE @Name"
        com.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)
        Dim dr As SqlDataReader = com.ExecuteReader()
        com.Dispose()
        If BC = 1 Then BC = 0 : txtBarCode.Text = ""

        txtrate.Text = ""
        txtqty.Text = ""
        cmbUnit.Items.Clear()
        txtValue.Text = ""
        txtDiscPercent.Text = ""
        txtDiscAmount.Text = ""
        txtvat.Text = ""
        VATPer = 0
        txtamt.Text = ""
        lblStock.Text = ""
        OrgValue = 0
        OrgPurValue = 0
        RateVal = 0
        RatePurVal = 0
        TotalPur = 0
        cmbItemSpec.Text = ""
        listSpec.Items.Clear()
        If dr.Read Then
            OrgUnit = dr.Item("Unit")
            ' A nonzero TransPerm leaves the purchase price out of the stock label, in line with
            ' the purchase columns hidden in currncy.
            If TransPerm <> 0 Then
                lblStock.Text = "Stock in hand : " & FormatNumber(Val(dr.Item("Stock")), QtyDecimal) & " " & OrgUnit
            Else
                lblStock.Text = "Stock in hand : " & FormatNumber(Val(dr.Item("Stock")), QtyDecimal) & " " & OrgUnit & "  |  Pur. Rate(" & cr & ") : " & FormatNumber(dr.Item("PurchasePrice"), 2)
            End If
            cmbUnit.Items.Add(OrgUnit)
            cmbUnit.Text = OrgUnit
            txtValue.Text = "1"
            VATPer = dr.Item("VAT")
            ' In COT mode the box shows 0.00 while VATPer still keeps the item's rate.
            If BtnCOT.Checked = False Then
                txtvat.Text = FormatNumber(dr.Item("VAT"), 2)
            Else
                txtvat.Text = "0.00"
            End If
            If btnPriced.Checked = True Then
                txtrate.Text = FormatNumber(dr.Item("SalesPrice"), 2)
            Else
                txtrate.Text = "0.00"
            End If
            ' OrgValue and OrgPurValue keep the base-unit prices that ValueAdder falls back on
            ' when a unit has no conversion row.
            OrgValue = Double.Parse(dr.Item("SalesPrice").ToString)
            RatePurVal = dr.Item("PurchasePrice")
            OrgPurValue = (dr.Item("PurchasePrice"))
            ' Commas are removed so the text converts to a number before FormatNumber, e.g. "12.5"
            ' becomes "12.50".
            txtDiscPercent.Text = FormatNumber(dr.Item("DiscountPercent").ToString.Replace(",", ""), 2)
            dr.Close()
            'Specifications


            com.CommandText = "SELECT * FROM SUBITEMS WHERE ItemName LIKE @Name AND Present=1 ORDER BY ItemSpec ASC"


            ' The SUBITEMS query set just above reuses the @Name parameter still attached to the
            ' command, so it matches sub-items of the same typed name.
            dr = com.ExecuteReader()
            com.Dispose()
            ' R counts rows, so Items(R) is the entry just added; the third row gets R = 2 and
            ' receives its code and formatted sales price as subitems.
            While dr.Read
                listSpec.Items.Add(dr.Item("ItemSpec").ToString)
                listSpec.Items(R).SubItems.Add(dr.Item("ItemCode").ToString)
                listSpec.Items(R).SubItems.Add(FormatNumber(dr.Item("SalesPrice"), 2))
                R += 1
            End While
        Else
            dr.Close()
            ' The fee lookup reuses @Name as well; fees have no purchase price, so the purchase
            ' values are zero and amount gives TotalPur = 0.
            com.CommandText = "SELECT * FROM FEES WHERE Name LIKE @Name"
            dr = com.ExecuteReader()
            com.Dispose()
            ' Unlike an item, a fee leaves txtValue and the stock label empty.
            If dr.Read Then

                cmbUnit.Items.Add(dr.Item("Unit").ToString)
                cmbUnit.Text = dr.Item("Unit").ToString

                VATPer = dr.Item("VAT")
                If BtnCOT.Checked = False Then
                    txtvat.Text = FormatNumber(dr.Item("VAT"), 2)
                Else
                    txtvat.Text = "0.00"
                End If
                If btnPriced.Checked = True Then
                    txtrate.Text = FormatNumber(dr.Item("Rate"), 2)
                Else
                    txtrate.Text = "0.00"
                End If
                OrgValue = 0
                RatePurVal = 0
                OrgPurValue = 0

            End If
        End If
        dr.Close()
        scon.Close()
    End Sub
    ''' <summary>
    ''' When EnAlt is 1, exactly one key is swallowed and EnAlt reset; otherwise Enter moves to
    ''' cmbItemSpec only with non-empty text, because both statements belong to the single-line If.
    ''' </summary>
    Private Sub cmbcat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcat.KeyPress
        If EnAlt <> 1 Then
            If e.KeyChar = ChrW(Keys.Enter) Then
                If cmbcat.Text <> "" Then cmbItemSpec.Focus() : e.Handled = True
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True : Beep()
            ElseIf e.KeyChar = "'" Then
                ' Apostrophes are replaced with backticks before they reach the text.
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub

    Private Sub cmbcat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcat.TextChanged
        ' Each keystroke or selection in cmbcat queries the database again.
        catgen()
    End Sub

    ''' <summary>
    ''' Units are appended without clearing, so this relies on catgen having cleared cmbUnit and
    ''' added the base unit; a second call adds the units twice.
    ''' </summary>
    Private Sub UnitAdder()
        Dim scon As New SqlConnection
        Dim cmd As SqlCommand
        scon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        scon.Open()

        cmd = scon.CreateCommand()
        cmd.CommandText = "SELECT * FROM UNITCONVERSION WHERE Name LIKE @Name"
        cmd.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)

        Dim dr As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        While dr.Read()
            Me.cmbUnit.Items.Add(dr.Item("Unit").ToString)

        End While
        dr.Close()
        scon.Close()
    End Sub

    ''' <summary>
    ''' Looks up the UNITCONVERSION row for the current item and unit, taking its UnitValue and unit
    ''' prices.
    ''' </summary>
    Private Sub ValueAdder()
        Dim scon As New SqlConnection
        Dim cmd As SqlCommand
        scon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        scon.Open()

        cmd = scon.CreateCommand()
        cmd.CommandText = "SELECT * FROM UNITCONVERSION WHERE Name LIKE @Name AND Unit LIKE @Unit"
        cmd.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)
        cmd.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        If dr.Read Then
            txtValue.Text = dr.Item("UnitValue").ToString
            If btnPriced.Checked = True Then
                txtrate.Text = FormatNumber(dr.Item("SalesPrice"), 2)
            Else
                txtrate.Text = "0.00"
            End If
            RatePurVal = dr.Item("PurchasePrice")
            ' When listSpec has entries the rate is blanked, while RatePurVal from the conversion
            ' row stays set.
            If listSpec.Items.Count > 0 Then 'for items with Specifications
                txtrate.Text = ""
            End If
        Else     'It not already recorded
            ' With no conversion row the line returns to the base unit (value 1, rate OrgValue),
            ' but only if txtValue is non-empty; after a fee or an unknown name it is empty and
            ' nothing changes.
            If txtValue.Text.Trim <> "" Then
                txtValue.Text = "1"
                txtrate.Text = FormatNumber(OrgValue, 2)
                RatePurVal = OrgPurValue
            End If
        End If
        dr.Close()
        scon.Close()
    End Sub

    ''' <summary>
    ''' Mirrors UnitAdder for cmbOtherItems and cmbOtherUnit, again appending without clearing the
    ''' list.
    ''' </summary>
    Private Sub OtherUnitAdder()
        Dim scon As New SqlConnection
        scon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        scon.Open()
        Dim cmd As SqlCommand = scon.CreateCommand()
        cmd.CommandText = "SELECT * FROM UNITCONVERSION WHERE Name LIKE @Name"
        cmd.Parameters.AddWithValue("@Name", cmbOtherItems.Text.Trim)

        Dim dr As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        While dr.Read()
            Me.cmbOtherUnit.Items.Add(dr.Item("Unit").ToString)

        End While
        dr.Close()
        scon.Close()
    End Sub
    ''' <summary>
    ''' Accepts digits (codes 48 to 57), backspace and a single decimal point; Enter is always
    ''' swallowed and moves to cmbUnit only when a quantity is present.
    ''' </summary>
    Private Sub txtqty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqty.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtqty.Text.Trim <> "" Then
                cmbUnit.Focus()
            End If
            e.Handled = 1
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then   '8=back space (erase)
                e.Handled = 1
                Beep()
            Else
                ' A second point is refused by scanning the current text for one already there.
                If Asc(e.KeyChar) = 46 Then  '46=point
                    Dim i As Integer
                    For i = 1 To Len(txtqty.Text)
                        If Mid(txtqty.Text, i, 1) = "." Then
                            e.Handled = 1
                            Beep()
                            Exit Sub
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub txtqty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqty.TextChanged
        ' Keeps txtamt and TotalPur current as the quantity changes.
        amount()
    End Sub


    ''' <summary>
    ''' Val stops at the first comma, so Val("1,250.00") is 1; every read strips commas first
    ''' because FormatNumber inserts them.
    ''' </summary>
    Private Sub amount()

        ' Exclusive: qty 2, rate 50.00, discount 10% gives 100 - 10 = 90.00, VAT 5% adds 4.50 for
        ' 94.50, and RatePurVal 30 gives TotalPur (105 * 30 * 2) / 100 = 63.
        If BtnExclusive.Checked = True Then

            txtamt.Text = Val(txtqty.Text.Replace(",", "")) * Val(txtrate.Text.Replace(",", ""))
            ' Any non-blank percent, even "0.00", overrides the fixed amount in txtDiscAmount.
            If txtDiscPercent.Text.Trim <> "" Then
                eachDiscount = Val(txtamt.Text.Trim.Replace(",", "")) * (Val(txtDiscPercent.Text.Trim.Replace(",", "")) / 100)
            Else
                eachDiscount = Val(txtDiscAmount.Text.Trim.Replace(",", ""))
            End If
            txtamt.Text = FormatNumber(Val(txtamt.Text.Trim.Replace(",", "")) - eachDiscount, 2)
            vatVal = Val(txtamt.Text.Replace(",", "")) * Val(txtvat.Text.Replace(",", "")) / 100
            txtamt.Text = FormatNumber(Val(txtamt.Text.Replace(",", "")) + vatVal, 2)
            TotalPur = ((100 + Val(txtvat.Text.Trim.Replace(",", ""))) * RatePurVal * Val(txtqty.Text.Trim.Replace(",", ""))) / 100
        Else
            txtamt.Text = FormatNumber(Val(txtqty.Text.Trim.Replace(",", "")) * Val(txtrate.Text.Trim.Replace(",", "")), 2)
            If txtDiscPercent.Text.Trim <> "" Then
                eachDiscount = Val(txtamt.Text.Trim.Replace(",", "")) * (Val(txtDiscPercent.Text.Trim.Replace(",", "")) / 100)
            Else
                eachDiscount = Val(txtDiscAmount.Text.Trim.Replace(",", ""))
            End If
            txtamt.Text = FormatNumber(Val(txtamt.Text.Trim.Replace(",", "")) - eachDiscount, 2)
            TotalPur = RatePurVal * Val(txtqty.Text.Trim.Replace(",", ""))
        End If
    End Sub

    Private Sub txtrate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter adds the line through cmdadd_Click, passing the KeyPressEventArgs as its event
            ' argument.
            Call cmdadd_Click(sender, e)
            e.Handled = 1

        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then   '8=back space (erase)
                e.Handled = 1
                Beep()
            Else
                If Asc(e.KeyChar) = 46 Then  '46=point
                    Dim i As Integer
                    For i = 1 To Len(txtrate.Text)
                        If Mid(txtrate.Text, i, 1) = "." Then
                            e.Handled = 1
                            Beep()
                            Exit Sub
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub txtrate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged
        ' Keeps txtamt and TotalPur current as the rate changes, including rates set by catgen and
        ' ValueAdder.
        amount()
    End Sub

End Class
