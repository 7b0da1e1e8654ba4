' Form-level declarations for the application's MDI parent window: menu items for GST views, debit
' and credit notes, stock transfers, stock opening, expenses, production, GSTR1 and service
' intake, plus a few private fields. The menu items are declared WithEvents, so methods of this
' partial class can bind click handlers to them with Handles clauses.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, any Handles clause on these names follows the field: when the field is
    ''' reassigned, the old item's handlers detach and the new item's handlers attach. Friend makes
    ''' each item reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents DebitNoteGSTOverallViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebitNoteGSTCompleteViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditNoteGSTOverallViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditNoteGSTCompleteViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StockTransferEntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferInMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferOutMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferInOverAllViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferInCompleteViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferOutOverAllViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferOutCompleteViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GSTR1Menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiceIntakeMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiceIntakeReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesGSTColumnViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseGSTColumnViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebitNoteGSTColumnViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditNoteGSTColumnViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StockOpeningMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpenseCompleteViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpenseOverAllViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents productionMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductionReportMenu As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level declares private fields. They last as long as the form and are shared by
    ''' all code in this partial class. The strings start as Nothing and the integers as 0 until
    ''' some code assigns them.
    ''' </summary>
    Dim CDKey As String
    Dim PCDKey As String
    Dim MPCDKey As String
    Dim BPCDKey As String
    Dim n As Integer
    Dim admt As Integer
    ''' <summary>
    ''' Starts as False, the Boolean default, until some code sets it.
    ''' </summary>
    Dim CloseAutoBackup As Boolean

End Class
