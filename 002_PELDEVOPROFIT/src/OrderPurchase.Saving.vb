' Saves the purchase order shown on this form to SQL Server. The save menu handler checks the
' distributor name, reformats the discount and round-off text, adds the distributor if it is new,
' and may spread a bill-level discount over the grid rows. It then calls saver for a new order or
' updater for one already saved. The form field updt chooses the path: at 0 saver creates a new
' number in PONum, and after any save it is set to 1, so later saves rewrite that same order. Both
' paths write the header row and then replace every item row for PONum inside one transaction,
' reading amounts from grid cells and labels as formatted text with commas stripped and parsed by
' Val.
Imports System.Data.SqlClient

Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Adds the typed distributor to DISTRIBUTOR only when no row has exactly that trimmed name. An
  ''' existing row is left as it is, so edited TIN, contact, address or area values for a known
  ''' distributor are not written here. It runs before the order is saved and outside any
  ''' transaction.
  ''' </summary>
  Private Sub distSaver()
    Dim cn As New SqlClient.SqlConnection
    ' saver and updater build the same connection string, and each of the three methods opens and
    ' closes its own connection.
    cn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
    cn.Open()
        Dim cmd As SqlClient.SqlCommand
        cmd = cn.CreateCommand

        ' The typed name is compared exactly, so % or _ in the name match only themselves.
        cmd.CommandText = "SELECT * FROM DISTRIBUTOR WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
    Dim rd As SqlClient.SqlDataReader
        rd = cmd.ExecuteReader()
    ' The reader is still read below after the command object is released.
    cmd.Dispose()

    ' Read returns False when no row matched, which is the only case that inserts. The reader is
    ' closed first because the connection is reused for the INSERT.
    If rd.Read = False Then
      rd.Close()

            cmd = cn.CreateCommand

      ' There is no column list, so the five values must follow the column order of DISTRIBUTOR.
      cmd.CommandText = "INSERT INTO DISTRIBUTOR VALUES(@Name, @TIN, @Contact, @Address, @Area)"
            cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
            cmd.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
            cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
            cmd.ExecuteNonQuery()
      cmd.Dispose()
    End If
    cn.Close()
  End Sub

  ''' <summary>
  ''' Creates the next order number for the financial year of the picked date. It inserts the header
  ''' and item rows in one transaction, shows the number, and then locks the date picker to that
  ''' year.
  ''' </summary>
  Private Sub saver()
    Dim NewNum As String
    Dim cn As New SqlClient.SqlConnection
        Dim index As Integer, code As Long
        index = 0
        code = 0
        NewNum = ""

    ' BillDate is a copy of the picked date, used only to choose the year part of the number. The
    ' picker's value is left unchanged.
    Dim BillDate As Date = dtDate.Value

    cn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
    cn.Open()
    Try
        Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction
        Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
        cmd.Transaction = tr

        ' The year runs from April, so January to March dates belong to the year that began the
        ' April before. For example, 15 Feb 2024 uses 2023 and 10 May 2024 uses 2024.
        If Month(BillDate) < 4 Then
            BillDate = BillDate.AddYears(-1)
        End If

        ' Numbers are a four-digit year followed by a six-digit serial, such as 2023000041. MAX
        ' returns one row, which is NULL when no number starts with that year.
        cmd.CommandText = "SELECT MAX(PONumber) AS PONumber FROM PURCHASEORDER WHERE PONumber LIKE '" + Year(BillDate).ToString + "%' ORDER BY PONumber DESC"

        Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()

        ' This default stays when MAX is NULL, so the first order of a year gets serial 000001.
        PONum = "000001"
        If rd.Read = True Then
            If IsDBNull(rd("PONumber")) = False Then
                ' The last six characters are taken as the serial and one is added, then the
                ' result is padded with zeros to six characters. For example, 2023000041 gives 41
                ' + 1 = 42, which has length 2, so the loop adds four zeros to make 000042.
                PONum = (Long.Parse(Microsoft.VisualBasic.Right(rd("PONumber").ToString, 6)) + 1).ToString
                index = Len(PONum)
                Do While index <= 5
                    PONum = "0" + PONum
                    index += 1
                Loop
            End If
        End If
        rd.Close()

        ' For example, 2023 + 000042 gives 2023000042. PONum is a form field, and updater later
        ' uses it to find this order.
        PONum = Year(BillDate).ToString + PONum

    ' Right(PONum, 8) drops the first two digits of the year, so 2023000042 is shown as strPrefix
    ' followed by 23000042.
    lblbillno.Text = strPrefix + Microsoft.VisualBasic.Right(PONum, 8)

    ' There is no column list, so the values fill columns by position. The two literal 1s fill
    ' fixed columns at their places in that order.
    cmd.CommandText = "INSERT INTO PURCHASEORDER VALUES(@PONum, @BillTime, @Name, @TIN, @Contact, @Address, @DiscountTotal, @VAT, @Discount, @Total, 1, @RoundOff, 1, @Area, @InterState, @URD, @Prefix, @POS)"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@PONum", PONum)
        cmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        ' Footer row 0 holds the grid totals: cell 12 is total discount and cell 15 is total VAT,
        ' as DiscIndividual writes them.
        cmd.Parameters.AddWithValue("@DiscountTotal", Val(footer.Rows(0).Cells(12).Value.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@VAT", Val(footer.Rows(0).Cells(15).Value.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Discount", Val(txtDiscAll.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Total", Val(lblGrdTotal.Text.Replace(",", "")))
        cmd.Parameters.AddWithValue("@RoundOff", Val(txtRoundOff.Text.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@InterState", Val(chkInterState.Checked))
        cmd.Parameters.AddWithValue("@URD", Val(chkURD.Checked))
        cmd.Parameters.AddWithValue("@Prefix", strPrefix)
        cmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.Parameters.Clear()
        ' This removes any item rows stored under this number, so the items end up exactly as the
        ' grid rows written below.
        cmd.CommandText = "DELETE FROM PURCHASEORDERITEMS WHERE PONumber LIKE '" + PONum + "'"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Rows whose first cell is Nothing are skipped, such as a blank row at the end of the
        ' grid.
        For index = 0 To dgbill.RowCount - 1
            If IsNothing(dgbill.Rows.Item(index).Cells(0).Value) = False Then
                With dgbill.Rows.Item(index)
                    ' Cells 1–12 and 14–20 go to columns in order. Cell 13, the row's net amount
                    ' before tax, is not stored.
                    cmd.CommandText = "INSERT INTO PURCHASEORDERITEMS(PONumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,PStatus) VALUES(@PONum, @ItemCode, @Category, @ItemSpec, @Batch, @HSN, @Qty, @Unit, @Rate, @SRate, @MRP, @DiscountPercent, @Discount, @VATPercent, @VAT, @CessPercent, @Cess, @Amount, @UnitValue, @PStatus)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@PONum", PONum)
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@Qty", Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    cmd.Parameters.AddWithValue("@Rate", Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@SRate", Val(.Cells(9).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@MRP", Val(.Cells(10).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@DiscountPercent", Val(.Cells(11).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Discount", Val(.Cells(12).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@VATPercent", Val(.Cells(14).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@VAT", Val(.Cells(15).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@CessPercent", Val(.Cells(16).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Cess", Val(.Cells(17).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Amount", Val(.Cells(18).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@UnitValue", Val(.Cells(19).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@PStatus", .Cells(20).Value.ToString.Trim)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End With
            End If
        Next
        ' The commit is reached only if the header, delete and every item insert succeeded. An
        ' exception skips it and goes straight to Finally.
        tr.Commit()

        ' The delete menu item and the number labels become available once the order has a saved
        ' number.
        menuDelete.Enabled = True
    lblBillType.Visible = True
    lblbillno.Visible = True

    'SETTING DATE TOPICKER LIMITS
    dtDate.MaxDate = dtDate.Value
    ' The picker is limited to the saved date's financial year, up to that date. For example, 15
    ' Feb 2024 gives a minimum of 01 April 2023 and a maximum of 15 Feb 2024. The text is
    ' converted to a Date implicitly.
    If dtDate.Value.Month < 4 Then
      dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
      dtDate.MinDate = "01 April " & dtDate.Value.Year
    End If

    Finally
      ' Runs whether or not the commit happened.
      cn.Close()
    End Try
  End Sub

  ''' <summary>
  ''' The order of steps matters. The distributor is saved first, and the discount is spread before
  ''' the order is written, so the stored items and footer totals already include it.
  ''' </summary>
  Private Sub menuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSave.Click
    ' An empty grid asks for confirmation, and answering No cancels the save.
    If dgbill.Rows.Count = 0 Then
      If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
        Exit Sub
      End If
    End If

    ' The distributor name is the only required field. A blank name shows a message, moves focus
    ' to the name box, and nothing is saved.
    If cmbname.Text.Trim = "" Then
      MsgBox("*Don't leave necessory Distributor detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
    Else
      ' Both boxes are rewritten with PRD decimal places. For example, with PRD 2, "1,250.5"
      ' becomes 1250.5 and then "1,250.50".
      txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), PRD)
      txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD)

      distSaver()

      ' This runs only when a bill-level discount was entered. DiscIndividual clears txtDiscAll,
      ' so the order is then stored with a Discount of 0.
      If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
        DiscIndividual()
      End If

      If chkRoundOff.Checked = True Then
        txtRoundOff.Text = ""
        ' Round-off is the rounded grand total minus the grand total. For example, 1234.56 gives
        ' 1235 − 1234.56 = 0.44 and 1234.40 gives −0.40, while 1234.50 rounds away from zero to
        ' give +0.50.
        txtRoundOff.Text = FormatNumber((Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero)) - (Val(lblGrdTotal.Text.Trim.Replace(",", ""))), PRD)
      End If

      ' At 0 a new number is created. At 1 the existing PONum is rewritten. Any other value skips
      ' both writes but still shows the message.
      If updt = 0 Then
        saver()
        menuBarCode.Enabled = True
      ElseIf updt = 1 Then
        updater()
      End If
      ' Every later save on this form updates the same order instead of creating another.
      updt = 1

      ' An exception from saver or updater leaves the handler before this message appears.
      MsgBox("Purchase Order saved successfully.", MsgBoxStyle.Information, "Saved")
    End If
  End Sub

  ''' <summary>
  ''' Spreads the bill-level discount over the rows in proportion to each row's net amount. It then
  ''' recomputes each row's VAT, cess and amount, rewrites the footer totals, and clears the
  ''' discount boxes so the discount is applied only once.
  ''' </summary>
  Private Sub DiscIndividual()
    Dim subDisc As Double = 0, GrdDisc As Double
    Dim SubTotal As Double, GrdTotal As Double = 0, NetTotal As Double = 0, TotVat As Double = 0, TotCess As Double = 0, GrdTot As Double = 0
    GrdDisc = Val(txtDiscAll.Text.Trim.Replace(",", ""))
    SubTotal = Val(footer.Rows(0).Cells(13).Value.ToString.Replace(",", ""))
    ' For example, a discount of 100 with a subtotal (footer cell 13) of 1000 and lblGrdTotal of
    ' 1080 gives 1000 × 100 / 1180 ≈ 84.75.
    GrdDisc = SubTotal * GrdDisc / (Val(lblGrdTotal.Text.Trim.Replace(",", "")) + GrdDisc)
    For i As Integer = 0 To dgbill.RowCount - 1
            If IsNothing(dgbill.Rows.Item(i).Cells(0).Value) = False Then
                With dgbill.Rows.Item(i)
                    ' Each row's share is its net amount (cell 13) × GrdDisc / SubTotal. For
                    ' example, a row with 250 of the 1000 subtotal gets 84.75 × 0.25 ≈ 21.19.
                    ' Because these are Double values, a SubTotal of 0 gives a non-number here
                    ' rather than an exception.
                    subDisc = Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) * GrdDisc / SubTotal
                    ' The share is added to the row's existing discount. Net is then rate (cell 8)
                    ' × qty (cell 6) − discount, VAT and cess are net times their percent cells
                    ' divided by 100, and amount is net + VAT + cess. Each later line re-reads the
                    ' values already formatted to PRD places, so those rounded figures feed into
                    ' the next step.
                    .Cells(12).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + subDisc, PRD)
                    .Cells(13).Value = FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) - Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD)
                    .Cells(15).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                    .Cells(17).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                    .Cells(18).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD)

                    ' The totals are summed from the updated, formatted row cells.
                    GrdTotal = GrdTotal + Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))
                    NetTotal = NetTotal + Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))
                    TotVat = TotVat + Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))
                    TotCess = TotCess + Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                    GrdTot = GrdTot + Val(.Cells(18).Value.ToString.Trim.Replace(",", ""))
                End With
            End If
        Next

    ' Clearing these boxes stops a second save from spreading the discount again.
    txtDiscAllPercent.Text = ""
        txtDiscAll.Text = ""
    With footer.Rows(0)
            .Cells(12).Value = FormatNumber(GrdTotal, PRD)
            .Cells(13).Value = FormatNumber(NetTotal, PRD)
            .Cells(15).Value = FormatNumber(TotVat, PRD)
            .Cells(17).Value = FormatNumber(TotCess, PRD)
            .Cells(18).Value = FormatNumber(GrdTot, PRD)
            ' lblTotal receives the sum without formatting. lblGrdTotal is not changed here.
            lblTotal.Text = GrdTot
        End With
  End Sub

  ''' <summary>
  ''' Rewrites the header of the order in PONum and replaces all of its item rows, in one
  ''' transaction. The prefix and the number stay unchanged, and the labels and date picker are not
  ''' touched.
  ''' </summary>
  Private Sub updater()
    Dim i As Integer
    Dim note As Boolean
    note = False

    Dim cn As New SqlClient.SqlConnection
    cn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
    cn.Open()
    Try
        Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction
        Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
        cmd.Transaction = tr

    ' The order numbers saver builds are all digits, so LIKE @PONum matches only that one order.
    cmd.CommandText = "UPDATE PURCHASEORDER SET BillTime=@BillTime, Name=@Name, TIN=@TIN, ContactNumber=@Contact, Address=@Address, Area=@Area, DiscountTotal=@DiscountTotal, VAT=@VAT, Discount=@Discount, Total=@Total, RoundOff=@RoundOff, InterState=@InterState, URD=@URD, POS=@POS WHERE PONumber LIKE @PONum"
        cmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@DiscountTotal", Val(footer.Rows(0).Cells(12).Value.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@VAT", Val(footer.Rows(0).Cells(15).Value.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Discount", Val(txtDiscAll.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Total", Val(lblGrdTotal.Text.Replace(",", "")))
        cmd.Parameters.AddWithValue("@RoundOff", Val(txtRoundOff.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@InterState", Val(chkInterState.Checked))
        cmd.Parameters.AddWithValue("@URD", Val(chkURD.Checked))
        cmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        cmd.Parameters.AddWithValue("@PONum", PONum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.Parameters.Clear()
        ' As in saver, the stored items are removed so that the grid rows written below become the
        ' complete item list.
        cmd.CommandText = "DELETE FROM PURCHASEORDERITEMS WHERE PONumber LIKE '" + PONum + "'"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        For i = 0 To dgbill.RowCount - 1
            If IsNothing(dgbill.Rows.Item(i).Cells(0).Value) = False Then
                With dgbill.Rows.Item(i)
                    cmd.CommandText = "INSERT INTO PURCHASEORDERITEMS(PONumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,PStatus) VALUES(@PONum, @ItemCode, @Category, @ItemSpec, @Batch, @HSN, @Qty, @Unit, @Rate, @SRate, @MRP, @DiscountPercent, @Discount, @VATPercent, @VAT, @CessPercent, @Cess, @Amount, @UnitValue, @PStatus)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@PONum", PONum)
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@Qty", Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    cmd.Parameters.AddWithValue("@Rate", Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@SRate", Val(.Cells(9).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@MRP", Val(.Cells(10).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@DiscountPercent", Val(.Cells(11).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Discount", Val(.Cells(12).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@VATPercent", Val(.Cells(14).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@VAT", Val(.Cells(15).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@CessPercent", Val(.Cells(16).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Cess", Val(.Cells(17).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Amount", Val(.Cells(18).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@UnitValue", Val(.Cells(19).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@PStatus", .Cells(20).Value.ToString.Trim)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End With
            End If
        Next
        ' The commit is reached only after the header update and every item insert succeed. An
        ' exception skips it and goes to Finally.
        tr.Commit()
    Finally
      cn.Close()
    End Try
  End Sub

End Class
