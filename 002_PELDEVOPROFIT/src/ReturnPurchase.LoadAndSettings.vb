' Sets up the return-purchase entry form and saves it. On Load, currncy reads display and
' behaviour settings from the first rows of FORMAT and FORMATPRINT and builds the totals footer
' under dgbill. Beginer then fills the lookup combo boxes. currncy must run first, because
' Beginer's item filter reads chkShowZeroStock, which currncy sets from ShowZeroStock. Saving
' validates the entry, normalises the payment fields, then saves or updates according to updt and
' prints. Afterwards updt is 1, so closing the form clears the entry's OpenFlag.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DGVfooter_Basic

Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Escape closes the form, which raises FormClosing and so runs CloseFlag. Ctrl+Space jumps to
    ''' item search and Ctrl+M flips the auto-amount checkbox.
    ''' </summary>
    Private Sub ReturnPurchase_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.Space AndAlso e.Modifiers = Keys.Control Then cmbSearch.Focus()
        If e.KeyCode = Keys.M AndAlso e.Modifiers = Keys.Control Then chkAutoAmount.Checked = Not chkAutoAmount.Checked
        If e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control Then
            ' Index 4 is treated as the last bill mode. From 4, Ctrl+F wraps to 0; from any other
            ' index it advances by one, so 2 becomes 3.
            If cmbBillMode.SelectedIndex = 4 Then
                cmbBillMode.SelectedIndex = 0
            Else
                cmbBillMode.SelectedIndex += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only when updt is 1, which menuPSave_Click sets after a save or update. An entry that
    ''' was never saved does not touch the database on close.
    ''' </summary>
    Private Sub CloseFlag()
        If updt = 1 Then
            Dim con As New SqlClient.SqlConnection
            con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
            con.Open()
            Dim com As SqlClient.SqlCommand = con.CreateCommand
            com.CommandText = "UPDATE RETURNPURCHASE SET OpenFlag=0 WHERE ReturnPurchaseNumber LIKE @PRNum"
            ' If(PRNum, "") turns Nothing into an empty string. AddWithValue with Nothing would
            ' leave the parameter with no value, and the query would fail.
            com.Parameters.AddWithValue("@PRNum", If(PRNum, ""))
            com.ExecuteNonQuery()
            com.Dispose()
            con.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close path, including Escape from the key handler.
    ''' </summary>
    Private Sub about_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CloseFlag()
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub bill_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the entry is set up once.
        If footer IsNot Nothing Then Exit Sub
        ' MaxDate is set before Value so that today stays inside the allowed range. Whether the
        ' user may change the date follows the changeDate setting.
        dtDate.MaxDate = Today
        dtDate.Value = Today
        dtDate.MinDate = #1/1/2000#
        dtDate.Enabled = changeDate
        dtDate.Checked = False
        ' currncy must come before Beginer: it sets chkShowZeroStock, which Beginer uses to filter
        ' items, and it builds the footer that the guard above checks.
        currncy()
        Beginer()
        ' Initial focus follows the mode loaded from settings: "Fast" goes to item search, "Fast2"
        ' to the description box, and any other mode to the distributor name.
        If cmbBillMode.Text = "Fast" Then cmbSearch.Focus() Else If cmbBillMode.Text = "Fast2" Then txtDesc.Focus() Else cmbname.Focus()
        If FrAcNum <> "" Then FrAcNumDisplayer()
    End Sub

    ''' <summary>
    ''' Uses one connection for all queries and reuses the command with new CommandText. Each reader
    ''' is closed before the next ExecuteReader, because the connection serves one open reader at a
    ''' time.
    ''' </summary>
    Private Sub Beginer()
        Dim con As New SqlClient.SqlConnection, com As SqlClient.SqlCommand, red As SqlClient.SqlDataReader, filter As String = ""
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        com = con.CreateCommand
        com.CommandText = "SELECT * FROM EDITTOPIC"
        red = com.ExecuteReader()
        com.Dispose()
        cmbTopic.Items.Clear()
        While red.Read() = True
            cmbTopic.Items.Add(red("Topic").ToString())
        End While
        red.Close()
        com.CommandText = "SELECT * FROM DISTRIBUTOR"
        red = com.ExecuteReader()
        com.Dispose()
        cmbname.Items.Clear()
        While red.Read() = True
            cmbname.Items.Add(red("Name").ToString())
        End While
        red.Close()
        com.CommandText = "SELECT DISTINCT(Area) FROM DISTRIBUTOR"
        red = com.ExecuteReader()
        com.Dispose()
        cmbArea.Items.Clear()
        While red.Read() = True
            cmbArea.Items.Add(red("Area").ToString())
        End While
        red.Close()
        ' When zero-stock items are hidden, the item query ends in "AND Stock<>0 ORDER BY Name".
        ' It lists only items with Present=1 that are not in INVDLT.
        If chkShowZeroStock.Checked = False Then filter = " AND Stock<>0"
        cmbSearch.Items.Clear()
        com.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE Name NOT IN(SELECT Name FROM INVDLT) AND Present=1" & filter & " ORDER BY Name"
        red = com.ExecuteReader()
        com.Dispose()
        While red.Read() = True
            cmbSearch.Items.Add(red("Name"))
        End While
        red.Close()
        ' Fee names are appended after the sorted item names, not merged into that order. A fee
        ' named like an item therefore appears twice in cmbSearch.
        com.CommandText = "SELECT * FROM FEES ORDER BY Name"
        red = com.ExecuteReader()
        com.Dispose()
        While red.Read() = True
            cmbSearch.Items.Add(red("Name"))
        End While
        red.Close()
        con.Close()
    End Sub

    ''' <summary>
    ''' The footer is tied to dgbill and has AutoCalc off. Its totals are copied from the summary
    ''' labels, and cell indexes 0 to 18 line up with the bill grid's columns.
    ''' </summary>
    Private Sub InitializeFooter()
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgbill)
        With footer
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(4).Value = ""
            .Rows(0).Cells(5).Value = ""
            ' Commas are stripped before number conversion. Val stops at the first comma, so
            ' "1,180.00" would read as 1.
            .Rows(0).Cells(6).Value = FormatNumber(lblQty.Text.Trim.Replace(",", ""), QtyDecimal)
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = lblTotRate.Text.Trim
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = ""
            .Rows(0).Cells(10).Value = lblDiscTotal.Text.Trim
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The gross total is the grand total less GST and cess. For example, total 1,180.00,
            ' GST 180.00 and cess 0 give 1000, formatted to PRD decimals.
            .Rows(0).Cells(11).Value = FormatNumber((Val(lblTotal.Text.Trim.Replace(",", "")) - Val(lblVat.Text.Trim.Replace(",", "")) - Val(lblCess.Text.Trim.Replace(",", ""))), PRD)
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(12).Value = ""
            .Rows(0).Cells(13).Value = lblVat.Text.Trim
            .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(14).Value = ""
            .Rows(0).Cells(15).Value = lblCess.Text.Trim
            .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(16).Value = lblTotal.Text.Trim
            .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(17).Value = ""
            .Columns(17).Visible = False
            .Rows(0).Cells(18).Value = ""
            .Height = 25
        End With
    End Sub

    ''' <summary>
    ''' Reads only the first FORMAT row. If that table is empty, none of these settings apply and
    ''' footer stays Nothing.
    ''' </summary>
    Private Sub currncy()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim com As SqlClient.SqlCommand = con.CreateCommand
        Dim red As SqlClient.SqlDataReader
        com.CommandText = "SELECT * FROM FORMAT"
        red = com.ExecuteReader()
        com.Dispose()
        If red.Read = True Then
            cur = red("Currency")
            PRD = red("PRateDecimal")
            QtyDecimal = red("QtyDecimal")
            ' The footer is built here, after PRD and QtyDecimal are read. The footer lines that
            ' follow need it to exist.
            InitializeFooter()
            cmbPOS.Text = red("PurchasePOS")
            ' Headers carry the currency read from FORMAT. With cur "Rs", column 8 reads
            ' "Rate(Rs)".
            dgItem.Columns(8).HeaderText = "Rate(" & cur & ")"
            dgItem.Columns(10).HeaderText = "Disc.(" & cur & ")"
            dgItem.Columns(11).HeaderText = "Gross(" & cur & ")"
            dgItem.Columns(13).HeaderText = "GST(" & cur & ")"
            dgItem.Columns(15).HeaderText = "Cess(" & cur & ")"
            dgItem.Columns(16).HeaderText = "Amount(" & cur & ")"
            dgbill.Columns(8).HeaderText = "Rate(" & cur & ")"
            dgbill.Columns(10).HeaderText = "Disc.(" & cur & ")"
            dgbill.Columns(11).HeaderText = "Gross(" & cur & ")"
            dgbill.Columns(13).HeaderText = "GST(" & cur & ")"
            dgbill.Columns(15).HeaderText = "Cess(" & cur & ")"
            dgbill.Columns(16).HeaderText = "Amount(" & cur & ")"
            footer.Rows(0).Cells(2).Value = "Total (" & cur & ") :"
            lblDiscBar.Text = "Or " & cur & ":"
            chkRoundOff.Text = "Round Off(" & cur & ") :"
            lblGrdBar.Text = "Grand Total(" & cur & ") :"
            boolAutoAmount = red("AutoAmount")
            chkAutoAmount.Checked = boolAutoAmount
            TypeAndSearch = red("TypeAndSearch")
            ' Any PaymentMode other than "Cash" leaves AutoAmountCash False.
            If red("PaymentMode") = "Cash" Then AutoAmountCash = True Else AutoAmountCash = False
            cmbVATMethod.Text = red("InputVATMethod")
            ' When cess is off, it is hidden in all three places: the item grid, the bill grid and
            ' footer columns 14 and 15.
            If red("CessOption") = False Then
                colItemCess.Visible = False
                colItemCessAmount.Visible = False
                colBillCess.Visible = False
                colBillCessAmount.Visible = False
                footer.Columns(14).Visible = False
                footer.Columns(15).Visible = False
            End If
            cmbBillMode.Text = red("PurchaseMode")
            chkShowZeroStock.Checked = red("ShowZeroStock")
            chkRoundOff.Checked = red("AutoRoundOff")
            chkURD.Checked = red("URDOption")
            VATBifur = red("VATBifur")
            BoolQtyOnRate = red("QtyOnRate")
            ' QtyOnRate overrides the InputVATMethod set above. It forces "Inclusive", locks the
            ' method and makes the item amount column editable.
            If BoolQtyOnRate = True Then
                cmbVATMethod.Text = "Inclusive"
                cmbVATMethod.Enabled = False
                ColItemAmount.ReadOnly = False
            End If
        End If
        red.Close()
        com.CommandText = "SELECT * FROM FORMATPRINT"
        red = com.ExecuteReader()
        com.Dispose()
        If red.Read = True Then
            ItemDesc = red("ItemDescription").ToString()
            txtDesc.Text = ItemDesc
        End If
        red.Close()
        con.Close()
        ' NullValue is what an empty cell displays. With PRD 2, a blank rate cell shows "0.00".
        colItemItemCode.DefaultCellStyle.NullValue = " "
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
        colItemQty.DefaultCellStyle.NullValue = FormatNumber(0, QtyDecimal)
        colItemRate.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemDiscount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemGross.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemTax.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemTaxAmount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemCess.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemCessAmount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        ColItemAmount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
    End Sub

    ''' <summary>
    ''' Checks run in this order: an empty grid asks for confirmation, a blank distributor stops the
    ''' save, and overpayment asks for confirmation.
    ''' </summary>
    Private Sub menuPSave_Click(sender As Object, e As EventArgs) Handles menuPSave.Click
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Distributor detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If
        ' Cash and bank payments are summed against the grand total. For example, 600 + 500
        ' against 1,000 triggers the prompt.
        If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
            If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then Exit Sub
        End If
        ' Rewrites the payment, discount and round-off fields to PRD decimals, so "1234.5" becomes
        ' "1,234.50" when PRD is 2.
        txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), PRD)
        txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), PRD)
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), PRD)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD)
        distSaver()
        ' DiscIndividual runs only for a nonzero overall discount.
        If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then DiscIndividual()
        If chkRoundOff.Checked = True Then
            ' BoolDontAmountPaid is raised only around the round-off writes and cleared right
            ' after. It is raised only when the grand total equals neither the cash nor the bank
            ' amount.
            If (Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", ""))) And (Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", ""))) Then BoolDontAmountPaid = True
            txtRoundOff.Text = ""
            ' Round-off is the grand total rounded half away from zero, minus the grand total
            ' itself. For example, 1,234.50 gives 0.50 and 1,234.49 gives -0.49.
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), PRD)
            BoolDontAmountPaid = False
        End If
        ' updt 0 inserts and updt 1 updates; any other value saves nothing but still prints.
        ' Setting updt to 1 afterwards makes a second save update the same entry.
        If updt = 0 Then
            saver()
        Else
            If updt = 1 Then
                updater()
            End If
        End If
        updt = 1
        printer()
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
    End Sub

End Class
