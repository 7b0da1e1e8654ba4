' Runs the lifecycle of the transfer-out form: loading sets up the date picker, the footer totals
' row, the item and fee search list and the initial focus, while closing clears the transfer's
' OpenFlag. The footer field doubles as a one-time setup guard, because it is only assigned in
' InitializeFooter. The updt and TfrNum values decide whether closing writes to the TRANSFEROUT
' table and which rows it touches.
Imports System.Data.SqlClient
Imports DGVfooter_Basic.DGVfooter
Imports DGVfooter_Basic

Partial Public Class TransferOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ctrl+F cycles cmbBillMode through indexes 0 to 4 and wraps, so 2 becomes 3 and 4 becomes 0.
    ''' </summary>
    Private Sub InvoiceTax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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

    ''' <summary>
    ''' Only when updt is 1, this sets OpenFlag to 0 on TRANSFEROUT rows whose TfrNumber matches
    ''' TfrNum as a LIKE pattern.
    ''' </summary>
    Private Sub CloseFlag()
        If updt = 1 Then
            Dim cn As New SqlConnection
            With cn
                .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
                .Open()
            End With
            Dim cmd As SqlCommand
            cmd = cn.CreateCommand
            Try
                cmd.CommandText = "UPDATE TRANSFEROUT SET OpenFlag=0 WHERE TfrNumber LIKE @TfrNum"
                cmd.Parameters.AddWithValue("@TfrNum", TfrNum)
                cmd.ExecuteNonQuery()
            Finally
                cmd.Dispose()
                cn.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The OpenFlag is cleared before the window state is reset, and on every close, including an
    ''' Escape from the KeyDown handler.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseFlag()
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the entry is set up once.
        If footer IsNot Nothing Then Exit Sub

        ' MaxDate is the last second of today, so no future date can be picked; the picker stays
        ' disabled unless changeDate is true.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        dtDate.MinDate = #1/1/2000#
        dtDate.Enabled = changeDate
        dtDate.Checked = False
        InitializeFooter()
        currncy()
        Beginer()
        ' Focus follows the bill mode: "Fast" goes to the search box, "Fast2" to the description,
        ' and any other mode to the name box.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
        If FrAcNum <> "" Then
            FrAcNumDisplayer()
        End If
    End Sub

    ''' <summary>
    ''' Fills cmbSearch with item names followed by fee names, so the list holds two separately
    ''' sorted blocks. An item is listed only if Present=1 and its name is absent from INVDLT. Items
    ''' with zero stock are also dropped unless chkShowZeroStock is checked.
    ''' </summary>
    Private Sub Beginer()
        Dim cn As New SqlConnection
        Dim cmdItems As SqlCommand
        Dim dr As SqlDataReader = Nothing
        Dim stk As String = ""
        With cn
            .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            .Open()
        End With
        cmdItems = cn.CreateCommand
        Try
        If Not chkShowZeroStock.Checked Then
            stk = " AND Stock<>0"
        End If
        cmbSearch.Items.Clear()
        cmdItems.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE Name NOT IN(SELECT Name FROM INVDLT) AND Present=1" & stk & " ORDER BY Name"
        dr = cmdItems.ExecuteReader
        cmdItems.Dispose()
        While dr.Read = True
            cmbSearch.Items.Add(dr.Item("Name"))
        End While
        dr.Close()
        cmdItems.CommandText = "SELECT * FROM FEES ORDER BY Name"
        dr = cmdItems.ExecuteReader
        cmdItems.Dispose()
        While dr.Read = True
            cmbSearch.Items.Add(dr.Item("Name"))
        End While
        Finally
            ' Closing the reader here covers a failure partway through either read loop.
            If dr IsNot Nothing Then dr.Close()
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the footer row under dgbill with AutoCalc off, so it shows only the values written
    ''' into its cells. The quantity cell starts from lblQty with commas stripped, so "1,250"
    ''' becomes "1250". The amount cell starts at "0.00", and column 13 is hidden.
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
            .Rows(0).Cells(6).Value = lblQty.Text.Trim.Replace(",", "")
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = "0.00"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = ""
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(10).Value = ""
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(11).Value = ""
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(12).Value = ""
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(13).Value = ""
            .Columns(13).Visible = False
            .Rows(0).Cells(14).Value = ""
            .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(15).Value = ""
            .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
    End Sub

End Class
