' Loads a stock transfer from an XML file into the bill grid, filling the reference number and
' date and adding one grid row per Items node. For each row it computes purchase and sale amounts,
' adding tax on top when the matching tax method is Exclusive, and passes the item to
' NewItemStockAdder before recording its code, batch and units in dgAdd. The footer then gets the
' two amount totals. Editing the item grid repeats the same amount calculation. The search box and
' group checkbox drive loader and the group combo.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Math
Imports System.IO.Ports

Partial Public Class TransferIn
    Inherits System.Windows.Forms.Form

#Region "XML EXPORT"
    Private Sub MenuImportXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImportXML.Click
        With OpenFileImport

            Dim xmlDoc As New Xml.XmlDocument
            Dim xmlRoot As Xml.XmlElement = Nothing
            Dim xmlNodeList As Xml.XmlNodeList = Nothing
            Dim xmlNode As Xml.XmlNode = Nothing
            .Title = "Import Transfer"

            If .ShowDialog() = DialogResult.OK Then
                ' Clearing the resolver keeps Load from fetching any external DTD or entity the
                ' file refers to.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.Load(.FileName)
                xmlRoot = xmlDoc.DocumentElement
                ' The file must contain StockTransfer/RefNumber and Date nodes, because InnerText
                ' is read from the result directly.
                xmlNode = xmlRoot.SelectSingleNode("//StockTransfer/RefNumber")
                txtBillNumber.Text = xmlNode.InnerText.Trim

                xmlNode = xmlRoot.SelectSingleNode("//StockTransfer/Date")
                ' Date.Parse uses the current culture, so the file's date text must be in that
                ' format.
                dtDate.Value = Date.Parse(xmlNode.InnerText.Trim)

                xmlNodeList = xmlRoot.SelectNodes("//StockTransfer/Items")

                dgbill.Rows.Clear()

                Dim IAmount As Double
                Dim SAmount As Double
                Dim TAmount, TSAmount As Double
                Dim res As Integer
                For Each xmlNode In xmlNodeList
                    ' Val stops at the first character it cannot read, so thousands commas are
                    ' stripped first; for example, Rate "1,250.50" and Qty "4" give 5002.
                    IAmount = Val(xmlNode.Item("Rate").InnerText.Replace(",", "")) * Val(xmlNode.Item("Qty").InnerText.Replace(",", ""))
                    SAmount = Val(xmlNode.Item("SRate").InnerText.Replace(",", "")) * Val(xmlNode.Item("Qty").InnerText.Replace(",", ""))

                    ' With Exclusive input tax and Tax 12, the 5002 above becomes 5002 × 112 / 100
                    ' = 5602.24.
                    If InputTaxMethod = "Exclusive" Then IAmount = IAmount * (100 + Val(xmlNode.Item("Tax").InnerText.Replace(",", ""))) / 100
                    If OutputTaxMethod = "Exclusive" Then SAmount = SAmount * (100 + Val(xmlNode.Item("Tax").InnerText.Replace(",", ""))) / 100


                    ' Column order matters: quantity lands in cell 6, rates in 8 and 9, tax in 11,
                    ' units in 13 and the two amounts in 14 and 15, which the edit handler and
                    ' footer read by index.
                    dgbill.Rows.Add(rwCnt + 1, xmlNode.Item("ItemCode").InnerText, xmlNode.Item("ItemName").InnerText, xmlNode.Item("ItemSpec").InnerText, _
                                       xmlNode.Item("Batch").InnerText, xmlNode.Item("HSN").InnerText, _
                                         xmlNode.Item("Qty").InnerText, xmlNode.Item("Unit").InnerText, _
                                         xmlNode.Item("Rate").InnerText, xmlNode.Item("SRate").InnerText, _
                                         xmlNode.Item("MRP").InnerText, xmlNode.Item("Tax").InnerText, xmlNode.Item("Cess").InnerText, xmlNode.Item("UnitValue").InnerText, _
                                         FormatNumber(IAmount, 2), FormatNumber(SAmount, 2), xmlNode.Item("IGroup").InnerText)
                    ' rwCnt supplies the serial number in the first cell and advances once per
                    ' imported line.
                    rwCnt += 1
                    ' The file's UnitValue is the line's units (factor × qty); the check here takes the factor, as from the item grid.
                    res = NewItemStockAdder(xmlNode.Item("ItemCode").InnerText.Trim, xmlNode.Item("ItemName").InnerText.Trim, xmlNode.Item("ItemSpec").InnerText.Trim, _
                         xmlNode.Item("IGroup").InnerText.Trim, xmlNode.Item("Batch").InnerText.Trim, xmlNode.Item("HSN").InnerText.Trim, xmlNode.Item("Unit").InnerText.Trim, Val(xmlNode.Item("Tax").InnerText.Trim.Replace(",", "")), Val(xmlNode.Item("Cess").InnerText.Trim.Replace(",", "")), Val(xmlNode.Item("Rate").InnerText.Trim.Replace(",", "")), _
                  Val(xmlNode.Item("SRate").InnerText.Trim.Replace(",", "")), Val(xmlNode.Item("MRP").InnerText.Trim.Replace(",", "")), False, Val(xmlNode.Item("UnitValue").InnerText.Trim.Replace(",", "")) / Val(xmlNode.Item("Qty").InnerText.Replace(",", "")), False)
                    ' A result of 2 ends the import at once, leaving earlier rows in place and the
                    ' footer totals unchanged.
                    If res = 2 Then Exit Sub
                    ' dgAdd keeps code, batch and total units for each line that was accepted.
                    dgAdd.Rows.Add(xmlNode.Item("ItemCode").InnerText, xmlNode.Item("Batch").InnerText, xmlNode.Item("UnitValue").InnerText)

                    TAmount += IAmount
                    TSAmount += SAmount
                Next
                ' Footer cells 14 and 15 line up with the bill grid's amount columns.
                footer.Rows(0).Cells(14).Value = FormatNumber(TAmount, 2)
                footer.Rows(0).Cells(15).Value = FormatNumber(TSAmount, 2)

            End If
        End With
    End Sub
