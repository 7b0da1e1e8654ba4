' Looks up a membership card on the tax invoice form, shows the member's details and points
' balance, and lets part of that balance be redeemed against the bill. ViewCardDetails is the
' central query: it fills lblPointsStock and shows or hides the redeem controls, and other
' handlers call it before reading that label. Entering a redeem amount recalculates the grand
' total. Pressing Enter in the card box also copies the member's contact details into the customer
' fields through cmdGenContact_Click.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ServiceProcess
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ViewCardDetails runs first so that lblPointsStock holds a fresh balance before it is copied
    ''' in as the default redeem amount. Changing txtRedeem.Text then fires txtRedeem_TextChanged,
    ''' which recalculates the grand total.
    ''' </summary>
    Private Sub chkRedeem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRedeem.CheckedChanged
        txtRedeem.Enabled = chkRedeem.Checked
        ViewCardDetails()
        If txtRedeem.Enabled = True Then
            txtRedeem.Focus()
            txtRedeem.Text = lblPointsStock.Text.Trim
        Else
            txtRedeem.Text = ""
        End If
    End Sub

    Private Sub cmdViewCardPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewCardPoints.Click
        MsgBox(ViewCardDetails(), MsgBoxStyle.Information, "Membership Detail")
    End Sub
    ''' <summary>
    ''' Returns a printable summary of the member, or "No results found." when no card matches. As a
    ''' side effect it sets lblPointsStock and the visibility of the redeem controls.
    ''' </summary>
    Public Function ViewCardDetails() As String
        Dim Connection As New SqlConnection
        Dim Command As SqlCommand
        Dim DataReader As SqlDataReader, Stock As Double = 0.0
        Dim Point As Double = 0.0
        ViewCardDetails = "No results found."
        Connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        Connection.Open()
        Command = Connection.CreateCommand
        Dim datOB As String
        Dim DATOA As String
        Command.CommandText = "SELECT * FROM MEMBERS WHERE CardNumber LIKE @CardNumber"
        Command.Parameters.AddWithValue("@CardNumber", txtMembership.Text.Trim)

        DataReader = Command.ExecuteReader
        Command.Dispose()
        lblPointsStock.Text = ""
        If DataReader.Read Then

            ' A stored date of 01-Jan-1900 is treated as "no date" and shown as "-".
            If Date.Parse(DataReader("DOB")).ToString("dd-MMM-yyyy") = "01-Jan-1900" Then
                datOB = "-"
            Else
                datOB = Date.Parse(DataReader("DOB")).ToString("dd-MMM-yyyy")
            End If

            If Date.Parse(DataReader("DOA")).ToString("dd-MMM-yyyy") = "01-Jan-1900" Then
                DATOA = "-"
            Else
                DATOA = Date.Parse(DataReader("DOA")).ToString("dd-MMM-yyyy")
            End If
            ViewCardDetails = "Name : " & DataReader("Name") _
            & vbCrLf & "Mobile : " & DataReader("Mobile") _
            & vbCrLf & "Email : " & DataReader("Email") _
            & vbCrLf & "TIN : " & DataReader("TIN") _
                & vbCrLf & vbCrLf & "DOB : " & datOB & vbCrLf & "DOA : " & DATOA & vbCrLf & vbCrLf & "Address : " & DataReader("Address")
            ' PointRatio is the sales amount that earns one point; it is the divisor in the
            ' balance below.
            Point = DataReader("PointRatio")
            ' The first reader must be closed before the same connection can run the second query.
            DataReader.Close()
            ' Adds up sales and returns for this card from live rows (Present=1). The UNION ALL
            ' keeps the two sources in separate columns, and the ISNULL calls turn missing sums
            ' into 0.
            Command.CommandText = "SELECT CardNumber, ISNULL(SUM(STotal),0) AS STotal, ISNULL(SUM(RTotal),0) AS RTotal, ISNULL(SUM(SRedeem),0) AS SRedeem, ISNULL(SUM(RRedeem),0) AS RRedeem FROM(SELECT CardNumber, Total AS STotal, 0 AS RTotal, Redeem AS SRedeem, 0 AS RRedeem FROM TAXINVOICE WHERE CardNumber LIKE @CardNumber AND Present=1 UNION ALL SELECT CardNumber, 0 AS STotal, Total AS RTotal, 0 AS SRedeem, Redeem AS RRedeem FROM RETURNSALES WHERE CardNumber LIKE @CardNumber AND Present=1)X GROUP BY  CardNumber"

            DataReader = Command.ExecuteReader
            Command.Dispose()
            If DataReader.Read Then
                ' Balance is points earned on net sales, plus points given back on returns, minus
                ' points already redeemed. For example, sales 5000, returns 1000 and ratio 100
                ' give 40; adding RRedeem 5 and subtracting SRedeem 15 leaves 30.
                lblPointsStock.Text = FormatNumber(((DataReader("STotal") - DataReader("RTotal")) / Point) + DataReader("RRedeem") - DataReader("SRedeem"), SRD)
            Else
                ' The member exists but has no invoice or return rows yet.
                lblPointsStock.Text = "0.00"
            End If
            chkRedeem.Visible = True
            txtRedeem.Visible = True
        Else
            ' When no card matches, the redeem controls are hidden and cleared, and focus returns
            ' to the card box for re-entry.
            chkRedeem.Visible = False
            txtRedeem.Text = ""
            txtRedeem.Visible = False
            txtMembership.Focus()
        End If
        DataReader.Close()
        Connection.Close()
    End Function
    Private Sub txtMembership_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMembership.KeyPress
        ' Enter with a non-blank card loads both the points summary and the contact fields. Other
        ' keys are limited to ASCII letters, digits and Backspace.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtMembership.Text.Trim <> "" Then
                ViewCardDetails()
                cmdGenContact_Click(sender, e)
                e.Handled = True
            End If
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And
            (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And
            (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtMembership_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMembership.TextChanged
        ' The view button only appears once something other than spaces has been typed.
        If Len(txtMembership.Text.Trim) > 0 Then
            cmdViewCardPoints.Visible = True
        Else
            cmdViewCardPoints.Visible = False
        End If
    End Sub

    Private Sub txtRedeem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRedeem.KeyPress
        ' Enter moves on to cmbSearch. Otherwise only digits, Backspace and a single decimal point
        ' are accepted.
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For a As Integer = 1 To Len(txtRedeem.Text)
                    If Mid(txtRedeem.Text, a, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub txtRedeem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRedeem.TextChanged
        lblRedeem.Text = txtRedeem.Text.Trim
        ' Grand total is total minus discount minus redeemed points plus round-off, with commas
        ' stripped before conversion. For example, 1,200 - 50 - 30 + 0.5 gives 1,120.50, formatted
        ' with SRD decimals.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "") - Val(txtDiscAll.Text.Trim.Replace(",", "")) - Val(lblRedeem.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString), SRD)
    End Sub

    ''' <summary>
    ''' Copies the matching member's name, mobile, TIN and address into the customer fields. If
    ''' there is no match, those fields are left as they were.
    ''' </summary>
    Private Sub cmdGenContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenContact.Click
        Dim Connection As New SqlConnection
        Dim Command As SqlCommand
        Dim DataReader As SqlDataReader

        Connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        Connection.Open()

        Command = Connection.CreateCommand

        Command.CommandText = "SELECT * FROM MEMBERS WHERE CardNumber LIKE @CardNumber"
        Command.Parameters.AddWithValue("@CardNumber", txtMembership.Text.Trim)

        DataReader = Command.ExecuteReader
        Command.Dispose()
        If DataReader.Read Then
            cmbname.Text = DataReader("Name")
            txtcontact.Text = DataReader("Mobile")
            txtTIN.Text = DataReader("TIN")
            txtadd.Text = DataReader("Address")
        End If
        DataReader.Close()
        Connection.Close()
    End Sub


End Class
