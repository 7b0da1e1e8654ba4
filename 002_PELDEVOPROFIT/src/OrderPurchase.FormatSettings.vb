' Loads the purchase form's format settings from the database and applies them to the item grid,
' the bill grid and a one-row totals footer under the bill grid. It also handles the save menu
' command. currncy opens one connection and reads the first row of three settings tables in turn:
' prefix, format, then print. It calls InitializeFooter from inside the format branch, so the
' footer exists before its label and cess columns are set there. The save handler validates the
' entry, normalises the discount and round-off text, runs distSaver and DiscIndividual, and then
' calls saver or updater depending on updt before printing.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the footer on dgbill with AutoCalc off, so its total cells change only when code
    ''' writes to them. Cell indices match the dgbill columns whose headers currncy sets. Quantity
    ''' is cell 6, and the amount cells are 8, 12, 13, 15, 17 and 18.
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
            ' The zero quantity follows the configured quantity decimals. For example, QtyDecimal
            ' 3 gives "0.000".
            .Rows(0).Cells(6).Value = FormatNumber("0", QtyDecimal)
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            ' Amount cells start as fixed two-place text and are not formatted with PRD.
            .Rows(0).Cells(8).Value = "0.00"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = ""
            .Rows(0).Cells(10).Value = ""
            .Rows(0).Cells(11).Value = ""
            .Rows(0).Cells(12).Value = "0.00"
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(13).Value = "0.00"
            .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(14).Value = ""
            .Rows(0).Cells(15).Value = "0.00"
            .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(16).Value = ""
            .Rows(0).Cells(17).Value = "0.00"
            .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(18).Value = "0.00"
            .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(19).Value = ""
            .Columns(19).Visible = False
            .Rows(0).Cells(20).Value = ""
            .Height = 25
        End With
    End Sub
    ''' <summary>
    ''' Reads only the first row of each settings table. If a table is empty, the related fields and
    ''' controls keep their current values. If FORMAT is empty, the footer is not created here.
    ''' </summary>
    Private Sub currncy()

        Dim ocon As New SqlConnection
        ' Targets the SQLEXPRESS instance on ServerName and the database named by DBName.
        ocon.ConnectionString = ("Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName + ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'")
        ocon.Open()
        Dim ocmd As SqlCommand
        ocmd = ocon.CreateCommand
        Dim dr As SqlDataReader
        ocmd.CommandText = "SELECT * FROM FORMATPREFIX"
        dr = ocmd.ExecuteReader
        ocmd.Dispose()
        If dr.Read Then
            strPrefix = dr("POPreFix")
        End If
        ' Each reader is closed before the next ExecuteReader because the connection serves one
        ' open reader at a time.
        dr.Close()
        ocmd.CommandText = "SELECT * FROM FORMAT"
        dr = ocmd.ExecuteReader
        ocmd.Dispose()
        If dr.Read Then
            ' cur is the currency text used in every grid header and label below.
            cur = dr("Currency")
            PRD = dr("PRateDecimal")
            QtyDecimal = dr("QtyDecimal")
            ' The footer is built here, after PRD and QtyDecimal are read, because the lines below
            ' write into its cells and hide its columns. Those lines would fail if the footer did not
            ' exist yet.
            InitializeFooter()

            cmbPOS.Text = dr("PurchasePOS")

            ' Appends the currency to each money header. For example, cur "Rs" gives "Rate(Rs)".
            dgItem.Columns(8).HeaderText = "Rate(" + cur + ")"
            dgItem.Columns(9).HeaderText = "S.Rate(" + cur + ")"
            dgItem.Columns(10).HeaderText = "MRP(" + cur + ")"

            dgItem.Columns(12).HeaderText = "Disc.(" + cur + ")"
            dgItem.Columns(13).HeaderText = "Gross(" + cur + ")"
            dgItem.Columns(15).HeaderText = "GST(" + cur + ")"
            dgItem.Columns(17).HeaderText = "Cess(" + cur + ")"
            dgItem.Columns(18).HeaderText = "Amount(" + cur + ")"

            dgbill.Columns(8).HeaderText = "Rate(" + cur + ")"
            dgbill.Columns(9).HeaderText = "S.Rate(" + cur + ")"
            dgbill.Columns(10).HeaderText = "MRP(" + cur + ")"

            dgbill.Columns(12).HeaderText = "Disc.(" + cur + ")"
            dgbill.Columns(13).HeaderText = "Gross(" + cur + ")"
            dgbill.Columns(15).HeaderText = "GST(" + cur + ")"
            dgbill.Columns(17).HeaderText = "Cess(" + cur + ")"
            dgbill.Columns(18).HeaderText = "Amount(" + cur + ")"
            ' Writes the footer's total label into cell 2, which InitializeFooter left-aligned.
            footer.Rows(0).Cells(2).Value = "Total (" + cur + ") :"
            lblDiscBar.Text = "Or " + cur + ":"
            chkRoundOff.Text = "Round Off(" + cur + ") :"
            lblGrdBar.Text = "Grand Total(" + cur + ") :"
            cmbVATMethod.Text = dr("InputVATMethod")
            ' AutoAmountCash is set only when PaymentMode is exactly "Cash".
            If dr("PaymentMode") = "Cash" Then
                AutoAmountCash = True
            Else
                AutoAmountCash = False
            End If



            'CESS VISIBILITY
            If dr("CessOption") = False Then
                ' With the cess option off, cess rate and amount columns are hidden in the item
                ' grid, the bill grid and footer columns 16 and 17 together, so the three stay
                ' aligned.
                colItemCess.Visible = False
                colItemCessAmount.Visible = False

                colBillCess.Visible = False
                colBillCessAmount.Visible = False

                footer.Columns(16).Visible = False
                footer.Columns(17).Visible = False
            End If

            chkShowZeroStock.Checked = dr("ShowZeroStock")
            cmbBillMode.Text = dr("PurchaseMode")
            chkRoundOff.Checked = dr("AutoRoundOff")
            chkURD.Checked = dr("URDOption")
            VATBifur = dr("VATBifur")
            BoolQtyOnRate = dr("QtyOnRate")
            ' With QtyOnRate, the tax method is forced to Inclusive and locked, and the item
            ' amount column becomes editable.
            If BoolQtyOnRate = True Then
                cmbVATMethod.Text = "Inclusive"
                cmbVATMethod.Enabled = False

                ColItemAmount.ReadOnly = False
            End If
            TypeAndSearch = dr("TypeAndSearch")
        End If
        dr.Close()

        ocmd.CommandText = "SELECT * FROM FORMATPRINT"
        dr = ocmd.ExecuteReader
        ocmd.Dispose()
        If dr.Read Then
            ' ToString turns a DBNull description into an empty string before it is shown.
            ItemDesc = dr("ItemDescription").ToString
            txtDesc.Text = ItemDesc
        End If
        dr.Close()

        ' The connection can close here because the styling below only uses values already read.
        ocon.Close()

        'ITEM GRID VIEW
        colItemItemCode.DefaultCellStyle.NullValue = " "
        ' NullValue is the text shown in cells with no value. Quantity uses QtyDecimal and money
        ' columns use PRD, so PRD 2 shows "0.00".
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
        colItemQty.DefaultCellStyle.NullValue = FormatNumber(0, QtyDecimal)
        colItemRate.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemSPrice.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemMRP.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemDiscount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemGross.DefaultCellStyle.NullValue = FormatNumber(0, PRD)


        colItemTax.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemTaxAmount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemCess.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemCessAmount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)

        ColItemAmount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)

    End Sub
    ''' <summary>
    ''' Saves or updates the purchase entry and then prints.
    ''' </summary>
    Private Sub menuPSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPSave.Click
        ' An empty bill asks for confirmation, and answering No ends the click without saving.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", vbYesNo, "Empty List") = vbNo Then
                Exit Sub
            End If
        End If
        ' A blank distributor name stops the save and returns focus to that field.
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Distributor detail fields blank.", vbExclamation, "Validation")
            cmbname.Focus()
        Else
            'PROVIDING BY DEFAULT 0.00 IN DISCOUNT TEXTSBOX
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), PRD)

            'PROVIDING BY DEFAULT 0.00 IN ROUND OFF TEXTBOX
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD)

            'LOADING DISTRIBUTOR DETAIL IN SQL DATABASE SERVER
            distSaver()

            'DISCOUNT CALCULATION IN ITEM (ACCORDING TO DISC.% OR DISC.AMOUNT TEXTBOX DATA)
            If Not Val(txtDiscAll.Text.Trim.Replace(",", "")) = 0 Then DiscIndividual()

            'AUTO ROUND-OFF CALCULATION.
            If chkRoundOff.Checked = True Then
                txtRoundOff.Text = ""
                ' Commas are removed first because Val stops at a comma. The round-off is the
                ' grand total rounded to a whole number minus the total. For example, 1234.56
                ' gives 0.44, 1234.50 gives 0.50 (midpoints go away from zero), and 1234.49 gives
                ' -0.49.
                txtRoundOff.Text = FormatNumber((Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", ""))), PRD)
            End If

            'SAVE OPTION
            If updt = 0 Then
                ' When updt is 0, saver runs. When updt is 1, updater runs. Either way updt then
                ' becomes 1, so later clicks take the updater path, and printer(1) runs after
                ' both.
                saver()
                ' The barcode menu is enabled only after a first save, not after an update.
                menuBarCode.Enabled = True
            ElseIf updt = 1 Then
                'UPDATE OPTION
                updater()
            End If

            'CHANGING OBJECT STATUS TO UPDATE (IF WE DON'T GONNA EXIT FORM AFTER SAVE BUTTON CLICK)
            updt = 1


            'PRINTER SETTING
            printer(1)
        End If
    End Sub

End Class
