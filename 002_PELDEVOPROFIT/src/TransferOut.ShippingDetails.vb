' Handles the shipping-party and item inputs of the TransferOut form. Looking up by contact number
' or by name queries CLIENTS and past TRANSFEROUT rows together, then copies the first row
' returned into the shipping fields. The shared ShipContactGen flag makes the name handler exit
' while the contact lookup writes the name. The boolItemEdit flag stops the item grid handler from
' reacting to its own writes to the total columns. Typing in the search box passes the text to
' loader, except in the Fast and Fast2 bill modes.
Imports DGVfooter_Basic
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class TransferOut
    Inherits System.Windows.Forms.Form

    Private Sub cmbShipArea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbShipArea.KeyPress

        ' Enter (character 13) moves focus on to the search box and is marked handled so the combo
        ' does not act on it.
        If e.KeyChar = ChrW(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' An apostrophe is swapped for a backtick as it is typed, so no single quote reaches
            ' the area text.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub cmdShipLoadContact_Click(sender As Object, e As EventArgs) Handles cmdShipLoadContact.Click

        ' A blank contact does nothing and leaves the current fields as they are.
        If (txtShipContact.Text.Trim = "") Then Exit Sub
        ' Writing cmbShipName.Text below raises its TextChanged event, and this flag makes that
        ' handler exit so it does not query again by name and overwrite the contact just entered.
        ' The Finally block clears the flag even if the query fails.
        ShipContactGen = True

        Dim cn1 As SqlConnection
        Dim cmd1 As SqlCommand
        Dim dr1 As SqlDataReader

        cn1 = New SqlConnection
        With cn1
            .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='" & "<password>" & "'"
        End With

        Try
        cn1.Open()
        cmd1 = cn1.CreateCommand
        With cmd1
            ' TRANSFEROUT rows carry no TIN, so a blank is selected to line up the UNION ALL
            ' columns, and only the first row read is used.
            .CommandText = "SELECT Name, TIN, Address, Area FROM (SELECT Name, TIN, Address, Area FROM CLIENTS WHERE ContactNumber LIKE @Contact UNION ALL " _
            & "SELECT Name, '' AS TIN, Address, Area FROM TRANSFEROUT WHERE ContactNumber LIKE @Contact)X"
            .Parameters.AddWithValue("@Contact", txtShipContact.Text.Trim)
            dr1 = .ExecuteReader
        End With
        cmd1.Dispose()

        ' Fields are cleared first so a contact with no match leaves them empty rather than
        ' holding the previous party.
        cmbShipName.Text = ""
        txtShipTIN.Text = ""
        txtShipVehicle.Text = ""
        txtShipAddress.Text = ""
        cmbShipArea.Text = ""
        If dr1.Read = True Then
            cmbShipName.Text = dr1.Item("Name").ToString
            txtShipTIN.Text = dr1.Item("TIN").ToString
            txtShipAddress.Text = dr1.Item("Address").ToString
            cmbShipArea.Text = dr1.Item("Area").ToString
        End If

        Finally
        ' dr1 is still Nothing if Open or ExecuteReader threw, hence the check.
        If dr1 IsNot Nothing Then dr1.Close()
        cn1.Close()

        ShipContactGen = False
        End Try

    End Sub

    Private Sub cmbShipName_TextChanged(sender As Object, e As EventArgs) Handles cmbShipName.TextChanged
        ' A query runs on every change to the name text, except while the contact lookup is
        ' filling it.
        If (ShipContactGen = True) Then Exit Sub

        Dim cn1 As SqlConnection
        Dim cmd1 As SqlCommand
        Dim dr1 As SqlDataReader

        cn1 = New SqlConnection
        With cn1
            .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='" & "<password>" & "'"
        End With

        Try
        cn1.Open()
        cmd1 = cn1.CreateCommand
        With cmd1
            .CommandText = "SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM (SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM CLIENTS WHERE Name LIKE @Name " _
            & "UNION ALL SELECT Name, '' AS TIN, ContactNumber, Address, Area, '' AS PriceMode FROM TRANSFEROUT WHERE Name LIKE @Name)X"
            .Parameters.AddWithValue("@Name", cmbShipName.Text.Trim)
            dr1 = .ExecuteReader
        End With
        cmd1.Dispose()

        txtShipContact.Text = ""
        txtShipTIN.Text = ""
        txtShipAddress.Text = ""
        cmbShipArea.Text = ""
        If dr1.Read = True Then
            txtShipContact.Text = dr1.Item("ContactNumber").ToString
            txtShipTIN.Text = dr1.Item("TIN").ToString
            txtShipAddress.Text = dr1.Item("Address").ToString
            cmbShipArea.Text = dr1.Item("Area").ToString
        End If

        Finally
        If dr1 IsNot Nothing Then dr1.Close()
        cn1.Close()
        cn1.Dispose()
        End Try
    End Sub

    Private Sub dgItem_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        Dim rowItems As DataGridViewRow
        rowItems = dgItem.CurrentRow
        ' Mono fills a row added with values cell by cell, raising this for each (the next cell still empty); .NET fills it first.
        If Not IsNothing(dgItem.CurrentRow) AndAlso Not IsNothing(dgItem.Rows(e.RowIndex).Cells(Math.Min(e.ColumnIndex + 1, dgItem.ColumnCount - 1)).Value) Then
            ' Writing cells 14 and 15 raises CellValueChanged again, and the flag makes those
            ' nested calls skip. Finally clears it even if a value cannot be converted.
            If boolItemEdit = False Then
                boolItemEdit = True
                Try
                Dim dblNetDue As Double
                Dim dblGross As Double
                Dim dblVatZero As Double

                ' Commas are stripped because the totals are written back as grouped text. For
                ' example, cell 8 "1,200.50" times cell 6 "3" gives 3601.5.
                dblVatZero = Val(Convert.ToString(rowItems.Cells(8).Value).Replace(",", "")) * Val(Convert.ToString(rowItems.Cells(6).Value).Replace(",", ""))
                dblGross = Val(Convert.ToString(rowItems.Cells(9).Value).Replace(",", "")) * Val(Convert.ToString(rowItems.Cells(6).Value).Replace(",", ""))

                ' Exclusive pricing adds the rate in cell 11. With 12, 3601.5 * 112 / 100 =
                ' 4033.68.
                If (InputTaxMethod = "Exclusive") Then
                    dblVatZero = dblVatZero * (100 + Val(Convert.ToString(rowItems.Cells(11).Value).Replace(",", ""))) / 100
                End If
                If (OutputTaxMethod = "Exclusive") Then
                    dblGross = dblGross * (100 + Val(Convert.ToString(rowItems.Cells(11).Value).Replace(",", ""))) / 100
                End If

                ' FormatNumber rounds to two places with grouping, giving "4,033.68".
                rowItems.Cells(14).Value = FormatNumber(dblVatZero, 2)
                rowItems.Cells(15).Value = FormatNumber(dblGross, 2)
                Finally
                boolItemEdit = False
                End Try
            End If
        End If
        rowItems = Nothing
    End Sub

    Private Sub cmbSearch_TextChanged(sender As Object, e As EventArgs) Handles cmbSearch.TextChanged
        If TypeAndSearch = True And cmbBillMode.Text <> "Fast" And cmbBillMode.Text <> "Fast2" Then
            ' The placeholder text and blank input are not searched.
            If (cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "") Then loader(cmbSearch.Text.Trim, True)
        End If
    End Sub

End Class
