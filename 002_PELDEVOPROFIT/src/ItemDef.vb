Imports System.Data.SqlClient
''' <summary>
''' Form for viewing and editing the stored default values (HSN, prices, unit, tax and discount) of
''' one INVDEF item, chosen by the name passed in through PublicModule.ItemNameSub.
''' </summary>
Public Class ItemDef
    ''' <summary>
    ''' Set once in the first Load and never changed after; it is the LIKE pattern both displayer
    ''' and Saver use to pick the INVDEF rows, and a non-empty value marks Load as already done.
    ''' </summary>
    Dim itemName As String
    Dim EnAlt As Integer
    ''' <summary>
    ''' Escape closes the form and Ctrl+S saves; Modifiers must equal Control exactly, so
    ''' Ctrl+Shift+S does nothing here.
    ''' </summary>
    Private Sub setbill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            Call cmdSave_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Restores the window to Normal while it closes, so a minimized or maximized child does not
    ''' close in that state.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' MdiParent and MinimizeBox are set on every Load; only the name handoff and the database read
    ''' below are guarded to run once.
    ''' </summary>
    Private Sub setbill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = PublicModule.Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the name was taken (and cleared) by the first.
        If itemName <> "" Then Exit Sub
        ' The shared name is copied and then cleared, so a later form that reads ItemNameSub does
        ' not pick up this item again.
        itemName = PublicModule.ItemNameSub
        PublicModule.ItemNameSub = ""
        Me.Text = "DEFAULT VALUES OF " & itemName
        lblhead.Text = "DEFAULT VALUES OF " & itemName
        Call displayer()
    End Sub


    ''' <summary>
    ''' Opens its own connection and writes every field back in one UPDATE on all rows whose Name
    ''' matches itemName by LIKE. If no row matches, nothing changes and no error is raised.
    ''' </summary>
    Private Sub Saver()
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD_PLACEHOLDER'"
        cn.Open()
        Dim DisCn As SqlCommand = cn.CreateCommand
        DisCn.CommandText = "UPDATE INVDEF SET HSN=@HSN, PurchasePrice=@PurchasePrice" & _
                                ", SalesPrice=@SalesPrice, MRP=@MRP" & _
                                ", Unit=@Unit, DiscountPercent=@DiscountPercent" & _
                                ", VAT=@VAT, Cess=@Cess WHERE Name LIKE @Name"
        DisCn.Parameters.AddWithValue("@HSN", txtHSN.Text.Trim)
        ' Commas are stripped because displayer shows prices through FormatNumber with grouping:
        ' "1,250.50" becomes "1250.50" and Val returns 1250.5. Val of empty text gives 0.
        DisCn.Parameters.AddWithValue("@PurchasePrice", Val(txtPurchasePrice.Text.Trim.Replace(",", "")))
        DisCn.Parameters.AddWithValue("@SalesPrice", Val(txtSalesPrice.Text.Trim.Replace(",", "")))
        DisCn.Parameters.AddWithValue("@MRP", Val(txtMRP.Text.Trim.Replace(",", "")))
        DisCn.Parameters.AddWithValue("@Unit", cmbUnit.Text)
        DisCn.Parameters.AddWithValue("@DiscountPercent", Val(txtDiscPercent.Text.Trim.Replace(",", "")))
        ' VAT and Cess, unlike the prices, skip Val and go in as trimmed text with commas removed.
        DisCn.Parameters.AddWithValue("@VAT", txtVAT.Text.Trim.Replace(",", ""))
        DisCn.Parameters.AddWithValue("@Cess", txtCess.Text.Trim.Replace(",", ""))
        DisCn.Parameters.AddWithValue("@Name", itemName)

        DisCn.ExecuteNonQuery()

        DisCn.Dispose()
        cn.Close()
    End Sub

    Private Sub displayer()
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD_PLACEHOLDER'"
        cn.Open()
        Dim drow As SqlDataReader
        Dim DisCn As SqlCommand = cn.CreateCommand

        ' LIKE with no wildcards of its own acts as an equality test, unless the item name itself
        ' contains % or _.
        DisCn.CommandText = "SELECT * FROM INVDEF WHERE Name LIKE @Name"
        DisCn.Parameters.AddWithValue("@Name", itemName)
        drow = DisCn.ExecuteReader

        ' Only the command is disposed here; the reader stays open on the connection until it is
        ' closed below.
        DisCn.Dispose()

        ' Only the first matching row is shown. When none matches, the controls keep whatever they
        ' held before.
        If drow.Read Then
            txtHSN.Text = drow.Item("HSN").ToString
            ' Two decimals with digit grouping, so 1250.5 shows as "1,250.50". Saver relies on
            ' removing those commas again.
            txtPurchasePrice.Text = FormatNumber(drow.Item("PurchasePrice"), 2)
            txtSalesPrice.Text = FormatNumber(drow.Item("SalesPrice"), 2)
            txtMRP.Text = FormatNumber(drow.Item("MRP"), 2)
            cmbUnit.Text = drow.Item("Unit")
            txtVAT.Text = FormatNumber(drow.Item("VAT"), 2)
            txtCess.Text = FormatNumber(drow.Item("Cess"), 2)
            txtDiscPercent.Text = FormatNumber(drow.Item("DiscountPercent"), 2)
        End If

        drow.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' All the numeric fields share this filter. Enter moves to the next field, digits and
    ''' Backspace pass, and a "." passes only while the text has none yet, so typing "12.5." beeps
    ''' on the second dot. Any other key beeps and is dropped.
    ''' </summary>
    Private Sub txtrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSalesPrice.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.txtMRP.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not (Asc(e.KeyChar) = 46) And Not (e.KeyChar = ControlChars.Back) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtSalesPrice.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub txtPurchasePrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPurchasePrice.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' Enter walks the fields in this order: HSN, purchase price, sales price, MRP, unit,
            ' VAT, cess, discount, and then save.
            Me.txtSalesPrice.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not (Asc(e.KeyChar) = 46) And Not (e.KeyChar = ControlChars.Back) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtPurchasePrice.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub


    Private Sub txtDiscPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscPercent.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' Discount is the last field in the Enter chain, so Enter here saves instead of moving
            ' focus.
            Call cmdSave_Click(sender, e)
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not (Asc(e.KeyChar) = 46) And Not (e.KeyChar = ControlChars.Back) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtDiscPercent.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub txtMRP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMRP.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.cmbUnit.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not (Asc(e.KeyChar) = 46) And Not (e.KeyChar = ControlChars.Back) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtMRP.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub txtTax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVAT.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.txtCess.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not (Asc(e.KeyChar) = 46) And Not (e.KeyChar = ControlChars.Back) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtVAT.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' HSN accepts free text except that [ and ] are refused and a single quote is swapped for a
    ''' backtick. While EnAlt is 1, one keystroke is swallowed and EnAlt goes back to 0.
    ''' </summary>
    Private Sub txtHSN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHSN.KeyPress
        If EnAlt <> 1 Then
            If e.KeyChar = ChrW(13) Then
                Me.txtPurchasePrice.Focus()
                e.Handled = True
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub

    Private Sub txtCess_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCess.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.txtDiscPercent.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not (Asc(e.KeyChar) = 46) And Not (e.KeyChar = ControlChars.Back) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtCess.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unit accepts only ASCII letters, digits and Backspace. Enter moves on to VAT only when the
    ''' trimmed text is non-empty; otherwise Enter is left unhandled and focus stays put.
    ''' </summary>
    Private Sub cmbUnit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbUnit.KeyPress
        If e.KeyChar = ChrW(13) Then
            If cmbUnit.Text.Trim <> "" Then
                Me.txtVAT.Focus()
                e.Handled = True
            End If
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If Not (e.KeyChar = ControlChars.Back) Then
                e.Handled = True
                Beep()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The success message follows Saver directly, so it appears even when the UPDATE matched no
    ''' rows. An exception from Saver stops the message from showing.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Call Saver()
        MsgBox("Updates saved successfully.", MsgBoxStyle.Information, "Updated")
    End Sub
End Class
