' Looks up customers and membership cards for the return-sales form and keeps the discount, redeem
' and paid-amount fields consistent. The contact lookup fills the customer fields from past
' clients or invoices. The card lookup reads MEMBERS and computes a points balance into
' lblPointsStock, which the redeem checkbox copies into txtRedeem. Each change to txtRedeem
' recomputes lblGrdTotal from the total, discount, redeem and round-off. Each database handler
' opens its own connection, uses at most the first returned row, and closes it before returning.
Imports System.Data.SqlClient
Imports PELDEVO_PROFIT.PublicModule
Imports DGVfooter_Basic.DGVfooter
Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Button for Generating Contact"
    ''' <summary>
    ''' Runs only for a nonblank contact. ContactGen stays True while the customer fields are
    ''' rewritten and is reset once the reader and connection are closed.
    ''' </summary>
    Private Sub cmdLoadContact_Click(sender As Object, e As EventArgs) Handles cmdLoadContact.Click
        If txtcontact.Text.Trim <> "" Then
            ContactGen = True
            Dim ConAuto As New SqlConnection
            ConAuto.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            ConAuto.Open()

            Dim CmdAuto As SqlCommand
            CmdAuto = ConAuto.CreateCommand
            Dim ReadAuto As SqlDataReader

            ' Matches both CLIENTS and TAXINVOICE, but only the first row read is used. With no
            ' ORDER BY, which source supplies it when both match is not fixed. LIKE gets the typed
            ' text with no added wildcards, so it acts as an exact match unless the user types %
            ' or _.
            CmdAuto.CommandText = "SELECT Name, TIN, Address, Area FROM (SELECT Name, TIN, Address, Area FROM CLIENTS WHERE ContactNumber LIKE @Contact UNION ALL SELECT Name, TIN, Address, Area FROM TAXINVOICE WHERE ContactNumber LIKE @Contact)X"
            CmdAuto.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            ReadAuto = CmdAuto.ExecuteReader
            CmdAuto.Dispose()

            ' Clearing the fields first means a contact with no match leaves them blank and
            ' grpExisting hidden, not showing the previous customer.
            cmbname.Text = ""
            txtTIN.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            grpExisting.Visible = False

            If ReadAuto.Read = True Then

                cmbname.Text = ReadAuto("Name").ToString
                txtTIN.Text = ReadAuto("TIN").ToString
                txtadd.Text = ReadAuto("Address").ToString
                cmbArea.Text = ReadAuto("Area").ToString
                grpExisting.Visible = True

            End If

            ReadAuto.Close()
            ConAuto.Close()
            ContactGen = False

        End If
    End Sub
