Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions
Partial Public Class splash
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Brings the PROFITSTORAGE database up to the version this build expects, one step at a time.
    ''' Each If block is keyed on the exact text of the current version. It runs its statements,
    ''' writes the next version into VERSION, and sets StrVersion to that same text, so a single
    ''' call falls through every later block in file order. A database already at the last version
    ''' skips every block. So does a database at a version that no block names; it goes straight to
    ''' the prompt at the end.
    ''' </summary>
    Private Sub UpDater()

        ' The connection is closed by hand before switching servers below, and in the Finally block
        ' after the last step or after a step that throws.
        Dim Sqlcon As New SqlConnection
        ' Reader used only inside the upgrade blocks that look up a FORMAT setting (VATMethod,
        ' OutputVATMethod or InputVATMethod). Each use runs on CmdUpd inside the open transaction.
        ' Each is closed before the next statement on the same connection, because the connection
        ' allows only one open reader at a time.
        Dim SqlRd As SqlDataReader

        ' The Try has a Finally but no Catch. If opening the connection or any statement throws,
        ' the Finally runs and the exception then leaves UpDater. On that call the version label,
        ' the outdated-version prompt and the printer call at the end are never reached.
        Try
        ' The first connection always goes to the SQL Express instance on the local machine,
        ' database PROFITSTORAGE. It uses a SQL Server login, since the string carries a User Id
        ' and Password instead of integrated security. Only VERSION and, for newer databases,
        ' FORMATSERVER are read over this first connection.
        Sqlcon.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        ' If the local server or the database cannot be reached, Open throws here. The Finally
        ' then calls Close on a connection that never opened, which does nothing, and no upgrade
        ' step runs.
        Sqlcon.Open()

        ' CmdUpd is the one command object used for every statement in this method. CmdRd reads
        ' VERSION and FORMATSERVER, while SqlRd, declared above, is kept for the FORMAT lookups
        ' inside the blocks.
        Dim CmdUpd As SqlCommand
        Dim CmdRd As SqlDataReader

        ' CreateCommand binds the command to Sqlcon. Every statement later set through CommandText
        ' therefore runs on this connection without naming it again.
        CmdUpd = Sqlcon.CreateCommand
        CmdUpd.CommandText = "SELECT * FROM VERSION"
        ' SELECT * is used, but only VersionCount is read by name below, so any other columns in
        ' VERSION do not matter here.
        CmdRd = CmdUpd.ExecuteReader
        ' The same CmdUpd object keeps being used after each Dispose call. Between statements only
        ' CommandText changes, plus Parameters in two places.
        CmdUpd.Dispose()

        ' VERSION is expected to hold one row. With no row, the column read below throws. With
        ' several rows, whichever row the server returns first is used.
        CmdRd.Read()
        ' Kept as text, because every block below compares it with = against an exact string.
        ' '14.70' and '14.7' would be different versions.
        StrVersion = CmdRd("VersionCount").ToString
        ' A connection can have only one open reader, so each reader is closed before the same
        ' connection runs another command.
        CmdRd.Close()

        ' FORMATSERVER exists only from step 14.74, so older databases skip the lookup. Val turns
        ' the leading number into a Double, so "15.10" gives 15.1 and "18.31" gives 18.31, and
        ' every version from 14.75 on passes.
        If Val(StrVersion) >= 14.75 Then
            ' Reached only for databases that are already at 14.75 or later on the local server.
            ' The value read here decides which server every later statement in this method runs
            ' against.
            CmdUpd.CommandText = "SELECT * FROM FORMATSERVER"
            CmdRd = CmdUpd.ExecuteReader
            CmdUpd.Dispose()
            If CmdRd.Read Then
                ' If FORMATSERVER has no row, ServerName keeps whatever value it held before this
                ' call.
                ServerName = CmdRd("ServerName")
            End If
            ' The reader is closed before Sqlcon.Close, so the connection holds no open reader
            ' when it is closed and its ConnectionString replaced.
            CmdRd.Close()

            ' ConnectionString can be changed only while the connection is closed.
            Sqlcon.Close()

            ' Same database and login, but on the server named in FORMATSERVER. VERSION is read
            ' again there, since that database's version decides which steps below run.
            Sqlcon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            ' If the server named in FORMATSERVER cannot be reached, Open throws here. The Finally
            ' then closes the connection, and no upgrade step runs on either server.
            Sqlcon.Open()

            ' A command is created again on the reopened connection. The transaction begun below
            ' and every later statement use this new command object.
            CmdUpd = Sqlcon.CreateCommand
            CmdUpd.CommandText = "SELECT * FROM VERSION"
            ' Same single-row expectation as the first VERSION read: with no row, the column read
            ' two lines down throws.
            CmdRd = CmdUpd.ExecuteReader
            CmdUpd.Dispose()
            CmdRd.Read()
            ' StrVersion now holds the version of the database on the configured server, which can
            ' differ from the local one read earlier. From here on, only this value drives which
            ' blocks run.
            StrVersion = CmdRd("VersionCount").ToString
            CmdRd.Close()
        End If
        ' Every block follows the same pattern: its statements in order, then the VERSION write,
        ' then the StrVersion assignment. All blocks run in one transaction, committed after the
        ' last block. If a statement throws, the exception leaves this method and the Finally
        ' closes the connection, which rolls back every block, so the schema and VERSION stay as
        ' they were. Every statement runs on CmdUpd, so all of them join the transaction.
        CmdUpd.Transaction = Sqlcon.BeginTransaction
        ' Oldest version this method can upgrade from. Trace: a database at '14.2' skips this
        ' block and the 14.1 block, enters the 14.2 block, which sets '14.21', and from there
        ' every later block runs in turn within this single call until '18.31'.
        If StrVersion = "14.0" Then
            ' Steps that only change the version alter no tables. They keep the chain of version
            ' strings unbroken, so the next block's guard matches.
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.1'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.1"
        End If

        If StrVersion = "14.1" Then
            ' SQL Server gives a column added without a default the value NULL in every existing
            ' row. That is why each ADD in this step is followed first by the zero fill and then
            ' by the lookup from ITEMS.
            CmdUpd.CommandText = "ALTER TABLE CASHBILLITEMS ADD VatPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD VatPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD VatPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD VatPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ADD VatPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Fills 0 first, so a line whose Category matches no item ends with 0 rather than NULL
            ' after the lookup below.
            CmdUpd.CommandText = "UPDATE CASHBILLITEMS SET VatPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET VatPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET VatPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASEITEMS SET VatPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET VatPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Copies each item's VAT rate onto its lines by name. Category is used as the LIKE
            ' pattern, so a % or _ inside a category acts as a wildcard. If several ITEMS rows
            ' match, one of them is applied, with no defined choice.
            CmdUpd.CommandText = "UPDATE CASHBILLITEMS SET VatPercent=I.VAT FROM ITEMS I WHERE I.Name LIKE CASHBILLITEMS.Category"
            ' Uses T-SQL UPDATE ... FROM: each CASHBILLITEMS row is paired with every ITEMS row
            ' whose Name matches its Category. Example: a line in category 'Rice' and an item
            ' 'Rice' with VAT 5 gets VatPercent 5. A line whose Category matches no item keeps the
            ' 0 written above.
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Same lookup for tax-invoice lines. The next three statements repeat it for purchase,
            ' purchase-return and sales-return lines, each keyed on that table's own Category.
            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET VatPercent=I.VAT FROM ITEMS I WHERE I.Name LIKE TAXINVOICEITEMS.Category"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET VatPercent=I.VAT FROM ITEMS I WHERE I.Name LIKE PURCHASEITEMS.Category"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASEITEMS SET VatPercent=I.VAT FROM ITEMS I WHERE I.Name LIKE RETURNPURCHASEITEMS.Category"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET VatPercent=I.VAT FROM ITEMS I WHERE I.Name LIKE RETURNSALESITEMS.Category"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.2'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.2"
        End If
        If StrVersion = "14.2" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.21'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.21"
        End If


        If StrVersion = "14.21" Then
            ' Introduces the VATMethod setting on FORMAT. Every existing FORMAT row is set to
            ' 'Exclusive', the exact text that the ProductAmount block at step 14.82 tests for.
            ' Step 14.83 splits this column into InputVATMethod and OutputVATMethod and then drops
            ' it.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD VATMethod VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET VATMethod='Exclusive'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' RoundOff is added to the five document header tables and set to 0 below. Existing
            ' documents therefore carry an explicit zero round-off instead of NULL, which matters
            ' for the total rebuild at step 17.56 that adds RoundOff.
            CmdUpd.CommandText = "ALTER TABLE CASHBILL ADD RoundOff FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD RoundOff FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD RoundOff FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD RoundOff FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD RoundOff FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE CASHBILL SET RoundOff=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET RoundOff=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASE SET RoundOff=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET RoundOff=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET RoundOff=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.3'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.3"
        End If


        If StrVersion = "14.3" Then
            ' PrintPreview starts as 'Yes' for the existing settings rows. Step 14.74 copies this
            ' column into FORMATPRINT and then drops it from FORMAT.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD PrintPreview VARCHAR(5)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET PrintPreview='Yes'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.4'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.4"
        End If
        If StrVersion = "14.4" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.41'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.41"
        End If
        If StrVersion = "14.41" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.42'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.42"
        End If

        If StrVersion = "14.42" Then
            ' SUBITEMS is keyed on ItemCode. ItemName ties each row to ITEMS by name, and step
            ' 14.74 enforces that with a foreign key.
            CmdUpd.CommandText = "CREATE TABLE SUBITEMS(ItemName VARCHAR(50), ItemCode VARCHAR(20) PRIMARY KEY, ItemSpec VARCHAR(30), Stock FLOAT, PurchasePrice FLOAT, SalesPrice FLOAT, DiscountPercent FLOAT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Eleven line tables get ItemCode and ItemSpec, each through a single ALTER. Existing
            ' lines keep NULL in both. Step 16.35 later turns NULL codes into '' for four of these
            ' tables plus ESTIMATEITEMS, so the ItemCode LIKE '' tests at later steps include
            ' those lines.
            CmdUpd.CommandText = "ALTER TABLE CASHBILLITEMS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE CASHBILLOTHERITEMS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEOTHERITEMS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEOTHERITEMS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEOTHERITEMS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESOTHERITEMS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE STOCKLOSS ADD ItemCode VARCHAR(20), ItemSpec VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.43'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.43"
        End If

        If StrVersion = "14.43" Then
            ' TIN is added to the settings row, to clients, and to sales invoices and sales
            ' returns. No fill follows, so existing rows keep NULL in TIN.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD TIN VARCHAR(15)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE CLIENTS ADD TIN VARCHAR(15)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD TIN VARCHAR(15)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD TIN VARCHAR(15)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.44'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.44"
        End If
        If StrVersion = "14.44" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.45'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.45"
        End If
        If StrVersion = "14.45" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.46'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.46"
        End If
        If StrVersion = "14.46" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.47'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.47"
        End If
        If StrVersion = "14.47" Then
            ' Removes sub-items saved with an empty code.
            CmdUpd.CommandText = "DELETE FROM SUBITEMS WHERE ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.48'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.48"
        End If
        If StrVersion = "14.48" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.49'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.49"
        End If

        If StrVersion = "14.49" Then
            ' Removes sub-items whose parent name no longer exists in ITEMS. The foreign key added
            ' at step 14.74 checks existing rows, and any orphan present then makes that ALTER
            ' fail. If ITEMS.Name ever held NULL, NOT IN would match nothing and no row would be
            ' deleted.
            CmdUpd.CommandText = "DELETE FROM SUBITEMS WHERE ItemName NOT IN(SELECT Name FROM ITEMS)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' ACPeriod starts as 'Apr'. The year numbering written later at steps 15.50 and 18.22
            ' also starts the year in April, but it uses a fixed month test in DATEPART rather
            ' than reading this setting.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD ACPeriod VARCHAR(5)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET ACPeriod='Apr'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' ItemSpec is widened to 100 on four line tables. CASHBILLITEMS and the OTHERITEMS
            ' tables keep the width of 30 set at step 14.42. Widening a VARCHAR keeps all existing
            ' text.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ALTER COLUMN ItemSpec VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ALTER COLUMN ItemSpec VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ALTER COLUMN ItemSpec VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ALTER COLUMN ItemSpec VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.5'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.5"
        End If

        If StrVersion = "14.5" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.51'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.51"
        End If

        If StrVersion = "14.51" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.52'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.52"
        End If
        If StrVersion = "14.52" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.53'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.53"
        End If

        If StrVersion = "14.53" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.6'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.6"
        End If

        If StrVersion = "14.6" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.61'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.61"
        End If


        If StrVersion = "14.61" Then
            ' A stock adjustment is identified by its date and an ID within that date.
            CmdUpd.CommandText = "CREATE TABLE STOCKADJUST(AdjustDate DATE, Category VARCHAR(50), AddDeduct VARCHAR(10), Quantity FLOAT, Unit VARCHAR(15), UnitValue FLOAT, ID INT, ItemCode VARCHAR(20), ItemSpec VARCHAR(30), PRIMARY KEY(AdjustDate, ID))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.62'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.62"
        End If

        If StrVersion = "14.62" Then
            ' BarCode is dropped from ITEMS. The statement throws if ITEMS has no such column,
            ' which rolls back the whole run. ITEMS is itself dropped at step 17.35, and the ITEMS
            ' table rebuilt at step 18.18 gets a new BarCode column.
            CmdUpd.CommandText = "ALTER TABLE ITEMS DROP COLUMN BarCode"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.63'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.63"
        End If

        If StrVersion = "14.63" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.64'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.64"
        End If

        If StrVersion = "14.64" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.65'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.65"
        End If

        If StrVersion = "14.65" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.66'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.66"
        End If

        If StrVersion = "14.66" Then
            ' Msg is a per-user flag added as SMALLINT. The next statement gives 1 to users whose
            ' Type is 'Admin' and 0 to everyone else, including users with a NULL Type, because
            ' the CASE falls through to ELSE. Step 16.36 converts it to BIT.
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ADD Msg SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE BILLUSER SET Msg= CASE WHEN Type='Admin' THEN 1 ELSE 0 END"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' FORMATSMS starts with a single settings row, and message sending is off.
            CmdUpd.CommandText = "CREATE TABLE FORMATSMS(CompName VARCHAR(20), TransSMS SMALLINT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "INSERT INTO FORMATSMS VALUES('Us',0)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' SMSMASTER is created empty, and no step here inserts into it. MEMBERSHIPMASTER at
            ' step 16.14 and BARCODEMASTER at step 16.21 are later created with the same three
            ' columns.
            CmdUpd.CommandText = "CREATE TABLE SMSMASTER(RegTime DATETIME, PDKey VARCHAR(15), PCDKey VARCHAR(20))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' All three columns form the key, so one name and number pair may appear once in each
            ' group, and none of the three columns may be NULL.
            CmdUpd.CommandText = "CREATE TABLE CONTACTLIST(Name VARCHAR(30), ContactNumber VARCHAR(13), ConGroup VARCHAR(20), PRIMARY KEY(Name,ContactNumber,ConGroup))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The text written here, '14.70', is what the next guard compares against, so both
            ' must be spelled identically.
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.70'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.70"
        End If

        If StrVersion = "14.70" Then
            ' Raises ItemSpec from 100 to 110 on the four line tables widened at step 14.49. It
            ' also raises ItemSpec from 30 to 35 on STOCKLOSS, STOCKADJUST and SUBITEMS.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ALTER COLUMN ItemSpec VARCHAR(110)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ALTER COLUMN ItemSpec VARCHAR(110)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ALTER COLUMN ItemSpec VARCHAR(110)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ALTER COLUMN ItemSpec VARCHAR(110)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE STOCKLOSS ALTER COLUMN ItemSpec VARCHAR(35)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE STOCKADJUST ALTER COLUMN ItemSpec VARCHAR(35)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ALTER COLUMN ItemSpec VARCHAR(35)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.71'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.71"
        End If

        If StrVersion = "14.71" Then
            ' AutoBackupLocation uses VARCHAR(MAX), so a folder path of any length fits. Step
            ' 14.74 moves this setting into FORMATSERVER and drops it here.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD AutoBackupLocation VARCHAR(MAX)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The statement sets the same folder on every FORMAT row. @BackupLocation gets its
            ' value on the next line, before execution.
            CmdUpd.CommandText = "UPDATE FORMAT SET AutoBackupLocation=@BackupLocation"
            ' The install path is passed as a parameter rather than spliced into the SQL, so
            ' characters such as an apostrophe in the folder name do not alter the statement.
            CmdUpd.Parameters.AddWithValue("@BackupLocation", My.Application.Info.DirectoryPath + "\Backup of PELDEVO PROFIT")
            CmdUpd.ExecuteNonQuery()
            ' CmdUpd is reused, so the parameter is cleared before the next statement. Otherwise
            ' step 14.74 would add @BackupLocation a second time to a command that already held
            ' it.
            CmdUpd.Parameters.Clear()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.72'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.72"
        End If

        If StrVersion = "14.72" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.73'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.73"
        End If
        If StrVersion = "14.73" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.74'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.74"
        End If
        If StrVersion = "14.74" Then
            ' ON DELETE CASCADE: deleting an ITEMS row also deletes its SUBITEMS rows. Adding the
            ' key checks existing rows, so every sub-item must name an existing item at this
            ' point.
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ADD CONSTRAINT FK_SUBITEMS_ITEMS FOREIGN KEY(ItemName) REFERENCES ITEMS(Name)ON DELETE CASCADE"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Constraint names must match those in the database exactly. DROP CONSTRAINT on a name
            ' that does not exist throws and stops the step partway.
            CmdUpd.CommandText = "ALTER TABLE UNITCONVERSION DROP CONSTRAINT FK_UNITCONVERSION_UNITCONVERSION"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE UNITCONVERSION DROP CONSTRAINT PK_UNITCONVERSION"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Same cascade rule for unit conversions: deleting an item removes its UNITCONVERSION
            ' rows.
            CmdUpd.CommandText = "ALTER TABLE UNITCONVERSION ADD CONSTRAINT FK_UNITCONVERSION_ITEMS FOREIGN KEY(Name) REFERENCES ITEMS(Name)ON DELETE CASCADE"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' FORMATSERVER holds the server name used by the reconnect at the top of this method,
            ' together with the backup folder moved out of FORMAT in this step. Its single row
            ' starts with 'LocalHost', so a database upgraded here keeps using the local server
            ' until that row is changed.
            CmdUpd.CommandText = "CREATE TABLE FORMATSERVER(ServerName VARCHAR(20), AutoBackupLocation VARCHAR(MAX))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The subquery may return at most one row, so FORMAT is expected to hold a single
            ' settings row. With no row, AutoBackupLocation is NULL.
            CmdUpd.CommandText = "INSERT INTO FORMATSERVER VALUES('LocalHost',(SELECT AutoBackupLocation FROM FORMAT))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' FORMATPRINT gathers the print settings. H1 to H5, the sizes, Attributes,
            ' PrintPreview and Footer are copied from FORMAT below, while HeaderInvoice and
            ' HeaderReport are new columns.
            CmdUpd.CommandText = "CREATE TABLE FORMATPRINT(H1 VARCHAR(100), H2 VARCHAR(100), H3 VARCHAR(100), H4 VARCHAR(100), H5 VARCHAR(150), BillSize VARCHAR(10), ReportSize VARCHAR(10), Attributes VARCHAR(10), PrintPreview VARCHAR(5), Footer TEXT, HeaderInvoice SMALLINT, HeaderReport SMALLINT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' ReportSize starts as a copy of BillSize, and both header flags start at 1. This must
            ' run before the DROP below removes the source columns from FORMAT.
            CmdUpd.CommandText = "INSERT INTO FORMATPRINT SELECT H1,H2,H3,H4,H5,BillSize,BillSize,Attributes,PrintPreview,Footer,1,1 FROM FORMAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' One ALTER removes all ten columns now held in FORMATPRINT and FORMATSERVER. Had it
            ' run before the two INSERT ... SELECT statements above, those copies would fail on
            ' missing columns.
            CmdUpd.CommandText = "ALTER TABLE FORMAT DROP COLUMN H1,H2,H3,H4,H5,BillSize,Attributes,PrintPreview,Footer,AutoBackupLocation"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Replaces the value copied from FORMAT with the current install folder plus "\Backup
            ' of PELDEVO PROFIT".
            CmdUpd.CommandText = "UPDATE FORMATSERVER SET AutoBackupLocation=@BackupLocation"
            CmdUpd.Parameters.AddWithValue("@BackupLocation", My.Application.Info.DirectoryPath + "\Backup of PELDEVO PROFIT")
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Parameters.Clear()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.75'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' StrVersion is set here, but the program closes below before any later block runs on
            ' this call.
            StrVersion = "14.75"
            ' Every step up to here ran against LocalHost. From 14.75 on, the server name comes
            ' from FORMATSERVER, which this step created. The program therefore exits here, and
            ' the next start takes the Val(StrVersion) >= 14.75 branch at the top and reconnects
            ' to that server before any later step runs.
            MsgBox("The application will be closed now to change some version settings. Please reopen the application.", MsgBoxStyle.Information, "Alert")
            End
        End If

        If StrVersion = "14.75" Then
            ' DEMO starts with a single row holding 0.
            CmdUpd.CommandText = "CREATE TABLE DEMO(DemoCount SMALLINT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "INSERT INTO DEMO VALUES(0)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.76'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.76"
        End If
        If StrVersion = "14.76" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.80'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.80"
        End If
        If StrVersion = "14.80" Then
            ' OtherTrans is a per-user permission added as SMALLINT. It is filled on the next
            ' statement, and step 16.36 converts it to BIT.
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ADD OtherTrans SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The new OtherTrans permission starts equal to each user's Billing permission.
            CmdUpd.CommandText = "UPDATE BILLUSER SET OtherTrans=Billing"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' AmountPaid is added to four document headers. Each gets a value from the statements
            ' below before the old Due column is dropped from TAXINVOICE.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD AmountPaid FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD AmountPaid FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD AmountPaid FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD AmountPaid FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Derives AmountPaid from the old Due column. In 'Invoice-wise' mode, Total 1000 with
            ' Due 250 gives 750; any other mode gives 0. This must run before Due and DebtorsMode
            ' are dropped below. The scalar subquery expects one FORMAT row.
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET AmountPaid=CASE (SELECT DebtorsMode FROM FORMAT) WHEN 'Invoice-wise' THEN Total-Due ELSE 0 END"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Purchases and purchase returns start with AmountPaid 0, whatever the DebtorsMode
            ' setting holds.
            CmdUpd.CommandText = "UPDATE PURCHASE SET AmountPaid=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET AmountPaid=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' In 'Invoice-wise' mode a sales return counts as fully settled, so AmountPaid equals
            ' Total; otherwise it is 0.
            CmdUpd.CommandText = "UPDATE RETURNSALES SET AmountPaid=CASE (SELECT DebtorsMode FROM FORMAT) WHEN 'Invoice-wise' THEN Total ELSE 0 END"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Due is dropped only from TAXINVOICE, the one header it was read from above.
            ' DebtorsMode goes next, after both CASE statements have used it.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE DROP COLUMN Due"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE FORMAT DROP COLUMN DebtorsMode"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.81'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.81"
        End If

        If StrVersion = "14.81" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.82'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.82"
        End If

        If StrVersion = "14.82" Then
            ' ProductAmount is added to tax-invoice lines. It is filled below from the current
            ' purchase price of the matching sub-item or item, with the formula chosen by the VAT
            ' method.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD ProductAmount FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()


            ' Falls back to 'Exclusive' only when FORMAT has no row. A NULL VATMethod becomes ""
            ' through ToString and takes the Else branch.
            Dim VatMtd As String = "Exclusive"
            CmdUpd.CommandText = "SELECT VATMethod FROM FORMAT"
            ' ExecuteReader runs inside the open transaction, because CmdUpd carries it. The
            ' reader is closed two lines down, before any other statement uses the connection.
            SqlRd = CmdUpd.ExecuteReader
            If SqlRd.Read Then VatMtd = SqlRd("VATMethod").ToString
            SqlRd.Close()
            CmdUpd.Dispose()

            ' Picks one of two formula pairs for the whole table. Both branches run the same two
            ' passes in the same order, code first and Category second, and differ only in the VAT
            ' factor.
            If VatMtd = "Exclusive" Then
                ' Exclusive method: ProductAmount = (VATPercent+100)/100 × purchase price ×
                ' UnitValue. Example: VAT 5, price 200 and UnitValue 3 give 1.05 × 200 × 3 = 630.
                ' This pass covers lines with a code, using the sub-item's price; a missing price
                ' counts as 0.
                CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET TAXINVOICEITEMS.ProductAmount=(((TAXINVOICEITEMS.VATPercent+100)/100)*" & _
                    "ISNULL(SUBITEMS.PurchasePrice,0)*TAXINVOICEITEMS.UnitValue) " & _
                    "FROM TAXINVOICEITEMS " & _
                    "JOIN SUBITEMS ON SUBITEMS.ItemCode=TAXINVOICEITEMS.ItemCode " & _
                    "WHERE TAXINVOICEITEMS.ItemCode NOT LIKE ''"
                ' Lines whose ItemCode is NULL fail the NOT LIKE '' test and so fall through to
                ' the Category pass. A code with no SUBITEMS row is dropped by the inner join and
                ' also stays NULL for that pass.
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()

                ' The second pass fills only lines still NULL, using the item's price found by
                ' Category. It must run after the code-based pass so that it does not overwrite
                ' those values. A NULL VATPercent or UnitValue leaves the result NULL.
                CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET TAXINVOICEITEMS.ProductAmount=(((TAXINVOICEITEMS.VATPercent+100)/100)*" & _
                    "ISNULL(ITEMS.PurchasePrice,0)*TAXINVOICEITEMS.UnitValue) " & _
                    "FROM TAXINVOICEITEMS " & _
                    "JOIN ITEMS ON ITEMS.Name=TAXINVOICEITEMS.Category " & _
                    "WHERE TAXINVOICEITEMS.ProductAmount IS NULL"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
            Else
                ' Inclusive method: price × UnitValue with no VAT factor, so 200 × 3 = 600.
                CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET TAXINVOICEITEMS.ProductAmount=(" & _
                    "ISNULL(SUBITEMS.PurchasePrice,0)*TAXINVOICEITEMS.UnitValue) " & _
                    "FROM TAXINVOICEITEMS " & _
                    "JOIN SUBITEMS ON SUBITEMS.ItemCode=TAXINVOICEITEMS.ItemCode " & _
                    "WHERE TAXINVOICEITEMS.ItemCode NOT LIKE ''"
                ' Same code-based pass as in the Exclusive branch, without the VAT factor. Lines
                ' it leaves NULL go on to the Category pass next.
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
                ' Category pass for the Inclusive method. Example: item price 50 and UnitValue 4
                ' give 200, with no VAT factor applied.
                CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET TAXINVOICEITEMS.ProductAmount=(" & _
                    "ISNULL(ITEMS.PurchasePrice,0)*TAXINVOICEITEMS.UnitValue) " & _
                    "FROM TAXINVOICEITEMS " & _
                    "JOIN ITEMS ON ITEMS.Name=TAXINVOICEITEMS.Category " & _
                    "WHERE TAXINVOICEITEMS.ProductAmount IS NULL"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
            End If
            ' Lines that neither pass could price end with 0.
            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET ProductAmount=0 WHERE ProductAmount IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.83'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.83"
        End If

        If StrVersion = "14.83" Then
            ' VATMethod is split into separate purchase and sales settings. Later blocks read
            ' OutputVATMethod for returns, estimates and resale value, and InputVATMethod for the
            ' purchase defaults at step 17.40.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD InputVATMethod VARCHAR(10), OutputVATMethod VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Both new settings start as the old single VATMethod. The old column is dropped only
            ' after this copy.
            CmdUpd.CommandText = "UPDATE FORMAT SET InputVATMethod=VATMethod, OutputVATMethod=VATMethod"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE FORMAT DROP COLUMN VATMethod"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Present marks items as active. Every existing item starts at 1, and step 15.21 turns
            ' the column into BIT.
            CmdUpd.CommandText = "ALTER TABLE ITEMS ADD Present SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ITEMS SET Present=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='14.84'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "14.84"
        End If

        If StrVersion = "14.84" Then
            ' A bank entry is identified by its date and an ID within that date.
            CmdUpd.CommandText = "CREATE TABLE BANK(BankDate DATE, TransType VARCHAR(10), Amount FLOAT, ID SMALLINT, PRIMARY KEY(BankDate, ID))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Receipts, payments and expenses get a Mode column, and all existing entries are
            ' marked 'Cash', which fits VARCHAR(5). Step 18.22 reads EXPENSE.Mode to split each
            ' expense amount into cash paid and bank paid.
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ADD Mode VARCHAR(5)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RECEIPT SET Mode='Cash'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PAYMENT ADD Mode VARCHAR(5)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PAYMENT SET Mode='Cash'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE ADD Mode VARCHAR(5)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE EXPENSE SET Mode='Cash'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' BankPaid is added to four document headers and set to 0 for existing documents.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD BankPaid FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET BankPaid=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD BankPaid FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASE SET BankPaid=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD BankPaid FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET BankPaid=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD BankPaid FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET BankPaid=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' FORMATSMS gets an owner number and a SendOwner flag, which start as '' and 0.
            CmdUpd.CommandText = "ALTER TABLE FORMATSMS ADD OwnerNumber VARCHAR(10), SendOwner SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMATSMS SET OwnerNumber='', SendOwner=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The version jumps from '14.84' to '15.10'. The next guard must use exactly that
            ' text, because '15.1' would not match it.
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.10'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.10"
        End If

        If StrVersion = "15.10" Then
            ' ItemDescription starts as '' on every FORMATPRINT row.
            CmdUpd.CommandText = "ALTER TABLE FORMATPRINT ADD ItemDescription VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMATPRINT SET ItemDescription=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.11'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.11"
        End If

        If StrVersion = "15.11" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.12'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.12"
        End If

        If StrVersion = "15.12" Then
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ADD ProductAmount FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' From step 14.83 the sales-side setting is OutputVATMethod, so returns are priced by
            ' it.
            Dim VatMtd As String = "Exclusive"
            CmdUpd.CommandText = "SELECT OutputVATMethod FROM FORMAT"
            SqlRd = CmdUpd.ExecuteReader
            If SqlRd.Read Then VatMtd = SqlRd("OutputVATMethod").ToString
            SqlRd.Close()
            CmdUpd.Dispose()

            If VatMtd = "Exclusive" Then
                ' Exclusive code-based pass for sales-return lines. Example: VAT 12, price 100 and
                ' UnitValue 2 give 1.12 × 100 × 2 = 224.
                CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(((RETURNSALESITEMS.VATPercent+100)/100)*" & _
                    "ISNULL(SUBITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) " & _
                    "FROM RETURNSALESITEMS " & _
                    "JOIN SUBITEMS ON SUBITEMS.ItemCode=RETURNSALESITEMS.ItemCode " & _
                    "WHERE RETURNSALESITEMS.ItemCode NOT LIKE ''"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()

                ' Category pass for the return lines still NULL after the code-based pass.
                CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(((RETURNSALESITEMS.VATPercent+100)/100)*" & _
                    "ISNULL(ITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) " & _
                    "FROM RETURNSALESITEMS " & _
                    "JOIN ITEMS ON ITEMS.Name=RETURNSALESITEMS.Category " & _
                    "WHERE RETURNSALESITEMS.ProductAmount IS NULL"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
            Else
                CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(" & _
                    "ISNULL(SUBITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) " & _
                    "FROM RETURNSALESITEMS " & _
                    "JOIN SUBITEMS ON SUBITEMS.ItemCode=RETURNSALESITEMS.ItemCode " & _
                    "WHERE RETURNSALESITEMS.ItemCode NOT LIKE ''"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
                CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(" & _
                    "ISNULL(ITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) " & _
                    "FROM RETURNSALESITEMS " & _
                    "JOIN ITEMS ON ITEMS.Name=RETURNSALESITEMS.Category " & _
                    "WHERE RETURNSALESITEMS.ProductAmount IS NULL"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
            End If
            ' Any return line that neither pass priced ends at 0, so after this step no return
            ' line has a NULL ProductAmount.
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET ProductAmount=0 WHERE ProductAmount IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.13'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.13"
        End If

        If StrVersion = "15.13" Then
            ' SUBITEMS gains the Present flag, 1 for every existing sub-item, as ITEMS did at step
            ' 14.83.
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ADD Present SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SUBITEMS SET Present=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Invoices get an empty Note. FORMATPRINT below gets its own Note and a default
            ' signature text.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD Note VARCHAR(150)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET Note=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE FORMATPRINT ADD Note VARCHAR(150), Signature VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMATPRINT SET Note='', Signature='Authorized Signature'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.14'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.14"
        End If

        If StrVersion = "15.14" Then
            ' RefNumber starts as '' on existing invoices.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD RefNumber VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET RefNumber=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.15'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.15"
        End If

        If StrVersion = "15.15" Then
            ' Re-runs the ProductAmount fill for return lines. The extra ProductAmount IS NULL
            ' test on the code-based pass keeps values already set at step 15.12.
            Dim VatMtd As String = "Exclusive"
            CmdUpd.CommandText = "SELECT OutputVATMethod FROM FORMAT"
            SqlRd = CmdUpd.ExecuteReader
            If SqlRd.Read Then VatMtd = SqlRd("OutputVATMethod").ToString
            SqlRd.Close()
            CmdUpd.Dispose()

            If VatMtd = "Exclusive" Then
                CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(((RETURNSALESITEMS.VATPercent+100)/100)*" & _
                    "ISNULL(SUBITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) " & _
                    "FROM RETURNSALESITEMS " & _
                    "JOIN SUBITEMS ON SUBITEMS.ItemCode=RETURNSALESITEMS.ItemCode " & _
                    "WHERE RETURNSALESITEMS.ItemCode NOT LIKE '' AND RETURNSALESITEMS.ProductAmount IS NULL"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()

                CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(((RETURNSALESITEMS.VATPercent+100)/100)*" & _
                    "ISNULL(ITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) " & _
                    "FROM RETURNSALESITEMS " & _
                    "JOIN ITEMS ON ITEMS.Name=RETURNSALESITEMS.Category " & _
                    "WHERE RETURNSALESITEMS.ProductAmount IS NULL"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
            Else
                CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(" & _
                    "ISNULL(SUBITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) " & _
                    "FROM RETURNSALESITEMS " & _
                    "JOIN SUBITEMS ON SUBITEMS.ItemCode=RETURNSALESITEMS.ItemCode " & _
                    "WHERE RETURNSALESITEMS.ItemCode NOT LIKE '' AND RETURNSALESITEMS.ProductAmount IS NULL"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
                CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(" & _
                    "ISNULL(ITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) " & _
                    "FROM RETURNSALESITEMS " & _
                    "JOIN ITEMS ON ITEMS.Name=RETURNSALESITEMS.Category " & _
                    "WHERE RETURNSALESITEMS.ProductAmount IS NULL"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
            End If
            ' As at step 15.12, return lines still unpriced end at 0.
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET ProductAmount=0 WHERE ProductAmount IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' TransReport starts equal to each user's Accounts permission.
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ADD TransReport SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE BILLUSER SET TransReport=Accounts"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Address is widened to 75 on clients and the four document headers. Distributors
            ' follow at step 15.17, and step 16.13 widens all of them to 100.
            CmdUpd.CommandText = "ALTER TABLE CLIENTS ALTER COLUMN Address VARCHAR(75)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ALTER COLUMN Address VARCHAR(75)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN Address VARCHAR(75)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN Address VARCHAR(75)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN Address VARCHAR(75)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.16'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.16"
        End If

        If StrVersion = "15.16" Then
            ' The SMS signature starts as 'Have a nice day.' for each FORMATSMS row.
            CmdUpd.CommandText = "ALTER TABLE FORMATSMS ADD Signature VARCHAR(40)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMATSMS SET Signature='Have a nice day.'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.17'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.17"
        End If

        If StrVersion = "15.17" Then
            ' Distributor addresses reach the width of 75 that clients and documents got at step
            ' 15.15.
            CmdUpd.CommandText = "ALTER TABLE DISTRIBUTOR ALTER COLUMN Address VARCHAR(75)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.18'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.18"
        End If

        If StrVersion = "15.18" Then
            ' BankNote is added to eight tables: the four document headers, receipts, payments,
            ' expenses and BANK. Each is filled with '' below.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD BankNote VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD BankNote VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD BankNote VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD BankNote VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ADD BankNote VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PAYMENT ADD BankNote VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE ADD BankNote VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE BANK ADD BankNote VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET BankNote=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASE SET BankNote=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET BankNote=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET BankNote=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RECEIPT SET BankNote=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PAYMENT SET BankNote=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE EXPENSE SET BankNote=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE BANK SET BankNote=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.19'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.19"
        End If

        If StrVersion = "15.19" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.20'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.20"
        End If

        If StrVersion = "15.20" Then
            ' Removes item lines whose parent document is gone. The foreign keys added below check
            ' existing rows and would fail on any orphan line.
            CmdUpd.CommandText = "DELETE FROM TAXINVOICEITEMS WHERE BillNumber NOT IN(SELECT BillNumber FROM TAXINVOICE)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Same clean-up for purchase lines, matched on PurchaseNumber. The next two statements
            ' do the same for both return tables, each on its own number column.
            CmdUpd.CommandText = "DELETE FROM PURCHASEITEMS WHERE PurchaseNumber NOT IN(SELECT PurchaseNumber FROM PURCHASE)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "DELETE FROM RETURNPURCHASEITEMS WHERE ReturnPurchaseNumber NOT IN(SELECT ReturnPurchaseNumber FROM RETURNPURCHASE)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "DELETE FROM RETURNSALESITEMS WHERE ReturnSalesNumber NOT IN(SELECT ReturnSalesNumber FROM RETURNSALES)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Deleting an invoice now deletes its lines. The ALTER needs BillNumber to be the
            ' primary key or a unique column of TAXINVOICE, otherwise it throws.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD CONSTRAINT FK_TAXINVOICEITEMS_TAXINVOICE FOREIGN KEY(BillNumber) REFERENCES TAXINVOICE(BillNumber)ON DELETE CASCADE"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Purchase and purchase-return lines get the same cascading key to their headers.
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD CONSTRAINT FK_PURCHASEITEMS_PURCHASE FOREIGN KEY(PurchaseNumber) REFERENCES PURCHASE(PurchaseNumber)ON DELETE CASCADE"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD CONSTRAINT FK_RETURNPURCHASEITEMS_RETURNPURCHASE FOREIGN KEY(ReturnPurchaseNumber) REFERENCES RETURNPURCHASE(ReturnPurchaseNumber)ON DELETE CASCADE"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' A foreign key must reference a primary key or unique column. The key on
            ' ReturnSalesNumber is therefore rebuilt before FK_RETURNSALESITEMS_RETURNSALES is
            ' added. Making the column NOT NULL fails if any return has no number.
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES DROP CONSTRAINT PK_RETURNSALES_1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The primary key below needs a non-nullable column.
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN ReturnSalesNumber VARCHAR(10) NOT NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' ADD PRIMARY KEY without a constraint name lets SQL Server generate one, unlike the
            ' named PK_RETURNSALES_1 dropped above.
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD PRIMARY KEY(ReturnSalesNumber)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ADD CONSTRAINT FK_RETURNSALESITEMS_RETURNSALES FOREIGN KEY(ReturnSalesNumber) REFERENCES RETURNSALES(ReturnSalesNumber)ON DELETE CASCADE"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' The estimate items table cascades deletes from its estimate, like the invoice item
            ' tables after this step.
            CmdUpd.CommandText = "CREATE TABLE ESTIMATE(EstNumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, Name VARCHAR(30), TIN VARCHAR(15), ContactNumber VARCHAR(13), Address VARCHAR(75), DiscountTotal FLOAT, VAT FLOAT, Discount FLOAT, Total FLOAT, Present SMALLINT, RoundOff FLOAT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "CREATE TABLE ESTIMATEITEMS(EstNumber VARCHAR(10), Category VARCHAR(50), Rate FLOAT, Qty FLOAT, Unit VARCHAR(15), VAT FLOAT, Discount FLOAT, Amount FLOAT, UnitValue FLOAT, VATPercent FLOAT, ItemCode VARCHAR(20), ItemSpec VARCHAR(110), CONSTRAINT FK_ESTIMATEITEMS_ESTIMATE FOREIGN KEY (EstNumber) REFERENCES ESTIMATE(EstNumber) ON DELETE CASCADE)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' DefaultCustomer starts as 'CASH'. Step 15.21 renames that exact value to 'Customer'.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD DefaultCustomer VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET DefaultCustomer='CASH'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.21'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.21"
        End If

        If StrVersion = "15.21" Then

            ' SMALLINT to BIT: any nonzero value becomes 1, and 0 stays 0.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ALTER COLUMN Present BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN Present BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN Present BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN Present BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATE ALTER COLUMN Present BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' ITEMS and SUBITEMS Present also become BIT, so the flag has the same type on items
            ' and on documents.
            CmdUpd.CommandText = "ALTER TABLE ITEMS ALTER COLUMN Present BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ALTER COLUMN Present BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' COMPANY is created empty and keyed by CompID.
            CmdUpd.CommandText = "CREATE TABLE COMPANY(CompID INT PRIMARY KEY, CompName VARCHAR(30), Present BIT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Only a DefaultCustomer of 'CASH', the value written at step 15.20, is renamed. Any
            ' other name a user set is kept.
            CmdUpd.CommandText = "UPDATE FORMAT SET DefaultCustomer='Customer' WHERE DefaultCustomer LIKE 'CASH'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' AutoItemCode starts on (1).
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD AutoItemCode BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET AutoItemCode=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.22'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.22"
        End If

        If StrVersion = "15.22" Then

            ' Minimize starts as 'No'.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD Minimize VARCHAR(5)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET Minimize='No'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Renames the stored bill size 'RollSmall' to 'Roll Small'. Other sizes are left as
            ' they are.
            CmdUpd.CommandText = "UPDATE FORMATPRINT SET BillSize='Roll Small' WHERE BillSize LIKE 'RollSmall'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.23'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.23"
        End If

        If StrVersion = "15.23" Then

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.24'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.24"
        End If

        If StrVersion = "15.24" Then

            ' BillTime becomes DATETIME on purchases and on both return tables. Step 15.30 then
            ' sets the time part to midnight on those same three tables.
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN BillTime DATETIME"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN BillTime DATETIME"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN BillTime DATETIME"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.25'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.25"
        End If

        If StrVersion = "15.25" Then
            ' UnitValue is rebuilt in three passes, each overwriting the last. First 0 for all
            ' lines, then 1 where Category is a known item, then Qty ÷ the conversion's UnitValue
            ' where the line's unit has a UNITCONVERSION row. Example: 24 in a unit worth 12 gives
            ' 2. Category and Unit are used as LIKE patterns in the last pass.
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET UnitValue=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Lines whose Category names an item get 1, which the conversion pass below may
            ' overwrite.
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET UnitValue=1 WHERE Category IN(SELECT Name FROM ITEMS)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.UnitValue=ESTIMATEITEMS.Qty/U.UnitValue " & _
                "FROM UNITCONVERSION U WHERE U.Name LIKE ESTIMATEITEMS.Category AND U.Unit LIKE ESTIMATEITEMS.Unit"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Same ProductAmount fill as for invoice lines, now applied to estimate lines using
            ' the sales-side VAT method.
            CmdUpd.CommandText = "ALTER TABLE ESTIMATEITEMS ADD ProductAmount FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            Dim VatMtd As String = "Exclusive"
            CmdUpd.CommandText = "SELECT OutputVATMethod FROM FORMAT"
            SqlRd = CmdUpd.ExecuteReader
            If SqlRd.Read Then VatMtd = SqlRd("OutputVATMethod").ToString
            SqlRd.Close()
            CmdUpd.Dispose()

            If VatMtd = "Exclusive" Then
                CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.ProductAmount=(((ESTIMATEITEMS.VATPercent+100)/100)*" & _
                    "ISNULL(SUBITEMS.PurchasePrice,0)*ESTIMATEITEMS.UnitValue) " & _
                    "FROM ESTIMATEITEMS " & _
                    "JOIN SUBITEMS ON SUBITEMS.ItemCode=ESTIMATEITEMS.ItemCode " & _
                    "WHERE ESTIMATEITEMS.ItemCode NOT LIKE ''"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()

                CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.ProductAmount=(((ESTIMATEITEMS.VATPercent+100)/100)*" & _
                    "ISNULL(ITEMS.PurchasePrice,0)*ESTIMATEITEMS.UnitValue) " & _
                    "FROM ESTIMATEITEMS " & _
                    "JOIN ITEMS ON ITEMS.Name=ESTIMATEITEMS.Category " & _
                    "WHERE ESTIMATEITEMS.ProductAmount IS NULL"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
            Else
                CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.ProductAmount=(" & _
                    "ISNULL(SUBITEMS.PurchasePrice,0)*ESTIMATEITEMS.UnitValue) " & _
                    "FROM ESTIMATEITEMS " & _
                    "JOIN SUBITEMS ON SUBITEMS.ItemCode=ESTIMATEITEMS.ItemCode " & _
                    "WHERE ESTIMATEITEMS.ItemCode NOT LIKE ''"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
                CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.ProductAmount=(" & _
                    "ISNULL(ITEMS.PurchasePrice,0)*ESTIMATEITEMS.UnitValue) " & _
                    "FROM ESTIMATEITEMS " & _
                    "JOIN ITEMS ON ITEMS.Name=ESTIMATEITEMS.Category " & _
                    "WHERE ESTIMATEITEMS.ProductAmount IS NULL"
                CmdUpd.ExecuteNonQuery()
                CmdUpd.Dispose()
            End If
            ' Estimate lines that neither pass could price end at 0.
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET ProductAmount=0 WHERE ProductAmount IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.26'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.26"
        End If

        If StrVersion = "15.26" Then
            ' QtyDecimal starts at 3 and AutoAmount at 1 for the settings row.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD QtyDecimal SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET QtyDecimal=3"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD AutoAmount BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET AutoAmount=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.27'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.27"
        End If

        If StrVersion = "15.27" Then
            'PRIMARY KEY
            CmdUpd.CommandText = "ALTER TABLE CLIENTS DROP CONSTRAINT PK_CLIENTS"
            ' SQL Server does not allow ALTER COLUMN on a column inside a primary key. So
            ' PK_CLIENTS is dropped, Name is widened to 50 and made NOT NULL, and the key is
            ' recreated under the same name. The NOT NULL change throws if any client has a NULL
            ' name.
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE CLIENTS ALTER COLUMN Name VARCHAR(50) NOT NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE CLIENTS ADD CONSTRAINT PK_CLIENTS PRIMARY KEY(Name)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Same drop, widen and re-key sequence for distributor names.
            CmdUpd.CommandText = "ALTER TABLE DISTRIBUTOR DROP CONSTRAINT PK_DISTRIBUTOR"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE DISTRIBUTOR ALTER COLUMN Name VARCHAR(50) NOT NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE DISTRIBUTOR ADD CONSTRAINT PK_DISTRIBUTOR PRIMARY KEY(Name)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' RECEIPT keeps its two-column key of ClientName and ID, with ClientName widened to 50
            ' to match CLIENTS.Name. Step 15.50 later replaces this key with EntryNumber.
            CmdUpd.CommandText = "ALTER TABLE RECEIPT DROP CONSTRAINT PK_RECEIPT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ALTER COLUMN ClientName VARCHAR(50) NOT NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ADD CONSTRAINT PK_RECEIPT PRIMARY KEY(ClientName, ID)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' PAYMENT follows the same pattern on DistributorName and ID.
            CmdUpd.CommandText = "ALTER TABLE PAYMENT DROP CONSTRAINT PK_PAYMENT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PAYMENT ALTER COLUMN DistributorName VARCHAR(50) NOT NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PAYMENT ADD CONSTRAINT PK_PAYMENT PRIMARY KEY(DistributorName, ID)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Party names on documents are widened to 50 to match the widened CLIENTS and
            ' DISTRIBUTOR keys.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ALTER COLUMN Name VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATE ALTER COLUMN Name VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN Name VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN Name VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN Name VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' EstFooter uses TEXT, the same type as the Footer it is copied from.
            CmdUpd.CommandText = "ALTER TABLE FORMATPRINT ADD EstFooter TEXT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The estimate footer starts as a copy of the invoice footer.
            CmdUpd.CommandText = "UPDATE FORMATPRINT SET EstFooter=Footer"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.28'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.28"
        End If

        If StrVersion = "15.28" Then
            ' Purchase lines pointing at a code missing from SUBITEMS get ''. Lines with a NULL
            ' code are left alone, because NOT IN is not true for NULL.
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET ItemCode='' WHERE ItemCode NOT IN(SELECT ItemCode FROM SUBITEMS)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' SpecTemplate starts as ''.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD SpecTemplate VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET SpecTemplate=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.29'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.29"
        End If

        If StrVersion = "15.29" Then
            ' DisplayPRateColumn starts as 'Yes'.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD DisplayPRateColumn VARCHAR(5)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET DisplayPRateColumn='Yes'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' PStatus is added to the five item-line tables. Every existing line is marked
            ' 'Priced' below, which fits VARCHAR(6).
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD PStatus VARCHAR(6)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATEITEMS ADD PStatus VARCHAR(6)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD PStatus VARCHAR(6)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD PStatus VARCHAR(6)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ADD PStatus VARCHAR(6)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET PStatus='Priced'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET PStatus='Priced'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET PStatus='Priced'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASEITEMS SET PStatus='Priced'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET PStatus='Priced'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' DisplayPStatus starts as 'No'. Step 17.25 drops it again.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD DisplayPStatus VARCHAR(5)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET DisplayPStatus='No'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Existing receipts are marked 'Debit' and existing payments 'Credit'.
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ADD CrDr VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RECEIPT SET CrDr='Debit'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE PAYMENT ADD CrDr VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PAYMENT SET CrDr='Credit'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' The two item tables are dropped before CASHBILL itself.
            CmdUpd.CommandText = "DROP TABLE CASHBILLOTHERITEMS"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "DROP TABLE CASHBILLITEMS"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "DROP TABLE CASHBILL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.30'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.30"
        End If

        If StrVersion = "15.30" Then
            ' BillTime became DATETIME at step 15.24. Converting it through DATE sets the time
            ' part to midnight.
            CmdUpd.CommandText = "UPDATE PURCHASE SET BillTime=CONVERT(DATE, BillTime)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET BillTime=CONVERT(DATE, BillTime)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET BillTime=CONVERT(DATE, BillTime)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.31'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.31"
        End If

        If StrVersion = "15.31" Then
            ' Estimates get an empty Reference.
            CmdUpd.CommandText = "ALTER TABLE ESTIMATE ADD Reference VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATE SET Reference=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.32'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.32"
        End If

        If StrVersion = "15.32" Then
            ' MRP is added to ITEMS and SUBITEMS, then to three line tables. RETURNSALESITEMS gets
            ' it at step 16.11.
            CmdUpd.CommandText = "ALTER TABLE ITEMS ADD MRP FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ADD MRP FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' MRP starts equal to the sales price for items, and equal to Rate for existing
            ' transaction lines.
            CmdUpd.CommandText = "UPDATE ITEMS SET MRP=SalesPrice"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SUBITEMS SET MRP=SalesPrice"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD MRP FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATEITEMS ADD MRP FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD MRP FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET MRP=Rate"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET MRP=Rate"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET MRP=Rate"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' PricingMode starts as 'S.Rate'. Step 17.12 respells it 'S. Rate' and copies it to
            ' every client.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD PricingMode VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET PricingMode='S.Rate'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='15.50'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "15.50"
        End If
        If StrVersion = "15.50" Then
            ' EntryNumber replaces the ClientName plus ID key of receipts. It is built in three
            ' passes: the accounting year, six appended zeros, then the position within that year.
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ADD EntryNumber VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Accounting year starting in April: January to March belong to the previous year. A
            ' receipt dated 10 February 2016 gets 2015, and one dated 5 April 2016 gets 2016. The
            ' integer is stored as text because the column is VARCHAR.
            CmdUpd.CommandText = "UPDATE RECEIPT SET EntryNumber=CASE WHEN DATEPART(mm,ReceiptDate)<4 THEN DATEPART(yyyy,ReceiptDate)-1 ELSE DATEPART(yyyy,ReceiptDate) END"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' This is string concatenation, not addition. '2015' becomes '2015000000', which
            ' leaves six digits for the position in the year and fills VARCHAR(10) exactly.
            CmdUpd.CommandText = "UPDATE RECEIPT SET EntryNumber=EntryNumber+'000000'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Numbers receipts within each accounting year. The base set above, for example
            ' '2015000000', is cast to BIGINT and the receipt's position by ReceiptDate within
            ' that year is added. The third receipt of the year starting April 2015 therefore gets
            ' 2015000003. The inner query numbers all rows that share the same base. ClientName
            ' together with ID picks out this row, because that pair was the primary key until
            ' just below. The subquery reads values as they were before this UPDATE, so every row
            ' of one year is numbered against the unchanged base. Receipts with the same
            ' ReceiptDate get distinct numbers, in an order the server chooses.
            CmdUpd.CommandText = "UPDATE R SET R.EntryNumber=CAST(R.EntryNumber AS BIGINT)+(SELECT RW FROM (SELECT ClientName AS ClientName, ROW_NUMBER() OVER(ORDER BY ReceiptDate) AS RW, " & _
                                 "ID AS ID FROM RECEIPT WHERE EntryNumber=R.EntryNumber)X WHERE ClientName LIKE R.ClientName AND ID=R.ID) FROM RECEIPT R"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The old key must be dropped before ID can be dropped, because ID is one of its
            ' columns.
            CmdUpd.CommandText = "ALTER TABLE RECEIPT DROP CONSTRAINT PK_RECEIPT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RECEIPT DROP COLUMN ID"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' A primary key column cannot allow NULL, so the column is tightened first. This fails
            ' if any receipt still has no EntryNumber.
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ALTER COLUMN EntryNumber VARCHAR(10) NOT NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The key is recreated under the same name PK_RECEIPT, now on EntryNumber alone. It
            ' throws if two receipts ended up with the same number.
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ADD CONSTRAINT PK_RECEIPT PRIMARY KEY(EntryNumber)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Payments get the same EntryNumber scheme as receipts, built by the same three
            ' passes.
            CmdUpd.CommandText = "ALTER TABLE PAYMENT ADD EntryNumber VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Same April-start year as for receipts, taken from PaymentDate.
            CmdUpd.CommandText = "UPDATE PAYMENT SET EntryNumber=CASE WHEN DATEPART(mm,PaymentDate)<4 THEN DATEPART(yyyy,PaymentDate)-1 ELSE DATEPART(yyyy,PaymentDate) END"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PAYMENT SET EntryNumber=EntryNumber+'000000'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Same numbering as for receipts, per year by PaymentDate. DistributorName together
            ' with ID identifies each row, because that pair was PK_PAYMENT until the drop below.
            CmdUpd.CommandText = "UPDATE R SET R.EntryNumber=CAST(R.EntryNumber AS BIGINT)+(SELECT RW FROM (SELECT DistributorName AS DistributorName, ROW_NUMBER() OVER(ORDER BY PaymentDate) AS RW, " & _
                                 "ID AS ID FROM PAYMENT WHERE EntryNumber=R.EntryNumber)X WHERE DistributorName LIKE R.DistributorName AND ID=R.ID) FROM PAYMENT R"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PAYMENT DROP CONSTRAINT PK_PAYMENT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PAYMENT DROP COLUMN ID"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PAYMENT ALTER COLUMN EntryNumber VARCHAR(10) NOT NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' PK_PAYMENT is recreated on EntryNumber alone, under its old name.
            CmdUpd.CommandText = "ALTER TABLE PAYMENT ADD CONSTRAINT PK_PAYMENT PRIMARY KEY(EntryNumber)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' '15.50' jumps to '16.10', which the next guard spells the same way.
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.10'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.10"
        End If

        If StrVersion = "16.10" Then
            ' Topic is added to four document headers, as '' for existing rows. EDITTOPIC below
            ' starts empty; its key is the topic text itself, so each topic is stored once.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD Topic VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD Topic VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD Topic VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD Topic VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET Topic=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASE SET Topic=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET Topic=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET Topic=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "CREATE TABLE EDITTOPIC(Topic VARCHAR(50) NOT NULL PRIMARY KEY)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.11'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.11"
        End If

        If StrVersion = "16.11" Then
            ' Gives sales-return lines the MRP=Rate column that the other line tables got at step
            ' 15.32.
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ADD MRP FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET MRP=Rate"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()


            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.12'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.12"
        End If

        If StrVersion = "16.12" Then
            ' EDITEXP is keyed on the category text and filled from the distinct expense
            ' categories below.
            CmdUpd.CommandText = "CREATE TABLE EDITEXP(Exp VARCHAR(50) NOT NULL PRIMARY KEY)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' DISTINCT removes repeated categories before they reach the primary key. A NULL
            ' category would violate NOT NULL and stop the step.
            CmdUpd.CommandText = "INSERT INTO EDITEXP SELECT DISTINCT(Category) FROM EXPENSE"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.13'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.13"
        End If

        If StrVersion = "16.13" Then
            ' Addresses widen from 75 to 100 on clients, distributors and five document headers,
            ' ESTIMATE included this time.
            CmdUpd.CommandText = "ALTER TABLE CLIENTS ALTER COLUMN Address VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE DISTRIBUTOR ALTER COLUMN Address VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ALTER COLUMN Address VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATE ALTER COLUMN Address VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN Address VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN Address VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN Address VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' BankNote widens from 20 to 50 on the eight tables that got it at step 15.18.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ALTER COLUMN BankNote VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN BankNote VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN BankNote VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN BankNote VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE ALTER COLUMN BankNote VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ALTER COLUMN BankNote VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PAYMENT ALTER COLUMN BankNote VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE BANK ALTER COLUMN BankNote VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' PaymentMode starts as 'Cash' and AutoSaveCustomer as 0.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD PaymentMode VARCHAR(5), AutoSaveCustomer BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET PaymentMode='Cash', AutoSaveCustomer=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.14'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.14"
        End If

        ' Existing invoices and returns get an empty card number and no redeemed amount.
        If StrVersion = "16.14" Then
            ' MEMBERS is keyed by CardNumber, which is NOT NULL.
            CmdUpd.CommandText = "CREATE TABLE MEMBERS(Name VARCHAR(30), CardNumber VARCHAR(20) PRIMARY KEY NOT NULL, Mobile VARCHAR(10), " & _
                                 "Gender VARCHAR(10), Email VARCHAR(50), TIN VARCHAR(15), PointRatio FLOAT, DOB DATE, DOA DATE, Address VARCHAR(100))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD CardNumber VARCHAR(20), Redeem FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD CardNumber VARCHAR(20), Redeem FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET CardNumber='', Redeem=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET CardNumber='', Redeem=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Membership starts at 1 for every user. Step 16.36 turns it into BIT.
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ADD Membership SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE BILLUSER SET Membership=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' MEMBERSHIPMASTER has the same three columns as SMSMASTER and also starts empty.
            CmdUpd.CommandText = "CREATE TABLE MEMBERSHIPMASTER(RegTime DATETIME, PDKey VARCHAR(15), PCDKey VARCHAR(20))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.15'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.15"
        End If

        If StrVersion = "16.15" Then
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ADD ChangeDate BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Unlike the Msg flag at step 14.66, which uses Type, this matches on UserName; LIKE
            ' without wildcards compares the whole name.
            CmdUpd.CommandText = "UPDATE BILLUSER SET ChangeDate=(CASE WHEN UserName LIKE 'Admin' THEN 1 ELSE 0 END)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.20'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.20"
        End If

        If StrVersion = "16.20" Then
            ' EstHead starts as 'QUOTATION', nine characters in VARCHAR(10).
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD EstHead VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET EstHead='QUOTATION'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.21'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.21"
        End If

        If StrVersion = "16.21" Then
            ' BARCODEMASTER has the same three columns as SMSMASTER and starts empty.
            CmdUpd.CommandText = "CREATE TABLE BARCODEMASTER(RegTime DATETIME, PDKey VARCHAR(15), PCDKey VARCHAR(20))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.22'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.22"
        End If

        If StrVersion = "16.22" Then
            ' OpenFlag is added to five document headers and cleared to 0 below.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD OpenFlag BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATE ADD OpenFlag BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD OpenFlag BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD OpenFlag BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD OpenFlag BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE TAXINVOICE SET OpenFlag=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATE SET OpenFlag=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASE SET OpenFlag=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET OpenFlag=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET OpenFlag=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.23'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.23"
        End If

        If StrVersion = "16.23" Then
            ' AutoQty starts at 0.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD AutoQty BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET AutoQty=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.24'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.24"
        End If

        If StrVersion = "16.24" Then
            ' Four SUnit columns are added to SUBITEMS with empty or zero values. Step 17.19 drops
            ' all four again.
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ADD SUnit VARCHAR(15), SUnitValue FLOAT, SUnitSRate FLOAT, SUnitMRP FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SUBITEMS SET SUnit='', SUnitValue=0, SUnitSRate=0, SUnitMRP=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' AutoBackup starts on (1).
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD AutoBackup BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET AutoBackup=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.25'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.25"
        End If

        If StrVersion = "16.25" Then
            ' Attributes widens from 10 to 20 characters before step 16.30 rewrites it for roll
            ' printers.
            CmdUpd.CommandText = "ALTER TABLE FORMATPRINT ALTER COLUMN Attributes VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' ShowZeroStock starts on (1).
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD ShowZeroStock BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET ShowZeroStock=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.30'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.30"
        End If

        If StrVersion = "16.30" Then
            ' Existing A4 and 'Default' sizes become 'A4'. 'A6' on a roll printer is kept for the
            ' roll mapping below, and every other size becomes 'A5'.
            CmdUpd.CommandText = "UPDATE FORMATPRINT SET BillSize=CASE(BillSize) WHEN 'A4' THEN 'A4' WHEN 'Default' THEN 'A4' WHEN 'A6' THEN CASE WHEN Attributes LIKE 'Roll%' THEN 'A6' ELSE 'A5' END ELSE 'A5' END"
            ' Trace: a roll printer at 'A6' keeps 'A6' here and becomes 'S' in the next statement.
            ' A roll printer at 'A4' keeps 'A4' here and becomes 'XL' next. A printer whose
            ' Attributes do not start with 'Roll' and that was at 'A6' ends as 'A5'.
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' For roll printers, Attributes becomes 'Roll Max'. BillSize is rewritten from the
            ' value left by the statement above: 'A6' becomes 'S', 'A5' becomes 'L', and anything
            ' else becomes 'XL'.
            CmdUpd.CommandText = "UPDATE FORMATPRINT SET Attributes='Roll Max', BillSize=CASE(BillSize) WHEN 'A6' THEN 'S' WHEN 'A5' THEN 'L' ELSE 'XL' END WHERE Attributes LIKE 'Roll%'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.31'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.31"
        End If

        If StrVersion = "16.31" Then
            ' Purchase lines gain SRate. MRP already exists on them from step 15.32 and is reset
            ' together with SRate below.
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD SRate FLOAT"
            CmdUpd.ExecuteNonQuery()
            ' Purchase lines start with no sales rate before the lookup below.
            CmdUpd.Dispose()

            ' Zero-filled first, so lines whose code has no sub-item end with 0.
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET SRate=0, MRP=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Purchase lines take the current sales price and MRP of the sub-item with the same
            ' code; a missing price counts as 0.
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET PURCHASEITEMS.SRate=ISNULL(S.SalesPrice,0), " & _
                "PURCHASEITEMS.MRP=ISNULL(S.MRP,0) FROM SUBITEMS S WHERE S.ItemCode LIKE PURCHASEITEMS.ItemCode"
            ' The line's ItemCode is used as the LIKE pattern. A line with a NULL code, or a code
            ' that matches no sub-item, keeps the zeros.
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' BillMode starts as BIT 0. Step 16.35 turns it into text and maps this 0 to 'Normal'.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD BillMode BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET BillMode=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.32'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.32"
        End If

        If StrVersion = "16.32" Then
            ' TAXINVOICERETURNITEMS holds return lines against an invoice, which cascade from
            ' TAXINVOICE. Steps 17.55 and 17.56 move its rows into RETURNSALES and then drop it.
            CmdUpd.CommandText = "CREATE TABLE TAXINVOICERETURNITEMS(BillNumber VARCHAR(10) FOREIGN KEY REFERENCES TAXINVOICE(BillNumber) ON DELETE CASCADE, " & _
                "Category VARCHAR(50), Rate FLOAT, Qty FLOAT, Unit VARCHAR(15), VAT FLOAT, Discount FLOAT, Amount FLOAT, UnitValue FLOAT, VatPercent FLOAT, " & _
                "ItemCode VARCHAR(20), ItemSpec VARCHAR(110), ProductAmount FLOAT, PStatus VARCHAR(6), MRP FLOAT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.33'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.33"
        End If

        If StrVersion = "16.33" Then
            ' Sales orders and purchase orders each get a header keyed by number and a line table
            ' whose rows are deleted with their header.
            CmdUpd.CommandText = "CREATE TABLE SALESORDER(SONumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, Name VARCHAR(50), TIN VARCHAR(15), " & _
                "ContactNumber VARCHAR(13), Address VARCHAR(100), DiscountTotal FLOAT, VAT FLOAT, Discount FLOAT, Total FLOAT, " & _
                "Present BIT, RoundOff FLOAT, Reference VARCHAR(30), OpenFlag BIT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "CREATE TABLE SALESORDERITEMS(SONumber VARCHAR(10), Category VARCHAR(50), Rate FLOAT, Qty FLOAT, Unit VARCHAR(15), " & _
                "VAT FLOAT, Discount FLOAT, Amount FLOAT, UnitValue FLOAT, VATPercent FLOAT, ItemCode VARCHAR(20), ItemSpec VARCHAR(110), " & _
                "ProductAmount FLOAT, PStatus VARCHAR(6), MRP FLOAT, " & _
                "CONSTRAINT FK_SALESORDERITEMS_SALESORDER FOREIGN KEY (SONumber) REFERENCES SALESORDER(SONumber) ON DELETE CASCADE)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "CREATE TABLE PURCHASEORDER(PONumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, Name VARCHAR(50), TIN VARCHAR(15), " & _
                "ContactNumber VARCHAR(13), Address VARCHAR(100), DiscountTotal FLOAT, VAT FLOAT, Discount FLOAT, Total FLOAT, " & _
                "Present BIT, RoundOff FLOAT, OpenFlag BIT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "CREATE TABLE PURCHASEORDERITEMS(PONumber VARCHAR(10), Category VARCHAR(50), Rate FLOAT, Qty FLOAT, Unit VARCHAR(15), " & _
                "VAT FLOAT, Discount FLOAT, Amount FLOAT, UnitValue FLOAT, VATPercent FLOAT, ItemCode VARCHAR(20), ItemSpec VARCHAR(110), " & _
                "PStatus VARCHAR(6), MRP FLOAT, SRate FLOAT, " & _
                "CONSTRAINT FK_PURCHASEORDERITEMS_PURCHASEORDER FOREIGN KEY (PONumber) REFERENCES PURCHASEORDER(PONumber) ON DELETE CASCADE)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.35'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.35"
        End If

        If StrVersion = "16.35" Then
            ' NULL codes become '', so the later ItemCode LIKE '' tests (for example at step
            ' 17.35) include these lines; NULL never matches LIKE.
            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET ItemCode='' WHERE ItemCode IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET ItemCode='' WHERE ItemCode IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASEITEMS SET ItemCode='' WHERE ItemCode IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET ItemCode='' WHERE ItemCode IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET ItemCode='' WHERE ItemCode IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Changing BIT to VARCHAR(6) keeps each value as text, which the next statement maps
            ' to a mode name.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ALTER COLUMN BillMode VARCHAR(6)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' When the column became VARCHAR, the old BIT values turned into '1' and '0'. '1'
            ' becomes 'Fast', and everything else, including NULL, becomes 'Normal'.
            CmdUpd.CommandText = "UPDATE FORMAT SET BillMode=CASE WHEN BillMode='1' THEN 'Fast' ELSE 'Normal' END"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.36'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.36"
        End If

        If StrVersion = "16.36" Then
            ' Each permission becomes BIT: nonzero becomes 1, 0 stays 0.
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN Billing BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN OtherTrans BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN Editing BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN TransReport BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN Accounts BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN Msg BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN Membership BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' EstMaking is added as BIT and starts on for every user.
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ADD EstMaking BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE BILLUSER SET EstMaking=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.40'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.40"
        End If

        If StrVersion = "16.40" Then
            ' SOHead starts as 'SALES ORDER', eleven characters in VARCHAR(15). AutoNewInvoice
            ' starts at 0.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD SOHead VARCHAR(15), AutoNewInvoice BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET SOHead='SALES ORDER', AutoNewInvoice=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.45'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.45"
        End If

        If StrVersion = "16.45" Then
            ' Rebuilds each document's DiscountTotal and VAT as the sums of its lines' Discount
            ' and VAT. Documents with no lines are not touched, because of the inner join; NULL
            ' line values count as 0.
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM TAXINVOICE T " & _
                "INNER JOIN (SELECT BillNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM TAXINVOICEITEMS " & _
                "GROUP BY BillNumber)I ON I.BillNumber=T.BillNumber"
            ' Example: an invoice whose lines carry Discount 5 and 10 and VAT 12 and NULL gets
            ' DiscountTotal 15 and VAT 12, because SUM skips NULL.
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The same rebuild runs for estimates, purchases, both return tables and both order
            ' tables, each grouped by its own number column.
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM ESTIMATE T " & _
                "INNER JOIN (SELECT EstNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM ESTIMATEITEMS " & _
                "GROUP BY EstNumber)I ON I.EstNumber=T.EstNumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM PURCHASE T " & _
                "INNER JOIN (SELECT PurchaseNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM PURCHASEITEMS " & _
                "GROUP BY PurchaseNumber)I ON I.PurchaseNumber=T.PurchaseNumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM RETURNPURCHASE T " & _
                "INNER JOIN (SELECT ReturnPurchaseNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM RETURNPURCHASEITEMS " & _
                "GROUP BY ReturnPurchaseNumber)I ON I.ReturnPurchaseNumber=T.ReturnPurchaseNumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM RETURNSALES T " & _
                "INNER JOIN (SELECT ReturnSalesNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM RETURNSALESITEMS " & _
                "GROUP BY ReturnSalesNumber)I ON I.ReturnSalesNumber=T.ReturnSalesNumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM PURCHASEORDER T " & _
                "INNER JOIN (SELECT PONumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM PURCHASEORDERITEMS " & _
                "GROUP BY PONumber)I ON I.PONumber=T.PONumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM SALESORDER T " & _
                "INNER JOIN (SELECT SONumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM SALESORDERITEMS " & _
                "GROUP BY SONumber)I ON I.SONumber=T.SONumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.50'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.50"
        End If

        If StrVersion = "16.50" Then
            ' Stock adjustments get an empty Note.
            CmdUpd.CommandText = "ALTER TABLE STOCKADJUST ADD Note VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE STOCKADJUST SET Note=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.60'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.60"
        End If

        If StrVersion = "16.60" Then
            ' The new Purchase permission copies OtherTrans, so each user's purchase access stays
            ' as it was.
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ADD Purchase BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE BILLUSER SET Purchase=OtherTrans"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.65'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.65"
        End If

        If StrVersion = "16.65" Then
            ' Same recalculation as step 16.45, run again against the current line data.
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM TAXINVOICE T " & _
                "INNER JOIN (SELECT BillNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM TAXINVOICEITEMS " & _
                "GROUP BY BillNumber)I ON I.BillNumber=T.BillNumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM ESTIMATE T " & _
                "INNER JOIN (SELECT EstNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM ESTIMATEITEMS " & _
                "GROUP BY EstNumber)I ON I.EstNumber=T.EstNumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM PURCHASE T " & _
                "INNER JOIN (SELECT PurchaseNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM PURCHASEITEMS " & _
                "GROUP BY PurchaseNumber)I ON I.PurchaseNumber=T.PurchaseNumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM RETURNPURCHASE T " & _
                "INNER JOIN (SELECT ReturnPurchaseNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM RETURNPURCHASEITEMS " & _
                "GROUP BY ReturnPurchaseNumber)I ON I.ReturnPurchaseNumber=T.ReturnPurchaseNumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM RETURNSALES T " & _
                "INNER JOIN (SELECT ReturnSalesNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM RETURNSALESITEMS " & _
                "GROUP BY ReturnSalesNumber)I ON I.ReturnSalesNumber=T.ReturnSalesNumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM PURCHASEORDER T " & _
                "INNER JOIN (SELECT PONumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM PURCHASEORDERITEMS " & _
                "GROUP BY PONumber)I ON I.PONumber=T.PONumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM SALESORDER T " & _
                "INNER JOIN (SELECT SONumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM SALESORDERITEMS " & _
                "GROUP BY SONumber)I ON I.SONumber=T.SONumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.70'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.70"
        End If

        If StrVersion = "16.70" Then
            ' AutoRoundOff starts on (1).
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD AutoRoundOff BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET AutoRoundOff=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.75'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.75"
        End If

        If StrVersion = "16.75" Then
            ' SUBITEMS ItemSpec widens from 35 to 50.
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ALTER COLUMN ItemSpec VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='16.80'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "16.80"
        End If

        If StrVersion = "16.80" Then
            ' Deletes placeholder sub-items, those whose code starts with 'ZZZZZZ'. A placeholder
            ' is kept when any transaction, stock loss or stock adjustment line names the same
            ' item with an empty or placeholder code.
            CmdUpd.CommandText = "DELETE FROM SUBITEMS WHERE SUBITEMS.ItemCode LIKE 'ZZZZZZ%' AND SUBITEMS.ItemName NOT IN " & _
                "(SELECT T.Category FROM TAXINVOICEITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') " & _
                "UNION ALL " & _
                "SELECT T.Category FROM TAXINVOICERETURNITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') " & _
                "UNION ALL " & _
                "SELECT T.Category FROM ESTIMATEITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') " & _
                "UNION ALL " & _
                "SELECT T.Category FROM PURCHASEITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') " & _
                "UNION ALL " & _
                "SELECT T.Category FROM RETURNPURCHASEITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') " & _
                "UNION ALL " & _
                "SELECT T.Category FROM RETURNSALESITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') " & _
                "UNION ALL " & _
                "SELECT T.Category FROM SALESORDERITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') " & _
                "UNION ALL " & _
                "SELECT T.Category FROM PURCHASEORDERITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') " & _
                "UNION ALL " & _
                "SELECT T.Category FROM STOCKLOSS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') " & _
                "UNION ALL " & _
                "SELECT T.Category FROM STOCKADJUST T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%'))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.10'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.10"
        End If

        If StrVersion = "17.10" Then
            ' BillMode widens to 10 characters. PurchaseMode is added beside it, starting as
            ' 'Normal', one of the two values step 16.35 used for BillMode.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ALTER COLUMN BillMode VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD PurchaseMode VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET PurchaseMode='Normal'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.11'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.11"
        End If

        If StrVersion = "17.11" Then
            ' Area is added as '' to clients, distributors and seven document headers.
            CmdUpd.CommandText = "ALTER TABLE CLIENTS ADD Area VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE CLIENTS SET Area=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE DISTRIBUTOR ADD Area VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE DISTRIBUTOR SET Area=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD Area VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET Area=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE ESTIMATE ADD Area VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATE SET Area=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD Area VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASE SET Area=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD Area VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET Area=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD Area VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET Area=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE PURCHASEORDER ADD Area VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEORDER SET Area=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE SALESORDER ADD Area VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SALESORDER SET Area=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.12'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.12"
        End If

        If StrVersion = "17.12" Then
            ' Renames the stored PricingMode value. The next statement copies it onto every
            ' client, so the new spelling must be in place first.
            CmdUpd.CommandText = "UPDATE FORMAT SET PricingMode='S. Rate' WHERE PricingMode LIKE 'S.Rate'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' PriceMode is VARCHAR(7), which 'S. Rate' fills exactly. Because the rename ran
            ' first, clients receive the new spelling.
            CmdUpd.CommandText = "ALTER TABLE CLIENTS ADD PriceMode VARCHAR(7)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' With no join condition, every client gets the PricingMode of the FORMAT row, which
            ' works as intended because FORMAT holds a single row.
            CmdUpd.CommandText = "UPDATE CLIENTS SET CLIENTS.PriceMode=FORMAT.PricingMode FROM FORMAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' StockAlert starts on (1), and VATBifur below does too.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD StockAlert BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET StockAlert=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD VATBifur BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET VATBifur=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.13'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.13"
        End If

        If StrVersion = "17.13" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.14'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.14"
        End If

        If StrVersion = "17.14" Then
            ' QtyOnRate starts at 0.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD QtyOnRate BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET QtyOnRate=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.15'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.15"
        End If


        If StrVersion = "17.15" Then
            ' Both return headers get RefNumber VARCHAR(15), blank for existing rows. Step 17.35
            ' widens both to 20.
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD RefNumber VARCHAR(15)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE Set RefNumber=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD RefNumber VARCHAR(15)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET RefNumber=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.16'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.16"
        End If

        If StrVersion = "17.16" Then
            ' BillType starts as 'TAX INVOICE'. Step 17.24 drops it, and step 17.45 adds it again
            ' with the same default.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD BillType VARCHAR(15)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET BillType='TAX INVOICE'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.17'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.17"
        End If

        If StrVersion = "17.17" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.18'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.18"
        End If

        If StrVersion = "17.18" Then
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.19'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.19"
        End If

        If StrVersion = "17.19" Then
            ' InterState is added to seven document headers and set to 0.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD InterState BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATE ADD InterState BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD InterState BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SALESORDER ADD InterState BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD InterState BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD InterState BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEORDER ADD InterState BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE TAXINVOICE SET InterState=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATE SET InterState=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET InterState=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SALESORDER SET InterState=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASE SET InterState=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET InterState=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEORDER SET InterState=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' HSN, VARCHAR(8), goes on ITEMS, SUBITEMS, FEES and seven line tables, each filled
            ' with ''. TAXINVOICERETURNITEMS gets it at step 17.20.
            CmdUpd.CommandText = "ALTER TABLE ITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE FEES ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATEITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SALESORDERITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEORDERITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE ITEMS SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SUBITEMS SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FEES SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SALESORDERITEMS SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASEITEMS SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEORDERITEMS SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The four SUnit columns from step 16.24 are dropped in one statement.
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS DROP COLUMN SUnit, SUnitValue, SUnitSRate, SUnitMRP"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.20'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.20"
        End If

        If StrVersion = "17.20" Then
            ' Gives the invoice return lines the HSN column that the other line tables got at step
            ' 17.19.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICERETURNITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICERETURNITEMS SET HSN=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Cash entries use the same date-plus-ID key as BANK.
            CmdUpd.CommandText = "CREATE TABLE CASH(CashDate DATE, TransType VARCHAR(10), Amount FLOAT, ID SMALLINT, CashNote VARCHAR(50), PRIMARY KEY(CashDate, ID))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' HSN is dropped from SUBITEMS here and added back at step 17.22, filled from ITEMS by
            ' name; any HSN values entered in between are not kept.
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS DROP COLUMN HSN"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ADD VAT FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Each sub-item takes its parent item's VAT rate; ItemName is used as a LIKE pattern.
            CmdUpd.CommandText = "UPDATE SUBITEMS SET SUBITEMS.VAT=ITEMS.VAT FROM ITEMS WHERE ITEMS.Name LIKE SUBITEMS.ItemName"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.21'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.21"
        End If

        If StrVersion = "17.21" Then
            ' TIN is set to VARCHAR(15) on purchase and purchase-return headers, the width TIN has
            ' on the other tables.
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN TIN VARCHAR(15)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN TIN VARCHAR(15)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.22'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.22"
        End If

        If StrVersion = "17.22" Then
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ADD HSN VARCHAR(8)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' ItemName is the LIKE pattern here. Sub-items whose name matches no item keep HSN
            ' NULL.
            CmdUpd.CommandText = "UPDATE SUBITEMS SET SUBITEMS.HSN=ITEMS.HSN FROM ITEMS WHERE ITEMS.Name LIKE SUBITEMS.ItemName"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.23'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.23"
        End If

        If StrVersion = "17.23" Then
            ' TAXINVOICESHIP stores shipping details per invoice, which are removed with the
            ' invoice through the cascading key.
            CmdUpd.CommandText = "CREATE TABLE TAXINVOICESHIP(BillNumber VARCHAR(10) FOREIGN KEY REFERENCES TAXINVOICE(BillNumber) ON DELETE CASCADE, " & _
                "Name VARCHAR(50), Contact VARCHAR(13), TIN VARCHAR(15), Vehicle VARCHAR(15), Route SMALLINT, Address VARCHAR(100), Area VARCHAR(30))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.24'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.24"
        End If

        If StrVersion = "17.24" Then
            ' ItemSpec widens to 50 on stock adjustment and stock loss lines, and FORMAT loses
            ' BillType.
            CmdUpd.CommandText = "ALTER TABLE STOCKADJUST ALTER COLUMN ItemSpec VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE STOCKLOSS ALTER COLUMN ItemSpec VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE FORMAT DROP COLUMN BillType"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.25'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.25"
        End If

        If StrVersion = "17.25" Then
            ' DisplayPStatus from step 15.29 is dropped. Cess support is then added: a CessOption
            ' flag at 0, a Cess rate on items and sub-items, and CessPercent and Cess on eight
            ' line tables, all zeroed below.
            CmdUpd.CommandText = "ALTER TABLE FORMAT DROP COLUMN DisplayPStatus"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD CessOption BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET CessOption=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE ITEMS ADD Cess FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SUBITEMS ADD Cess FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD CessPercent FLOAT, Cess FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICERETURNITEMS ADD CessPercent FLOAT, Cess FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATEITEMS ADD CessPercent FLOAT, Cess FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ADD CessPercent FLOAT, Cess FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SALESORDERITEMS ADD CessPercent FLOAT, Cess FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD CessPercent FLOAT, Cess FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD CessPercent FLOAT, Cess FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEORDERITEMS ADD CessPercent FLOAT, Cess FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE ITEMS SET Cess=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SUBITEMS SET Cess=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET CessPercent=0, Cess=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICERETURNITEMS SET CessPercent=0, Cess=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET CessPercent=0, Cess=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET CessPercent=0, Cess=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SALESORDERITEMS SET CessPercent=0, Cess=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET CessPercent=0, Cess=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASEITEMS SET CessPercent=0, Cess=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEORDERITEMS SET CessPercent=0, Cess=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.30'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.30"
        End If

        If StrVersion = "17.30" Then
            ' The unit table for sub-items. Deleting a sub-item deletes its units.
            CmdUpd.CommandText = "CREATE TABLE UNITCONV(ItemCode VARCHAR(20) FOREIGN KEY REFERENCES SUBITEMS(ItemCode) ON DELETE CASCADE, " & _
                "Unit VARCHAR(10), UnitValue FLOAT, PurchasePrice FLOAT, SalesPrice FLOAT, MRP FLOAT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.31'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.31"
        End If

        If StrVersion = "17.31" Then
            ' URD is added to purchases, purchase returns and purchase orders and cleared to 0.
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD URD BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD URD BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEORDER ADD URD BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE PURCHASE SET URD=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET URD=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEORDER SET URD=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.32'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.32"
        End If

        If StrVersion = "17.32" Then
            ' URDOption and DiscPercentOption both start at 0.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD URDOption BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD DiscPercentOption BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET URDOption=0, DiscPercentOption=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.33'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.33"
        End If

        If StrVersion = "17.33" Then
            ' FORMATPREFIX holds a single row of number prefixes, all '' at first. Matching Prefix
            ' columns are added to seven tables and blanked as well.
            CmdUpd.CommandText = "CREATE TABLE FORMATPREFIX(InvPrefix VARCHAR(3), EstPrefix VARCHAR(3), SRPrefix VARCHAR(3), POPrefix VARCHAR(3), SOPrefix VARCHAR(3), " & _
                "ReceiptPrefix VARCHAR(3), PaymentPrefix VARCHAR(3))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "INSERT INTO FORMATPREFIX VALUES('','','','','','','')"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD Prefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATE ADD Prefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD Prefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEORDER ADD Prefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SALESORDER ADD Prefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ADD Prefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PAYMENT ADD Prefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET Prefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATE SET Prefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET Prefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEORDER SET Prefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SALESORDER SET Prefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RECEIPT SET Prefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PAYMENT SET Prefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' ItemGroup starts as ''. Step 17.35 carries it into INVENTORY.
            CmdUpd.CommandText = "ALTER TABLE ITEMS ADD ItemGroup VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ITEMS SET ItemGroup=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.35'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.35"
        End If

        If StrVersion = "17.35" Then
            ' INVENTORY merges items and sub-items into one table keyed by ItemCode. It is filled
            ' first from SUBITEMS and then from items that have no sub-item.
            CmdUpd.CommandText = "CREATE TABLE INVENTORY(ItemCode VARCHAR(20) PRIMARY KEY, Name VARCHAR(50), ItemSpec VARCHAR(50), ItemGroup VARCHAR(10), HSN VARCHAR(8), " & _
                "Unit VARCHAR(15), VAT FLOAT, Cess FLOAT, PurchasePrice FLOAT, SalesPrice FLOAT, MRP FLOAT, DiscountPercent FLOAT, " & _
                "Stock FLOAT, OStock FLOAT, ORate FLOAT, MOQ FLOAT, Present BIT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Each sub-item becomes one INVENTORY row, taking its group and unit from the parent
            ' item. The opening stock and MOQ start at 0, and the opening rate equals the purchase
            ' price.
            CmdUpd.CommandText = "INSERT INTO INVENTORY SELECT S.ItemCode, S.ItemName, S.ItemSpec, I.ItemGroup, S.HSN, I.Unit, S.VAT, S.Cess, S.PurchasePrice, S.SalesPrice, " & _
                "S.MRP, S.DiscountPercent, S.Stock, 0, S.PurchasePrice, 0, S.Present FROM SUBITEMS S INNER JOIN ITEMS I ON I.Name=S.ItemName"
            ' The inner join skips a sub-item whose ItemName has no ITEMS row, which the foreign
            ' key from step 14.74 rules out. SUBITEMS.ItemCode was its primary key, so no code
            ' repeats in this insert.
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Items without any sub-item get a generated code: 'ZZZZZZ' plus their position by
            ' name, so the first becomes 'ZZZZZZ1'. Their spec is '-'. Only names not already
            ' added by the insert above are included.
            CmdUpd.CommandText = "INSERT INTO INVENTORY SELECT 'ZZZZZZ'+CAST(ROW_NUMBER() OVER(ORDER BY Name) AS VARCHAR), Name, '-', ItemGroup, HSN, Unit, VAT, Cess, PurchasePrice, " & _
                "SalesPrice, MRP, DiscountPercent, Stock, 0, PurchasePrice, 0, Present FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVENTORY)"
            ' Only item names still missing from INVENTORY after the first insert get a generated
            ' code. If a generated code equals an existing sub-item code, the primary key rejects
            ' the insert and the whole run rolls back.
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' The constraint keeps the name FK_UNITCONV_INVENTORY even though the table is UNITS.
            ' Step 18.18 drops it by that exact name.
            CmdUpd.CommandText = "CREATE TABLE UNITS(ItemCode VARCHAR(20), Unit VARCHAR(15), UnitValue FLOAT, PurchasePrice FLOAT, SalesPrice FLOAT, MRP FLOAT, " & _
                "CONSTRAINT FK_UNITCONV_INVENTORY FOREIGN KEY (ItemCode) REFERENCES INVENTORY(ItemCode) ON DELETE CASCADE)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Units are copied before UNITCONV is dropped below.
            CmdUpd.CommandText = "INSERT INTO UNITS SELECT ItemCode, Unit, UnitValue, PurchasePrice, SalesPrice, MRP FROM UNITCONV"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Drop order follows the foreign keys. UNITCONV references SUBITEMS, and both SUBITEMS
            ' and UNITCONVERSION reference ITEMS. Each referencing table therefore goes before the
            ' table it references.
            CmdUpd.CommandText = "DROP TABLE UNITCONV"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "DROP TABLE UNITCONVERSION"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "DROP TABLE SUBITEMS"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' ITEMS is dropped here and created again with a different shape at step 18.18.
            CmdUpd.CommandText = "DROP TABLE ITEMS"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Lines stored without a code get the code of the inventory row with the same name.
            ' The inventory spec is put in front, followed by a line break (CR LF). Example: spec
            ' '-' and line text 'red' give "-" on one line and "red" on the next. If several
            ' inventory rows share the name, one is applied, with no defined choice.
            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET TAXINVOICEITEMS.ItemCode=INVENTORY.ItemCode, " & _
                "TAXINVOICEITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+TAXINVOICEITEMS.ItemSpec " & _
                "FROM TAXINVOICEITEMS INNER JOIN INVENTORY ON INVENTORY.Name=TAXINVOICEITEMS.Category WHERE TAXINVOICEITEMS.ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICERETURNITEMS SET TAXINVOICERETURNITEMS.ItemCode=INVENTORY.ItemCode, " & _
                "TAXINVOICERETURNITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+TAXINVOICERETURNITEMS.ItemSpec " & _
                "FROM TAXINVOICERETURNITEMS INNER JOIN INVENTORY ON INVENTORY.Name=TAXINVOICERETURNITEMS.Category WHERE TAXINVOICERETURNITEMS.ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.ItemCode=INVENTORY.ItemCode, " & _
                "ESTIMATEITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+ESTIMATEITEMS.ItemSpec " & _
                "FROM ESTIMATEITEMS INNER JOIN INVENTORY ON INVENTORY.Name=ESTIMATEITEMS.Category WHERE ESTIMATEITEMS.ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET PURCHASEITEMS.ItemCode=INVENTORY.ItemCode, " & _
                "PURCHASEITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+PURCHASEITEMS.ItemSpec " & _
                "FROM PURCHASEITEMS INNER JOIN INVENTORY ON INVENTORY.Name=PURCHASEITEMS.Category WHERE PURCHASEITEMS.ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASEITEMS SET RETURNPURCHASEITEMS.ItemCode=INVENTORY.ItemCode, " & _
                "RETURNPURCHASEITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+RETURNPURCHASEITEMS.ItemSpec " & _
                "FROM RETURNPURCHASEITEMS INNER JOIN INVENTORY ON INVENTORY.Name=RETURNPURCHASEITEMS.Category WHERE RETURNPURCHASEITEMS.ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ItemCode=INVENTORY.ItemCode, " & _
                "RETURNSALESITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+RETURNSALESITEMS.ItemSpec " & _
                "FROM RETURNSALESITEMS INNER JOIN INVENTORY ON INVENTORY.Name=RETURNSALESITEMS.Category WHERE RETURNSALESITEMS.ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SALESORDERITEMS SET SALESORDERITEMS.ItemCode=INVENTORY.ItemCode, " & _
                "SALESORDERITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+SALESORDERITEMS.ItemSpec " & _
                "FROM SALESORDERITEMS INNER JOIN INVENTORY ON INVENTORY.Name=SALESORDERITEMS.Category WHERE SALESORDERITEMS.ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEORDERITEMS SET PURCHASEORDERITEMS.ItemCode=INVENTORY.ItemCode, " & _
                "PURCHASEORDERITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+PURCHASEORDERITEMS.ItemSpec " & _
                "FROM PURCHASEORDERITEMS INNER JOIN INVENTORY ON INVENTORY.Name=PURCHASEORDERITEMS.Category WHERE PURCHASEORDERITEMS.ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Stock loss and adjustment lines take the inventory spec outright instead of
            ' prefixing it.
            CmdUpd.CommandText = "UPDATE STOCKLOSS SET STOCKLOSS.ItemCode=INVENTORY.ItemCode, " & _
                "STOCKLOSS.ItemSpec=INVENTORY.ItemSpec " & _
                "FROM STOCKLOSS INNER JOIN INVENTORY ON INVENTORY.Name=STOCKLOSS.Category WHERE STOCKLOSS.ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE STOCKADJUST SET STOCKADJUST.ItemCode=INVENTORY.ItemCode, " & _
                "STOCKADJUST.ItemSpec=INVENTORY.ItemSpec " & _
                "FROM STOCKADJUST INNER JOIN INVENTORY ON INVENTORY.Name=STOCKADJUST.Category WHERE STOCKADJUST.ItemCode LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' An empty Currency becomes 'Rs'; any other value is kept.
            CmdUpd.CommandText = "UPDATE FORMAT SET Currency='Rs' WHERE Currency LIKE ''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' PRateDecimal starts at 2.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD PRateDecimal SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET PRateDecimal=2"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Purchase bill numbers and reference numbers widen to 20 characters.
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN BillNumber VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN RefNumber VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN RefNumber VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.40'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.40"
        End If

        If StrVersion = "17.40" Then
            ' INVDEF holds one set of default values per item name. It is filled from INVENTORY
            ' and then overwritten from purchase lines.
            CmdUpd.CommandText = "CREATE TABLE INVDEF(Name VARCHAR(50) PRIMARY KEY, HSN VARCHAR(8), PurchasePrice FLOAT, SalesPrice FLOAT, MRP FLOAT, " & _
                "Unit VARCHAR(15), VAT FLOAT, Cess FLOAT, DiscountPercent FLOAT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' One INVDEF row per item name, each column taking its own maximum across that name's
            ' inventory rows. Values can therefore come from different rows: prices 8 and 10 with
            ' VAT 12 and 5 give price 10 and VAT 12.
            CmdUpd.CommandText = "INSERT INTO INVDEF SELECT Name, MAX(HSN), MAX(PurchasePrice), MAX(SalesPrice), MAX(MRP), MAX(Unit), MAX(VAT), MAX(Cess), " & _
                "MAX(DiscountPercent) FROM INVENTORY GROUP BY Name"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' VatMtd will hold a SQL expression rather than a method name. It is spliced into the
            ' UPDATE text below.
            Dim VatMtd As String = ""
            CmdUpd.CommandText = "SELECT InputVATMethod FROM FORMAT"
            SqlRd = CmdUpd.ExecuteReader
            CmdUpd.Dispose()
            If SqlRd.Read Then
                ' Exclusive purchases use the line Rate as the purchase price. Otherwise the price
                ' is the line Amount divided by Qty, so the tax is included.
                If SqlRd("InputVATMethod") = "Exclusive" Then
                    ' X.Rate refers to the Rate column of the grouped purchase lines, aliased X in
                    ' the UPDATE below.
                    VatMtd = "X.Rate"
                Else
                    VatMtd = "(X.Amount/X.Qty)"
                End If
            End If
            ' The reader is closed before the UPDATE runs on the same connection.
            SqlRd.Close()
            ' Sets each item's defaults from its purchase lines. X groups by name and every value
            ' column, so an item bought at several prices has several X rows, and one of them is
            ' applied, with no defined choice. Lines with Amount 0 are ignored. Inclusive example:
            ' Amount 1120 over Qty 10 gives 112.
            CmdUpd.CommandText = "UPDATE INVDEF SET INVDEF.PurchasePrice=" & VatMtd & ", INVDEF.SalesPrice=X.SRate, INVDEF.MRP=X.MRP, " & _
                                "INVDEF.VAT=X.VATPercent, INVDEF.Cess=X.CessPercent FROM INVDEF INNER JOIN " & _
                                "(SELECT MAX(PurchaseNumber) AS PurchaseNumber,Category,Qty,Rate,SRate,MRP,VATPercent,CessPercent,Amount " & _
                                "FROM PURCHASEITEMS GROUP BY Category,Qty,Rate,SRate,MRP,VATPercent,CessPercent,Amount)X " & _
                                "ON X.Category=INVDEF.Name WHERE X.Amount!=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' INVRENAME records renames per item code. Its rows are removed with the item through
            ' the cascading key, which step 18.18 drops.
            CmdUpd.CommandText = "CREATE TABLE INVRENAME(ItemCode VARCHAR(20), RenameTime DATETIME, Name VARCHAR(50), ItemSpec VARCHAR(50), " & _
                "CONSTRAINT FK_INVRENAME_INVENTORY FOREIGN KEY(ItemCode) REFERENCES INVENTORY(ItemCode)ON DELETE CASCADE)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.45'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.45"
        End If

        If StrVersion = "17.45" Then
            ' BillType returns to FORMAT with the same 'TAX INVOICE' default it had at step 17.16.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD BillType VARCHAR(15)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET BillType='TAX INVOICE'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.50'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.50"
        End If

        If StrVersion = "17.50" Then
            ' INVDLT, keyed by item name, starts empty.
            CmdUpd.CommandText = "CREATE TABLE INVDLT (Name VARCHAR(50) PRIMARY KEY)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Existing rename records get '-' as the name and spec they came from.
            CmdUpd.CommandText = "ALTER TABLE INVRENAME ADD FromName VARCHAR(50), FromSpec VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE INVRENAME SET FromName='-', FromSpec='-'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.51'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.51"
        End If

        If StrVersion = "17.51" Then
            ' SRateDecimal starts at 2, like PRateDecimal.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD SRateDecimal SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET SRateDecimal=2"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.52'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.52"
        End If

        If StrVersion = "17.52" Then
            ' A prefix for transfers out is added to FORMATPREFIX as ''.
            CmdUpd.CommandText = "ALTER TABLE FORMATPREFIX ADD TfrOutPrefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMATPREFIX SET TfrOutPrefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Transfer item and shipping rows are deleted together with their transfer document.
            CmdUpd.CommandText = "CREATE TABLE TRANSFEROUT(TfrNumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, Name VARCHAR(50), ContactNumber VARCHAR(13), " & _
                "Address VARCHAR(100), Area VARCHAR(30), PreFix VARCHAR(3), Present BIT, OpenFlag BIT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "CREATE TABLE TRANSFEROUTITEMS(TfrNumber VARCHAR(10) FOREIGN KEY REFERENCES TRANSFEROUT(TfrNumber) ON DELETE CASCADE, " & _
                "ItemCode VARCHAR(20), Category VARCHAR(50), ItemSpec VARCHAR(110), HSN VARCHAR(8), Qty FLOAT, Unit VARCHAR(15), Rate FLOAT, " & _
                "MRP FLOAT, VATPercent FLOAT, CessPercent FLOAT, UnitValue FLOAT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "CREATE TABLE TRANSFEROUTSHIP(TfrNumber VARCHAR(10) FOREIGN KEY REFERENCES TRANSFEROUT(TfrNumber) ON DELETE CASCADE, " & _
                "Name VARCHAR(50), Contact VARCHAR(13), TIN VARCHAR(15), Vehicle VARCHAR(15), Route SMALLINT, Address VARCHAR(100), Area VARCHAR(30))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' TRANSFERIN mirrors TRANSFEROUT, but it carries RefNumber and has no Prefix column or
            ' shipping table.
            CmdUpd.CommandText = "CREATE TABLE TRANSFERIN(TfrNumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, RefNumber VARCHAR(20), Name VARCHAR(50), ContactNumber VARCHAR(13), " & _
                "Address VARCHAR(100), Area VARCHAR(30), Present BIT, OpenFlag BIT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "CREATE TABLE TRANSFERINITEMS(TfrNumber VARCHAR(10) FOREIGN KEY REFERENCES TRANSFERIN(TfrNumber) ON DELETE CASCADE, " & _
                "ItemCode VARCHAR(20), Category VARCHAR(50), ItemSpec VARCHAR(110), HSN VARCHAR(8), Qty FLOAT, Unit VARCHAR(15), Rate FLOAT, " & _
                "MRP FLOAT, VATPercent FLOAT, CessPercent FLOAT, UnitValue FLOAT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.53'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.53"
        End If

        If StrVersion = "17.53" Then
            ' POS is added to seven document headers and set to ''. FORMAT gets purchase and sales
            ' POS defaults, which are also ''.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD POS VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATE ADD POS VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD POS VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SALESORDER ADD POS VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD POS VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASE ADD POS VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEORDER ADD POS VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE TAXINVOICE SET POS=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATE SET POS=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET POS=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SALESORDER SET POS=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASE SET POS=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASE SET POS=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEORDER SET POS=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD PurchasePOS VARCHAR(30), SalesPOS VARCHAR(30)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET PurchasePOS='', SalesPOS=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.54'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.54"
        End If

        If StrVersion = "17.54" Then
            ' PrintAmountDue starts on (1).
            CmdUpd.CommandText = "ALTER TABLE FORMATPRINT ADD PrintAmountDue BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMATPRINT SET PrintAmountDue=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.55'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.55"
        End If

        If StrVersion = "17.55" Then
            ' InvoiceNumber starts as '' for existing returns, and the converted returns below
            ' also get ''.
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD InvoiceNumber VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALES SET InvoiceNumber=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Turns each invoice that has lines in TAXINVOICERETURNITEMS into its own RETURNSALES
            ' document. The new number is 'TX' plus the last eight characters of the bill number,
            ' so bill '2017000123' gives 'TX17000123'. Header Discount, VAT and Total are the sums
            ' of that invoice's return lines. RoundOff, AmountPaid, BankPaid and Redeem start at
            ' 0. R.BillNumber is in the GROUP BY, so each invoice yields exactly one header row.
            CmdUpd.CommandText = "INSERT INTO RETURNSALES (ReturnSalesNumber,BillTime,Name,ContactNumber,Address,DiscountTotal,VAT,Discount,Total,Present,RoundOff,TIN,AmountPaid,BankPaid," & _
                                "BankNote,Topic,CardNumber,Redeem,OpenFlag,Area,RefNumber,InterState,Prefix,POS,InvoiceNumber) " & _
                                "SELECT 'TX'+RIGHT(T.BillNumber,8), T.BillTime, T.Name, T.ContactNumber, T.Address, " & _
                                "ISNULL(SUM(R.Discount),0), ISNULL(SUM(R.VAT),0), 0, ISNULL(SUM(R.Amount),0), T.Present, 0, T.TIN, 0, 0, '', '', " & _
                                "T.CardNumber, 0, 0, T.Area, '', T.InterState, 'TX', T.POS, '' " & _
                                "FROM TAXINVOICE T INNER JOIN TAXINVOICERETURNITEMS R ON R.BillNumber=T.BillNumber GROUP BY " & _
                                "'TX'+RIGHT(T.BillNumber,8), R.BillNumber, T.BillTime, T.Name, T.ContactNumber, T.Address, T.Present, T.TIN, T.CardNumber, T.Area, " & _
                                "T.InterState, T.POS"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Copies every return line under the same 'TX' number built for its header above. This
            ' insert has to come after the header insert, because FK_RETURNSALESITEMS_RETURNSALES
            ' (added at step 15.20) checks that the parent number exists. Every line has a parent,
            ' since TAXINVOICERETURNITEMS references TAXINVOICE.
            CmdUpd.CommandText = "INSERT INTO RETURNSALESITEMS(ReturnSalesNumber, ItemCode, Category, ItemSpec, HSN, Qty, Unit, Rate, MRP, Discount, VATPercent, VAT, CessPercent, Cess, " & _
                                "Amount, UnitValue, ProductAmount, PStatus) SELECT 'TX'+RIGHT(BillNumber,8), ItemCode, Category, ItemSpec, HSN, Qty, Unit, Rate, MRP, Discount," & _
                                " VATPercent, VAT, CessPercent, Cess, Amount, UnitValue, ProductAmount, PStatus FROM TAXINVOICERETURNITEMS"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='17.56'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "17.56"
        End If

        If StrVersion = "17.56" Then
            ' Repeats the step 17.55 copy but skips any 'TX' number already in RETURNSALES.
            ' Documents created by that step are therefore not inserted a second time, which the
            ' primary key on ReturnSalesNumber would reject anyway.
            CmdUpd.CommandText = "INSERT INTO RETURNSALES (ReturnSalesNumber,BillTime,Name,ContactNumber,Address,DiscountTotal,VAT,Discount,Total,Present,RoundOff,TIN,AmountPaid,BankPaid," & _
                                "BankNote,Topic,CardNumber,Redeem,OpenFlag,Area,RefNumber,InterState,Prefix,POS,InvoiceNumber) " & _
                                "SELECT 'TX'+RIGHT(T.BillNumber,8), T.BillTime, T.Name, T.ContactNumber, T.Address, " & _
                                "ISNULL(SUM(R.Discount),0), ISNULL(SUM(R.VAT),0), 0, ISNULL(SUM(R.Amount),0), T.Present, 0, T.TIN, 0, 0, '', '', " & _
                                "T.CardNumber, 0, 0, T.Area, '', T.InterState, 'TX', T.POS, '' " & _
                                "FROM TAXINVOICE T INNER JOIN TAXINVOICERETURNITEMS R ON R.BillNumber=T.BillNumber " & _
                                "WHERE 'TX'+RIGHT(T.BillNumber,8) NOT IN (SELECT ReturnSalesNumber FROM RETURNSALES) GROUP BY " & _
                                "'TX'+RIGHT(T.BillNumber,8), R.BillNumber, T.BillTime, T.Name, T.ContactNumber, T.Address, T.Present, T.TIN, T.CardNumber, T.Area, " & _
                                "T.InterState, T.POS"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The NOT IN test is per document, not per line. A document whose lines were copied at
            ' step 17.55 gets none here, and a document with no lines yet gets all of its lines.
            CmdUpd.CommandText = "INSERT INTO RETURNSALESITEMS(ReturnSalesNumber, ItemCode, Category, ItemSpec, HSN, Qty, Unit, Rate, MRP, Discount, VATPercent, VAT, CessPercent, Cess, " & _
                                "Amount, UnitValue, ProductAmount, PStatus) SELECT 'TX'+RIGHT(BillNumber,8), ItemCode, Category, ItemSpec, HSN, Qty, Unit, Rate, MRP, Discount," & _
                                " VATPercent, VAT, CessPercent, Cess, Amount, UnitValue, ProductAmount, PStatus FROM TAXINVOICERETURNITEMS " & _
                                "WHERE 'TX'+RIGHT(BillNumber,8) NOT IN (SELECT ReturnSalesNumber FROM RETURNSALESITEMS)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' RETURNSALES gains BillNumber, which is filled below only for the converted 'TX'
            ' returns.
            CmdUpd.CommandText = "ALTER TABLE RETURNSALES ADD BillNumber VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Rebuilds the invoice number as '20' plus the last eight characters of the return
            ' number, so 'TX17000123' becomes '2017000123'. This matches the original bill number
            ' only when that number was ten characters long and began with '20'. Returns not
            ' numbered 'TX' keep BillNumber NULL here; step 18.25 sets those to ''.
            CmdUpd.CommandText = "UPDATE RETURNSALES SET BillNumber='20'+RIGHT(ReturnSalesNumber,8) WHERE LEFT(ReturnSalesNumber,2) LIKE 'TX'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Recalculates the header of every invoice that now has a 'TX' return, using only the
            ' lines still in TAXINVOICEITEMS. Total becomes the sum of line Amount, minus the
            ' header Discount, plus RoundOff. Example: lines of 600 and 400 with Discount 20 and
            ' RoundOff 0.4 give Total 980.4. An invoice with no remaining lines is not touched,
            ' because of the inner join.
            CmdUpd.CommandText = "UPDATE T SET T.DiscountTotal=I.Disc, T.VAT=I.VAT, T.Total=I.Amount-T.Discount+T.RoundOff " & _
                                "FROM TAXINVOICE T INNER JOIN (SELECT BillNumber AS BNum, ISNULL(SUM(Discount),0) AS Disc, ISNULL(SUM(VAT),0) AS Vat, ISNULL(SUM(Amount),0) AS Amount" & _
                                " FROM TAXINVOICEITEMS WHERE ('TX'+RIGHT(BillNumber,8)) IN (SELECT ReturnSalesNumber FROM RETURNSALES)" & _
                                " GROUP BY BillNumber) I ON I.BNum=T.BillNumber WHERE ('TX'+RIGHT(T.BillNumber,8)) IN (SELECT ReturnSalesNumber FROM RETURNSALES)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Dropped only after both copies and the recalculation above have read from it. Moving
            ' it earlier would lose the return lines.
            CmdUpd.CommandText = "DROP TABLE TAXINVOICERETURNITEMS"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.11'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.11"
        End If

        If StrVersion = "18.11" Then
            CmdUpd.CommandText = "ALTER TABLE BILLUSER ADD ServiceIntake BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' ServiceIntake is cleared for every user before the Admin user is switched on.
            CmdUpd.CommandText = "UPDATE BILLUSER SET ServiceIntake=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Only the user named 'Admin' starts with service intake access; everyone else starts
            ' with 0.
            CmdUpd.CommandText = "UPDATE BILLUSER SET ServiceIntake=1 WHERE UserName LIKE 'Admin'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' SERVICE holds service jobs keyed by ServiceNumber. The two edit tables below start
            ' empty, and each keeps an item or complaint text only once.
            CmdUpd.CommandText = "CREATE TABLE SERVICE(ServiceNumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, Name VARCHAR(50), TIN VARCHAR(15), " & _
                                    "ContactNumber VARCHAR(13), Address VARCHAR(100), Area VARCHAR(30), ItemName VARCHAR(50), Complaint VARCHAR(50), " & _
                                    "Status VARCHAR(20), CompDate DATETIME, Present BIT, OpenFlag BIT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' The first version of this key has no cascade; step 18.12 replaces it.
            CmdUpd.CommandText = "CREATE TABLE SERVICEITEMS(ServiceNumber VARCHAR(10), ItemName VARCHAR(50), CONSTRAINT FK_SERVICE_SERVICEITEMS " & _
                                    "FOREIGN KEY(ServiceNumber) REFERENCES SERVICE(ServiceNumber))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "CREATE TABLE EDITSRVITEM(Item VARCHAR(30) NOT NULL PRIMARY KEY)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "CREATE TABLE EDITSRVCOMPLAINT(Complaint VARCHAR(50) NOT NULL PRIMARY KEY)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.12'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.12"
        End If

        If StrVersion = "18.12" Then
            ' Existing service jobs get '' for Note, SerialNumber and Prefix. FORMATPREFIX gets a
            ' blank ServicePrefix.
            CmdUpd.CommandText = "ALTER TABLE SERVICE ADD Note VARCHAR(100), SerialNumber VARCHAR(20), Prefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SERVICE SET Note='', SerialNumber='', Prefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE FORMATPREFIX ADD ServicePrefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMATPREFIX SET ServicePrefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' A constraint cannot be altered in place. It is dropped and re-added under the same
            ' name, now with ON DELETE CASCADE, so deleting a service also deletes its items.
            CmdUpd.CommandText = "ALTER TABLE SERVICEITEMS DROP CONSTRAINT FK_SERVICE_SERVICEITEMS"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SERVICEITEMS ADD CONSTRAINT FK_SERVICE_SERVICEITEMS FOREIGN KEY(ServiceNumber) REFERENCES SERVICE(ServiceNumber) ON DELETE CASCADE"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.13'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.13"
        End If

        If StrVersion = "18.13" Then
            ' Clients get an empty CustomerGroup and Note.
            CmdUpd.CommandText = "ALTER TABLE CLIENTS ADD CustomerGroup VARCHAR(20), Note VARCHAR(100)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE CLIENTS SET CustomerGroup='', Note=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.14'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.14"
        End If
        If StrVersion = "18.14" Then
            CmdUpd.CommandText = "ALTER TABLE TRANSFERINITEMS ADD SRate FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TRANSFEROUTITEMS ADD SRate FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Transfer lines start with the sales rate equal to MRP.
            CmdUpd.CommandText = "UPDATE TRANSFERINITEMS SET SRate=MRP"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TRANSFEROUTITEMS SET SRate=MRP"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Invoices get an empty OrderNumber.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICE ADD OrderNumber VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TAXINVOICE SET OrderNumber=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.15'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.15"
        End If

        If StrVersion = "18.15" Then
            ' ResaleValue is added to purchases and set to 0 before the calculation below.
            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD ResaleValue FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASE SET ResaleValue=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Chooses how resale value is figured from the sales-side VAT method.
            Dim VatMtd As String = ""
            CmdUpd.CommandText = "SELECT OutputVATMethod FROM FORMAT"
            SqlRd = CmdUpd.ExecuteReader
            CmdUpd.Dispose()
            If SqlRd.Read Then
                VatMtd = SqlRd("OutputVATMethod")
            End If
            SqlRd.Close()

            If VatMtd = "Exclusive" Then
                ' Exclusive method: each line adds Qty × (SRate + VAT on SRate + Cess on SRate).
                ' Example: Qty 2, SRate 100, VAT 12 and Cess 1 give 2 × 113 = 226. A line with a
                ' NULL rate drops out of the SUM. A bill whose lines are all NULL gets 0.
                CmdUpd.CommandText = "UPDATE PURCHASE SET PURCHASE.ResaleValue=ISNULL(I.ResaleValue,0) FROM PURCHASE " & _
                    "INNER JOIN (SELECT PurchaseNumber, ISNULL(SUM(Qty*(SRate+(SRate*VatPercent/100)+(SRate*CessPercent/100))),0) AS ResaleValue FROM PURCHASEITEMS " & _
                    "GROUP BY PurchaseNumber)I ON I.PurchaseNumber=PURCHASE.PurchaseNumber"
            Else
                ' Inclusive method: Qty × SRate, so 2 × 100 = 200.
                CmdUpd.CommandText = "UPDATE PURCHASE SET PURCHASE.ResaleValue=ISNULL(I.ResaleValue,0) FROM PURCHASE " & _
                    "INNER JOIN (SELECT PurchaseNumber, ISNULL(SUM(Qty*SRate),0) AS ResaleValue FROM PURCHASEITEMS " & _
                    "GROUP BY PurchaseNumber)I ON I.PurchaseNumber=PURCHASE.PurchaseNumber"
            End If
            ' Runs whichever of the two UPDATE texts was chosen above.
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.16'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.16"
        End If

        If StrVersion = "18.16" Then
            ' DiscountPercent is added to seven line tables and set to 0.
            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD DiscountPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATEITEMS ADD DiscountPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ADD DiscountPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SALESORDERITEMS ADD DiscountPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD DiscountPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD DiscountPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEORDERITEMS ADD DiscountPercent FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET DiscountPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET DiscountPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET DiscountPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SALESORDERITEMS SET DiscountPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET DiscountPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASEITEMS SET DiscountPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEORDERITEMS SET DiscountPercent=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.17'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.17"
        End If

        If StrVersion = "18.17" Then
            ' Purchases that had no lines were skipped by the inner join at step 18.15 and still
            ' hold NULL.
            CmdUpd.CommandText = "UPDATE PURCHASE SET ResaleValue=0 WHERE ResaleValue IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Corrects stock for transfers in four passes. The first two undo what the old
            ' UnitValue figures did: transfer-in totals are subtracted and transfer-out totals are
            ' added back. UnitValue is then set to Qty, and the last two passes apply the new
            ' figures the usual way. Example: a transfer-in line with old UnitValue 2 and Qty 24
            ' takes stock from 100 to 98, then to 122. Only documents with Present=1 are counted,
            ' in both the undo and the redo passes.
            CmdUpd.CommandText = "UPDATE INVENTORY SET INVENTORY.Stock=INVENTORY.Stock-I.UnitValue FROM INVENTORY INNER JOIN (SELECT TRANSFERINITEMS.ItemCode AS ItemCode, " & _
                "ISNULL(SUM(TRANSFERINITEMS.UnitValue),0) AS UnitValue FROM TRANSFERINITEMS INNER JOIN TRANSFERIN ON TRANSFERIN.TfrNumber=TRANSFERINITEMS.TfrNumber " & _
                "WHERE TRANSFERIN.Present=1 GROUP BY TRANSFERINITEMS.ItemCode)I ON I.ItemCode=INVENTORY.ItemCode"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE INVENTORY SET INVENTORY.Stock=INVENTORY.Stock+I.UnitValue FROM INVENTORY INNER JOIN (SELECT TRANSFEROUTITEMS.ItemCode AS ItemCode, " & _
                "ISNULL(SUM(TRANSFEROUTITEMS.UnitValue),0) AS UnitValue FROM TRANSFEROUTITEMS INNER JOIN TRANSFEROUT ON TRANSFEROUT.TfrNumber=TRANSFEROUTITEMS.TfrNumber " & _
                "WHERE TRANSFEROUT.Present=1 GROUP BY TRANSFEROUTITEMS.ItemCode)I ON I.ItemCode=INVENTORY.ItemCode"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Must stay between the undo and redo passes. If it ran earlier, the undo would
            ' subtract the new values instead of the old ones.
            CmdUpd.CommandText = "UPDATE TRANSFERINITEMS SET UnitValue=Qty"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TRANSFEROUTITEMS SET UnitValue=Qty"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE INVENTORY SET INVENTORY.Stock=INVENTORY.Stock+I.UnitValue FROM INVENTORY INNER JOIN (SELECT TRANSFERINITEMS.ItemCode AS ItemCode, " & _
                "ISNULL(SUM(TRANSFERINITEMS.UnitValue),0) AS UnitValue FROM TRANSFERINITEMS INNER JOIN TRANSFERIN ON TRANSFERIN.TfrNumber=TRANSFERINITEMS.TfrNumber " & _
                "WHERE TRANSFERIN.Present=1 GROUP BY TRANSFERINITEMS.ItemCode)I ON I.ItemCode=INVENTORY.ItemCode"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE INVENTORY SET INVENTORY.Stock=INVENTORY.Stock-I.UnitValue FROM INVENTORY INNER JOIN (SELECT TRANSFEROUTITEMS.ItemCode AS ItemCode, " & _
                "ISNULL(SUM(TRANSFEROUTITEMS.UnitValue),0) AS UnitValue FROM TRANSFEROUTITEMS INNER JOIN TRANSFEROUT ON TRANSFEROUT.TfrNumber=TRANSFEROUTITEMS.TfrNumber " & _
                "WHERE TRANSFEROUT.Present=1 GROUP BY TRANSFEROUTITEMS.ItemCode)I ON I.ItemCode=INVENTORY.ItemCode"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.18'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.18"
        End If

        If StrVersion = "18.18" Then
            ' The new ITEMS table is keyed by code and batch together, so one code can hold
            ' several batches. Batch is NOT NULL because it is part of the key.
            CmdUpd.CommandText = "CREATE TABLE ITEMS(ItemCode VARCHAR(20) NOT NULL, Name VARCHAR(50), ItemSpec VARCHAR(50), ItemGroup VARCHAR(10), HSN VARCHAR(8), " & _
                                "Unit VARCHAR(15), VAT FLOAT, Cess FLOAT, PurchasePrice FLOAT, SalesPrice FLOAT, MRP FLOAT, DiscountPercent FLOAT, " & _
                                "Stock FLOAT, OStock FLOAT, ORate FLOAT, MOQ FLOAT, Present BIT, Batch VARCHAR(20) NOT NULL, BarCode VARCHAR(20), " & _
                                "CONSTRAINT PK_ITEMS PRIMARY KEY(ItemCode, Batch))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Every INVENTORY row becomes one ITEMS row with Batch '', and BarCode starts equal to
            ' ItemCode.
            CmdUpd.CommandText = "INSERT INTO ITEMS SELECT ItemCode, Name, ItemSpec, ItemGroup, HSN, Unit, VAT, Cess, PurchasePrice, SalesPrice, MRP, DiscountPercent, " & _
                                "Stock, OStock, ORate, MOQ, Present, '' AS Batch, ItemCode FROM INVENTORY"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' UNITS and INVRENAME keep their ItemCode values but are no longer tied to INVENTORY
            ' by a constraint.
            CmdUpd.CommandText = "ALTER TABLE UNITS DROP CONSTRAINT FK_UNITCONV_INVENTORY"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE INVRENAME DROP CONSTRAINT FK_INVRENAME_INVENTORY"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ESTIMATEITEMS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE RETURNSALESITEMS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PURCHASEORDERITEMS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE SALESORDERITEMS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TRANSFERINITEMS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE TRANSFEROUTITEMS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE STOCKADJUST ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE STOCKLOSS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' Existing lines get the empty batch, matching the '' batch given to every ITEMS row
            ' above.
            CmdUpd.CommandText = "UPDATE TAXINVOICEITEMS SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ESTIMATEITEMS SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNPURCHASEITEMS SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RETURNSALESITEMS SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEORDERITEMS SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE SALESORDERITEMS SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TRANSFERINITEMS SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE TRANSFEROUTITEMS SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE STOCKADJUST SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE STOCKLOSS SET Batch=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.19'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.19"
        End If

        If StrVersion = "18.19" Then
            ' Purchase lines get ItemGroup, first blank and then copied from ITEMS by code.
            CmdUpd.CommandText = "ALTER TABLE PURCHASEITEMS ADD ItemGroup VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET ItemGroup=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Purchase lines take the group of the ITEMS row with their code. With several batches
            ' per code, one of them is applied, with no defined choice.
            CmdUpd.CommandText = "UPDATE PURCHASEITEMS SET PURCHASEITEMS.ItemGroup=ITEMS.ItemGroup FROM PURCHASEITEMS INNER JOIN ITEMS ON ITEMS.ItemCode=PURCHASEITEMS.ItemCode"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.20'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.20"
        End If

        If StrVersion = "18.20" Then
            ' SrvFooter starts as ''.
            CmdUpd.CommandText = "ALTER TABLE FORMATPRINT ADD SrvFooter TEXT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMATPRINT SET SrvFooter=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.21'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.21"
        End If

        If StrVersion = "18.21" Then
            ' TypeAndSearch starts at 0, and purchases get an empty RefNum.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD TypeAndSearch BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET TypeAndSearch=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "ALTER TABLE PURCHASE ADD RefNum VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PURCHASE SET RefNum=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.22'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.22"
        End If

        If StrVersion = "18.22" Then
            ' EXPENSE gains document header columns. BkNote is a temporary column that carries
            ' BankNote through the rebuild below.
            CmdUpd.CommandText = "ALTER TABLE EXPENSE ADD ExpNumber VARCHAR(10), BillTime DATE, Name VARCHAR(50), ContactNumber VARCHAR(13), TIN VARCHAR(15), " & _
                "POS VARCHAR(30), Address VARCHAR(100), Area VARCHAR(30), RefNumber VARCHAR(15), DiscountTotal FLOAT, VAT FLOAT, " & _
                "RoundOff FLOAT, Total FLOAT, Present BIT, OpenFlag BIT, InterState BIT, AmountPaid FLOAT, BankPaid FLOAT, BkNote VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Moves each old single-amount expense into the new header columns. ExpNumber gets the
            ' April-start accounting year as for receipts. Mode splits Amount: 'Cash' goes to
            ' AmountPaid and 'Bank' goes to BankPaid. Any other Mode leaves both at 0.
            CmdUpd.CommandText = "UPDATE EXPENSE SET ExpNumber=CASE WHEN DATEPART(mm,ExpDate)<4 THEN DATEPART(yyyy,ExpDate)-1 ELSE DATEPART(yyyy,ExpDate) END, " & _
                "BillTime=ExpDate, Name=PaidTo, ContactNumber='', TIN='', POS='', Address='', Area='', RefNumber=BillNumber, DiscountTotal=0, VAT=0, " & _
                "RoundOff=0, Total=Amount, Present=1, OpenFlag=0, InterState=0, AmountPaid=CASE WHEN Mode='Cash' THEN Amount ELSE 0 END, " & _
                "BankPaid=CASE WHEN Mode='Bank' THEN Amount ELSE 0 END, BkNote=BankNote"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Appends six zeros to the year text, so '2018' becomes '2018000000', as for receipts
            ' at step 15.50.
            CmdUpd.CommandText = "UPDATE EXPENSE SET ExpNumber=ExpNumber+'000000'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Numbers expenses within each year by ExpDate, as receipts are at step 15.50. ExpDate
            ' together with ID identifies the row. The fifth expense of the year starting April
            ' 2018 gets 2018000005.
            CmdUpd.CommandText = "UPDATE E SET E.ExpNumber=CAST(E.ExpNumber AS BIGINT)+(SELECT RW FROM (SELECT ExpDate AS ExpDate, ROW_NUMBER() OVER(ORDER BY ExpDate) AS RW, " & _
                                 "ID AS ID FROM EXPENSE WHERE ExpNumber=E.ExpNumber)X WHERE ExpDate=E.ExpDate AND ID=E.ID) FROM EXPENSE E"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' PK_EXPENSE is dropped and then recreated under the same name on ExpNumber. The NOT
            ' NULL change between them throws if any expense has no number.
            CmdUpd.CommandText = "ALTER TABLE EXPENSE DROP CONSTRAINT PK_EXPENSE"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE ALTER COLUMN ExpNumber VARCHAR(10) NOT NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE ADD CONSTRAINT PK_EXPENSE PRIMARY KEY(ExpNumber)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' EXPENSEITEMS holds expense lines, which are deleted with their expense through the
            ' cascading key.
            CmdUpd.CommandText = "CREATE TABLE EXPENSEITEMS(ExpNumber VARCHAR(10), Category VARCHAR(50), ItemSpec VARCHAR(100), HSN VARCHAR(8), Qty FLOAT, " & _
                                "Unit VARCHAR(15), Rate FLOAT, DiscountPercent FLOAT, Discount FLOAT, VATPercent FLOAT, VAT FLOAT, " & _
                                "Amount FLOAT, CONSTRAINT FK_EXPENSEITEMS_EXPENSE FOREIGN KEY (ExpNumber) REFERENCES EXPENSE(ExpNumber) ON DELETE CASCADE)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' One line per expense: quantity 1, unit '-', rate and amount both equal to the old
            ' Amount, no discount or tax. This must run before Category and Amount are dropped
            ' below.
            CmdUpd.CommandText = "INSERT INTO EXPENSEITEMS SELECT ExpNumber, Category, '', '', 1, '-', Amount, 0, 0, 0, 0, Amount FROM EXPENSE"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' ID, ExpDate, Category, PaidTo, BillNumber, Amount and Mode are dropped only after
            ' the header fields, the numbering and EXPENSEITEMS have all been filled from them.
            CmdUpd.CommandText = "ALTER TABLE EXPENSE DROP COLUMN ID"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE DROP COLUMN ExpDate"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE DROP COLUMN Category"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE DROP COLUMN PaidTo"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE DROP COLUMN BillNumber"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE DROP COLUMN Amount"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE DROP COLUMN Mode"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' BankNote was copied into BkNote above. It is dropped, added again and filled back
            ' from BkNote, so it keeps its content and ends up as the last column of EXPENSE.
            CmdUpd.CommandText = "ALTER TABLE EXPENSE DROP COLUMN BankNote"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE ADD BankNote VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE EXPENSE SET BankNote=BkNote"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE DROP COLUMN BkNote"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.23'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.23"
        End If

        If StrVersion = "18.23" Then
            ' PRODUCTION is keyed by ProNumber and holds one item, batch and quantity per entry.
            ' PRODUCTIONITEMS, created next, holds item lines for each entry.
            CmdUpd.CommandText = "CREATE TABLE PRODUCTION(ProNumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, ItemCode VARCHAR(20), Name VARCHAR(50), " & _
                                 "ItemSpec VARCHAR(110), Batch VARCHAR(20), Qty FLOAT, Unit VARCHAR(15), UnitValue FLOAT, Prefix VARCHAR(3), Present BIT, OpenFlag BIT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Production item rows are deleted together with their production entry.
            CmdUpd.CommandText = "CREATE TABLE PRODUCTIONITEMS(ProNumber VARCHAR(10) FOREIGN KEY REFERENCES PRODUCTION(ProNumber) ON DELETE CASCADE, ItemCode VARCHAR(20), " & _
                                 "Category VARCHAR(50), ItemSpec VARCHAR(110), HSN VARCHAR(8), Qty FLOAT, Unit VARCHAR(15), UnitValue FLOAT)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            ' ProductionPrefix starts as ''.
            CmdUpd.CommandText = "ALTER TABLE FORMATPREFIX ADD ProductionPrefix VARCHAR(3)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMATPREFIX SET ProductionPrefix=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()

            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.24'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.24"
        End If

        If StrVersion = "18.24" Then
            ' PRODUCTIONITEMS gains Batch, left NULL for existing rows.
            CmdUpd.CommandText = "ALTER TABLE PRODUCTIONITEMS ADD Batch VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.25'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.25"
        End If

        If StrVersion = "18.25" Then
            CmdUpd.CommandText = "UPDATE RETURNSALES SET BillNumber='' WHERE BillNumber IS NULL"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE ALTER COLUMN RefNumber VARCHAR(20)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Receipts and payments get a BillNumber column, set to '' below.
            CmdUpd.CommandText = "ALTER TABLE RECEIPT ADD BillNumber VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE PAYMENT ADD BillNumber VARCHAR(10)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE RECEIPT SET BillNumber=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PAYMENT SET BillNumber=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.26'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.26"
        End If

        If StrVersion = "18.26" Then
            ' WSPrice starts equal to SalesPrice on items and on units.
            CmdUpd.CommandText = "ALTER TABLE ITEMS ADD WSPrice FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE UNITS ADD WSPrice FLOAT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ITEMS SET WSPrice=SalesPrice"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE UNITS SET WSPrice=SalesPrice"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' TEMPSMS is keyed by Name and starts empty.
            CmdUpd.CommandText = "CREATE TABLE TEMPSMS(Name VARCHAR(30) NOT NULL PRIMARY KEY, Type VARCHAR(5), Content VARCHAR(150), Pss VARCHAR(20))"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.27'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.27"
        End If

        If StrVersion = "18.27" Then
            ' PrintSavedAmount starts on (1), and every item's GoodsType starts at 1.
            CmdUpd.CommandText = "ALTER TABLE FORMAT ADD PrintSavedAmount BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE FORMAT SET PrintSavedAmount=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE ITEMS ADD GoodsType BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ITEMS SET GoodsType=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.28'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.28"
        End If

        If StrVersion = "18.28" Then
            CmdUpd.CommandText = "CREATE TABLE EDITPRODUCTIONSTATUS(Status VARCHAR(50) NOT NULL PRIMARY KEY)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' BIT to SMALLINT keeps the existing 1 values, leaving room for more than two goods
            ' types.
            CmdUpd.CommandText = "ALTER TABLE ITEMS ALTER COLUMN GoodsType SMALLINT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            ' Existing production entries get an empty status and Completion 1, and expenses get
            ' URD 0.
            CmdUpd.CommandText = "ALTER TABLE PRODUCTION ADD ProductionStatus VARCHAR(50), Completion BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE PRODUCTION SET ProductionStatus='', Completion=1"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "ALTER TABLE EXPENSE ADD URD BIT"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE EXPENSE SET URD=0"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.30'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.30"
        End If

        If StrVersion = "18.30" Then
            ' Items get an empty Note.
            CmdUpd.CommandText = "ALTER TABLE ITEMS ADD Note VARCHAR(50)"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE ITEMS SET Note=''"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            CmdUpd.CommandText = "UPDATE VERSION SET VersionCount='18.31'"
            CmdUpd.ExecuteNonQuery()
            CmdUpd.Dispose()
            StrVersion = "18.31"
        End If
        ' Commits every step run in this call. When the database was already current no block ran,
        ' and the commit ends an empty transaction.
        CmdUpd.Transaction.Commit()

        Finally
            ' The connection is closed whether every step ran or one threw, before the label and
            ' the prompt below; closing rolls back steps that were not committed.
            Sqlcon.Close()
        End Try

        ' Reached only when the Try finished without an exception. The label shows the stored
        ' version, for example 'Version : 18.31'.
        lblVersion.Text = "Version : " + StrVersion

        ' This string must equal the version written by the last block above. A new step appended
        ' after the 18.30 block must update both together. Any database not at this text gets the
        ' prompt, including one newer than this build.
        If StrVersion <> "18.31" Then
            ' The question is asked for any version other than '18.31', including one that this
            ' method never upgraded because no block names it.
            If MsgBox("You are running an outdated version. Are you sure want to update?", MsgBoxStyle.YesNo, "Update Required") = MsgBoxResult.Yes Then
                Try
                    ' Any running process named "Update" is stopped first. Errors while listing or
                    ' stopping processes are ignored, so the launch below still happens.
                    Dim prs As Process() = Process.GetProcessesByName("Update")
                    ' Kill ends each matching process. The loop runs zero times when none is
                    ' running.
                    For Each clspr As Process In prs
                        clspr.Kill()
                    Next
                Catch ex As Exception

                End Try
                ' The updater is expected next to this program. The End after it closes this
                ' program whether the user answers Yes or No.
                Process.Start(My.Application.Info.DirectoryPath + "\Update.exe")
                End
            Else
                End
            End If
        End If
        ' Reached only when the database is at the current version.
        printer()
    End Sub

End Class
