' Renames a stock item and carries the new name and spec into stored records. On load the form
' takes the item code from the shared ItemCodeSub. loader then fills the labels with the stored
' name and spec, fills the text boxes with the same values for editing, and fills the grid with
' past renames. The labels hold the old values that Renamer sends as its @Old parameters. For that
' reason cmdRename_Click copies the text boxes into the labels only after Renamer returns.
Imports System.Data.SqlClient

Public Class ItemRename
    Dim j As Integer
    Dim QtyDecimal As Integer
    Dim EnAlt As Integer
    Private Sub Items_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
        ' Only Ctrl alone counts here, because Modifiers must equal Control exactly;
        ' Ctrl+Shift+Enter does nothing.
        If e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then
            EnAlt = 1
            cmdRename_Click(sender, e)
            Exit Sub
        End If
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        ' Setting MdiParent can raise Load a second time (Mono); the code was taken (and cleared) by the first.
        If lblItemCode.Text <> "" Then Exit Sub
        ' ItemCodeSub is cleared once taken, so a later opening of this form cannot pick up a
        ' stale code.
        lblItemCode.Text = ItemCodeSub
        ItemCodeSub = ""
        loader()
    End Sub
    Private Sub loader()
        Dim CN As New SqlConnection
        Dim rno As Integer = 1
        CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        CN.Open()
        Dim CMD As SqlCommand = CN.CreateCommand
        CMD.Parameters.AddWithValue("@ItemCode", lblItemCode.Text.Trim)
        CMD.CommandText = "SELECT Name, ItemSpec FROM ITEMS WHERE ItemCode LIKE @ItemCode"
        Dim RS As SqlDataReader = CMD.ExecuteReader
        CMD.Dispose()
        ' Only the first matching row is used.
        If RS.Read Then
            lblItemName.Text = RS.Item("Name")
            txtItem.Text = RS.Item("Name")
            lblItemSpec.Text = RS.Item("ItemSpec")
            txtSpec.Text = RS.Item("ItemSpec")
        End If
        RS.Close()

        CMD.CommandText = "SELECT RenameTime, FromName, FromSpec, Name, ItemSpec FROM INVRENAME WHERE ItemCode LIKE @ItemCode ORDER BY RenameTime ASC"
        RS = CMD.ExecuteReader
        ' The grid is cleared first so that a Refresh rebuilds the history instead of appending
        ' duplicate rows.
        dgItem.Rows.Clear()
        Do While RS.Read
            dgItem.Rows.Add(rno, Date.Parse(RS.Item("RenameTime")), RS.Item("FromName").ToString, RS.Item("FromSpec").ToString, RS.Item("Name").ToString, RS.Item("ItemSpec").ToString)
            rno += 1
        Loop
        RS.Close()
        CN.Close()
    End Sub

    Private Sub cmdRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRename.Click
        ' Both sides are trimmed and upper-cased, and the rename is refused only when name and
        ' spec both match. For example, "Bolt"/"M6" against "BOLT "/"m6" is refused, while a
        ' changed spec alone is allowed.
        If UCase(txtItem.Text.Trim) = UCase(lblItemName.Text.Trim) And UCase(txtSpec.Text.Trim) = UCase(lblItemSpec.Text.Trim) Then
            MsgBox("The New and Previous Item names look the same.", MsgBoxStyle.Exclamation, "Cannot Rename")
            Exit Sub
        End If
        ' Renamer reads the labels as the old values, so the labels must not change before it
        ' runs.
        Renamer()
        MsgBox("The Item is successfully Renamed.", MsgBoxStyle.Information, "Rename Successful")
        ' The new values become the baseline, so a second rename compares against them and records
        ' them as its "from" values.
        lblItemName.Text = txtItem.Text.Trim
        lblItemSpec.Text = txtSpec.Text.Trim
    End Sub
    ''' <summary>
    ''' Each statement runs and commits on its own. If one throws, the earlier updates stay applied
    ''' and the exception leaves this method, so the success message is never shown.
    ''' </summary>
    Private Sub Renamer()
        Dim CN As New SqlConnection
        CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        CN.Open()
        Dim CMD As SqlCommand = CN.CreateCommand
        CMD.Parameters.AddWithValue("@ItemCode", lblItemCode.Text.Trim)
        CMD.Parameters.AddWithValue("@OldName", lblItemName.Text.Trim)
        CMD.Parameters.AddWithValue("@OldSpec", lblItemSpec.Text.Trim)
        CMD.Parameters.AddWithValue("@NewName", txtItem.Text.Trim)
        CMD.Parameters.AddWithValue("@NewSpec", txtSpec.Text.Trim)
        ' This counts the ITEMS rows that still carry the old name. If none match, no row is read
        ' and INVDEF is left alone.
        CMD.CommandText = "SELECT Name, ISNULL(COUNT(Name),1) AS Cnt FROM ITEMS WHERE Name LIKE @OldName GROUP BY Name"
        Dim RS As SqlDataReader = CMD.ExecuteReader
        CMD.Dispose()
        If RS.Read Then
            ' A count of 1 means only this item uses the name, so the INVDEF row is renamed in
            ' place. With two items named "Bolt" the count is 2, and a new INVDEF row is instead
            ' copied from this item's price and tax fields. Both paths skip the change if the new
            ' name already exists in INVDEF.
            If RS.Item("Cnt") = 1 Then
                RS.Close()
                CMD.CommandText = "IF NOT EXISTS (SELECT Name FROM INVDEF WHERE Name LIKE @NewName)UPDATE INVDEF SET Name=@NewName WHERE Name LIKE @OldName"
                CMD.ExecuteNonQuery()
                CMD.Dispose()
            Else
                RS.Close()
                CMD.CommandText = "IF NOT EXISTS (SELECT Name FROM INVDEF WHERE Name LIKE @NewName) INSERT INTO INVDEF SELECT @NewName, HSN, PurchasePrice, SalesPrice, MRP, Unit, VAT, Cess, DiscountPercent FROM ITEMS WHERE ItemCode LIKE @ItemCode"
                CMD.ExecuteNonQuery()
                CMD.Dispose()
            End If
        End If
        ' ITEMS is changed only after the count above, which needs to see the old name still in
        ' place.
        CMD.CommandText = "UPDATE ITEMS SET Name=@NewName, ItemSpec=@NewSpec WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        ' Category takes the new name outright. REPLACE swaps only the old spec text inside the
        ' stored spec, so with old "M6" and new "M8", a stored "M6 x 20" becomes "M8 x 20".
        CMD.CommandText = "UPDATE TAXINVOICEITEMS SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        CMD.CommandText = "UPDATE ESTIMATEITEMS SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        CMD.CommandText = "UPDATE PURCHASEITEMS SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        CMD.CommandText = "UPDATE RETURNPURCHASEITEMS SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        CMD.CommandText = "UPDATE RETURNSALESITEMS SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        CMD.CommandText = "UPDATE PURCHASEORDERITEMS SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        CMD.CommandText = "UPDATE SALESORDERITEMS SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        CMD.CommandText = "UPDATE TRANSFERINITEMS SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        CMD.CommandText = "UPDATE TRANSFEROUTITEMS SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        ' The stock loss and adjustment tables follow the same rule as the invoice and order
        ' tables above.
        CMD.CommandText = "UPDATE STOCKLOSS SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        CMD.CommandText = "UPDATE STOCKADJUST SET Category=@NewName, ItemSpec=REPLACE(ItemSpec,@OldSpec,@NewSpec) WHERE ItemCode LIKE @ItemCode"
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        ' VALUES is positional, so this order (code, time, new name, new spec, old name, old spec)
        ' must match the INVRENAME column order. The time is stored as formatted text.
        CMD.CommandText = "INSERT INTO INVRENAME VALUES(@ItemCode,'" & Now.ToString("dd-MMMM-yyyy hh:mm:ss tt") & "',@NewName,@NewSpec,@OldName,@OldSpec)"
        CMD.ExecuteNonQuery()
        CMD.Dispose()
        ' The history grid gets its row locally instead of through a reload. The labels still hold
        ' the old values at this point and fill the "from" columns.
        dgItem.Rows.Add(dgItem.Rows.Count + 1, Now.ToString("dd MMMM yyyy hh:mm:ss tt"), lblItemName.Text.Trim, lblItemSpec.Text.Trim, txtItem.Text.Trim, txtSpec.Text.Trim)
    End Sub

    ''' <summary>
    ''' Reloading also resets both text boxes to the stored values, discarding any unsaved edits.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        loader()
    End Sub
    ''' <summary>
    ''' Enter moves focus to the spec box only when a name has been typed. Brackets are blocked with
    ''' a beep, and a typed apostrophe is turned into a backtick; pasted text does not pass through
    ''' this handler.
    ''' </summary>
    Private Sub txtItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItem.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            If txtItem.Text.Trim <> "" Then
                txtSpec.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    ''' <summary>
    ''' Enter starts the rename only when the spec is not blank. The other keys are filtered the
    ''' same way as in the name box.
    ''' </summary>
    Private Sub txtSpec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpec.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            If txtSpec.Text.Trim <> "" Then
                cmdRename_Click(sender, e)
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSpec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpec.TextChanged

    End Sub
    Private Sub txtItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItem.TextChanged

    End Sub
End Class
