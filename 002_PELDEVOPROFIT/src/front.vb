Partial Public Class front
    Inherits Form

    '-----DATABASE UPDATION CODE TO THE LATEST VERSION-----
    Private Sub Updater()
        ' Upgrades the database one version at a time. Each If block handles one stored version:
        ' it runs its statements, writes the next version into VERSION last, and sets
        ' VersionNumber so that the next block runs in the same call. A database at 14.75 passes
        ' through every block. A version that changes nothing still has a block, which only moves
        ' VersionNumber on and keeps the chain unbroken. All steps run in one transaction, which
        ' is committed after the last step. An SQL error rolls back every step of the call,
        ' closes the connection and passes the error on, so the schema and VERSION stay as they
        ' were before the call. New steps go at the end, before the commit, and the target
        ' version in the check after it must change with them.
        Dim Connection As New SqlClient.SqlConnection
        ' Connects to the SQLEXPRESS named instance on ServerName and to the database DBName. The
        ' same connection serves every step.
        Connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        ' The connection opens before the Try, so a failure to connect goes straight to the
        ' caller. At that point no transaction exists yet, VERSION has not been read, and the
        ' Catch further down does not run, so nothing needs to be rolled back or closed.
        Connection.Open()
        ' Declared outside the Try so the check after End Try can read it. It holds the stored
        ' version after the first read, and each block that runs overwrites it. At the end it
        ' therefore names the last version written to VERSION in this call.
        Dim VersionNumber As String = ""
        ' The Try covers everything from the first command to the commit. Whatever throws inside
        ' it, whether a statement, a reader or the commit itself, leads to the Catch, which closes
        ' the connection and passes the exception on.
        Try
        ' One command object serves the whole method. After each statement the code calls Dispose
        ' and then sets new CommandText on the same object, so the connection and the transaction
        ' attached on the next line stay with every statement that follows.
        Dim Command As SqlClient.SqlCommand = Connection.CreateCommand
        ' Every statement below runs on this one command, so all of them join the transaction.
        Command.Transaction = Connection.BeginTransaction
        ' Only the first row of VERSION is read, and the version is compared as text, so '15.1'
        ' would not match '15.10'. An empty table makes Reader.Item throw, because Read found no
        ' row.
        Command.CommandText = "SELECT * FROM VERSION"
        ' An open reader holds the connection. The connection string does not enable multiple
        ' active result sets, so SqlConnection allows no other command on this connection until
        ' the reader is closed. The same holds for every setting read further down, and each of
        ' those readers is closed before the next statement runs.
        Dim Reader As SqlClient.SqlDataReader = Command.ExecuteReader
        ' The reader is still read on the next lines after this call, and the command object is
        ' used again below, as it is after every Dispose in this method.
        Command.Dispose()
        Reader.Read()
        ' A NULL VersionCount comes back as DBNull, and its ToString gives an empty string. No
        ' block tests for "", so no upgrade statement runs, the empty transaction is committed,
        ' and the prompt after End Try is shown.
        VersionNumber = Reader.Item("VersionCount").ToString
        ' Closing the reader frees the connection for the statements below. From here on
        ' VersionNumber alone decides which block runs first.
        Reader.Close()

        If VersionNumber = "14.75" Then
            ' DEMO has a single SMALLINT column. The insert below gives it one row holding 0, so
            ' the table does not start empty.
            Command.CommandText = "CREATE TABLE DEMO(DemoCount SMALLINT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "INSERT INTO DEMO VALUES(0)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' No UPDATE VERSION in this method has a WHERE clause, so each one rewrites every row
            ' of VERSION. Only the first row is ever read back, and the value written here is what
            ' the next call compares.
            Command.CommandText = "UPDATE VERSION SET VersionCount='14.76'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' This text must equal both the value just written to VERSION and the text the next If
            ' tests. If the two differ, every later block is skipped in this call, the commit
            ' still runs, and the check after End Try shows the update prompt.
            VersionNumber = "14.76"
        End If

        ' This version changes nothing in the schema; the block only moves the stored version on
        ' so the next block runs.
        If VersionNumber = "14.76" Then
            Command.CommandText = "UPDATE VERSION SET VersionCount='14.80'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "14.80"
        End If

        If VersionNumber = "14.80" Then
            ' OtherTrans starts equal to Billing, so every user keeps the rights they had.
            Command.CommandText = "ALTER TABLE BILLUSER ADD OtherTrans SMALLINT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Adding a column and filling it are sent as two separate commands. SQL Server
            ' compiles a whole batch before running it, so an UPDATE that names a column added in
            ' the same batch would fail to compile. Every ADD that is followed by a fill in this
            ' method keeps this split.
            Command.CommandText = "UPDATE BILLUSER SET OtherTrans=Billing"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' None of these ALTERs gives a default, so the new AmountPaid column holds NULL in
            ' every existing row. The UPDATE statements after the four ALTERs replace that NULL in
            ' each table.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD AmountPaid FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ADD AmountPaid FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ADD AmountPaid FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD AmountPaid FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Seeds AmountPaid from the DebtorsMode setting before that setting and TAXINVOICE.Due
            ' are dropped at the end of this step. With 'Invoice-wise', an invoice of Total 1000
            ' and Due 250 gets 750; otherwise it gets 0. The subquery must return a single value,
            ' so FORMAT is expected to hold one row.
            Command.CommandText = "UPDATE TAXINVOICE SET AmountPaid=CASE (SELECT DebtorsMode FROM FORMAT) WHEN 'Invoice-wise' THEN Total-Due ELSE 0 END"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Purchases and purchase returns do not depend on DebtorsMode. Every existing row
            ' starts with 0 paid, whatever the setting was.
            Command.CommandText = "UPDATE PURCHASE SET AmountPaid=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE SET AmountPaid=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Under 'Invoice-wise' a sales return counts as fully paid; otherwise it gets 0.
            Command.CommandText = "UPDATE RETURNSALES SET AmountPaid=CASE (SELECT DebtorsMode FROM FORMAT) WHEN 'Invoice-wise' THEN Total ELSE 0 END"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Dropped only after both seeding statements above have read Due and DebtorsMode.
            Command.CommandText = "ALTER TABLE TAXINVOICE DROP COLUMN Due"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE FORMAT DROP COLUMN DebtorsMode"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='14.81'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "14.81"
        End If

        If VersionNumber = "14.81" Then
            Command.CommandText = "UPDATE VERSION SET VersionCount='14.82'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "14.82"
        End If

        If VersionNumber = "14.82" Then
            Command.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD ProductAmount FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' 'Exclusive' is kept when FORMAT has no row.
            Dim VatMethod As String = "Exclusive"
            ' Only the first FORMAT row is read. The value picks which pair of statements below
            ' fills ProductAmount and is not written back anywhere.
            Command.CommandText = "SELECT VATMethod FROM FORMAT"
            Reader = Command.ExecuteReader
            If Reader.Read Then
                ' A NULL VATMethod comes back as DBNull, whose ToString is an empty string. That
                ' does not equal "Exclusive", so such a database takes the Else branch below.
                VatMethod = Reader.Item("VATMethod").ToString
            End If
            ' Closed before the next statement, because the connection accepts no other command
            ' while a reader is open.
            Reader.Close()
            Command.Dispose()

            ' Only a value equal to "Exclusive" adds the VAT factor. Every other value, an empty
            ' one included, prices lines at the plain purchase price.
            If VatMethod = "Exclusive" Then
                ' ProductAmount is the purchase cost of the line: PurchasePrice times UnitValue,
                ' raised by the VAT percent when the method is 'Exclusive'. VATPercent 5,
                ' PurchasePrice 40 and UnitValue 3 give 1.05 × 40 × 3 = 126; under any other
                ' method the same line gives 120. Lines with an item code are priced from SUBITEMS
                ' first.
                Command.CommandText = "UPDATE TAXINVOICEITEMS SET TAXINVOICEITEMS.ProductAmount=(((TAXINVOICEITEMS.VATPercent+100)/100)*ISNULL(SUBITEMS.PurchasePrice,0)*TAXINVOICEITEMS.UnitValue) FROM TAXINVOICEITEMS JOIN SUBITEMS ON SUBITEMS.ItemCode=TAXINVOICEITEMS.ItemCode WHERE TAXINVOICEITEMS.ItemCode NOT LIKE ''"
                ' The inner JOIN limits this pass to lines whose code exists in SUBITEMS. NOT LIKE
                ' '' leaves out lines with an empty or NULL code, and those lines stay NULL for
                ' the name-based pass below. ISNULL counts a subitem with no purchase price as
                ' price 0, so such a line gets 0 rather than NULL.
                Command.ExecuteNonQuery()
                Command.Dispose()

                ' Lines still NULL are priced from ITEMS by Category name, so a code match from
                ' above is never overwritten.
                Command.CommandText = "UPDATE TAXINVOICEITEMS SET TAXINVOICEITEMS.ProductAmount=(((TAXINVOICEITEMS.VATPercent+100)/100)*ISNULL(ITEMS.PurchasePrice,0)*TAXINVOICEITEMS.UnitValue) FROM TAXINVOICEITEMS JOIN ITEMS ON ITEMS.Name=TAXINVOICEITEMS.Category WHERE TAXINVOICEITEMS.ProductAmount IS NULL"
                ' A line already priced by code is kept out by the IS NULL filter. A line whose
                ' VATPercent or UnitValue is NULL also got NULL from the first pass. It is tried
                ' again here and stays NULL for the same reason, which leaves it to the zero fill
                ' below.
                Command.ExecuteNonQuery()
                Command.Dispose()
            Else
                ' Without the VAT factor, VATPercent plays no part in this branch. A line with a
                ' NULL VATPercent still gets a value here, as long as UnitValue and a matching
                ' item exist.
                Command.CommandText = "UPDATE TAXINVOICEITEMS SET TAXINVOICEITEMS.ProductAmount=(ISNULL(SUBITEMS.PurchasePrice,0)*TAXINVOICEITEMS.UnitValue) FROM TAXINVOICEITEMS JOIN SUBITEMS ON SUBITEMS.ItemCode=TAXINVOICEITEMS.ItemCode WHERE TAXINVOICEITEMS.ItemCode NOT LIKE ''"
                Command.ExecuteNonQuery()
                Command.Dispose()

                Command.CommandText = "UPDATE TAXINVOICEITEMS SET TAXINVOICEITEMS.ProductAmount=(ISNULL(ITEMS.PurchasePrice,0)*TAXINVOICEITEMS.UnitValue) FROM TAXINVOICEITEMS JOIN ITEMS ON ITEMS.Name=TAXINVOICEITEMS.Category WHERE TAXINVOICEITEMS.ProductAmount IS NULL"
                Command.ExecuteNonQuery()
                Command.Dispose()
            End If

            ' Lines that matched neither table, or whose VATPercent or UnitValue is NULL, end as
            ' 0, so no NULL remains.
            Command.CommandText = "UPDATE TAXINVOICEITEMS SET ProductAmount=0 WHERE ProductAmount IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='14.83'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "14.83"
        End If

        If VersionNumber = "14.83" Then
            ' Both new settings are VARCHAR(10), which holds 'Exclusive' with one character to
            ' spare. They stay NULL until the copy below fills them.
            Command.CommandText = "ALTER TABLE FORMAT ADD InputVATMethod VARCHAR(10), OutputVATMethod VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Both new settings copy the single old one, and VATMethod is dropped only after the
            ' copy. Later steps read OutputVATMethod or InputVATMethod instead.
            Command.CommandText = "UPDATE FORMAT SET InputVATMethod=VATMethod, OutputVATMethod=VATMethod"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE FORMAT DROP COLUMN VATMethod"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' ITEMS gains Present here and SUBITEMS gains it in the 15.13 step. Both columns start
            ' at 1 for every existing row and become BIT in the 15.21 step.
            Command.CommandText = "ALTER TABLE ITEMS ADD Present SMALLINT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ITEMS SET Present=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='14.84'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "14.84"
        End If

        If VersionNumber = "14.84" Then
            ' The key of BANK is (BankDate, ID), so ID only has to be unique within one date.
            Command.CommandText = "CREATE TABLE BANK(BankDate DATE, TransType VARCHAR(10), Amount FLOAT, ID SMALLINT, PRIMARY KEY(BankDate, ID))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Existing receipts, payments and expenses are all treated as cash. Mode allows five
            ' characters.
            Command.CommandText = "ALTER TABLE RECEIPT ADD Mode VARCHAR(5)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' 'Cash' is four characters and fits the five that Mode allows. The 18.22 step later
            ' reads EXPENSE.Mode and tests it for 'Cash' or 'Bank'.
            Command.CommandText = "UPDATE RECEIPT SET Mode='Cash'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT ADD Mode VARCHAR(5)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PAYMENT SET Mode='Cash'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE ADD Mode VARCHAR(5)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE EXPENSE SET Mode='Cash'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' BankPaid goes on the same four bill tables that got AmountPaid in the 14.80 step.
            ' Each table gets its own fill right after its ALTER, so every existing bill holds 0
            ' in it.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD BankPaid FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICE SET BankPaid=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ADD BankPaid FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASE SET BankPaid=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ADD BankPaid FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE SET BankPaid=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD BankPaid FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET BankPaid=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' OwnerNumber allows ten characters. The fill below leaves it empty and sets SendOwner
            ' to 0 in every FORMATSMS row, so neither column keeps NULL.
            Command.CommandText = "ALTER TABLE FORMATSMS ADD OwnerNumber VARCHAR(10), SendOwner SMALLINT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMATSMS SET OwnerNumber='', SendOwner=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The version jumps from 14.84 to 15.10. The chain needs no consecutive numbers, only
            ' that the text written here equals the text the next If tests, so a gap between
            ' versions changes nothing in how the blocks run.
            Command.CommandText = "UPDATE VERSION SET VersionCount='15.10'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.10"
        End If

        If VersionNumber = "15.10" Then
            ' Existing print formats get '' rather than NULL for ItemDescription. The column
            ' allows fifty characters.
            Command.CommandText = "ALTER TABLE FORMATPRINT ADD ItemDescription VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMATPRINT SET ItemDescription=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.11'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.11"
        End If

        If VersionNumber = "15.11" Then
            Command.CommandText = "UPDATE VERSION SET VersionCount='15.12'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.12"
        End If

        If VersionNumber = "15.12" Then
            ' Return lines get the same cost column that invoice lines got in the 14.82 step. It
            ' is NULL for every existing return line until the fills below.
            Command.CommandText = "ALTER TABLE RETURNSALESITEMS ADD ProductAmount FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Same fill as in the 14.82 step, but the method is read from OutputVATMethod, because
            ' VATMethod was dropped in the 14.83 step.
            Dim VatMethod As String = "Exclusive"
            ' As in the 14.82 step, only the first FORMAT row counts. A NULL OutputVATMethod comes
            ' back as an empty string, which leads to the Else branch.
            Command.CommandText = "SELECT OutputVATMethod FROM FORMAT"
            Reader = Command.ExecuteReader
            If Reader.Read Then
                VatMethod = Reader.Item("OutputVATMethod").ToString
            End If
            Reader.Close()
            Command.Dispose()

            If VatMethod = "Exclusive" Then
                ' The same two passes as for invoice lines run here. The first prices by item code
                ' through SUBITEMS, and the second prices lines still NULL by Category name
                ' through ITEMS. Each pass raises the purchase price by VATPercent.
                Command.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(((RETURNSALESITEMS.VATPercent+100)/100)*ISNULL(SUBITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) FROM RETURNSALESITEMS JOIN SUBITEMS ON SUBITEMS.ItemCode=RETURNSALESITEMS.ItemCode WHERE RETURNSALESITEMS.ItemCode NOT LIKE ''"
                Command.ExecuteNonQuery()
                Command.Dispose()

                Command.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(((RETURNSALESITEMS.VATPercent+100)/100)*ISNULL(ITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) FROM RETURNSALESITEMS JOIN ITEMS ON ITEMS.Name=RETURNSALESITEMS.Category WHERE RETURNSALESITEMS.ProductAmount IS NULL"
                Command.ExecuteNonQuery()
                Command.Dispose()
            Else
                Command.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(ISNULL(SUBITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) FROM RETURNSALESITEMS JOIN SUBITEMS ON SUBITEMS.ItemCode=RETURNSALESITEMS.ItemCode WHERE RETURNSALESITEMS.ItemCode NOT LIKE ''"
                Command.ExecuteNonQuery()
                Command.Dispose()

                Command.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(ISNULL(ITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) FROM RETURNSALESITEMS JOIN ITEMS ON ITEMS.Name=RETURNSALESITEMS.Category WHERE RETURNSALESITEMS.ProductAmount IS NULL"
                Command.ExecuteNonQuery()
                Command.Dispose()
            End If

            ' As for invoice lines, any return line that neither pass priced ends as 0.
            Command.CommandText = "UPDATE RETURNSALESITEMS SET ProductAmount=0 WHERE ProductAmount IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.13'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.13"
        End If

        If VersionNumber = "15.13" Then
            ' SUBITEMS gets the same Present flag that ITEMS got in the 14.83 step, set to 1 for
            ' every existing subitem.
            Command.CommandText = "ALTER TABLE SUBITEMS ADD Present SMALLINT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SUBITEMS SET Present=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Note allows 150 characters, and every existing invoice gets an empty note rather
            ' than NULL.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD Note VARCHAR(150)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICE SET Note=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' 'Authorized Signature', filled below, is ten letters, a space and nine letters,
            ' exactly the twenty characters that Signature allows.
            Command.CommandText = "ALTER TABLE FORMATPRINT ADD Note VARCHAR(150), Signature VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMATPRINT SET Note='', Signature='Authorized Signature'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.14'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.14"
        End If

        If VersionNumber = "15.14" Then
            ' RefNumber on invoices allows ten characters and keeps that width here. The RefNumber
            ' columns added to the two return tables in the 17.15 step start at fifteen and are
            ' widened to twenty in the 17.35 step.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD RefNumber VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICE SET RefNumber=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.15'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.15"
        End If

        ' Fills only return lines whose ProductAmount is still NULL; values set in the 15.12 step
        ' are kept.
        If VersionNumber = "15.15" Then
            ' The method is read again rather than carried over from the 15.12 step. This block
            ' can be the first to run in a call, and by now the setting is OutputVATMethod.
            Dim VatMethod As String = "Exclusive"
            Command.CommandText = "SELECT OutputVATMethod FROM FORMAT"
            Reader = Command.ExecuteReader
            If Reader.Read Then
                VatMethod = Reader.Item("OutputVATMethod").ToString
            End If
            Reader.Close()
            Command.Dispose()

            If VatMethod = "Exclusive" Then
                Command.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(((RETURNSALESITEMS.VATPercent+100)/100)*ISNULL(SUBITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) FROM RETURNSALESITEMS JOIN SUBITEMS ON SUBITEMS.ItemCode=RETURNSALESITEMS.ItemCode WHERE RETURNSALESITEMS.ItemCode NOT LIKE '' AND RETURNSALESITEMS.ProductAmount IS NULL"
                Command.ExecuteNonQuery()
                Command.Dispose()

                Command.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(((RETURNSALESITEMS.VATPercent+100)/100)*ISNULL(ITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) FROM RETURNSALESITEMS JOIN ITEMS ON ITEMS.Name=RETURNSALESITEMS.Category WHERE RETURNSALESITEMS.ProductAmount IS NULL"
                Command.ExecuteNonQuery()
                Command.Dispose()
            Else
                Command.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(ISNULL(SUBITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) FROM RETURNSALESITEMS JOIN SUBITEMS ON SUBITEMS.ItemCode=RETURNSALESITEMS.ItemCode WHERE RETURNSALESITEMS.ItemCode NOT LIKE '' AND RETURNSALESITEMS.ProductAmount IS NULL"
                Command.ExecuteNonQuery()
                Command.Dispose()

                Command.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ProductAmount=(ISNULL(ITEMS.PurchasePrice,0)*RETURNSALESITEMS.UnitValue) FROM RETURNSALESITEMS JOIN ITEMS ON ITEMS.Name=RETURNSALESITEMS.Category WHERE RETURNSALESITEMS.ProductAmount IS NULL"
                Command.ExecuteNonQuery()
                Command.Dispose()
            End If

            ' After this statement no return line holds NULL in ProductAmount, however the line
            ' was added.
            Command.CommandText = "UPDATE RETURNSALESITEMS SET ProductAmount=0 WHERE ProductAmount IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' TransReport copies Accounts, so each user gets the report right only if they already
            ' hold the accounts right.
            Command.CommandText = "ALTER TABLE BILLUSER ADD TransReport SMALLINT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE BILLUSER SET TransReport=Accounts"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Widening a VARCHAR keeps every stored value. Five Address columns reach 75
            ' characters here, DISTRIBUTOR follows in the 15.17 step, and the 16.13 step widens
            ' all of them to 100.
            Command.CommandText = "ALTER TABLE CLIENTS ALTER COLUMN Address VARCHAR(75)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TAXINVOICE ALTER COLUMN Address VARCHAR(75)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN Address VARCHAR(75)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN Address VARCHAR(75)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN Address VARCHAR(75)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.16'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.16"
        End If

        If VersionNumber = "15.16" Then
            ' Signature allows forty characters, and 'Have a nice day.' uses sixteen of them.
            Command.CommandText = "ALTER TABLE FORMATSMS ADD Signature VARCHAR(40)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMATSMS SET Signature='Have a nice day.'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.17'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.17"
        End If

        If VersionNumber = "15.17" Then
            ' The DISTRIBUTOR address is brought to the width of 75 that CLIENTS and the bill
            ' tables reached in the 15.15 step.
            Command.CommandText = "ALTER TABLE DISTRIBUTOR ALTER COLUMN Address VARCHAR(75)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.18'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.18"
        End If

        If VersionNumber = "15.18" Then
            ' BankNote goes on the four bill tables, on RECEIPT, PAYMENT and EXPENSE, and on BANK
            ' from the 14.84 step, at twenty characters each. The 16.13 step widens all eight of
            ' them to fifty.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD BankNote VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ADD BankNote VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD BankNote VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ADD BankNote VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RECEIPT ADD BankNote VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT ADD BankNote VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE ADD BankNote VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE BANK ADD BankNote VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Each of the eight new columns is filled in a statement of its own, so no existing
            ' row keeps NULL.
            Command.CommandText = "UPDATE TAXINVOICE SET BankNote=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASE SET BankNote=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET BankNote=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE SET BankNote=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RECEIPT SET BankNote=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PAYMENT SET BankNote=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE EXPENSE SET BankNote=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE BANK SET BankNote=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.19'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.19"
        End If

        If VersionNumber = "15.19" Then
            Command.CommandText = "UPDATE VERSION SET VersionCount='15.20'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.20"
        End If

        If VersionNumber = "15.20" Then
            ' New foreign keys are checked against existing rows. Item rows whose header no longer
            ' exists are therefore deleted first; otherwise adding the constraints below fails. ON
            ' DELETE CASCADE then removes item rows together with their header.
            Command.CommandText = "DELETE FROM TAXINVOICEITEMS WHERE BillNumber NOT IN(SELECT BillNumber FROM TAXINVOICE)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' NOT IN is never true for a line whose header number is NULL, so such lines survive
            ' these deletes. A single-column foreign key does not check NULL values, so those
            ' lines do not block the constraints either.
            Command.CommandText = "DELETE FROM PURCHASEITEMS WHERE PurchaseNumber NOT IN(SELECT PurchaseNumber FROM PURCHASE)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "DELETE FROM RETURNPURCHASEITEMS WHERE ReturnPurchaseNumber NOT IN(SELECT ReturnPurchaseNumber FROM RETURNPURCHASE)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "DELETE FROM RETURNSALESITEMS WHERE ReturnSalesNumber NOT IN(SELECT ReturnSalesNumber FROM RETURNSALES)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' A foreign key can only reference a primary key or a unique constraint or index.
            ' TAXINVOICE.BillNumber must therefore carry one for this statement to succeed, and
            ' the same holds for the purchase headers below.
            Command.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD CONSTRAINT FK_TAXINVOICEITEMS_TAXINVOICE FOREIGN KEY(BillNumber) REFERENCES TAXINVOICE(BillNumber)ON DELETE CASCADE"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEITEMS ADD CONSTRAINT FK_PURCHASEITEMS_PURCHASE FOREIGN KEY(PurchaseNumber) REFERENCES PURCHASE(PurchaseNumber)ON DELETE CASCADE"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD CONSTRAINT FK_RETURNPURCHASEITEMS_RETURNPURCHASE FOREIGN KEY(ReturnPurchaseNumber) REFERENCES RETURNPURCHASE(ReturnPurchaseNumber)ON DELETE CASCADE"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Columns in a primary key cannot be altered. So the old key is dropped,
            ' ReturnSalesNumber is made NOT NULL, and a new key is added on that column alone; the
            ' foreign key below needs that key to reference. SQL Server chooses the new key's
            ' name, so it is not PK_RETURNSALES_1.
            Command.CommandText = "ALTER TABLE RETURNSALES DROP CONSTRAINT PK_RETURNSALES_1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The column is restated as VARCHAR(10) NOT NULL while no key covers it. A NULL
            ' ReturnSalesNumber in any row makes this statement fail, which rolls back the whole
            ' call.
            Command.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN ReturnSalesNumber VARCHAR(10) NOT NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD PRIMARY KEY(ReturnSalesNumber)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' This foreign key can reference ReturnSalesNumber only now that the new primary key
            ' exists. Return lines whose number was missing from RETURNSALES were already deleted
            ' at the start of this block.
            Command.CommandText = "ALTER TABLE RETURNSALESITEMS ADD CONSTRAINT FK_RETURNSALESITEMS_RETURNSALES FOREIGN KEY(ReturnSalesNumber) REFERENCES RETURNSALES(ReturnSalesNumber)ON DELETE CASCADE"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' ESTIMATE starts with Present as SMALLINT, which the 15.21 step turns into BIT. Its
            ' Name is widened to 50 in the 15.27 step and its Address to 100 in the 16.13 step.
            Command.CommandText = "CREATE TABLE ESTIMATE(EstNumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, Name VARCHAR(30), TIN VARCHAR(15), ContactNumber VARCHAR(13), Address VARCHAR(75), DiscountTotal FLOAT, VAT FLOAT, Discount FLOAT, Total FLOAT, Present SMALLINT, RoundOff FLOAT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Deleting an estimate deletes its lines. Later steps add ProductAmount, PStatus, MRP,
            ' HSN, cess, DiscountPercent and Batch to these lines, as they do for the other line
            ' tables.
            Command.CommandText = "CREATE TABLE ESTIMATEITEMS(EstNumber VARCHAR(10), Category VARCHAR(50), Rate FLOAT, Qty FLOAT, Unit VARCHAR(15), VAT FLOAT, Discount FLOAT, Amount FLOAT, UnitValue FLOAT, VATPercent FLOAT, ItemCode VARCHAR(20), ItemSpec VARCHAR(110), CONSTRAINT FK_ESTIMATEITEMS_ESTIMATE FOREIGN KEY (EstNumber) REFERENCES ESTIMATE(EstNumber) ON DELETE CASCADE)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE FORMAT ADD DefaultCustomer VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET DefaultCustomer='CASH'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.21'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.21"
        End If

        If VersionNumber = "15.21" Then
            ' Converting to BIT turns any nonzero value into 1 and keeps 0 and NULL as they are.
            Command.CommandText = "ALTER TABLE TAXINVOICE ALTER COLUMN Present BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN Present BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN Present BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN Present BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' ESTIMATE was created with a SMALLINT Present in the previous step, so it is
            ' converted along with the older tables.
            Command.CommandText = "ALTER TABLE ESTIMATE ALTER COLUMN Present BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ITEMS ALTER COLUMN Present BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SUBITEMS ALTER COLUMN Present BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' COMPANY is keyed by the integer CompID and starts empty. Its Present flag is BIT
            ' from the start, unlike the tables converted above.
            Command.CommandText = "CREATE TABLE COMPANY(CompID INT PRIMARY KEY, CompName VARCHAR(30), Present BIT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Only the value set in the 15.20 step is changed; a default the user has already
            ' edited stays.
            Command.CommandText = "UPDATE FORMAT SET DefaultCustomer='Customer' WHERE DefaultCustomer LIKE 'CASH'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' AutoItemCode is a BIT setting, and the statement below sets it for every FORMAT row.
            Command.CommandText = "ALTER TABLE FORMAT ADD AutoItemCode BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' SQL Server converts the string 'True' to 1 for a BIT column.
            Command.CommandText = "UPDATE FORMAT SET AutoItemCode='True'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.22'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.22"
        End If

        If VersionNumber = "15.22" Then
            ' Minimize is stored as text of up to five characters rather than as BIT, so it takes
            ' 'No' here. DisplayPRateColumn and DisplayPStatus in the 15.29 step follow the same
            ' pattern with 'Yes' and 'No'.
            Command.CommandText = "ALTER TABLE FORMAT ADD Minimize VARCHAR(5)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET Minimize='No'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' LIKE with no wildcard compares the whole value, so only formats whose BillSize is
            ' exactly 'RollSmall' are renamed. In the 16.30 step every BillSize other than 'A4',
            ' 'Default' and 'A6' becomes 'A5', 'Roll Small' included.
            Command.CommandText = "UPDATE FORMATPRINT SET BillSize='Roll Small' WHERE BillSize LIKE 'RollSmall'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.23'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.23"
        End If

        If VersionNumber = "15.23" Then
            Command.CommandText = "UPDATE VERSION SET VersionCount='15.24'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.24"
        End If

        If VersionNumber = "15.24" Then
            ' Existing dates gain a midnight time. The 15.30 step later cuts times back to
            ' midnight while keeping DATETIME.
            Command.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN BillTime DATETIME"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN BillTime DATETIME"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN BillTime DATETIME"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.25'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.25"
        End If

        If VersionNumber = "15.25" Then
            ' UnitValue for estimate lines is rebuilt in three passes. First every line gets 0.
            ' Then lines whose Category names a known item get 1. Finally, where UNITCONVERSION
            ' has an entry for that item and unit, UnitValue becomes Qty divided by the conversion
            ' value, so Qty 24 in a unit with value 12 gives 2. Later passes overwrite earlier
            ' ones, and all three must finish before ProductAmount below reads UnitValue.
            Command.CommandText = "UPDATE ESTIMATEITEMS SET UnitValue=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATEITEMS SET UnitValue=1 WHERE Category IN(SELECT Name FROM ITEMS)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' A matching UNITCONVERSION row with UnitValue 0 makes this statement fail with a
            ' divide-by-zero error.
            Command.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.UnitValue=ESTIMATEITEMS.Qty/U.UnitValue FROM UNITCONVERSION U WHERE U.Name LIKE ESTIMATEITEMS.Category AND U.Unit LIKE ESTIMATEITEMS.Unit"
            ' Category and Unit are used as LIKE patterns here, so a % or _ in either widens the
            ' match. When several UNITCONVERSION rows match one line, which one supplies the value
            ' is not defined.
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATEITEMS ADD ProductAmount FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Same ProductAmount rule as for invoice lines in the 14.82 step, computed from the
            ' UnitValue rebuilt just above.
            Dim VatMethod As String = "Exclusive"
            Command.CommandText = "SELECT OutputVATMethod FROM FORMAT"
            Reader = Command.ExecuteReader
            If Reader.Read Then
                VatMethod = Reader.Item("OutputVATMethod").ToString
            End If
            Reader.Close()
            Command.Dispose()

            If VatMethod = "Exclusive" Then
                Command.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.ProductAmount=(((ESTIMATEITEMS.VATPercent+100)/100)*ISNULL(SUBITEMS.PurchasePrice,0)*ESTIMATEITEMS.UnitValue) FROM ESTIMATEITEMS JOIN SUBITEMS ON SUBITEMS.ItemCode=ESTIMATEITEMS.ItemCode WHERE ESTIMATEITEMS.ItemCode NOT LIKE ''"
                Command.ExecuteNonQuery()
                Command.Dispose()

                Command.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.ProductAmount=(((ESTIMATEITEMS.VATPercent+100)/100)*ISNULL(ITEMS.PurchasePrice,0)*ESTIMATEITEMS.UnitValue) FROM ESTIMATEITEMS JOIN ITEMS ON ITEMS.Name=ESTIMATEITEMS.Category WHERE ESTIMATEITEMS.ProductAmount IS NULL"
                Command.ExecuteNonQuery()
                Command.Dispose()
            Else
                Command.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.ProductAmount=(ISNULL(SUBITEMS.PurchasePrice,0)*ESTIMATEITEMS.UnitValue) FROM ESTIMATEITEMS JOIN SUBITEMS ON SUBITEMS.ItemCode=ESTIMATEITEMS.ItemCode WHERE ESTIMATEITEMS.ItemCode NOT LIKE ''"
                Command.ExecuteNonQuery()
                Command.Dispose()

                Command.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.ProductAmount=(ISNULL(ITEMS.PurchasePrice,0)*ESTIMATEITEMS.UnitValue) FROM ESTIMATEITEMS JOIN ITEMS ON ITEMS.Name=ESTIMATEITEMS.Category WHERE ESTIMATEITEMS.ProductAmount IS NULL"
                Command.ExecuteNonQuery()
                Command.Dispose()
            End If

            Command.CommandText = "UPDATE ESTIMATEITEMS SET ProductAmount=0 WHERE ProductAmount IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.26'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.26"
        End If

        If VersionNumber = "15.26" Then
            ' Every FORMAT row gets QtyDecimal 3 and AutoAmount 1. The 17.35 and 17.51 steps later
            ' add PRateDecimal and SRateDecimal beside QtyDecimal, and both of those start at 2.
            Command.CommandText = "ALTER TABLE FORMAT ADD QtyDecimal SMALLINT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET QtyDecimal=3"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE FORMAT ADD AutoAmount BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET AutoAmount=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.27'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.27"
        End If

        If VersionNumber = "15.27" Then
            ' Columns in a primary key cannot be altered. So each key is dropped, the name column
            ' is widened to 50 and made NOT NULL, and the key is added again under its old name.
            ' Making a column NOT NULL fails if it holds a NULL.
            Command.CommandText = "ALTER TABLE CLIENTS DROP CONSTRAINT PK_CLIENTS"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Widening to 50 and forbidding NULL happen in one statement. A client with a NULL
            ' Name makes it fail, and that rolls back every step of the call.
            Command.CommandText = "ALTER TABLE CLIENTS ALTER COLUMN Name VARCHAR(50) NOT NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The name PK_CLIENTS is free again because the old constraint was dropped above.
            ' Re-adding it fails if two clients share a name, since the key is on Name alone.
            Command.CommandText = "ALTER TABLE CLIENTS ADD CONSTRAINT PK_CLIENTS PRIMARY KEY(Name)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE DISTRIBUTOR DROP CONSTRAINT PK_DISTRIBUTOR"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE DISTRIBUTOR ALTER COLUMN Name VARCHAR(50) NOT NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE DISTRIBUTOR ADD CONSTRAINT PK_DISTRIBUTOR PRIMARY KEY(Name)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RECEIPT DROP CONSTRAINT PK_RECEIPT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' RECEIPT's key is rebuilt on (ClientName, ID) after the widening. It stays that way
            ' until the 15.50 step drops it and keys receipts by EntryNumber.
            Command.CommandText = "ALTER TABLE RECEIPT ALTER COLUMN ClientName VARCHAR(50) NOT NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RECEIPT ADD CONSTRAINT PK_RECEIPT PRIMARY KEY(ClientName, ID)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT DROP CONSTRAINT PK_PAYMENT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' PAYMENT gets the same treatment, keyed on (DistributorName, ID) until the 15.50 step
            ' rekeys it by EntryNumber.
            Command.CommandText = "ALTER TABLE PAYMENT ALTER COLUMN DistributorName VARCHAR(50) NOT NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT ADD CONSTRAINT PK_PAYMENT PRIMARY KEY(DistributorName, ID)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' No constraint is dropped before these five statements, unlike the ones above. The
            ' header Name columns reach the width of 50 that the client and distributor names now
            ' have.
            Command.CommandText = "ALTER TABLE TAXINVOICE ALTER COLUMN Name VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATE ALTER COLUMN Name VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN Name VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN Name VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN Name VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' EstFooter uses the TEXT type, and SrvFooter, added in the 18.20 step, uses the same
            ' type.
            Command.CommandText = "ALTER TABLE FORMATPRINT ADD EstFooter TEXT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Estimates start with the same footer as bills.
            Command.CommandText = "UPDATE FORMATPRINT SET EstFooter=Footer"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.28'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.28"
        End If

        If VersionNumber = "15.28" Then
            ' Purchase lines whose code no longer exists in SUBITEMS are blanked. Lines with a
            ' NULL code are left alone here, because NOT IN is not true for NULL; they become ''
            ' in the 16.35 step.
            Command.CommandText = "UPDATE PURCHASEITEMS SET ItemCode='' WHERE ItemCode NOT IN(SELECT ItemCode FROM SUBITEMS)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' SpecTemplate allows twenty characters and starts empty in every FORMAT row.
            Command.CommandText = "ALTER TABLE FORMAT ADD SpecTemplate VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET SpecTemplate=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.29'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.29"
        End If

        If VersionNumber = "15.29" Then
            ' The value is stored as 'Yes' or 'No' text in five characters, like Minimize from the
            ' 15.22 step.
            Command.CommandText = "ALTER TABLE FORMAT ADD DisplayPRateColumn VARCHAR(5)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET DisplayPRateColumn='Yes'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' PStatus goes on all five line tables that exist here, at six characters. 'Priced',
            ' filled below, uses all six.
            Command.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD PStatus VARCHAR(6)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATEITEMS ADD PStatus VARCHAR(6)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEITEMS ADD PStatus VARCHAR(6)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD PStatus VARCHAR(6)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALESITEMS ADD PStatus VARCHAR(6)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICEITEMS SET PStatus='Priced'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATEITEMS SET PStatus='Priced'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEITEMS SET PStatus='Priced'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASEITEMS SET PStatus='Priced'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALESITEMS SET PStatus='Priced'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' DisplayPStatus starts as 'No' and is dropped again in the 17.25 step.
            Command.CommandText = "ALTER TABLE FORMAT ADD DisplayPStatus VARCHAR(5)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET DisplayPStatus='No'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Existing receipts are recorded as Debit, and payments further down as Credit.
            Command.CommandText = "ALTER TABLE RECEIPT ADD CrDr VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RECEIPT SET CrDr='Debit'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT ADD CrDr VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PAYMENT SET CrDr='Credit'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The item tables are dropped before CASHBILL, so no foreign key from them can block
            ' dropping it.
            Command.CommandText = "DROP TABLE CASHBILLOTHERITEMS"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "DROP TABLE CASHBILLITEMS"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "DROP TABLE CASHBILL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.30'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.30"
        End If

        If VersionNumber = "15.30" Then
            ' CONVERT to DATE removes the time part; stored back into DATETIME, the value becomes
            ' midnight of the same day.
            Command.CommandText = "UPDATE PURCHASE SET BillTime=CONVERT(DATE, BillTime)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE SET BillTime=CONVERT(DATE, BillTime)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET BillTime=CONVERT(DATE, BillTime)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.31'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.31"
        End If

        If VersionNumber = "15.31" Then
            ' ESTIMATE gets Reference here. SALESORDER, created in the 16.33 step, has the same
            ' column from the start.
            Command.CommandText = "ALTER TABLE ESTIMATE ADD Reference VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATE SET Reference=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.32'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.32"
        End If

        If VersionNumber = "15.32" Then
            Command.CommandText = "ALTER TABLE ITEMS ADD MRP FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SUBITEMS ADD MRP FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' MRP starts equal to the sales price for items, and equal to the line Rate for the
            ' bill lines below.
            Command.CommandText = "UPDATE ITEMS SET MRP=SalesPrice"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SUBITEMS SET MRP=SalesPrice"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Invoice, estimate and purchase lines get MRP here. Return sales lines get it in the
            ' 16.11 step, also copied from Rate.
            Command.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD MRP FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATEITEMS ADD MRP FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEITEMS ADD MRP FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICEITEMS SET MRP=Rate"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATEITEMS SET MRP=Rate"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEITEMS SET MRP=Rate"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' PricingMode allows ten characters, and 'S.Rate' uses six.
            Command.CommandText = "ALTER TABLE FORMAT ADD PricingMode VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The value 'S.Rate' is renamed to 'S. Rate' in the 17.12 step.
            Command.CommandText = "UPDATE FORMAT SET PricingMode='S.Rate'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='15.50'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "15.50"
        End If

        If VersionNumber = "15.50" Then
            ' EntryNumber is added as VARCHAR(10) and holds NULL until the year is written below.
            Command.CommandText = "ALTER TABLE RECEIPT ADD EntryNumber VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Each receipt first gets the starting year of its fiscal year. Months 1 to 3 count as
            ' the year before; months 4 to 12 count as their own year. The integer year is stored
            ' as four-digit text in the VARCHAR column.
            Command.CommandText = "UPDATE RECEIPT SET EntryNumber=CASE WHEN DATEPART(mm,ReceiptDate)<4 THEN DATEPART(yyyy,ReceiptDate)-1 ELSE DATEPART(yyyy,ReceiptDate) END"
            ' A receipt with a NULL ReceiptDate gets NULL here. Appending zeros keeps it NULL, and
            ' so does the numbering, because its subquery finds no row equal to NULL. Making
            ' EntryNumber NOT NULL further down then fails, and the whole call is rolled back.
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Appends six zeros as text, which turns the year into the ten-character base Y000000
            ' and fills VARCHAR(10). This has to run after the year is written and before the row
            ' numbers are added.
            Command.CommandText = "UPDATE RECEIPT SET EntryNumber=EntryNumber+'000000'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Numbers the entries of each fiscal-year group 1, 2, 3 and so on in ReceiptDate
            ' order, and adds that number to the group's base. The third receipt in the group
            ' whose base is Y000000 gets Y000003. Each row finds its own number through ClientName
            ' and ID, which are the columns of PK_RECEIPT until it is dropped below. Within one
            ' UPDATE the subquery still sees the base value written by the statement above for
            ' every row, so each group is numbered from 1. Receipts with the same date get
            ' distinct numbers, but their order among themselves is not defined. A group of more
            ' than 999999 receipts would carry into the year digits.
            Command.CommandText = "UPDATE R SET R.EntryNumber=CAST(R.EntryNumber AS BIGINT)+(SELECT RW FROM (SELECT ClientName AS ClientName, ROW_NUMBER() OVER(ORDER BY ReceiptDate) AS RW, ID AS ID FROM RECEIPT WHERE EntryNumber=R.EntryNumber)X WHERE ClientName LIKE R.ClientName AND ID=R.ID) FROM RECEIPT R"
            ' R.ClientName is used as a LIKE pattern. A name containing % or _ can match another
            ' receipt in the same group that has the same ID, and the subquery then returns two
            ' rows and the statement fails.
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' PK_RECEIPT covers ClientName and ID, so it has to go before the ID column can be
            ' dropped. Adding the new key fails if any two receipts ended up with the same
            ' EntryNumber.
            Command.CommandText = "ALTER TABLE RECEIPT DROP CONSTRAINT PK_RECEIPT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' PK_RECEIPT was dropped just above, so no constraint still uses ID and the column can
            ' go.
            Command.CommandText = "ALTER TABLE RECEIPT DROP COLUMN ID"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' A primary key column cannot allow NULL, so EntryNumber is made NOT NULL before the
            ' key is added.
            Command.CommandText = "ALTER TABLE RECEIPT ALTER COLUMN EntryNumber VARCHAR(10) NOT NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RECEIPT ADD CONSTRAINT PK_RECEIPT PRIMARY KEY(EntryNumber)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Payments get the same fiscal-year numbering as receipts above. Here the order is by
            ' PaymentDate, and each row is matched back through DistributorName and ID, which are
            ' the columns of PK_PAYMENT at this point.
            Command.CommandText = "ALTER TABLE PAYMENT ADD EntryNumber VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Payments follow the same rule as receipts. Months 1 to 3 give the previous year and
            ' other months their own year. A NULL PaymentDate stays NULL and makes the NOT NULL
            ' change below fail.
            Command.CommandText = "UPDATE PAYMENT SET EntryNumber=CASE WHEN DATEPART(mm,PaymentDate)<4 THEN DATEPART(yyyy,PaymentDate)-1 ELSE DATEPART(yyyy,PaymentDate) END"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PAYMENT SET EntryNumber=EntryNumber+'000000'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' DistributorName is used as a LIKE pattern here, as ClientName is for receipts, and a
            ' % or _ in a name has the same effect.
            Command.CommandText = "UPDATE R SET R.EntryNumber=CAST(R.EntryNumber AS BIGINT)+(SELECT RW FROM (SELECT DistributorName AS DistributorName, ROW_NUMBER() OVER(ORDER BY PaymentDate) AS RW, ID AS ID FROM PAYMENT WHERE EntryNumber=R.EntryNumber)X WHERE DistributorName LIKE R.DistributorName AND ID=R.ID) FROM PAYMENT R"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT DROP CONSTRAINT PK_PAYMENT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT DROP COLUMN ID"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT ALTER COLUMN EntryNumber VARCHAR(10) NOT NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT ADD CONSTRAINT PK_PAYMENT PRIMARY KEY(EntryNumber)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.10'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.10"
        End If

        If VersionNumber = "16.10" Then
            ' Topic goes on the four bill tables that exist here and starts empty. ESTIMATE gets
            ' none.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD Topic VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ADD Topic VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ADD Topic VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD Topic VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICE SET Topic=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASE SET Topic=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE SET Topic=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET Topic=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' EDITTOPIC starts empty, and its NOT NULL primary key keeps one row per topic. Unlike
            ' EDITEXP in the 16.12 step, it is not filled from existing bills.
            Command.CommandText = "CREATE TABLE EDITTOPIC(Topic VARCHAR(50) NOT NULL PRIMARY KEY)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.11'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.11"
        End If

        If VersionNumber = "16.11" Then
            ' Return sales lines get the MRP column that the other line tables got in the 15.32
            ' step, also starting equal to Rate.
            Command.CommandText = "ALTER TABLE RETURNSALESITEMS ADD MRP FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALESITEMS SET MRP=Rate"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.12'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.12"
        End If

        If VersionNumber = "16.12" Then
            ' Exp allows fifty characters. A longer Category in EXPENSE makes the insert below
            ' fail and rolls back the call.
            Command.CommandText = "CREATE TABLE EDITEXP(Exp VARCHAR(50) NOT NULL PRIMARY KEY)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' EDITEXP starts with every expense category in use. DISTINCT keeps the primary key
            ' unique, and a NULL Category would fail the insert because Exp is NOT NULL.
            Command.CommandText = "INSERT INTO EDITEXP SELECT DISTINCT(Category) FROM EXPENSE"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.13'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.13"
        End If

        If VersionNumber = "16.13" Then
            ' Address widths go from 75 to 100 on the client, distributor and five header tables.
            ' BankNote goes from 20 to 50 on the eight tables that got it in the 15.18 step.
            ' Widening keeps every stored value.
            Command.CommandText = "ALTER TABLE CLIENTS ALTER COLUMN Address VARCHAR(100)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE DISTRIBUTOR ALTER COLUMN Address VARCHAR(100)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TAXINVOICE ALTER COLUMN Address VARCHAR(100)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATE ALTER COLUMN Address VARCHAR(100)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN Address VARCHAR(100)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN Address VARCHAR(100)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN Address VARCHAR(100)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TAXINVOICE ALTER COLUMN BankNote VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN BankNote VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN BankNote VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN BankNote VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE ALTER COLUMN BankNote VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RECEIPT ALTER COLUMN BankNote VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT ALTER COLUMN BankNote VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE BANK ALTER COLUMN BankNote VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' PaymentMode allows five characters, enough for 'Cash'. AutoSaveCustomer is BIT and
            ' starts at 0.
            Command.CommandText = "ALTER TABLE FORMAT ADD PaymentMode VARCHAR(5), AutoSaveCustomer BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET PaymentMode='Cash', AutoSaveCustomer=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.14'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.14"
        End If

        If VersionNumber = "16.14" Then
            ' MEMBERS is keyed by CardNumber and starts empty. Invoices and sales returns refer to
            ' a member only through the CardNumber column added below, with no foreign key.
            Command.CommandText = "CREATE TABLE MEMBERS(Name VARCHAR(30), CardNumber VARCHAR(20) PRIMARY KEY NOT NULL, Mobile VARCHAR(10), Gender VARCHAR(10), Email VARCHAR(50), TIN VARCHAR(15), PointRatio FLOAT, DOB DATE, DOA DATE, Address VARCHAR(100))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TAXINVOICE ADD CardNumber VARCHAR(20), Redeem FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD CardNumber VARCHAR(20), Redeem FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Every existing invoice gets an empty CardNumber and a Redeem of 0, and every sales
            ' return gets the same in the next statement.
            Command.CommandText = "UPDATE TAXINVOICE SET CardNumber='', Redeem=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET CardNumber='', Redeem=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Membership starts at 1 for every user. The 16.36 step turns it into BIT along with
            ' the other rights.
            Command.CommandText = "ALTER TABLE BILLUSER ADD Membership SMALLINT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE BILLUSER SET Membership=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' MEMBERSHIPMASTER starts empty. BARCODEMASTER, created in the 16.21 step, has the
            ' same three columns.
            Command.CommandText = "CREATE TABLE MEMBERSHIPMASTER(RegTime DATETIME, PDKey VARCHAR(15), PCDKey VARCHAR(20))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.15'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.15"
        End If

        If VersionNumber = "16.15" Then
            ' ChangeDate is a BIT right, set by the statement below.
            Command.CommandText = "ALTER TABLE BILLUSER ADD ChangeDate BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' At first, only the user named 'Admin' may change dates.
            Command.CommandText = "UPDATE BILLUSER SET ChangeDate=(CASE WHEN UserName LIKE 'Admin' THEN 1 ELSE 0 END)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.20'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.20"
        End If

        If VersionNumber = "16.20" Then
            ' EstHead allows ten characters, and 'QUOTATION' uses nine.
            Command.CommandText = "ALTER TABLE FORMAT ADD EstHead VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET EstHead='QUOTATION'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.21'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.21"
        End If

        If VersionNumber = "16.21" Then
            Command.CommandText = "CREATE TABLE BARCODEMASTER(RegTime DATETIME, PDKey VARCHAR(15), PCDKey VARCHAR(20))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.22'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.22"
        End If

        If VersionNumber = "16.22" Then
            ' OpenFlag goes on the five header tables that exist here, and every existing header
            ' gets 0. SALESORDER and PURCHASEORDER have it from their creation in the 16.33 step.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD OpenFlag BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATE ADD OpenFlag BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ADD OpenFlag BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ADD OpenFlag BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD OpenFlag BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICE SET OpenFlag=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATE SET OpenFlag=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASE SET OpenFlag=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE SET OpenFlag=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET OpenFlag=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.23'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.23"
        End If

        If VersionNumber = "16.23" Then
            ' AutoQty starts at 0, unlike AutoAmount from the 15.26 step, which starts at 1.
            Command.CommandText = "ALTER TABLE FORMAT ADD AutoQty BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET AutoQty=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.24'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.24"
        End If

        If VersionNumber = "16.24" Then
            ' These four columns exist only until the 17.19 step drops them. Until then every
            ' subitem holds '' and 0 in them.
            Command.CommandText = "ALTER TABLE SUBITEMS ADD SUnit VARCHAR(15), SUnitValue FLOAT, SUnitSRate FLOAT, SUnitMRP FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SUBITEMS SET SUnit='', SUnitValue=0, SUnitSRate=0, SUnitMRP=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' AutoBackup starts at 1 in every FORMAT row.
            Command.CommandText = "ALTER TABLE FORMAT ADD AutoBackup BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET AutoBackup=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.25'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.25"
        End If

        If VersionNumber = "16.25" Then
            ' Attributes is widened before the 16.30 step rewrites it to 'Roll Max', which is
            ' eight characters.
            Command.CommandText = "ALTER TABLE FORMATPRINT ALTER COLUMN Attributes VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' ShowZeroStock starts at 1.
            Command.CommandText = "ALTER TABLE FORMAT ADD ShowZeroStock BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET ShowZeroStock=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.30'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.30"
        End If

        If VersionNumber = "16.30" Then
            ' Every BillSize other than 'A4' and 'Default', including NULL, becomes 'A5', except 'A6'
            ' on a roll printer, which is kept for the roll mapping below.
            Command.CommandText = "UPDATE FORMATPRINT SET BillSize=CASE(BillSize) WHEN 'A4' THEN 'A4' WHEN 'Default' THEN 'A4' WHEN 'A6' THEN CASE WHEN Attributes LIKE 'Roll%' THEN 'A6' ELSE 'A5' END ELSE 'A5' END"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Runs on BillSize as rewritten by the statement above. It applies only to formats
            ' whose Attributes start with 'Roll', and all of those become 'Roll Max'.
            Command.CommandText = "UPDATE FORMATPRINT SET Attributes='Roll Max', BillSize=CASE(BillSize) WHEN 'A6' THEN 'S' WHEN 'A5' THEN 'L' ELSE 'XL' END WHERE Attributes LIKE 'Roll%'"
            ' Traced through both statements on a roll format, 'A6' stays 'A6' and becomes 'S',
            ' 'A4' and 'Default' both become 'A4' and then 'XL', and any other size becomes 'A5'
            ' and then 'L'. On a format that is not a roll, 'A6' ends as 'A5'.
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.31'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.31"
        End If

        If VersionNumber = "16.31" Then
            ' SRate is a new rate column on purchase lines. It is NULL until the reset below.
            Command.CommandText = "ALTER TABLE PURCHASEITEMS ADD SRate FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Both rates are reset to 0 first, so purchase lines with no matching subitem end as 0
            ' rather than keeping the MRP copied from Rate in the 15.32 step.
            Command.CommandText = "UPDATE PURCHASEITEMS SET SRate=0, MRP=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The line's ItemCode is the LIKE pattern here. An empty code matches only an empty
            ' SUBITEMS code, and a code with % or _ can match several subitems, in which case
            ' which one is used is not defined. ISNULL turns a missing price into 0.
            Command.CommandText = "UPDATE PURCHASEITEMS SET PURCHASEITEMS.SRate=ISNULL(S.SalesPrice,0), PURCHASEITEMS.MRP=ISNULL(S.MRP,0) FROM SUBITEMS S WHERE S.ItemCode LIKE PURCHASEITEMS.ItemCode"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' BillMode starts as BIT 0. The 16.35 step turns it into text, and the 17.10 step
            ' widens it to ten characters.
            Command.CommandText = "ALTER TABLE FORMAT ADD BillMode BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET BillMode=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.32'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.32"
        End If

        If VersionNumber = "16.32" Then
            ' Returned lines are keyed to the invoice's BillNumber and deleted with it. The 17.55
            ' and 17.56 steps move these rows into RETURNSALES, and the table is then dropped.
            Command.CommandText = "CREATE TABLE TAXINVOICERETURNITEMS(BillNumber VARCHAR(10) FOREIGN KEY REFERENCES TAXINVOICE(BillNumber) ON DELETE CASCADE, Category VARCHAR(50), Rate FLOAT, Qty FLOAT, Unit VARCHAR(15), VAT FLOAT, Discount FLOAT, Amount FLOAT, UnitValue FLOAT, VatPercent FLOAT, ItemCode VARCHAR(20), ItemSpec VARCHAR(110), ProductAmount FLOAT, PStatus VARCHAR(6), MRP FLOAT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.33'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.33"
        End If

        If VersionNumber = "16.33" Then
            ' The order headers are created with the widths and flags the older headers have
            ' reached by now: Name 50, Address 100, Present as BIT, and OpenFlag. Only SALESORDER
            ' has Reference.
            Command.CommandText = "CREATE TABLE SALESORDER(SONumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, Name VARCHAR(50), TIN VARCHAR(15), ContactNumber VARCHAR(13), Address VARCHAR(100), DiscountTotal FLOAT, VAT FLOAT, Discount FLOAT, Total FLOAT, Present BIT, RoundOff FLOAT, Reference VARCHAR(30), OpenFlag BIT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' SALESORDERITEMS has ProductAmount, PStatus and MRP from the start, which the older
            ' line tables got in earlier steps. PURCHASEORDERITEMS below has SRate instead of
            ' ProductAmount.
            Command.CommandText = "CREATE TABLE SALESORDERITEMS(SONumber VARCHAR(10), Category VARCHAR(50), Rate FLOAT, Qty FLOAT, Unit VARCHAR(15), VAT FLOAT, Discount FLOAT, Amount FLOAT, UnitValue FLOAT, VATPercent FLOAT, ItemCode VARCHAR(20), ItemSpec VARCHAR(110), ProductAmount FLOAT, PStatus VARCHAR(6), MRP FLOAT, CONSTRAINT FK_SALESORDERITEMS_SALESORDER FOREIGN KEY (SONumber) REFERENCES SALESORDER(SONumber) ON DELETE CASCADE)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "CREATE TABLE PURCHASEORDER(PONumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, Name VARCHAR(50), TIN VARCHAR(15), ContactNumber VARCHAR(13), Address VARCHAR(100), DiscountTotal FLOAT, VAT FLOAT, Discount FLOAT, Total FLOAT, Present BIT, RoundOff FLOAT, OpenFlag BIT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "CREATE TABLE PURCHASEORDERITEMS(PONumber VARCHAR(10), Category VARCHAR(50), Rate FLOAT, Qty FLOAT, Unit VARCHAR(15), VAT FLOAT, Discount FLOAT, Amount FLOAT, UnitValue FLOAT, VATPercent FLOAT, ItemCode VARCHAR(20), ItemSpec VARCHAR(110), PStatus VARCHAR(6), MRP FLOAT, SRate FLOAT, CONSTRAINT FK_PURCHASEORDERITEMS_PURCHASEORDER FOREIGN KEY (PONumber) REFERENCES PURCHASEORDER(PONumber) ON DELETE CASCADE)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.35'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.35"
        End If

        If VersionNumber = "16.35" Then
            ' NULL codes become '' so that later code checks written as LIKE '' include these
            ' lines; NULL never matches LIKE.
            Command.CommandText = "UPDATE TAXINVOICEITEMS SET ItemCode='' WHERE ItemCode IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEITEMS SET ItemCode='' WHERE ItemCode IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASEITEMS SET ItemCode='' WHERE ItemCode IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALESITEMS SET ItemCode='' WHERE ItemCode IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATEITEMS SET ItemCode='' WHERE ItemCode IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' BIT converts to VARCHAR as '1' or '0', which the next statement maps to 'Fast' or
            ' 'Normal'; NULL also becomes 'Normal'. 'Normal' fills all six characters.
            Command.CommandText = "ALTER TABLE FORMAT ALTER COLUMN BillMode VARCHAR(6)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET BillMode=CASE WHEN BillMode='1' THEN 'Fast' ELSE 'Normal' END"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.36'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.36"
        End If

        If VersionNumber = "16.36" Then
            ' SMALLINT rights become BIT, with nonzero values turning into 1.
            Command.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN Billing BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN OtherTrans BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN Editing BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN TransReport BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN Accounts BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN Msg BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE BILLUSER ALTER COLUMN Membership BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' EstMaking is BIT from the start and begins at 1 for every user.
            Command.CommandText = "ALTER TABLE BILLUSER ADD EstMaking BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE BILLUSER SET EstMaking=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.40'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.40"
        End If

        If VersionNumber = "16.40" Then
            ' SOHead allows fifteen characters, and 'SALES ORDER' uses eleven. AutoNewInvoice
            ' starts at 0.
            Command.CommandText = "ALTER TABLE FORMAT ADD SOHead VARCHAR(15), AutoNewInvoice BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET SOHead='SALES ORDER', AutoNewInvoice=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.45'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.45"
        End If

        If VersionNumber = "16.45" Then
            ' Header discount and VAT totals are rebuilt from the sums of their lines. Headers
            ' with no lines are not in the inner join and keep their values, and ISNULL turns
            ' all-NULL line sums into 0.
            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM TAXINVOICE T INNER JOIN (SELECT BillNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM TAXINVOICEITEMS GROUP BY BillNumber)I ON I.BillNumber=T.BillNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM ESTIMATE T INNER JOIN (SELECT EstNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM ESTIMATEITEMS GROUP BY EstNumber)I ON I.EstNumber=T.EstNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM PURCHASE T INNER JOIN (SELECT PurchaseNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM PURCHASEITEMS GROUP BY PurchaseNumber)I ON I.PurchaseNumber=T.PurchaseNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM RETURNPURCHASE T INNER JOIN (SELECT ReturnPurchaseNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM RETURNPURCHASEITEMS GROUP BY ReturnPurchaseNumber)I ON I.ReturnPurchaseNumber=T.ReturnPurchaseNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM RETURNSALES T INNER JOIN (SELECT ReturnSalesNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM RETURNSALESITEMS GROUP BY ReturnSalesNumber)I ON I.ReturnSalesNumber=T.ReturnSalesNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM PURCHASEORDER T INNER JOIN (SELECT PONumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM PURCHASEORDERITEMS GROUP BY PONumber)I ON I.PONumber=T.PONumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM SALESORDER T INNER JOIN (SELECT SONumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM SALESORDERITEMS GROUP BY SONumber)I ON I.SONumber=T.SONumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.50'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.50"
        End If

        If VersionNumber = "16.50" Then
            ' The note on stock adjustments allows fifty characters and starts empty.
            Command.CommandText = "ALTER TABLE STOCKADJUST ADD Note VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE STOCKADJUST SET Note=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.60'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.60"
        End If

        If VersionNumber = "16.60" Then
            Command.CommandText = "ALTER TABLE BILLUSER ADD Purchase BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The new purchase right starts equal to OtherTrans.
            Command.CommandText = "UPDATE BILLUSER SET Purchase=OtherTrans"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.65'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.65"
        End If

        If VersionNumber = "16.65" Then
            ' The seven statements of the 16.45 step run again. In a call that runs both steps
            ' they change nothing, since no line changes in between. A database stored at 16.65
            ' gets its header totals rebuilt from its current lines.
            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM TAXINVOICE T INNER JOIN (SELECT BillNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM TAXINVOICEITEMS GROUP BY BillNumber)I ON I.BillNumber=T.BillNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM ESTIMATE T INNER JOIN (SELECT EstNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM ESTIMATEITEMS GROUP BY EstNumber)I ON I.EstNumber=T.EstNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM PURCHASE T INNER JOIN (SELECT PurchaseNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM PURCHASEITEMS GROUP BY PurchaseNumber)I ON I.PurchaseNumber=T.PurchaseNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM RETURNPURCHASE T INNER JOIN (SELECT ReturnPurchaseNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM RETURNPURCHASEITEMS GROUP BY ReturnPurchaseNumber)I ON I.ReturnPurchaseNumber=T.ReturnPurchaseNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM RETURNSALES T INNER JOIN (SELECT ReturnSalesNumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM RETURNSALESITEMS GROUP BY ReturnSalesNumber)I ON I.ReturnSalesNumber=T.ReturnSalesNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM PURCHASEORDER T INNER JOIN (SELECT PONumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM PURCHASEORDERITEMS GROUP BY PONumber)I ON I.PONumber=T.PONumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE T SET DiscountTotal=I.DiscountTotal, VAT=I.VATTotal FROM SALESORDER T INNER JOIN (SELECT SONumber, ISNULL(SUM(Discount),0) AS DiscountTotal, ISNULL(SUM(VAT),0) AS VATTotal FROM SALESORDERITEMS GROUP BY SONumber)I ON I.SONumber=T.SONumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.70'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.70"
        End If

        If VersionNumber = "16.70" Then
            ' AutoRoundOff starts at 1.
            Command.CommandText = "ALTER TABLE FORMAT ADD AutoRoundOff BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET AutoRoundOff=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.75'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.75"
        End If

        If VersionNumber = "16.75" Then
            ' SUBITEMS.ItemSpec is widened to fifty characters. STOCKADJUST and STOCKLOSS follow
            ' in the 17.24 step.
            Command.CommandText = "ALTER TABLE SUBITEMS ALTER COLUMN ItemSpec VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='16.80'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "16.80"
        End If

        If VersionNumber = "16.80" Then
            ' Removes subitems whose code starts with 'ZZZZZZ', unless their name still appears,
            ' with a blank or 'ZZZZZZ' code, in one of the item or stock tables listed. Every
            ' table in the list must exist at this version; TAXINVOICERETURNITEMS, SALESORDERITEMS
            ' and PURCHASEORDERITEMS were created in the 16.32 and 16.33 steps.
            Command.CommandText = "DELETE FROM SUBITEMS WHERE SUBITEMS.ItemCode LIKE 'ZZZZZZ%' AND SUBITEMS.ItemName NOT IN (SELECT T.Category FROM TAXINVOICEITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') UNION ALL SELECT T.Category FROM TAXINVOICERETURNITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') UNION ALL SELECT T.Category FROM ESTIMATEITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') UNION ALL SELECT T.Category FROM PURCHASEITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') UNION ALL SELECT T.Category FROM RETURNPURCHASEITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') UNION ALL SELECT T.Category FROM RETURNSALESITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') UNION ALL SELECT T.Category FROM SALESORDERITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') UNION ALL SELECT T.Category FROM PURCHASEORDERITEMS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') UNION ALL SELECT T.Category FROM STOCKLOSS T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%') UNION ALL SELECT T.Category FROM STOCKADJUST T WHERE T.Category LIKE SUBITEMS.ItemName AND (T.ItemCode LIKE '' OR T.ItemCode LIKE 'ZZZZZZ%'))"
            ' A subitem whose ItemName is NULL meets an empty NOT IN list, which counts as true,
            ' so it is deleted whenever its code starts with 'ZZZZZZ'.
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.10'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.10"
        End If

        If VersionNumber = "17.10" Then
            ' BillMode is widened from six to ten characters, the width PurchaseMode is added with
            ' below.
            Command.CommandText = "ALTER TABLE FORMAT ALTER COLUMN BillMode VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE FORMAT ADD PurchaseMode VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' PurchaseMode starts as 'Normal', the same text BillMode got for a 0 flag in the
            ' 16.35 step.
            Command.CommandText = "UPDATE FORMAT SET PurchaseMode='Normal'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.11'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.11"
        End If

        If VersionNumber = "17.11" Then
            ' Area, thirty characters, goes on the client and distributor lists and on all seven
            ' header tables, and starts empty everywhere.
            Command.CommandText = "ALTER TABLE CLIENTS ADD Area VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE CLIENTS SET Area=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE DISTRIBUTOR ADD Area VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE DISTRIBUTOR SET Area=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TAXINVOICE ADD Area VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICE SET Area=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATE ADD Area VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATE SET Area=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ADD Area VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASE SET Area=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ADD Area VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE SET Area=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD Area VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET Area=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEORDER ADD Area VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEORDER SET Area=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SALESORDER ADD Area VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SALESORDER SET Area=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.12'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.12"
        End If

        If VersionNumber = "17.12" Then
            Command.CommandText = "UPDATE FORMAT SET PricingMode='S. Rate' WHERE PricingMode LIKE 'S.Rate'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE CLIENTS ADD PriceMode VARCHAR(7)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' This UPDATE ... FROM FORMAT has no join condition, so every client takes PricingMode
            ' from the FORMAT row; this relies on FORMAT holding one row. It runs after the value
            ' is renamed to 'S. Rate', which is exactly the seven characters PriceMode allows.
            Command.CommandText = "UPDATE CLIENTS SET CLIENTS.PriceMode=FORMAT.PricingMode FROM FORMAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' StockAlert starts at 1, and so does VATBifur below.
            Command.CommandText = "ALTER TABLE FORMAT ADD StockAlert BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET StockAlert=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE FORMAT ADD VATBifur BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET VATBifur=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.13'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.13"
        End If

        If VersionNumber = "17.13" Then
            Command.CommandText = "UPDATE VERSION SET VersionCount='17.14'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.14"
        End If

        If VersionNumber = "17.14" Then
            ' QtyOnRate starts at 0.
            Command.CommandText = "ALTER TABLE FORMAT ADD QtyOnRate BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET QtyOnRate=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.15'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.15"
        End If

        If VersionNumber = "17.15" Then
            ' RefNumber on the two return tables allows fifteen characters, against ten on
            ' invoices. The 17.35 step widens both to twenty.
            Command.CommandText = "ALTER TABLE RETURNPURCHASE ADD RefNumber VARCHAR(15)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE Set RefNumber=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD RefNumber VARCHAR(15)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET RefNumber=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.16'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.16"
        End If

        If VersionNumber = "17.16" Then
            ' 'TAX INVOICE' uses eleven of the fifteen characters BillType allows.
            Command.CommandText = "ALTER TABLE FORMAT ADD BillType VARCHAR(15)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET BillType='TAX INVOICE'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.17'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.17"
        End If

        If VersionNumber = "17.17" Then
            Command.CommandText = "UPDATE VERSION SET VersionCount='17.18'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.18"
        End If

        If VersionNumber = "17.18" Then
            Command.CommandText = "UPDATE VERSION SET VersionCount='17.19'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.19"
        End If

        If VersionNumber = "17.19" Then
            ' InterState goes on all seven header tables and starts at 0 in each.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD InterState BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATE ADD InterState BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD InterState BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SALESORDER ADD InterState BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ADD InterState BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ADD InterState BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEORDER ADD InterState BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICE SET InterState=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATE SET InterState=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET InterState=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SALESORDER SET InterState=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASE SET InterState=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE SET InterState=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEORDER SET InterState=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' HSN, eight characters, goes on ITEMS, SUBITEMS, FEES and seven line tables, and
            ' every row gets ''. TAXINVOICERETURNITEMS is left out here and gets the column in the
            ' 17.20 step.
            Command.CommandText = "ALTER TABLE ITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SUBITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE FEES ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATEITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALESITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SALESORDERITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEORDERITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ITEMS SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SUBITEMS SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FEES SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICEITEMS SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATEITEMS SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALESITEMS SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SALESORDERITEMS SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEITEMS SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASEITEMS SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEORDERITEMS SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' This one statement drops the four columns added in the 16.24 step, and their values
            ' are not copied anywhere first.
            Command.CommandText = "ALTER TABLE SUBITEMS DROP COLUMN SUnit, SUnitValue, SUnitSRate, SUnitMRP"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.20'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.20"
        End If

        If VersionNumber = "17.20" Then
            ' The returned-items table gets the HSN column that the other line tables got one step
            ' earlier.
            Command.CommandText = "ALTER TABLE TAXINVOICERETURNITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICERETURNITEMS SET HSN=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' CASH has the same shape as BANK from the 14.84 step, with CashNote for its note. Its
            ' key (CashDate, ID) makes ID unique only within a date.
            Command.CommandText = "CREATE TABLE CASH(CashDate DATE, TransType VARCHAR(10), Amount FLOAT, ID SMALLINT, CashNote VARCHAR(50), PRIMARY KEY(CashDate, ID))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' HSN on SUBITEMS is dropped here and added again in the 17.22 step, where it is
            ' filled from ITEMS by name.
            Command.CommandText = "ALTER TABLE SUBITEMS DROP COLUMN HSN"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' SUBITEMS gets its own VAT column, filled from ITEMS below. INVENTORY later takes VAT
            ' from SUBITEMS.
            Command.CommandText = "ALTER TABLE SUBITEMS ADD VAT FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Subitems take their tax rate from the item with the same name; subitems with no such
            ' item keep NULL.
            Command.CommandText = "UPDATE SUBITEMS SET SUBITEMS.VAT=ITEMS.VAT FROM ITEMS WHERE ITEMS.Name=SUBITEMS.ItemName"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.21'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.21"
        End If

        If VersionNumber = "17.21" Then
            ' TIN on the two purchase headers is widened to fifteen characters, the width ESTIMATE
            ' and the order headers were created with.
            Command.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN TIN VARCHAR(15)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN TIN VARCHAR(15)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.22'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.22"
        End If

        If VersionNumber = "17.22" Then
            Command.CommandText = "ALTER TABLE SUBITEMS ADD HSN VARCHAR(8)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' ITEMS.HSN was set to '' in the 17.19 step, so a subitem gets '' unless its item
            ' holds another HSN by now. Subitems with no item of that name keep NULL. The
            ' subitem's name is the LIKE pattern, so a % or _ in it can match several items, and
            ' which one supplies HSN is then not defined.
            Command.CommandText = "UPDATE SUBITEMS SET SUBITEMS.HSN=ITEMS.HSN FROM ITEMS WHERE ITEMS.Name LIKE SUBITEMS.ItemName"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.23'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.23"
        End If

        If VersionNumber = "17.23" Then
            ' The shipping table has no primary key, so nothing limits a bill to one row, and
            ' deleting the bill deletes its rows. TRANSFEROUTSHIP in the 17.52 step has the same
            ' columns.
            Command.CommandText = "CREATE TABLE TAXINVOICESHIP(BillNumber VARCHAR(10) FOREIGN KEY REFERENCES TAXINVOICE(BillNumber) ON DELETE CASCADE, Name VARCHAR(50), Contact VARCHAR(13), TIN VARCHAR(15), Vehicle VARCHAR(15), Route SMALLINT, Address VARCHAR(100), Area VARCHAR(30))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.24'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.24"
        End If

        If VersionNumber = "17.24" Then
            ' ItemSpec on the two stock tables is brought to the fifty characters that SUBITEMS
            ' has had since the 16.75 step.
            Command.CommandText = "ALTER TABLE STOCKADJUST ALTER COLUMN ItemSpec VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE STOCKLOSS ALTER COLUMN ItemSpec VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' BillType is removed here and added again, with the same default, in the 17.45 step.
            Command.CommandText = "ALTER TABLE FORMAT DROP COLUMN BillType"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.25'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.25"
        End If

        If VersionNumber = "17.25" Then
            ' DisplayPStatus, added in the 15.29 step, is dropped here.
            Command.CommandText = "ALTER TABLE FORMAT DROP COLUMN DisplayPStatus"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' CessOption starts at 0. Cess then goes on ITEMS and SUBITEMS, and CessPercent with
            ' Cess goes on the eight line tables, all starting at 0.
            Command.CommandText = "ALTER TABLE FORMAT ADD CessOption BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET CessOption=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ITEMS ADD Cess FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SUBITEMS ADD Cess FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD CessPercent FLOAT, Cess FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TAXINVOICERETURNITEMS ADD CessPercent FLOAT, Cess FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATEITEMS ADD CessPercent FLOAT, Cess FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALESITEMS ADD CessPercent FLOAT, Cess FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SALESORDERITEMS ADD CessPercent FLOAT, Cess FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEITEMS ADD CessPercent FLOAT, Cess FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD CessPercent FLOAT, Cess FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEORDERITEMS ADD CessPercent FLOAT, Cess FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ITEMS SET Cess=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SUBITEMS SET Cess=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICEITEMS SET CessPercent=0, Cess=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICERETURNITEMS SET CessPercent=0, Cess=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATEITEMS SET CessPercent=0, Cess=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALESITEMS SET CessPercent=0, Cess=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SALESORDERITEMS SET CessPercent=0, Cess=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEITEMS SET CessPercent=0, Cess=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASEITEMS SET CessPercent=0, Cess=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEORDERITEMS SET CessPercent=0, Cess=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.30'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.30"
        End If

        If VersionNumber = "17.30" Then
            ' This foreign key requires SUBITEMS.ItemCode to be its primary key or unique.
            ' Deleting a subitem deletes its unit rows.
            Command.CommandText = "CREATE TABLE UNITCONV(ItemCode VARCHAR(20) FOREIGN KEY REFERENCES SUBITEMS(ItemCode) ON DELETE CASCADE, Unit VARCHAR(10), UnitValue FLOAT, PurchasePrice FLOAT, SalesPrice FLOAT, MRP FLOAT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.31'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.31"
        End If

        If VersionNumber = "17.31" Then
            ' URD starts at 0 on the three purchase-side headers. EXPENSE gets the same column in
            ' the 18.28 step.
            Command.CommandText = "ALTER TABLE PURCHASE ADD URD BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ADD URD BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEORDER ADD URD BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASE SET URD=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE SET URD=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEORDER SET URD=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.32'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.32"
        End If

        If VersionNumber = "17.32" Then
            ' URDOption and DiscPercentOption both start at 0.
            Command.CommandText = "ALTER TABLE FORMAT ADD URDOption BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE FORMAT ADD DiscPercentOption BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET URDOption=0, DiscPercentOption=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.33'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.33"
        End If

        If VersionNumber = "17.33" Then
            ' Seven prefix columns of three characters each. TfrOutPrefix, ServicePrefix and
            ' ProductionPrefix are added to the same row in later steps.
            Command.CommandText = "CREATE TABLE FORMATPREFIX(InvPrefix VARCHAR(3), EstPrefix VARCHAR(3), SRPrefix VARCHAR(3), POPrefix VARCHAR(3), SOPrefix VARCHAR(3), ReceiptPrefix VARCHAR(3), PaymentPrefix VARCHAR(3))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' FORMATPREFIX holds a single settings row with every prefix empty. Later steps add
            ' prefix columns with an UPDATE that has no WHERE, which relies on that one row.
            Command.CommandText = "INSERT INTO FORMATPREFIX VALUES('','','','','','','')"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Prefix goes on seven tables. PURCHASE and RETURNPURCHASE get none, while
            ' TRANSFEROUT, SERVICE and PRODUCTION have one from later steps.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD Prefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATE ADD Prefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD Prefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEORDER ADD Prefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SALESORDER ADD Prefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RECEIPT ADD Prefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT ADD Prefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICE SET Prefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATE SET Prefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET Prefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEORDER SET Prefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SALESORDER SET Prefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RECEIPT SET Prefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PAYMENT SET Prefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' ItemGroup allows ten characters and starts empty. INVENTORY takes it from ITEMS in
            ' the next step.
            Command.CommandText = "ALTER TABLE ITEMS ADD ItemGroup VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ITEMS SET ItemGroup=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.35'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.35"
        End If

        If VersionNumber = "17.35" Then
            ' INVENTORY holds one row per ItemCode and brings ITEMS and SUBITEMS together. The
            ' 18.18 step copies its rows into a new ITEMS table.
            Command.CommandText = "CREATE TABLE INVENTORY(ItemCode VARCHAR(20) PRIMARY KEY, Name VARCHAR(50), ItemSpec VARCHAR(50), ItemGroup VARCHAR(10), HSN VARCHAR(8), Unit VARCHAR(15), VAT FLOAT, Cess FLOAT, PurchasePrice FLOAT, SalesPrice FLOAT, MRP FLOAT, DiscountPercent FLOAT, Stock FLOAT, OStock FLOAT, ORate FLOAT, MOQ FLOAT, Present BIT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Every SUBITEMS row becomes an INVENTORY row under its own code, taking group and
            ' unit from its parent in ITEMS, matched by name. Subitems with no parent of the same
            ' name are left out. OStock and MOQ start at 0, and ORate starts at the purchase
            ' price.
            Command.CommandText = "INSERT INTO INVENTORY SELECT S.ItemCode, S.ItemName, S.ItemSpec, I.ItemGroup, S.HSN, I.Unit, S.VAT, S.Cess, S.PurchasePrice, S.SalesPrice, S.MRP, S.DiscountPercent, S.Stock, 0, S.PurchasePrice, 0, S.Present FROM SUBITEMS S INNER JOIN ITEMS I ON I.Name=S.ItemName"
            ' The INSERT has no column list, so values are placed by position and must follow the
            ' column order of CREATE TABLE INVENTORY above.
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Items that had no subitems get generated codes: 'ZZZZZZ' followed by their position
            ' in name order, giving 'ZZZZZZ1', 'ZZZZZZ2' and so on, with ItemSpec '-'. This must
            ' follow the insert above so that names already carried over are skipped. That insert
            ' only takes names matched by its join, so the NOT IN list holds no NULL that would
            ' make it match nothing.
            Command.CommandText = "INSERT INTO INVENTORY SELECT 'ZZZZZZ'+CAST(ROW_NUMBER() OVER(ORDER BY Name) AS VARCHAR), Name, '-', ItemGroup, HSN, Unit, VAT, Cess, PurchasePrice, SalesPrice, MRP, DiscountPercent, Stock, 0, PurchasePrice, 0, Present FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVENTORY)"
            ' A SUBITEMS code that already equals a generated code, such as 'ZZZZZZ1', makes this
            ' insert fail on the primary key.
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The foreign key is named FK_UNITCONV_INVENTORY, and it is dropped by that name in
            ' the 18.18 step.
            Command.CommandText = "CREATE TABLE UNITS(ItemCode VARCHAR(20), Unit VARCHAR(15), UnitValue FLOAT, PurchasePrice FLOAT, SalesPrice FLOAT, MRP FLOAT, CONSTRAINT FK_UNITCONV_INVENTORY FOREIGN KEY (ItemCode) REFERENCES INVENTORY(ItemCode) ON DELETE CASCADE)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Unit rows are copied as they are. A row whose code belongs to a subitem left out of
            ' INVENTORY above, because no item had the same name, breaks the new foreign key and
            ' makes the insert fail.
            Command.CommandText = "INSERT INTO UNITS SELECT ItemCode, Unit, UnitValue, PurchasePrice, SalesPrice, MRP FROM UNITCONV"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' UNITCONV references SUBITEMS. It is dropped after its rows are copied into UNITS and
            ' before SUBITEMS is dropped. SUBITEMS and ITEMS go only after INVENTORY has been
            ' filled from both.
            Command.CommandText = "DROP TABLE UNITCONV"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' UNITCONVERSION, read in the 15.25 step, is dropped without its rows being copied
            ' anywhere.
            Command.CommandText = "DROP TABLE UNITCONVERSION"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "DROP TABLE SUBITEMS"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "DROP TABLE ITEMS"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Lines saved without a code get the INVENTORY code of the item whose name equals
            ' their Category. The item's spec is put in front of the line's own spec, on a
            ' separate line (CR LF): item spec '-' and line spec 'Red' give '-', a line break,
            ' then 'Red'. A NULL line spec makes the result NULL. If several INVENTORY rows share
            ' the name, one of them is used with no defined choice. The seven statements below
            ' follow the same rule.
            Command.CommandText = "UPDATE TAXINVOICEITEMS SET TAXINVOICEITEMS.ItemCode=INVENTORY.ItemCode, TAXINVOICEITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+TAXINVOICEITEMS.ItemSpec FROM TAXINVOICEITEMS INNER JOIN INVENTORY ON INVENTORY.Name=TAXINVOICEITEMS.Category WHERE TAXINVOICEITEMS.ItemCode LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICERETURNITEMS SET TAXINVOICERETURNITEMS.ItemCode=INVENTORY.ItemCode, TAXINVOICERETURNITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+TAXINVOICERETURNITEMS.ItemSpec FROM TAXINVOICERETURNITEMS INNER JOIN INVENTORY ON INVENTORY.Name=TAXINVOICERETURNITEMS.Category WHERE TAXINVOICERETURNITEMS.ItemCode LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATEITEMS SET ESTIMATEITEMS.ItemCode=INVENTORY.ItemCode, ESTIMATEITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+ESTIMATEITEMS.ItemSpec FROM ESTIMATEITEMS INNER JOIN INVENTORY ON INVENTORY.Name=ESTIMATEITEMS.Category WHERE ESTIMATEITEMS.ItemCode LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEITEMS SET PURCHASEITEMS.ItemCode=INVENTORY.ItemCode, PURCHASEITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+PURCHASEITEMS.ItemSpec FROM PURCHASEITEMS INNER JOIN INVENTORY ON INVENTORY.Name=PURCHASEITEMS.Category WHERE PURCHASEITEMS.ItemCode LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASEITEMS SET RETURNPURCHASEITEMS.ItemCode=INVENTORY.ItemCode, RETURNPURCHASEITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+RETURNPURCHASEITEMS.ItemSpec FROM RETURNPURCHASEITEMS INNER JOIN INVENTORY ON INVENTORY.Name=RETURNPURCHASEITEMS.Category WHERE RETURNPURCHASEITEMS.ItemCode LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALESITEMS SET RETURNSALESITEMS.ItemCode=INVENTORY.ItemCode, RETURNSALESITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+RETURNSALESITEMS.ItemSpec FROM RETURNSALESITEMS INNER JOIN INVENTORY ON INVENTORY.Name=RETURNSALESITEMS.Category WHERE RETURNSALESITEMS.ItemCode LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SALESORDERITEMS SET SALESORDERITEMS.ItemCode=INVENTORY.ItemCode, SALESORDERITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+SALESORDERITEMS.ItemSpec FROM SALESORDERITEMS INNER JOIN INVENTORY ON INVENTORY.Name=SALESORDERITEMS.Category WHERE SALESORDERITEMS.ItemCode LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEORDERITEMS SET PURCHASEORDERITEMS.ItemCode=INVENTORY.ItemCode, PURCHASEORDERITEMS.ItemSpec=INVENTORY.ItemSpec+CHAR(13)+CHAR(10)+PURCHASEORDERITEMS.ItemSpec FROM PURCHASEORDERITEMS INNER JOIN INVENTORY ON INVENTORY.Name=PURCHASEORDERITEMS.Category WHERE PURCHASEORDERITEMS.ItemCode LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Stock loss and adjustment rows take the item spec in place of their own, rather than
            ' adding it in front.
            Command.CommandText = "UPDATE STOCKLOSS SET STOCKLOSS.ItemCode=INVENTORY.ItemCode, STOCKLOSS.ItemSpec=INVENTORY.ItemSpec FROM STOCKLOSS INNER JOIN INVENTORY ON INVENTORY.Name=STOCKLOSS.Category WHERE STOCKLOSS.ItemCode LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE STOCKADJUST SET STOCKADJUST.ItemCode=INVENTORY.ItemCode, STOCKADJUST.ItemSpec=INVENTORY.ItemSpec FROM STOCKADJUST INNER JOIN INVENTORY ON INVENTORY.Name=STOCKADJUST.Category WHERE STOCKADJUST.ItemCode LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Only an empty Currency is set. NULL does not match LIKE ''.
            Command.CommandText = "UPDATE FORMAT SET Currency='Rs' WHERE Currency LIKE ''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' PRateDecimal starts at 2, as SRateDecimal does in the 17.51 step.
            Command.CommandText = "ALTER TABLE FORMAT ADD PRateDecimal SMALLINT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET PRateDecimal=2"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' PURCHASE.BillNumber is widened to twenty characters, the width RefNumber gets on
            ' both return tables below.
            Command.CommandText = "ALTER TABLE PURCHASE ALTER COLUMN BillNumber VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ALTER COLUMN RefNumber VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ALTER COLUMN RefNumber VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.40'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.40"
        End If

        If VersionNumber = "17.40" Then
            ' INVDEF holds one row per item name and is keyed by Name.
            Command.CommandText = "CREATE TABLE INVDEF(Name VARCHAR(50) PRIMARY KEY, HSN VARCHAR(8), PurchasePrice FLOAT, SalesPrice FLOAT, MRP FLOAT, Unit VARCHAR(15), VAT FLOAT, Cess FLOAT, DiscountPercent FLOAT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Creates one default row per item name. Each column is the maximum taken separately
            ' over all codes that share the name, so one INVDEF row can combine the price of one
            ' code with the unit of another. Prices 10 and 12 under one name give 12.
            Command.CommandText = "INSERT INTO INVDEF SELECT Name, MAX(HSN), MAX(PurchasePrice), MAX(SalesPrice), MAX(MRP), MAX(Unit), MAX(VAT), MAX(Cess), MAX(DiscountPercent) FROM INVENTORY GROUP BY Name"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The default purchase price depends on the input VAT method. 'Exclusive' takes the
            ' line Rate as it is; any other value takes Amount/Qty, so a line with Amount 118 and
            ' Qty 2 gives 59. If FORMAT has no row, val stays empty, the SET clause below has no
            ' value, and that statement fails.
            Command.CommandText = "SELECT InputVATMethod FROM FORMAT"
            Reader = Command.ExecuteReader
            Command.Dispose()
            Dim val As String = ""
            If Reader.Read Then
                ' The choice is made once, from the first FORMAT row, and val holds only one of
                ' two fixed expressions that go into the statement text below.
                If Reader.Item("InputVATMethod") = "Exclusive" Then
                    val = "X.Rate"
                Else
                    val = "(X.Amount/X.Qty)"
                End If
            End If
            Reader.Close()
            ' Overrides the defaults with values from purchase lines that have the same item name;
            ' lines with Amount 0 are left out. When several distinct purchase lines exist for one
            ' name, which one supplies the values is not defined. A line with Qty 0 and a nonzero
            ' Amount makes the Amount/Qty form divide by zero.
            Command.CommandText = "UPDATE INVDEF SET INVDEF.PurchasePrice=" & val & ", INVDEF.SalesPrice=X.SRate, INVDEF.MRP=X.MRP, INVDEF.VAT=X.VATPercent, INVDEF.Cess=X.CessPercent FROM INVDEF INNER JOIN (SELECT MAX(PurchaseNumber) AS PurchaseNumber,Category,Qty,Rate,SRate,MRP,VATPercent,CessPercent,Amount FROM PURCHASEITEMS GROUP BY Category,Qty,Rate,SRate,MRP,VATPercent,CessPercent,Amount)X ON X.Category=INVDEF.Name WHERE X.Amount!=0"
            ' The derived table groups by every column except PurchaseNumber. Identical lines from
            ' different purchases collapse into one row, while lines that differ in any grouped
            ' column stay separate.
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' INVRENAME rows belong to INVENTORY codes and are deleted with them. The 18.18 step
            ' drops this foreign key by name.
            Command.CommandText = "CREATE TABLE INVRENAME(ItemCode VARCHAR(20), RenameTime DATETIME, Name VARCHAR(50), ItemSpec VARCHAR(50), CONSTRAINT FK_INVRENAME_INVENTORY FOREIGN KEY(ItemCode) REFERENCES INVENTORY(ItemCode)ON DELETE CASCADE)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.45'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.45"
        End If

        If VersionNumber = "17.45" Then
            Command.CommandText = "ALTER TABLE FORMAT ADD BillType VARCHAR(15)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET BillType='TAX INVOICE'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.50'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.50"
        End If

        If VersionNumber = "17.50" Then
            ' INVDLT is keyed by Name and starts empty.
            Command.CommandText = "CREATE TABLE INVDLT (Name VARCHAR(50) PRIMARY KEY)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE INVRENAME ADD FromName VARCHAR(50), FromSpec VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Rename records that existed before these columns get '-' as their previous name and
            ' spec.
            Command.CommandText = "UPDATE INVRENAME SET FromName='-', FromSpec='-'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.51'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.51"
        End If

        If VersionNumber = "17.51" Then
            Command.CommandText = "ALTER TABLE FORMAT ADD SRateDecimal SMALLINT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET SRateDecimal=2"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.52'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.52"
        End If

        If VersionNumber = "17.52" Then
            ' TfrOutPrefix is added to the single FORMATPREFIX row and starts empty.
            Command.CommandText = "ALTER TABLE FORMATPREFIX ADD TfrOutPrefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMATPREFIX SET TfrOutPrefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' TRANSFEROUT carries a PreFix column, and TRANSFERIN below has RefNumber instead.
            Command.CommandText = "CREATE TABLE TRANSFEROUT(TfrNumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, Name VARCHAR(50), ContactNumber VARCHAR(13), Address VARCHAR(100), Area VARCHAR(30), PreFix VARCHAR(3), Present BIT, OpenFlag BIT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Transfer lines are deleted with their document. They have no ProductAmount or
            ' discount columns. SRate is added in the 18.14 step and Batch in the 18.18 step.
            Command.CommandText = "CREATE TABLE TRANSFEROUTITEMS(TfrNumber VARCHAR(10) FOREIGN KEY REFERENCES TRANSFEROUT(TfrNumber) ON DELETE CASCADE, ItemCode VARCHAR(20), Category VARCHAR(50), ItemSpec VARCHAR(110), HSN VARCHAR(8), Qty FLOAT, Unit VARCHAR(15), Rate FLOAT, MRP FLOAT, VATPercent FLOAT, CessPercent FLOAT, UnitValue FLOAT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "CREATE TABLE TRANSFEROUTSHIP(TfrNumber VARCHAR(10) FOREIGN KEY REFERENCES TRANSFEROUT(TfrNumber) ON DELETE CASCADE, Name VARCHAR(50), Contact VARCHAR(13), TIN VARCHAR(15), Vehicle VARCHAR(15), Route SMALLINT, Address VARCHAR(100), Area VARCHAR(30))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "CREATE TABLE TRANSFERIN(TfrNumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, RefNumber VARCHAR(20), Name VARCHAR(50), ContactNumber VARCHAR(13), Address VARCHAR(100), Area VARCHAR(30), Present BIT, OpenFlag BIT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "CREATE TABLE TRANSFERINITEMS(TfrNumber VARCHAR(10) FOREIGN KEY REFERENCES TRANSFERIN(TfrNumber) ON DELETE CASCADE, ItemCode VARCHAR(20), Category VARCHAR(50), ItemSpec VARCHAR(110), HSN VARCHAR(8), Qty FLOAT, Unit VARCHAR(15), Rate FLOAT, MRP FLOAT, VATPercent FLOAT, CessPercent FLOAT, UnitValue FLOAT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.53'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.53"
        End If

        If VersionNumber = "17.53" Then
            ' POS, thirty characters, goes on all seven headers and starts empty. FORMAT gets
            ' PurchasePOS and SalesPOS at the same width.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD POS VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATE ADD POS VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALES ADD POS VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SALESORDER ADD POS VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ADD POS VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASE ADD POS VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEORDER ADD POS VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICE SET POS=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATE SET POS=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET POS=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SALESORDER SET POS=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASE SET POS=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASE SET POS=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEORDER SET POS=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE FORMAT ADD PurchasePOS VARCHAR(30), SalesPOS VARCHAR(30)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET PurchasePOS='', SalesPOS=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.54'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.54"
        End If

        If VersionNumber = "17.54" Then
            ' PrintAmountDue starts at 1.
            Command.CommandText = "ALTER TABLE FORMATPRINT ADD PrintAmountDue BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMATPRINT SET PrintAmountDue=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.55'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.55"
        End If

        If VersionNumber = "17.55" Then
            ' InvoiceNumber starts empty for existing returns, and the converted returns inserted
            ' below are given '' as well.
            Command.CommandText = "ALTER TABLE RETURNSALES ADD InvoiceNumber VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALES SET InvoiceNumber=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Turns every invoice that has rows in TAXINVOICERETURNITEMS into a RETURNSALES
            ' document. The new number is 'TX' plus the last eight characters of the bill number,
            ' so bill '1800000123' becomes 'TX00000123', which is the ten characters the key
            ' allows. Header amounts are the sums over the returned lines. Customer fields,
            ' Present, InterState and POS come from the invoice, and Prefix is 'TX'. Grouping by
            ' R.BillNumber gives one header per invoice. Two invoices whose bill numbers share
            ' their last eight characters map to the same number, and the insert fails on the
            ' primary key.
            Command.CommandText = "INSERT INTO RETURNSALES (ReturnSalesNumber,BillTime,Name,ContactNumber,Address,DiscountTotal,VAT,Discount,Total,Present,RoundOff,TIN,AmountPaid,BankPaid,BankNote,Topic,CardNumber,Redeem,OpenFlag,Area,RefNumber,InterState,Prefix,POS,InvoiceNumber) SELECT 'TX'+RIGHT(T.BillNumber,8), T.BillTime, T.Name, T.ContactNumber, T.Address, ISNULL(SUM(R.Discount),0), ISNULL(SUM(R.VAT),0), 0, ISNULL(SUM(R.Amount),0), T.Present, 0, T.TIN, 0, 0, '', '', T.CardNumber, 0, 0, T.Area, '', T.InterState, 'TX', T.POS, '' FROM TAXINVOICE T INNER JOIN TAXINVOICERETURNITEMS R ON R.BillNumber=T.BillNumber GROUP BY 'TX'+RIGHT(T.BillNumber,8), R.BillNumber, T.BillTime, T.Name, T.ContactNumber, T.Address, T.Present, T.TIN, T.CardNumber, T.Area, T.InterState, T.POS"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Copies the returned lines under the same 'TX' number. That number must already exist
            ' in RETURNSALES because of the foreign key added in the 15.20 step.
            Command.CommandText = "INSERT INTO RETURNSALESITEMS(ReturnSalesNumber, ItemCode, Category, ItemSpec, HSN, Qty, Unit, Rate, MRP, Discount, VATPercent, VAT, CessPercent, Cess, Amount, UnitValue, ProductAmount, PStatus) SELECT 'TX'+RIGHT(BillNumber,8), ItemCode, Category, ItemSpec, HSN, Qty, Unit, Rate, MRP, Discount, VATPercent, VAT, CessPercent, Cess, Amount, UnitValue, ProductAmount, PStatus FROM TAXINVOICERETURNITEMS"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='17.56'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "17.56"
        End If

        If VersionNumber = "17.56" Then
            ' Repeats the conversion of the 17.55 step, but only for invoices whose 'TX' number is
            ' not yet in RETURNSALES. Documents created by that step are therefore not inserted
            ' twice.
            Command.CommandText = "INSERT INTO RETURNSALES (ReturnSalesNumber,BillTime,Name,ContactNumber,Address,DiscountTotal,VAT,Discount,Total,Present,RoundOff,TIN,AmountPaid,BankPaid,BankNote,Topic,CardNumber,Redeem,OpenFlag,Area,RefNumber,InterState,Prefix,POS,InvoiceNumber) SELECT 'TX'+RIGHT(T.BillNumber,8), T.BillTime, T.Name, T.ContactNumber, T.Address, ISNULL(SUM(R.Discount),0), ISNULL(SUM(R.VAT),0), 0, ISNULL(SUM(R.Amount),0), T.Present, 0, T.TIN, 0, 0, '', '', T.CardNumber, 0, 0, T.Area, '', T.InterState, 'TX', T.POS, '' FROM TAXINVOICE T INNER JOIN TAXINVOICERETURNITEMS R ON R.BillNumber=T.BillNumber WHERE 'TX'+RIGHT(T.BillNumber,8) NOT IN (SELECT ReturnSalesNumber FROM RETURNSALES) GROUP BY 'TX'+RIGHT(T.BillNumber,8), R.BillNumber, T.BillTime, T.Name, T.ContactNumber, T.Address, T.Present, T.TIN, T.CardNumber, T.Area, T.InterState, T.POS"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Copies only the lines whose 'TX' number has no lines in RETURNSALESITEMS yet, so
            ' lines copied by the 17.55 step are skipped.
            Command.CommandText = "INSERT INTO RETURNSALESITEMS(ReturnSalesNumber, ItemCode, Category, ItemSpec, HSN, Qty, Unit, Rate, MRP, Discount, VATPercent, VAT, CessPercent, Cess, Amount, UnitValue, ProductAmount, PStatus) SELECT 'TX'+RIGHT(BillNumber,8), ItemCode, Category, ItemSpec, HSN, Qty, Unit, Rate, MRP, Discount, VATPercent, VAT, CessPercent, Cess, Amount, UnitValue, ProductAmount, PStatus FROM TAXINVOICERETURNITEMS WHERE 'TX'+RIGHT(BillNumber,8) NOT IN (SELECT ReturnSalesNumber FROM RETURNSALESITEMS)"
            ' If any RETURNSALESITEMS row has a NULL ReturnSalesNumber, NOT IN is never true and
            ' no line is copied. The header insert above has no such case, because
            ' ReturnSalesNumber is the primary key of RETURNSALES.
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' BillNumber on RETURNSALES allows ten characters, the length of the invoice numbers
            ' rebuilt below.
            Command.CommandText = "ALTER TABLE RETURNSALES ADD BillNumber VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Links each converted return back to its invoice by rebuilding the bill number from
            ' the return number: 'TX00000123' gives '2000000123'. This matches the invoice's own
            ' number only when that number starts with '20'. Returns not created from invoices
            ' keep NULL here until the 18.25 step sets them to ''.
            Command.CommandText = "UPDATE RETURNSALES SET BillNumber='20'+RIGHT(ReturnSalesNumber,8) WHERE LEFT(ReturnSalesNumber,2) LIKE 'TX'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' For invoices that now have a 'TX' return, the header is recomputed from the lines in
            ' TAXINVOICEITEMS. DiscountTotal and VAT become the line sums, and Total becomes the
            ' sum of line amounts minus the header Discount plus RoundOff. Lines summing to 500,
            ' with Discount 20 and RoundOff 0.4, give 480.4.
            Command.CommandText = "UPDATE T SET T.DiscountTotal=I.Disc, T.VAT=I.VAT, T.Total=I.Amount-T.Discount+T.RoundOff FROM TAXINVOICE T INNER JOIN (SELECT BillNumber AS BNum, ISNULL(SUM(Discount),0) AS Disc, ISNULL(SUM(VAT),0) AS Vat, ISNULL(SUM(Amount),0) AS Amount FROM TAXINVOICEITEMS WHERE ('TX'+RIGHT(BillNumber,8)) IN (SELECT ReturnSalesNumber FROM RETURNSALES) GROUP BY BillNumber) I ON I.BNum=T.BillNumber WHERE ('TX'+RIGHT(T.BillNumber,8)) IN (SELECT ReturnSalesNumber FROM RETURNSALES)"
            ' The header is recomputed from TAXINVOICEITEMS only, which the conversion left
            ' untouched. A NULL Discount or RoundOff on the header makes its Total NULL.
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Dropped only after both copy passes, which read from it, have run.
            Command.CommandText = "DROP TABLE TAXINVOICERETURNITEMS"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.11'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.11"
        End If

        If VersionNumber = "18.11" Then
            Command.CommandText = "ALTER TABLE BILLUSER ADD ServiceIntake BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Every user gets 0 first, so no NULL remains, and the statement below raises only
            ' 'Admin' to 1.
            Command.CommandText = "UPDATE BILLUSER SET ServiceIntake=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Service intake starts enabled only for the user named 'Admin'.
            Command.CommandText = "UPDATE BILLUSER SET ServiceIntake=1 WHERE UserName LIKE 'Admin'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' SERVICE is keyed by ServiceNumber and holds Status and CompDate beside the customer
            ' fields.
            Command.CommandText = "CREATE TABLE SERVICE(ServiceNumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, Name VARCHAR(50), TIN VARCHAR(15), ContactNumber VARCHAR(13), Address VARCHAR(100), Area VARCHAR(30), ItemName VARCHAR(50), Complaint VARCHAR(50), Status VARCHAR(20), CompDate DATETIME, Present BIT, OpenFlag BIT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' This first foreign key has no ON DELETE CASCADE. Until the 18.12 step, deleting a
            ' service that still has items fails.
            Command.CommandText = "CREATE TABLE SERVICEITEMS(ServiceNumber VARCHAR(10), ItemName VARCHAR(50), CONSTRAINT FK_SERVICE_SERVICEITEMS FOREIGN KEY(ServiceNumber) REFERENCES SERVICE(ServiceNumber))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' EDITSRVITEM starts empty, as does EDITSRVCOMPLAINT below. Their NOT NULL primary
            ' keys allow one row per value.
            Command.CommandText = "CREATE TABLE EDITSRVITEM(Item VARCHAR(30) NOT NULL PRIMARY KEY)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "CREATE TABLE EDITSRVCOMPLAINT(Complaint VARCHAR(50) NOT NULL PRIMARY KEY)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.12'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.12"
        End If

        If VersionNumber = "18.12" Then
            ' Note, SerialNumber and Prefix are added in one ALTER and all set to '' below.
            Command.CommandText = "ALTER TABLE SERVICE ADD Note VARCHAR(100), SerialNumber VARCHAR(20), Prefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SERVICE SET Note='', SerialNumber='', Prefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE FORMATPREFIX ADD ServicePrefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMATPREFIX SET ServicePrefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Constraint names are unique within the schema, so the old FK_SERVICE_SERVICEITEMS is
            ' dropped before it is recreated under the same name with ON DELETE CASCADE.
            Command.CommandText = "ALTER TABLE SERVICEITEMS DROP CONSTRAINT FK_SERVICE_SERVICEITEMS"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SERVICEITEMS ADD CONSTRAINT FK_SERVICE_SERVICEITEMS FOREIGN KEY(ServiceNumber) REFERENCES SERVICE(ServiceNumber) ON DELETE CASCADE"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.13'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.13"
        End If

        If VersionNumber = "18.13" Then
            ' CustomerGroup and Note start empty for every client.
            Command.CommandText = "ALTER TABLE CLIENTS ADD CustomerGroup VARCHAR(20), Note VARCHAR(100)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE CLIENTS SET CustomerGroup='', Note=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.14'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.14"
        End If

        If VersionNumber = "18.14" Then
            Command.CommandText = "ALTER TABLE TRANSFERINITEMS ADD SRate FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TRANSFEROUTITEMS ADD SRate FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The new sales rate of transfer lines starts equal to their MRP.
            Command.CommandText = "UPDATE TRANSFERINITEMS SET SRate=MRP"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TRANSFEROUTITEMS SET SRate=MRP"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' OrderNumber starts empty for every invoice.
            Command.CommandText = "ALTER TABLE TAXINVOICE ADD OrderNumber VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICE SET OrderNumber=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.15'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.15"
        End If

        If VersionNumber = "18.15" Then
            ' ResaleValue is NULL for every purchase until the fill below.
            Command.CommandText = "ALTER TABLE PURCHASE ADD ResaleValue FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' val stays "" when FORMAT has no row, and "" takes the Else branch below.
            Dim val As String = ""
            Command.CommandText = "SELECT OutputVATMethod FROM FORMAT"
            Reader = Command.ExecuteReader
            Command.Dispose()
            If Reader.Read Then
                val = Reader.Item("OutputVATMethod")
            End If
            Reader.Close()
            If val = "Exclusive" Then
                ' The resale value of a purchase is the sum, over its lines, of Qty times the
                ' sales rate. Under 'Exclusive', output VAT and cess are added on top: Qty 2,
                ' SRate 100, VAT 12 and cess 1 give 2 × (100 + 12 + 1) = 226, and 200 otherwise.
                ' Purchases with no lines keep NULL until the 18.17 step sets them to 0.
                Command.CommandText = "UPDATE PURCHASE SET PURCHASE.ResaleValue=ISNULL(I.ResaleValue,0) FROM PURCHASE INNER JOIN (SELECT PurchaseNumber, ISNULL(SUM(Qty*(SRate+(SRate*VatPercent/100)+(SRate*CessPercent/100))),0) AS ResaleValue FROM PURCHASEITEMS GROUP BY PurchaseNumber)I ON I.PurchaseNumber=PURCHASE.PurchaseNumber"
            Else
                Command.CommandText = "UPDATE PURCHASE SET PURCHASE.ResaleValue=ISNULL(I.ResaleValue,0) FROM PURCHASE INNER JOIN (SELECT PurchaseNumber, ISNULL(SUM(Qty*SRate),0) AS ResaleValue FROM PURCHASEITEMS GROUP BY PurchaseNumber)I ON I.PurchaseNumber=PURCHASE.PurchaseNumber"
            End If
            ' Runs whichever of the two statements the branch above chose.
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.16'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.16"
        End If

        If VersionNumber = "18.16" Then
            ' DiscountPercent goes on the seven line tables and starts at 0 in each.
            Command.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD DiscountPercent FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATEITEMS ADD DiscountPercent FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALESITEMS ADD DiscountPercent FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SALESORDERITEMS ADD DiscountPercent FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEITEMS ADD DiscountPercent FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD DiscountPercent FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEORDERITEMS ADD DiscountPercent FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICEITEMS SET DiscountPercent=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATEITEMS SET DiscountPercent=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALESITEMS SET DiscountPercent=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SALESORDERITEMS SET DiscountPercent=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEITEMS SET DiscountPercent=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASEITEMS SET DiscountPercent=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEORDERITEMS SET DiscountPercent=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.17'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.17"
        End If

        If VersionNumber = "18.17" Then
            ' Purchases without any line were skipped by the inner join in the 18.15 step and
            ' still hold NULL.
            Command.CommandText = "UPDATE PURCHASE SET ResaleValue=0 WHERE ResaleValue IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The next four statements restate stock for transfer documents still marked Present.
            ' Stock first loses what transfer-ins added and gets back what transfer-outs removed,
            ' using the old UnitValue. UnitValue is then set to Qty, and the transfers are applied
            ' again with the new value. The reversal must run before UnitValue is rewritten.
            ' Example: an item with stock 100 and one transfer-in line of Qty 5 and UnitValue 60
            ' goes to 40, then to 45. Items with no transfer line keep their stock, because of the
            ' inner join.
            Command.CommandText = "UPDATE INVENTORY SET INVENTORY.Stock=INVENTORY.Stock-I.UnitValue FROM INVENTORY INNER JOIN (SELECT TRANSFERINITEMS.ItemCode AS ItemCode, ISNULL(SUM(TRANSFERINITEMS.UnitValue),0) AS UnitValue FROM TRANSFERINITEMS INNER JOIN TRANSFERIN ON TRANSFERIN.TfrNumber=TRANSFERINITEMS.TfrNumber WHERE TRANSFERIN.Present=1 GROUP BY TRANSFERINITEMS.ItemCode)I ON I.ItemCode=INVENTORY.ItemCode"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE INVENTORY SET INVENTORY.Stock=INVENTORY.Stock+I.UnitValue FROM INVENTORY INNER JOIN (SELECT TRANSFEROUTITEMS.ItemCode AS ItemCode, ISNULL(SUM(TRANSFEROUTITEMS.UnitValue),0) AS UnitValue FROM TRANSFEROUTITEMS INNER JOIN TRANSFEROUT ON TRANSFEROUT.TfrNumber=TRANSFEROUTITEMS.TfrNumber WHERE TRANSFEROUT.Present=1 GROUP BY TRANSFEROUTITEMS.ItemCode)I ON I.ItemCode=INVENTORY.ItemCode"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TRANSFERINITEMS SET UnitValue=Qty"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TRANSFEROUTITEMS SET UnitValue=Qty"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE INVENTORY SET INVENTORY.Stock=INVENTORY.Stock+I.UnitValue FROM INVENTORY INNER JOIN (SELECT TRANSFERINITEMS.ItemCode AS ItemCode, ISNULL(SUM(TRANSFERINITEMS.UnitValue),0) AS UnitValue FROM TRANSFERINITEMS INNER JOIN TRANSFERIN ON TRANSFERIN.TfrNumber=TRANSFERINITEMS.TfrNumber WHERE TRANSFERIN.Present=1 GROUP BY TRANSFERINITEMS.ItemCode)I ON I.ItemCode=INVENTORY.ItemCode"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE INVENTORY SET INVENTORY.Stock=INVENTORY.Stock-I.UnitValue FROM INVENTORY INNER JOIN (SELECT TRANSFEROUTITEMS.ItemCode AS ItemCode, ISNULL(SUM(TRANSFEROUTITEMS.UnitValue),0) AS UnitValue FROM TRANSFEROUTITEMS INNER JOIN TRANSFEROUT ON TRANSFEROUT.TfrNumber=TRANSFEROUTITEMS.TfrNumber WHERE TRANSFEROUT.Present=1 GROUP BY TRANSFEROUTITEMS.ItemCode)I ON I.ItemCode=INVENTORY.ItemCode"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.18'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.18"
        End If

        If VersionNumber = "18.18" Then
            ' The new ITEMS table keys stock by code and batch. Every INVENTORY row is copied with
            ' BarCode equal to its code. Batch is NOT NULL, so the copied rows get ''.
            Command.CommandText = "CREATE TABLE ITEMS(ItemCode VARCHAR(20) NOT NULL, Name VARCHAR(50), ItemSpec VARCHAR(50), ItemGroup VARCHAR(10), HSN VARCHAR(8), Unit VARCHAR(15), VAT FLOAT, Cess FLOAT, PurchasePrice FLOAT, SalesPrice FLOAT, MRP FLOAT, DiscountPercent FLOAT, Stock FLOAT, OStock FLOAT, ORate FLOAT, MOQ FLOAT, Present BIT, Batch VARCHAR(20) NOT NULL, BarCode VARCHAR(20), CONSTRAINT PK_ITEMS PRIMARY KEY(ItemCode, Batch))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The INSERT has no column list, so values are placed by position. Batch and BarCode
            ' come last, matching the CREATE TABLE order above.
            Command.CommandText = "INSERT INTO ITEMS SELECT ItemCode, Name, ItemSpec, ItemGroup, HSN, Unit, VAT, Cess, PurchasePrice, SalesPrice, MRP, DiscountPercent, Stock, OStock, ORate, MOQ, Present, '' AS Batch, ItemCode FROM INVENTORY"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The key of ITEMS is (ItemCode, Batch), so a foreign key on ItemCode alone cannot
            ' reference it. The two keys that pointed at INVENTORY are removed by name, which
            ' leaves UNITS and INVRENAME without a foreign key.
            Command.CommandText = "ALTER TABLE UNITS DROP CONSTRAINT FK_UNITCONV_INVENTORY"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE INVRENAME DROP CONSTRAINT FK_INVRENAME_INVENTORY"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Every existing line gets Batch '', the same value given to every item above.
            Command.CommandText = "ALTER TABLE TAXINVOICEITEMS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ESTIMATEITEMS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEITEMS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNPURCHASEITEMS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE RETURNSALESITEMS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASEORDERITEMS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE SALESORDERITEMS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TRANSFERINITEMS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE TRANSFEROUTITEMS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE STOCKADJUST ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE STOCKLOSS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TAXINVOICEITEMS SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ESTIMATEITEMS SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEITEMS SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNPURCHASEITEMS SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RETURNSALESITEMS SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEORDERITEMS SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE SALESORDERITEMS SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TRANSFERINITEMS SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE TRANSFEROUTITEMS SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE STOCKADJUST SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE STOCKLOSS SET Batch=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.19'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.19"
        End If

        If VersionNumber = "18.19" Then
            Command.CommandText = "ALTER TABLE PURCHASEITEMS ADD ItemGroup VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASEITEMS SET ItemGroup=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Purchase lines take the group of the item with the same code; lines whose code has
            ' no item keep ''.
            Command.CommandText = "UPDATE PURCHASEITEMS SET PURCHASEITEMS.ItemGroup=ITEMS.ItemGroup FROM PURCHASEITEMS INNER JOIN ITEMS ON ITEMS.ItemCode=PURCHASEITEMS.ItemCode"
            ' When the whole chain runs in one call, ITEMS still holds exactly one row per code
            ' from the 18.18 copy, so each purchase line matches at most one item.
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.20'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.20"
        End If

        If VersionNumber = "18.20" Then
            ' SrvFooter uses TEXT, like EstFooter from the 15.27 step, and starts empty.
            Command.CommandText = "ALTER TABLE FORMATPRINT ADD SrvFooter TEXT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMATPRINT SET SrvFooter=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.21'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.21"
        End If

        If VersionNumber = "18.21" Then
            ' TypeAndSearch starts at 0. RefNum on PURCHASE, below, allows ten characters and
            ' starts empty.
            Command.CommandText = "ALTER TABLE FORMAT ADD TypeAndSearch BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET TypeAndSearch=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PURCHASE ADD RefNum VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PURCHASE SET RefNum=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.22'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.22"
        End If

        If VersionNumber = "18.22" Then
            ' A column named BankNote already exists, so its value is parked in BkNote. Further
            ' down, the old BankNote is dropped, a new BankNote is added and filled from BkNote,
            ' and BkNote is dropped. BankNote keeps its values and becomes the last column.
            Command.CommandText = "ALTER TABLE EXPENSE ADD ExpNumber VARCHAR(10), BillTime DATE, Name VARCHAR(50), ContactNumber VARCHAR(13), TIN VARCHAR(15), POS VARCHAR(30), Address VARCHAR(100), Area VARCHAR(30), RefNumber VARCHAR(15), DiscountTotal FLOAT, VAT FLOAT, RoundOff FLOAT, Total FLOAT, Present BIT, OpenFlag BIT, InterState BIT, AmountPaid FLOAT, BankPaid FLOAT, BkNote VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Converts each old expense into a bill-style header. ExpNumber starts as the
            ' fiscal-year base, as for receipts. The old Amount becomes Total; it goes to
            ' AmountPaid when Mode is 'Cash' or to BankPaid when Mode is 'Bank', and any other
            ' Mode leaves both at 0. The old BillNumber becomes RefNumber.
            Command.CommandText = "UPDATE EXPENSE SET ExpNumber=CASE WHEN DATEPART(mm,ExpDate)<4 THEN DATEPART(yyyy,ExpDate)-1 ELSE DATEPART(yyyy,ExpDate) END, BillTime=ExpDate, Name=PaidTo, ContactNumber='', TIN='', POS='', Address='', Area='', RefNumber=BillNumber, DiscountTotal=0, VAT=0, RoundOff=0, Total=Amount, Present=1, OpenFlag=0, InterState=0, AmountPaid=CASE WHEN Mode='Cash' THEN Amount ELSE 0 END, BankPaid=CASE WHEN Mode='Bank' THEN Amount ELSE 0 END, BkNote=BankNote"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Six zeros are appended, as in the receipt numbering. An expense with a NULL ExpDate
            ' keeps a NULL ExpNumber, and the NOT NULL change below then fails.
            Command.CommandText = "UPDATE EXPENSE SET ExpNumber=ExpNumber+'000000'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Uses the same per-year numbering as receipts, ordered by ExpDate and matched back
            ' through ExpDate and ID.
            Command.CommandText = "UPDATE E SET E.ExpNumber=CAST(E.ExpNumber AS BIGINT)+(SELECT RW FROM (SELECT ExpDate AS ExpDate, ROW_NUMBER() OVER(ORDER BY ExpDate) AS RW, ID AS ID FROM EXPENSE WHERE ExpNumber=E.ExpNumber)X WHERE ExpDate=E.ExpDate AND ID=E.ID) FROM EXPENSE E"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The old key is dropped first, so that ID and ExpDate can be removed later and
            ' ExpNumber can carry the new key. ExpNumber is made NOT NULL before that key is
            ' added.
            Command.CommandText = "ALTER TABLE EXPENSE DROP CONSTRAINT PK_EXPENSE"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE ALTER COLUMN ExpNumber VARCHAR(10) NOT NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE ADD CONSTRAINT PK_EXPENSE PRIMARY KEY(ExpNumber)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' EXPENSEITEMS lines are deleted together with their expense.
            Command.CommandText = "CREATE TABLE EXPENSEITEMS(ExpNumber VARCHAR(10), Category VARCHAR(50), ItemSpec VARCHAR(100), HSN VARCHAR(8), Qty FLOAT, Unit VARCHAR(15), Rate FLOAT, DiscountPercent FLOAT, Discount FLOAT, VATPercent FLOAT, VAT FLOAT, Amount FLOAT, CONSTRAINT FK_EXPENSEITEMS_EXPENSE FOREIGN KEY (ExpNumber) REFERENCES EXPENSE(ExpNumber) ON DELETE CASCADE)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Creates one line per old expense: Qty 1, unit '-', Rate and Amount equal to the old
            ' Amount, and no discount or tax. This must run after EXPENSEITEMS exists with its
            ' foreign key on the new ExpNumber key, and before Category and Amount are dropped
            ' below.
            Command.CommandText = "INSERT INTO EXPENSEITEMS SELECT ExpNumber, Category, '', '', 1, '-', Amount, 0, 0, 0, 0, Amount FROM EXPENSE"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' No key uses ID or ExpDate any more, so both can be dropped.
            Command.CommandText = "ALTER TABLE EXPENSE DROP COLUMN ID"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE DROP COLUMN ExpDate"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE DROP COLUMN Category"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE DROP COLUMN PaidTo"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE DROP COLUMN BillNumber"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Amount is dropped only after it has been copied into Total, into AmountPaid or
            ' BankPaid, and into the EXPENSEITEMS lines.
            Command.CommandText = "ALTER TABLE EXPENSE DROP COLUMN Amount"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Mode is dropped after the CASE expressions above have read it.
            Command.CommandText = "ALTER TABLE EXPENSE DROP COLUMN Mode"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE DROP COLUMN BankNote"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE ADD BankNote VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE EXPENSE SET BankNote=BkNote"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE EXPENSE DROP COLUMN BkNote"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.23'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.23"
        End If

        If VersionNumber = "18.23" Then
            ' A PRODUCTION header holds one ItemCode, Batch and Qty, and its lines sit in
            ' PRODUCTIONITEMS. Both tables start empty.
            Command.CommandText = "CREATE TABLE PRODUCTION(ProNumber VARCHAR(10) PRIMARY KEY, BillTime DATETIME, ItemCode VARCHAR(20), Name VARCHAR(50), ItemSpec VARCHAR(110), Batch VARCHAR(20), Qty FLOAT, Unit VARCHAR(15), UnitValue FLOAT, Prefix VARCHAR(3), Present BIT, OpenFlag BIT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "CREATE TABLE PRODUCTIONITEMS(ProNumber VARCHAR(10) FOREIGN KEY REFERENCES PRODUCTION(ProNumber) ON DELETE CASCADE, ItemCode VARCHAR(20), Category VARCHAR(50), ItemSpec VARCHAR(110), HSN VARCHAR(8), Qty FLOAT, Unit VARCHAR(15), UnitValue FLOAT)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' ProductionPrefix is added to the FORMATPREFIX row and starts empty.
            Command.CommandText = "ALTER TABLE FORMATPREFIX ADD ProductionPrefix VARCHAR(3)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMATPREFIX SET ProductionPrefix=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.24'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.24"
        End If

        If VersionNumber = "18.24" Then
            ' No fill follows, so existing production lines keep a NULL Batch.
            Command.CommandText = "ALTER TABLE PRODUCTIONITEMS ADD Batch VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.25'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.25"
        End If

        If VersionNumber = "18.25" Then
            ' Returns not created from invoices in the 17.55 or 17.56 steps still hold a NULL
            ' BillNumber; they get '' like the other text fields.
            Command.CommandText = "UPDATE RETURNSALES SET BillNumber='' WHERE BillNumber IS NULL"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Expense RefNumber, fifteen characters since the 18.22 step, is widened to twenty.
            Command.CommandText = "ALTER TABLE EXPENSE ALTER COLUMN RefNumber VARCHAR(20)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Receipts and payments get a BillNumber that starts empty in both tables.
            Command.CommandText = "ALTER TABLE RECEIPT ADD BillNumber VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PAYMENT ADD BillNumber VARCHAR(10)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE RECEIPT SET BillNumber=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE PAYMENT SET BillNumber=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.26'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.26"
        End If

        If VersionNumber = "18.26" Then
            Command.CommandText = "ALTER TABLE ITEMS ADD WSPrice FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE UNITS ADD WSPrice FLOAT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' The wholesale price starts equal to the sales price, for items and for unit rows.
            Command.CommandText = "UPDATE ITEMS SET WSPrice=SalesPrice"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE UNITS SET WSPrice=SalesPrice"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' TEMPSMS is keyed by Name and starts empty.
            Command.CommandText = "CREATE TABLE TEMPSMS(Name VARCHAR(30) NOT NULL PRIMARY KEY, Type VARCHAR(5), Content VARCHAR(150), Pss VARCHAR(20))"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.27'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.27"
        End If

        If VersionNumber = "18.27" Then
            ' PrintSavedAmount starts at 1, and GoodsType below starts at 1 for every item.
            Command.CommandText = "ALTER TABLE FORMAT ADD PrintSavedAmount BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE FORMAT SET PrintSavedAmount=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE ITEMS ADD GoodsType BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ITEMS SET GoodsType=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.28'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.28"
        End If

        If VersionNumber = "18.28" Then
            ' EDITPRODUCTIONSTATUS starts empty. Its values are not taken from PRODUCTION.
            Command.CommandText = "CREATE TABLE EDITPRODUCTIONSTATUS(Status VARCHAR(50) NOT NULL PRIMARY KEY)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' BIT values 1 and 0 carry over as 1 and 0 in SMALLINT.
            Command.CommandText = "ALTER TABLE ITEMS ALTER COLUMN GoodsType SMALLINT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "ALTER TABLE PRODUCTION ADD ProductionStatus VARCHAR(50), Completion BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Existing productions are marked completed, with an empty status.
            Command.CommandText = "UPDATE PRODUCTION SET ProductionStatus='', Completion=1"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' EXPENSE gets the URD flag that the purchase-side headers got in the 17.31 step,
            ' starting at 0.
            Command.CommandText = "ALTER TABLE EXPENSE ADD URD BIT"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE EXPENSE SET URD=0"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE VERSION SET VersionCount='18.30'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.30"
        End If

        If VersionNumber = "18.30" Then
            ' ITEMS.Note allows fifty characters and starts empty.
            Command.CommandText = "ALTER TABLE ITEMS ADD Note VARCHAR(50)"
            Command.ExecuteNonQuery()
            Command.Dispose()

            Command.CommandText = "UPDATE ITEMS SET Note=''"
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' 18.31 is the last version written, and it must equal the value tested after End Try.
            Command.CommandText = "UPDATE VERSION SET VersionCount='18.31'"
            Command.ExecuteNonQuery()
            Command.Dispose()

            VersionNumber = "18.31"
        End If
        ' The only commit, reached after every block has been tested. When the stored version
        ' matched no block, or was already 18.31, the transaction holds no statement and the
        ' commit changes nothing.
        Command.Transaction.Commit()
        Catch
            ' An error in any statement closes the connection, and with it any open reader,
            ' before it is passed on; closing rolls back the uncommitted steps.
            Connection.Close()
            ' The Catch has no type filter, so any exception inside the Try takes this path, not
            ' just SQL errors. Throw without an operand passes on the original exception.
            Throw
        End Try

        ' Closed before the prompt, so the connection is not held while the user decides or while
        ' the updater runs.
        Connection.Close()
        ' Reached whenever the chain did not bring the stored version to 18.31. That includes
        ' versions older than 14.75, text that matches no block, and a database newer than this
        ' code. Both branches end with End, so the application does not continue on a schema other
        ' than 18.31.
        If VersionNumber <> "18.31" Then
            ' MsgBox waits until the user picks Yes or No. Its text is the same whichever version
            ' was found.
            If MsgBox("You are running an outdated version. Are you sure want to update?", MsgBoxStyle.YesNo, "Update Required") = MsgBoxResult.Yes Then
                Try
                    ' Running processes named Update are ended first. Failures, such as a process
                    ' that has already exited, are ignored so that the new updater still starts.
                    For Each proc As Process In Process.GetProcessesByName("Update")
                        ' The Try wraps the whole loop, so the first Kill that throws ends the
                        ' loop, and any later processes of that name are left running.
                        proc.Kill()
                    Next
                Catch ex As Exception

                End Try
                ' Start throws if Update.exe is missing from the application directory, and that
                ' exception is not caught here. End stops the application at once, so nothing
                ' after Updater runs.
                Process.Start(My.Application.Info.DirectoryPath & "\Update.exe")
                End
            Else
                End
            End If
        End If
    End Sub
End Class
