' Handles several Checkup form events: it keeps an allergy list in a grid where rows can be
' deleted, capitalises the patient name when the field loses focus, fills the address from a
' short-name lookup, loads a past checkup's invoice items into the fees grid, and switches the
' medicine pickers. Each database handler builds its own SqlConnection to DOCTORSTORAGE from
' ServerName, reads rows with a data reader, then closes the connection. A click on the old-fees
' grid calls DisplayFees, which refills dgFees, and then the new-fees tab is selected.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

#Region "EDIT ALLERGIES"

    Private Sub cmdAllergyAdd_Click(sender As Object, e As EventArgs) Handles cmdAllergyAdd.Click
        ' The placeholder text "History of Allergy" and blank text are never added; resetting the
        ' combo to the placeholder afterwards readies it for the next entry.
        If cmbAllergy.Text.Trim <> "History of Allergy" And cmbAllergy.Text.Trim <> "" Then
            Dim state As String = cmbAllergy.Text.Trim
            state = state.Replace("'", "`")
            ' Column 0 holds "Delete", which dgAllergy_CellContentClick treats as the delete
            ' button for that row.
            dgAllergy.Rows.Add("Delete", cmbAllergy.Text.Trim)
            cmbAllergy.Text = "History of Allergy"
            cmbAllergy.Focus()
        End If
    End Sub

    Private Sub dgAllergy_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgAllergy.CellContentClick
        Try
            With dgAllergy
                j = .CurrentCell.RowIndex
                ' Only clicks in column 0 lead to a confirmation prompt and row removal; any
                ' exception is swallowed.
                If Not (.CurrentCell.ColumnIndex = 0) Then
                Else
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        .Rows.RemoveAt(j)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "NEW PATIENT"

    Private Sub txtname_LostFocus(sender As Object, e As EventArgs) Handles txtname.LostFocus
        Dim MyString As String
        Dim i As Integer
        MyString = txtname.Text.Trim

        ' Mid is 1-based, so at loop index i it reads the character before position i+1, which is
        ' then uppercased. For "john doe", i=0 gives "John doe"; at i=5 Mid returns the space, so
        ' Left 5 "John " plus "D" plus Right 2 "oe" gives "John Doe". Empty text skips the loop,
        ' and letters already in uppercase stay as typed.
        For i = 0 To Len(MyString) - 1
            If i = 0 Then
                MyString = UCase(Microsoft.VisualBasic.Left(MyString, 1)) & Microsoft.VisualBasic.Right(MyString, Len(MyString) - 1)
            ElseIf Mid(MyString, i, 1) = " " Or Mid(MyString, i, 1) = "." Then
                MyString = Microsoft.VisualBasic.Left(MyString, i) & UCase(Mid(MyString, i + 1, 1)) & Microsoft.VisualBasic.Right(MyString, Len(MyString) - (i + 1))
            End If
        Next i
        txtname.Text = MyString
    End Sub

    Private Sub cmbShortName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbShortName.SelectedIndexChanged
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"
        conn.Open()
        Try
        Dim com As SqlCommand = conn.CreateCommand
        ' With no wildcard in the text, LIKE matches the short name exactly; only the first row is
        ' used.
        com.CommandText = "SELECT Address FROM EDITADDRESS WHERE ShortName LIKE @ShortName"
        com.Parameters.AddWithValue("@ShortName", cmbShortName.Text)
        Dim reader As SqlDataReader
        reader = com.ExecuteReader
        com.Dispose()
        ' The address is cleared first, so it stays empty when no short name matches.
        txtadd.Text = ""
        If reader.Read Then
            txtadd.Text = CStr(reader.Item("Address"))
        End If
        reader.Close()
        Finally
            conn.Close()
        End Try

    End Sub
#End Region

#Region "TEMPLATE"

    Private Sub dgOldFees_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgOldFees.CellContentClick
        Try
            If Me.dgOldFees.CurrentCell.ColumnIndex = 0 Then
                ' The third cell of the clicked row holds the checkup number used to look up
                ' invoice items.
                DisplayFees(dgOldFees.CurrentRow.Cells(2).Value.ToString)
                Me.TabFeesIn.SelectTab(TabNewFees)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DisplayFees(ByVal att As String)
        Dim con As New SqlConnection()
        Dim com As SqlCommand
        Dim reader As SqlDataReader
        Dim amount As Double = 0

        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"
        con.Open()
        Try
        com = con.CreateCommand
        com.CommandText = "SELECT * FROM INVOICEITEMS WHERE CheckupNumber LIKE @CheckupNumber"
        com.Parameters.AddWithValue("@CheckupNumber", att)
        reader = com.ExecuteReader
        com.Dispose()

        ' Clearing first makes the grid show only this checkup's items; each row gets a "Delete"
        ' cell and the amount with two decimals.
        dgFees.Rows.Clear()
        Do While reader.Read
            With dgFees.Rows
                .Add("Delete", reader.Item("Particulars").ToString, FormatNumber(reader.Item("Amount"), 2))
            End With
            amount = amount + reader.Item("Amount")
        Loop
        reader.Close()
        Finally
            con.Close()
        End Try
    End Sub

#End Region

    Private Sub chkCatMedicine_CheckedChanged(sender As Object, e As EventArgs) Handles chkCatMedicine.CheckedChanged
        ' The category and generic pickers are usable only while the box is checked.
        cmbCat.Enabled = chkCatMedicine.Checked
        cmbGen.Enabled = chkCatMedicine.Checked
        ' Unchecking restores the placeholders and refills the medicine list with each distinct
        ' name, while checking empties the list and shows the "Trade Name" placeholder.
        If chkCatMedicine.Checked = False Then
            cmbCat.Text = "Category"
            cmbMed.Text = "Medicine"
            cmbMedPrd.Text = "Frequency"
            Dim conn As New SqlConnection
            conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"
            conn.Open()
            Dim com As SqlCommand = conn.CreateCommand
            com.CommandText = "SELECT DISTINCT(Name) FROM MEDICINE"
            Dim reader As SqlDataReader
            reader = com.ExecuteReader
            com.Dispose()
            cmbMed.Items.Clear()
            Do While reader.Read
                cmbMed.Items.Add(reader.Item("Name").ToString)
            Loop
            reader.Close()
            conn.Close()
        Else
            cmbMed.Text = "Trade Name"
            cmbMed.Items.Clear()
        End If
    End Sub

End Class
