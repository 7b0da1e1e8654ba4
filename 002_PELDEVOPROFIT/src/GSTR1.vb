' Attaches a one-row summary footer beneath each of eleven data grids on the form, and loads the
' currency and tax-identifier settings from the database's FORMAT table. InitializeFooter builds
' every footer from its grid and gives each one the same font, colours and 40-pixel height. It
' then seeds each footer cell with "0", "0.00" or an empty string, with AutoCalc set to False on
' every footer. currncy opens its own SQL Server connection, reads the first FORMAT row into the
' cr and strGSTIN fields, and closes everything in a Finally block. The grids must exist with
' their columns in place before InitializeFooter runs, because every cell and column is reached by
' a fixed index.
Imports System.data
Imports System.data.SqlClient
Partial Public Class GSTR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Currency text from the FORMAT table; it stays Nothing until currncy runs and finds a row.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' TIN from the same FORMAT row as cr, filled in the same call, so the two fields always come
    ''' from one row.
    ''' </summary>
    Dim strGSTIN As String
    ''' <summary>
    ''' One footer per grid, each created in InitializeFooter; until that runs these fields are
    ''' Nothing, and touching them throws a NullReferenceException.
    ''' </summary>
    Private ftrB2B As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Private ftrB2CL As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Private ftrB2CS As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Private ftrCDNR As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Private ftrCDNUR As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Private ftrEXP As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Private ftrAT As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Private ftrATADJ As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Private ftrEXEMP As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Private ftrHSN As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Private ftrDocs As DGVfooter_Basic.DGVfooter.DGVfooter_Basic

    ''' <summary>
    ''' Each block follows one pattern: construct the footer over its grid, switch AutoCalc off,
    ''' copy the shared look, then write a placeholder into each footer cell by index and align that
    ''' column. The indexes are positional, so adding or removing a column in a footer's layout
    ''' shifts every later value written here.
    ''' </summary>
    Private Sub InitializeFooter()


        ftrB2B = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgB2B)
        With ftrB2B
            .AutoCalc = False
            ' The font is taken from the lblDgFont label, so restyling that label changes the font
            ' of all eleven footers at once.
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            ' Empty strings blank the footer under text columns. The "0" placeholders are
            ' left-aligned and the "0.00" placeholders right-aligned, so decimal values line up at
            ' the right edge.
            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = "0"
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Rows(0).Cells(2).Value = ""
            .Rows(0).Cells(3).Value = "0"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Rows(0).Cells(4).Value = ""
            .Rows(0).Cells(5).Value = "0.00"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Rows(0).Cells(6).Value = ""
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = ""
            .Rows(0).Cells(9).Value = ""
            .Rows(0).Cells(10).Value = ""
            .Rows(0).Cells(11).Value = "0.00"
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(12).Value = "0.00"
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Column 13 is the first one past the last seeded cell (12) and is hidden, so nothing
            ' shows under it. The same hide-the-next-column step appears for B2CL (9), CDNR (15),
            ' CDNUR (14) and EXP (10).
            .Columns(13).Visible = False
            .Height = 40
        End With

        ' Same pattern with a shorter layout: one "0" cell at index 1 and decimal cells at 3, 6
        ' and 7.
        ftrB2CL = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgB2CL)
        With ftrB2CL
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = "0"
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Rows(0).Cells(2).Value = ""
            .Rows(0).Cells(3).Value = "0.00"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Rows(0).Cells(4).Value = ""
            .Rows(0).Cells(5).Value = ""
            .Rows(0).Cells(6).Value = "0.00"
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = "0.00"
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(8).Value = ""
            .Columns(9).Visible = False
            .Height = 40
        End With

        ' B2CS seeds no "0" cell and hides no column; only indexes 3 and 4 carry "0.00".
        ftrB2CS = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgB2CS)
        With ftrB2CS
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Rows(0).Cells(3).Value = "0.00"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Rows(0).Cells(4).Value = "0.00"
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(5).Value = ""
            .Height = 40

        End With

        ' CDNR has "0" at indexes 1, 3 and 5, and "0.00" at 10, 12 and 13, with 11 left blank
        ' between the decimals.
        ftrCDNR = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgCDNR)
        With ftrCDNR
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = "0"
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Rows(0).Cells(2).Value = ""
            .Rows(0).Cells(3).Value = "0"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Rows(0).Cells(4).Value = ""
            .Rows(0).Cells(5).Value = "0"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(6).Value = ""
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = ""
            .Rows(0).Cells(9).Value = ""


            .Rows(0).Cells(10).Value = "0.00"
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(11).Value = ""
            .Rows(0).Cells(12).Value = "0.00"
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Rows(0).Cells(13).Value = "0.00"
            .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Rows(0).Cells(14).Value = ""
            .Columns(15).Visible = False
            .Height = 40

        End With

        ' CDNUR has "0" at indexes 2 and 5, and "0.00" at 9, 11 and 12.
        ftrCDNUR = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgCDNUR)
        With ftrCDNUR
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = "0"
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(4).Value = ""
            .Rows(0).Cells(5).Value = "0"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(6).Value = ""
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = ""

            .Rows(0).Cells(9).Value = "0.00"
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(10).Value = ""
            .Rows(0).Cells(11).Value = "0.00"
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Rows(0).Cells(12).Value = "0.00"
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            .Rows(0).Cells(13).Value = ""
            .Columns(14).Visible = False
            .Height = 40

        End With

        ' EXP has left-aligned "0" at indexes 2 and 6, and right-aligned "0.00" at 4 and 9.
        ftrEXP = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgEXP)
        With ftrEXP
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = "0"
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(4).Value = "0.00"
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Rows(0).Cells(5).Value = ""
            .Rows(0).Cells(6).Value = "0"
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = ""
            .Rows(0).Cells(9).Value = "0.00"
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(10).Visible = False
            .Height = 40

        End With

        ' AT and ATADJ are configured identically: four cells, with decimals at indexes 2 and 3
        ' and no hidden column.
        ftrAT = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgAT)
        With ftrAT
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = "0.00"
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(3).Value = "0.00"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Height = 40

        End With

        ftrATADJ = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgATADJ)
        With ftrATADJ
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = "0.00"
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(3).Value = "0.00"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Height = 40

        End With

        ' In EXEMP every cell after the first is a decimal, at indexes 1 through 3.
        ftrEXEMP = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgEXEMP)
        With ftrEXEMP
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = "0.00"
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(2).Value = "0.00"
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(3).Value = "0.00"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Height = 40

        End With

        ' Unlike the other footers, HSN puts its left-aligned "0" in the very first cell (index
        ' 0), and six decimal cells follow at indexes 4 through 9.
        ftrHSN = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgHSN)
        With ftrHSN
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = "0"
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(4).Value = "0.00"
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Rows(0).Cells(5).Value = "0.00"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            .Rows(0).Cells(6).Value = "0.00"
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = "0.00"
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(8).Value = "0.00"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = "0.00"
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Height = 40

        End With

        ' Docs leaves text cells 0 to 3 blank and puts right-aligned "0.00" at indexes 4 and 5.
        ftrDocs = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgDocs)
        With ftrDocs
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(4).Value = "0.00"
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(5).Value = "0.00"
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Height = 40
        End With

    End Sub

    ''' <summary>
    ''' Builds and opens a fresh connection on each call rather than sharing one, using ServerName
    ''' and DBName, which must already hold usable values.
    ''' </summary>
    Private Sub currncy()
        Dim cn1 As New SqlConnection
        ' ServerName is used twice: inside parentheses in the Server part, and as the host of the
        ' SQLEXPRESS named instance in Data Source. DBName picks the database, and SQL Server
        ' authentication is used.
        cn1.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        ' Open sits outside the Try, so if it throws, the Finally is skipped and there is no open
        ' connection left to close.
        cn1.Open()
        ' Starts as Nothing so the Finally can tell whether a reader was ever returned.
        Dim rd1 As SqlDataReader = Nothing
        Try
            Dim cmd1 As SqlCommand = cn1.CreateCommand
            ' Selects every column, but only Currency and TIN are read below.
            cmd1.CommandText = "SELECT * FROM FORMAT"
            rd1 = cmd1.ExecuteReader
            ' The command is disposed as soon as the reader exists; the reader keeps reading over
            ' the still-open connection.
            cmd1.Dispose()
            ' If reads only the first row. Any further FORMAT rows are ignored, and an empty table
            ' leaves cr and strGSTIN at their previous values.
            If rd1.Read Then
                ' A NULL Currency comes back as DBNull, whose ToString gives an empty string
                ' rather than throwing.
                cr = rd1("Currency").ToString
                ' ToString likewise turns a NULL TIN into an empty string.
                strGSTIN = rd1("TIN").ToString
            End If
        Finally
            ' The reader is closed before its connection. It is still Nothing when CreateCommand
            ' or ExecuteReader threw, hence the check.
            If rd1 IsNot Nothing Then rd1.Close()
            cn1.Close()
        End Try
    End Sub
End Class