#End Region
#Region "Text box for Add Discount"
    ''' <summary>
    ''' Enter moves focus to cmbSearch. Digits and backspace pass. A period passes only if the text
    ''' has none yet, and any other key is swallowed with a beep.
    ''' </summary>
    Private Sub txtDiscAllPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAllPercent.KeyPress

        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not (Asc(e.KeyChar) = 46) And Not Asc(e.KeyChar) = 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For i = 1 To Len(txtDiscAllPercent.Text)
                    If Mid(txtDiscAllPercent.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtDiscAllPercent_TextChanged(sender As Object, e As EventArgs) Handles txtDiscAllPercent.TextChanged
        DiscPercentCalc()
    End Sub
    ''' <summary>
    ''' The base is footer cell 17 when the VAT method is Inclusive, otherwise cell 12. Commas are
    ''' stripped so Val can parse the number. Example: base "1,250.00" at 10 percent gives 1250 * 10
    ''' / 100 = 125, formatted to SRD decimals.
    ''' </summary>
    Private Sub DiscPercentCalc()
        If cmbVATMethod.Text = "Inclusive" Then
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, SRD)
        Else
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, SRD)
        End If
    End Sub
#End Region
#Region "On Change Enb/Dib for Auto Amount Give"
    ''' <summary>
    ''' Unchecking resets both payment fields to 0.00. Checking puts the unpaid remainder into one
    ''' field, chosen by AutoAmountCash. Example: grand total 1,000 with bank 300 gives cash 700.00.
    ''' If the other field already exceeds the total, the target becomes 0.00 instead of going
    ''' negative.
    ''' </summary>
    Private Sub chkAutoAmount_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoAmount.CheckedChanged
        GrpAmountPaid.Enabled = chkAutoAmount.Checked

        If chkAutoAmount.Checked = False Then
            GrpAmountPaid.BackColor = Color.Coral
            txtAmountPaid.Text = "0.00"
            txtBankPaid.Text = "0.00"
        Else
            GrpAmountPaid.BackColor = Color.DarkSeaGreen

            If AutoAmountCash = True Then
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")), SRD)
                Else
                    txtAmountPaid.Text = "0.00"
                End If
            Else
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtAmountPaid.Text.Trim.Replace(",", "")) Then
                    txtBankPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtAmountPaid.Text.Trim.Replace(",", "")), SRD)
                Else
                    txtBankPaid.Text = "0.00"
                End If

            End If

        End If
    End Sub
#End Region
#Region "Button for Redeem Points"
    ''' <summary>
    ''' ViewCardDetails is called to refresh lblPointsStock before the balance is copied, and its
    ''' returned text is not used. Unchecking clears txtRedeem, and its TextChanged handler then
    ''' recomputes the grand total.
    ''' </summary>
    Private Sub chkRedeem_CheckedChanged(sender As Object, e As EventArgs) Handles chkRedeem.CheckedChanged
        txtRedeem.Enabled = chkRedeem.Checked

        Dim CardPoints As String
        CardPoints = ViewCardDetails()
        If txtRedeem.Enabled = True Then
            txtRedeem.Focus()
            txtRedeem.Text = lblPointsStock.Text.Trim
        Else
            txtRedeem.Text = ""
        End If
    End Sub
    Private Sub cmdViewCardPoints_Click(sender As Object, e As EventArgs) Handles cmdViewCardPoints.Click
        Dim CardPoints As String
        CardPoints = ViewCardDetails()
        MsgBox(CardPoints, vbInformation, "Membership Detail")
    End Sub
    ''' <summary>
    ''' Returns "No results found." when no member matches. Otherwise it returns the member details
    ''' as one text block. It also sets lblPointsStock and shows or hides the redeem controls, so
    ''' callers rely on it for those side effects as well.
    ''' </summary>
    Public Function ViewCardDetails() As String
        Dim ConPoints As New SqlConnection
        Dim CmdPoints As SqlCommand
        Dim ReadPoints As SqlDataReader
        Dim AmtRatio, PointsBought As Double
        AmtRatio = 0
        PointsBought = 0
        ViewCardDetails = "No results found."

        ConPoints.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        ConPoints.Open()
        CmdPoints = ConPoints.CreateCommand

        CmdPoints.CommandText = "SELECT * FROM MEMBERS WHERE CardNumber LIKE @CardNumber"
        CmdPoints.Parameters.AddWithValue("@CardNumber", txtMembership.Text.Trim)
        ReadPoints = CmdPoints.ExecuteReader
        CmdPoints.Dispose()

        lblPointsStock.Text = ""

        If ReadPoints.Read = True Then
            Dim DOA, DOB As String
            ' A stored date of 01-Jan-1900 is shown as "-".
            If Date.Parse(ReadPoints("DOB")).ToString("dd-MMM-yyyy") = "01-Jan-1900" Then
                DOB = "-"
            Else
                DOB = Date.Parse(ReadPoints("DOB")).ToString("dd-MMM-yyyy")
            End If

            If Date.Parse(ReadPoints("DOA")).ToString("dd-MMM-yyyy") = "01-Jan-1900" Then
                DOA = "-"
            Else
                DOA = Date.Parse(ReadPoints("DOA")).ToString("dd-MMM-yyyy")
            End If
            ViewCardDetails = "Name : " & ReadPoints("Name") & vbNewLine &
                              "Mobile : " & ReadPoints("Mobile") & vbNewLine &
                              "Email : " & ReadPoints("Email") & vbNewLine &
                              "TIN : " & ReadPoints("TIN") & vbNewLine & vbNewLine &
                              "DOB : " & DOB & vbNewLine &
                              "DOA : " & DOA & vbNewLine & vbNewLine &
                              "Address : " & ReadPoints("Address")
            ' The ratio is read before the reader is closed, because the same command object is
            ' reused for the totals query.
            AmtRatio = ReadPoints("PointRatio")
            ReadPoints.Close()
            ' Adds up sale totals and redeemed points from TAXINVOICE and return totals and
            ' redeemed points from RETURNSALES. Only rows with Present=1 for the same card pattern
            ' are counted, in a single grouped row.
            CmdPoints.CommandText = "SELECT CardNumber, ISNULL(SUM(STotal),0) AS STotal, ISNULL(SUM(RTotal),0) AS RTotal, ISNULL(SUM(SRedeem),0) AS SRedeem, ISNULL(SUM(RRedeem),0) AS RRedeem FROM(SELECT CardNumber, Total AS STotal, 0 AS RTotal, Redeem AS SRedeem, 0 AS RRedeem FROM TAXINVOICE WHERE CardNumber LIKE @CardNumber AND Present=1 UNION ALL SELECT CardNumber, 0 AS STotal, Total AS RTotal, 0 AS SRedeem, Redeem AS RRedeem FROM RETURNSALES WHERE CardNumber LIKE @CardNumber AND Present=1)X GROUP BY  CardNumber"
            ReadPoints = CmdPoints.ExecuteReader
            CmdPoints.Dispose()
            If ReadPoints.Read = True Then
                ' Points equal net spending divided by the ratio, plus points given back on
                ' returns, minus points spent on sales. Example: sales 5000, returns 1000 and
                ' ratio 100 give 40. With 5 returned and 15 redeemed, that is 30.00.
                lblPointsStock.Text = FormatNumber((ReadPoints("STotal") - ReadPoints("RTotal")) / AmtRatio + ReadPoints("RRedeem") - ReadPoints("SRedeem"), SRD)
            Else
                lblPointsStock.Text = "0.00"
            End If
            chkRedeem.Visible = True
            txtRedeem.Visible = True

        Else
            chkRedeem.Visible = False
            txtRedeem.Text = ""
            txtRedeem.Visible = False
            txtMembership.Focus()
        End If

        ' Closes whichever reader is current: the totals reader when the card was found, the
        ' member reader otherwise.
        ReadPoints.Close()
        ConPoints.Close()

    End Function
    ''' <summary>
    ''' Enter on a nonblank card first refreshes the points, then fills the customer fields through
    ''' cmdGenContact_Click. Only ASCII letters, digits and backspace are accepted as other keys.
    ''' </summary>
    Private Sub txtMembership_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMembership.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtMembership.Text.Trim <> "" Then
                Dim CardPoints As String
                CardPoints = ViewCardDetails()
                cmdGenContact_Click(sender, e)
                e.Handled = True
            End If

        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If Not Asc(e.KeyChar) = 8 Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The view-points button appears only while the trimmed card text is nonblank.
    ''' </summary>
    Private Sub txtMembership_TextChanged(sender As Object, e As EventArgs) Handles txtMembership.TextChanged
        If Len(txtMembership.Text.Trim) > 0 Then
            cmdViewCardPoints.Visible = True
        Else
            cmdViewCardPoints.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Applies the same digit, single-period and backspace filter as the discount percent box.
    ''' Enter moves focus to cmbSearch.
    ''' </summary>
    Private Sub txtRedeem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRedeem.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not (Asc(e.KeyChar) = 46) And Not Asc(e.KeyChar) = 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For i = 1 To Len(txtRedeem.Text)
                    If Mid(txtRedeem.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtRedeem_TextChanged(sender As Object, e As EventArgs) Handles txtRedeem.TextChanged
        ' lblRedeem mirrors the redeem entry so the total below reads a single source.
        lblRedeem.Text = txtRedeem.Text.Trim
        ' Grand total equals total minus discount minus redeem plus round-off, with commas
        ' stripped before parsing. Example: 1,000 minus 50 minus 30 plus 0.20 gives 920.20.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) - Val(lblRedeem.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString, SRD)
    End Sub
#End Region
#Region "Button for Auto Entry of Existing Customer"
    ''' <summary>
    ''' Fills the name, contact, TIN and address from the member record. Unlike the contact lookup,
    ''' a card with no match leaves the existing field values unchanged.
    ''' </summary>
    Private Sub cmdGenContact_Click(sender As Object, e As EventArgs) Handles cmdGenContact.Click
        Dim ConGen As New SqlConnection
        ConGen.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        ConGen.Open()
        Dim CmdGen As SqlCommand
        CmdGen = ConGen.CreateCommand
        Dim ReadGen As SqlDataReader

        CmdGen.CommandText = "SELECT * FROM MEMBERS WHERE CardNumber LIKE @CardNumber"
        CmdGen.Parameters.AddWithValue("@CardNumber", txtMembership.Text.Trim)
        ReadGen = CmdGen.ExecuteReader
        CmdGen.Dispose()

        If ReadGen.Read = True Then
            cmbname.Text = ReadGen("Name")
            txtcontact.Text = ReadGen("Mobile")
            txtTIN.Text = ReadGen("TIN")
            txtadd.Text = ReadGen("Address")


        End If
        ReadGen.Close()
        ConGen.Close()
    End Sub
#End Region
End Class