#End Region
    ''' <summary>
    ''' Recomputes a row's purchase and sale amounts with the same formula as the XML import.
    ''' </summary>
    Private Sub dgItem_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        Dim rw As DataGridViewRow = dgItem.CurrentRow
        ' Mono fills a row added with values cell by cell, raising this for each (the next cell still empty); .NET fills it first.
        If Not IsNothing(dgItem.CurrentRow) AndAlso Not IsNothing(dgItem.Rows(e.RowIndex).Cells(Math.Min(e.ColumnIndex + 1, dgItem.ColumnCount - 1)).Value) Then
            ' Writing cells 14 and 15 raises this event again, and the flag stops that nested call
            ' from recalculating.
            If Not boolItemEdit Then
                boolItemEdit = True
                Dim IAmount, SAmount As Double
                IAmount = Val(rw.Cells(8).Value.ToString.Replace(",", "")) * Val(rw.Cells(6).Value.ToString.Replace(",", ""))
                SAmount = Val(rw.Cells(9).Value.ToString.Replace(",", "")) * Val(rw.Cells(6).Value.ToString.Replace(",", ""))

                If InputTaxMethod = "Exclusive" Then IAmount = IAmount * (100 + Val(rw.Cells(11).Value.ToString.Replace(",", ""))) / 100
                If OutputTaxMethod = "Exclusive" Then SAmount = SAmount * (100 + Val(rw.Cells(11).Value.ToString.Replace(",", ""))) / 100
                rw.Cells(14).Value = FormatNumber(IAmount, 2) : rw.Cells(15).Value = FormatNumber(SAmount, 2)
                boolItemEdit = False
            End If
        End If
        rw = Nothing
    End Sub

    Private Sub dgbill_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellContentClick

    End Sub
    Private Sub cmbSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.TextChanged
        ' Live search runs only when TypeAndSearch is on and the bill mode is neither Fast nor
        ' Fast2.
        If TypeAndSearch And cmbBillMode.Text <> "Fast" And cmbBillMode.Text <> "Fast2" Then
            ' The placeholder text and blank input are not searched.
            If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                loader(cmbSearch.Text.Trim, True)
            End If
        End If
    End Sub

    Private Sub chkItemGroup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemGroup.CheckedChanged
        ' A checked box disables the group selector, and an unchecked box enables it.
        cmbItemGroup.Enabled = Not chkItemGroup.Checked
    End Sub
End Class
