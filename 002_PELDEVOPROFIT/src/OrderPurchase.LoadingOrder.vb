' Runs a purchase order entry form that either starts a blank order or loads a saved one from the
' database. When the form opens with an order number in FrAcNum, FrAcNumDisplayer fills the
' header, item grid and footer totals. It also sets the order's OpenFlag so no second instance can
' edit it. CloseFlag clears that flag again, on closing and before NewEntry resets the form, and
' only while updt is 1. Typing a supplier name looks up its stored contact details, and the key
' handlers restrict input and move focus between fields.
Imports DGVfooter_Basic
Imports DGVfooter_Basic.DGVfooter
Imports System.Data.SqlClient


Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

    Private Sub OrderPurchase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Space AndAlso e.Modifiers = Keys.Control Then
            cmbSearch.Focus()
        ElseIf e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control Then
            If cmbBillMode.SelectedIndex = 4 Then
                cmbBillMode.SelectedIndex = 0
            Else
                cmbBillMode.SelectedIndex = cmbBillMode.SelectedIndex + 1
            End If
        End If
    End Sub

    Private Sub CloseFlag()
        ' updt is 1 only after FrAcNumDisplayer has loaded and locked an existing order, so a
        ' blank entry never touches the table.
        If updt = 1 Then
            Dim cn As New SqlConnection
            cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
            cn.Open()
            Dim cmd As SqlCommand = cn.CreateCommand
            cmd.CommandText = "UPDATE PURCHASEORDER SET OpenFlag=0 WHERE PONumber LIKE @PONum"
            ' If() swaps a Nothing PONum for an empty string, because AddWithValue cannot bind
            ' Nothing as a parameter value.
            cmd.Parameters.AddWithValue("@PONum", If(PONum, ""))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cn.Close()
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the OpenFlag lock so the order can be opened again after this form closes.
        CloseFlag()
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the entry is set up once.
        If footer IsNot Nothing Then Exit Sub
        ' MaxDate is the last second of today, so times later today are still accepted; it is set
        ' before Value so that Now lies inside the allowed range.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        dtDate.MinDate = #1/1/2000#
        dtDate.Enabled = changeDate
        dtDate.Checked = False
        menuBarCode.Enabled = AllowBarcode
        ' currncy also builds the footer (InitializeFooter).
        currncy()
        ' Initial focus follows the bill mode: "Fast" starts at the search box, "Fast2" at the
        ' description field, anything else at the supplier name.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
        ' A non-empty FrAcNum means the form was opened to edit an existing order rather than
        ' create one.
        If FrAcNum <> "" Then FrAcNumDisplayer()
    End Sub

    Private Sub menuRe_Click(sender As System.Object, e As System.EventArgs) Handles menuRe.Click
        Dim Msg As MsgBoxResult = MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", MsgBoxStyle.YesNo, "Alert")
        If Msg = MsgBoxResult.Yes Then
            NewEntry()
        End If
    End Sub

    Private Sub NewEntry()
        ' The lock on any loaded order is released before updt is reset to 0, since CloseFlag only
        ' acts while updt is still 1.
        CloseFlag()

        dtDate.MaxDate = Today()
        dtDate.Value = Today()
        dtDate.MinDate = New Date(2000, 1, 1)
        menuDelete.Enabled = False
        menuPSave.Enabled = True
        lblBillType.Visible = False
        lblbillno.Visible = False

        ' Zeroes the same footer cells that FrAcNumDisplayer fills, and also cell 19 beside the
        ' grand total label.
        footer.Rows(0).Cells(6).Value = FormatNumber("0", QtyDecimal)
        footer.Rows(0).Cells(8).Value = "0.00"
        footer.Rows(0).Cells(12).Value = "0.00"
        footer.Rows(0).Cells(13).Value = "0.00"
        footer.Rows(0).Cells(15).Value = "0.00"
        footer.Rows(0).Cells(17).Value = "0.00"
        footer.Rows(0).Cells(18).Value = "0.00"
        lblTotal.Text = "0.00"
        footer.Rows(0).Cells(19).Value = "0.00"
        lblGrdTotal.Text = "0.00"

        updt = 0
        dgbill.Rows.Clear()
        rwCnt = 0

        dtDate.Value = Today
        cmbname.Text = ""
        txtDiscAll.Text = ""
        txtRoundOff.Text = ""

        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
    End Sub

    Private Sub FrAcNumDisplayer()

        Dim Sqlconn1, Sqlconn2 As New SqlConnection
        Sqlconn1.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"

        ' PONum becomes the form's current order and is later used by CloseFlag to release the
        ' lock.
        PONum = FrAcNum

        Sqlconn1.Open()
        Dim SqlCmd1 As SqlCommand = Sqlconn1.CreateCommand

        SqlCmd1.CommandText = "SELECT * FROM PURCHASEORDER WHERE PONumber LIKE @PONumber"
        SqlCmd1.Parameters.AddWithValue("@PONumber", PONum)
        Dim SqlRd1 As SqlDataReader = SqlCmd1.ExecuteReader
        SqlCmd1.Dispose()

        If SqlRd1.Read = True Then

            ' An order whose OpenFlag is already set is being edited elsewhere; PONum is cleared
            ' so the closing form no longer refers to it.
            If SqlRd1.Item("OpenFlag") = True Then
                MsgBox("The Entry is already open in another Intance or System.", MsgBoxStyle.Information, "Open entry")
                PONum = ""
                Me.Close()
                Exit Sub
            End If

            ' A second connection runs the UPDATE because Sqlconn1 still has SqlRd1 open, and a
            ' connection without multiple active result sets cannot run another command while a
            ' reader is open.
            Sqlconn2.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
            Sqlconn2.Open()
            Dim SqlCmd2 As SqlCommand = Sqlconn2.CreateCommand

            SqlCmd2.CommandText = "UPDATE PURCHASEORDER SET OpenFlag=1 WHERE PONumber LIKE @PONumber"
            SqlCmd2.Parameters.AddWithValue("@PONumber", PONum)
            SqlCmd2.ExecuteNonQuery()
            SqlCmd2.Dispose()

            menuBarCode.Enabled = True
            updt = 1
            menuDelete.Enabled = True
            strPrefix = SqlRd1.Item("Prefix").ToString
            ' The bill number shown is the stored prefix followed by the last 8 characters of
            ' PONum.
            lblbillno.Text = strPrefix & Microsoft.VisualBasic.Right(PONum, 8)

            ' The date range is limited to the April-to-March financial year of the saved bill
            ' time. A bill in month 2 of year Y allows 1 April Y-1 to 31 March Y, and a bill in
            ' month 6 allows 1 April Y to 31 March Y+1.
            If Date.Parse(SqlRd1.Item("BillTime")).Month < 4 Then
                dtDate.MinDate = "01 April " & Date.Parse(SqlRd1.Item("BillTime")).AddYears(-1).Year
            Else
                dtDate.MinDate = "01 April " & Date.Parse(SqlRd1.Item("BillTime")).Year
            End If

            If Date.Parse(SqlRd1.Item("BillTime")).Month >= 4 Then
                dtDate.MaxDate = "31 March " & Date.Parse(SqlRd1.Item("BillTime")).AddYears(1).Year
            Else
                dtDate.MaxDate = "31 March " & Date.Parse(SqlRd1.Item("BillTime")).Year
            End If

            ' The year's end is capped at today so the date cannot be moved into the future.
            If dtDate.MaxDate > Today() Then
                dtDate.MaxDate = Today()
            End If

            dtDate.Value = Date.Parse(SqlRd1.Item("BillTime"))
            dtDate.Checked = False
            lblBillType.Visible = True
            lblbillno.Visible = True

            cmbname.Text = SqlRd1.Item("Name").ToString
            txtcontact.Text = SqlRd1.Item("ContactNumber").ToString
            txtTIN.Text = SqlRd1.Item("TIN").ToString
            txtadd.Text = SqlRd1.Item("Address").ToString
            cmbArea.Text = SqlRd1.Item("Area")
            chkURD.Checked = SqlRd1.Item("URD")
            ' InterState picks one of the two state checkboxes, so exactly one of them is set from
            ' the stored value.
            If SqlRd1.Item("InterState") = True Then
                chkInterState.Checked = True
            Else
                chkIntraState.Checked = True
            End If
            ' Saving and deleting are enabled only when the stored Present value is true.
            menuPSave.Enabled = SqlRd1.Item("Present")
            menuDelete.Enabled = SqlRd1.Item("Present")

            Dim Qty As Double = 0
            Dim SRate As Double = 0
            Dim Disc As Double = 0
            Dim TotDisc As Double = 0
            Dim MRP As Double = 0
            Dim Vat As Double = 0
            Dim Amount As Double = 0
            Dim Cess As Double = 0


            txtDiscAll.Text = FormatNumber(SqlRd1.Item("Discount"), PRD)
            txtRoundOff.Text = FormatNumber(SqlRd1.Item("RoundOff"), PRD)

            SqlRd1.Close()

            SqlCmd1 = Sqlconn1.CreateCommand
            SqlCmd1.CommandText = "SELECT * FROM PURCHASEORDERITEMS WHERE PONumber LIKE @PONumber"
            SqlCmd1.Parameters.AddWithValue("@PONumber", PONum)
            SqlRd1 = SqlCmd1.ExecuteReader
            SqlCmd1.Dispose()

            dgbill.Rows.Clear()

            While SqlRd1.Read = True

                ' Grid column 13 holds the amount before taxes, worked out as Amount minus Cess
                ' minus VAT; for example Amount 118 with VAT 18 and Cess 0 shows 100.
                dgbill.Rows.Add(rwCnt + 1, SqlRd1.Item("ItemCode").ToString, SqlRd1.Item("Category").ToString, SqlRd1.Item("ItemSpec").ToString, SqlRd1.Item("Batch").ToString, SqlRd1.Item("HSN").ToString, FormatNumber(SqlRd1.Item("Qty"), QtyDecimal), SqlRd1.Item("Unit").ToString, FormatNumber(SqlRd1.Item("Rate"), PRD), FormatNumber(SqlRd1.Item("SRate"), PRD), FormatNumber(SqlRd1.Item("MRP"), PRD), FormatNumber(SqlRd1.Item("DiscountPercent"), 2), FormatNumber(SqlRd1.Item("Discount"), PRD), FormatNumber(SqlRd1.Item("Amount") - SqlRd1.Item("Cess") - SqlRd1.Item("VAT"), PRD), FormatNumber(SqlRd1.Item("VATPercent"), 2), FormatNumber(SqlRd1.Item("VAT"), PRD), FormatNumber(SqlRd1.Item("CessPercent"), 2), FormatNumber(SqlRd1.Item("Cess"), PRD), FormatNumber(SqlRd1.Item("Amount"), PRD), SqlRd1.Item("UnitValue"), SqlRd1.Item("PStatus"))

                Qty = Qty + SqlRd1.Item("Qty")
                SRate = SRate + SqlRd1.Item("SRate")
                MRP = MRP + SqlRd1.Item("MRP")
                ' Disc adds up Rate times Qty per line, which gives the gross value shown in
                ' footer cell 8, not a discount.
                Disc = Disc + (SqlRd1.Item("Rate") * SqlRd1.Item("Qty"))
                TotDisc = TotDisc + SqlRd1.Item("Discount")
                Vat = Vat + SqlRd1.Item("VAT")
                Cess = Cess + SqlRd1.Item("Cess")
                Amount = Amount + SqlRd1.Item("Amount")

                rwCnt = rwCnt + 1
            End While

            ' The footer shows the per-column totals gathered in the loop, and cell 13 repeats the
            ' grid's Amount minus Cess minus VAT on the totals.
            footer.Rows(0).Cells(6).Value = FormatNumber(Qty, QtyDecimal)
            footer.Rows(0).Cells(8).Value = FormatNumber(Disc, PRD)
            footer.Rows(0).Cells(12).Value = FormatNumber(TotDisc, PRD)
            footer.Rows(0).Cells(13).Value = FormatNumber(Amount - Cess - Vat, PRD)
            footer.Rows(0).Cells(15).Value = FormatNumber(Vat, PRD)
            footer.Rows(0).Cells(17).Value = FormatNumber(Cess, PRD)
            footer.Rows(0).Cells(18).Value = FormatNumber(Amount, PRD)

            lblTotal.Text = FormatNumber(Amount, PRD)

            SqlRd1.Close()
            cmbSearch.Focus()
        End If

        SqlRd1.Close()
        Sqlconn1.Close()

    End Sub

    Private Sub cmbname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress
        ' EnAlt = 1 swallows exactly one keypress and then clears itself.
        If EnAlt = 1 Then
            EnAlt = 0
            e.Handled = True
        Else
            ' Enter moves on to the contact field only when a name has been typed; on a blank name
            ' it is left unhandled.
            If e.KeyChar = ChrW(Keys.Return) Then
                If cmbname.Text.Trim <> "" Then
                    txtcontact.Focus()
                    e.Handled = True
                End If
                Exit Sub
            End If
            ' Square brackets and ampersands are rejected with a beep, and an apostrophe is stored
            ' as a backtick.
            If CStr(e.KeyChar) = "[" Or CStr(e.KeyChar) = "]" Or CStr(e.KeyChar) = "&" Then
                e.Handled = True
                Beep()
                Exit Sub
            End If
            If CStr(e.KeyChar) = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        End If
    End Sub

    Private Sub cmbname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.TextChanged
        ' Every edit to the name updates the window title and looks up the name again.
        Me.Text = cmbname.Text & " - PURCHASEORDER ENTRY"
        DistNameGen()
    End Sub

    Private Sub DistNameGen()

        If ContactGen = False Then

            Dim SqlConn1 As New SqlConnection
            SqlConn1.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
            SqlConn1.Open()
            Dim SqlCmd1 As SqlCommand = SqlConn1.CreateCommand
            ' UNION ALL keeps matches from both the distributor and purchase tables, duplicates
            ' included, but only the first row read is used. The name is trimmed and matched with
            ' LIKE, so % or _ in it act as wildcards.
            SqlCmd1.CommandText = "SELECT Name, TIN, ContactNumber, Address, Area FROM (SELECT Name, TIN, ContactNumber, Address, Area FROM DISTRIBUTOR WHERE Name LIKE @Name UNION ALL SELECT Name, TIN, ContactNumber, Address, Area FROM PURCHASE WHERE Name LIKE @Name)X"
            SqlCmd1.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            Dim SqlRd1 As SqlDataReader = SqlCmd1.ExecuteReader
            SqlCmd1.Dispose()

            ' The fields are cleared first so a name with no match leaves them blank and hides
            ' grpExisting.
            txtTIN.Text = ""
            txtcontact.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            grpExisting.Visible = False

            If SqlRd1.Read() = True Then
                txtTIN.Text = SqlRd1.Item("TIN").ToString
                txtcontact.Text = SqlRd1.Item("ContactNumber").ToString
                txtadd.Text = SqlRd1.Item("Address").ToString
                cmbArea.Text = SqlRd1.Item("Area").ToString
                grpExisting.Visible = True
            End If

            SqlRd1.Close()

            SqlConn1.Close()
        End If
    End Sub

    Private Sub txtcontact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            txtTIN.Focus()
            e.Handled = True
            Exit Sub
        Else
            ' Only digits (codes 48 to 57), '+' (43) and Backspace get through; every other key is
            ' blocked with a beep.
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If Asc(e.KeyChar) <> 43 And e.KeyChar <> ChrW(Keys.Back) Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

End Class
