Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports MySql.Data
Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' macSMS builds a 16-character string by replacing each of the first 16 characters of m, one
    ''' at a time, through a fixed table of digits and upper-case letters. The result is always
    ''' exactly 16 characters long, whatever the length of m.
    ''' </summary>
    Private Function macSMS(ByVal m As String) As String

        Dim j As Integer
        Dim str As String
        Dim m2 As String
        ' a is declared with upper bound 16, so it has 17 slots. Index 0 is never used, and slots
        ' 1 to 16 line up with the 1-based positions that Mid reads.
        Dim a(16) As String
        m2 = ""
        j = 1
        Do While j <= 16
            ' Mid is 1-based and returns an empty string once j passes the end of m. For a
            ' 10-character input, positions 11 to 16 therefore each reach the Else branch.
            str = Mid(m, j, 1)
            ' Each test is an exact single-character match, so lower-case letters match none of
            ' the listed branches.
            If str = "0" Then
                a(j) = "Q"
            ElseIf str = "1" Then
                a(j) = "W"
            ElseIf str = "2" Then
                a(j) = "E"
            ElseIf str = "3" Then
                a(j) = "R"
            ElseIf str = "4" Then
                a(j) = "T"
            ElseIf str = "5" Then
                a(j) = "Y"
            ElseIf str = "6" Then
                a(j) = "U"
            ElseIf str = "7" Then
                a(j) = "I"
            ElseIf str = "8" Then
                a(j) = "O"
            ElseIf str = "9" Then
                a(j) = "P"
            ElseIf str = "A" Then
                a(j) = "L"
            ElseIf str = "B" Then
                a(j) = "K"
            ElseIf str = "C" Then
                a(j) = "J"
            ElseIf str = "D" Then
                a(j) = "H"
            ElseIf str = "E" Then
                a(j) = "G"
            ElseIf str = "F" Then
                a(j) = "F"
            ElseIf str = "G" Then
                a(j) = "D"
            ElseIf str = "H" Then
                a(j) = "S"
            ElseIf str = "I" Then
                a(j) = "A"
            ElseIf str = "J" Then
                a(j) = "1"
            ElseIf str = "K" Then
                a(j) = "2"
            ElseIf str = "L" Then
                a(j) = "3"
            ElseIf str = "M" Then
                a(j) = "4"
            ElseIf str = "N" Then
                a(j) = "5"
            ElseIf str = "O" Then
                a(j) = "6"
            ElseIf str = "P" Then
                a(j) = "7"
            ElseIf str = "Q" Then
                a(j) = "8"
            ElseIf str = "R" Then
                a(j) = "9"
            ElseIf str = "S" Then
                a(j) = "0"
            ElseIf str = "T" Then
                a(j) = "M"
            ElseIf str = "U" Then
                a(j) = "N"
            ElseIf str = "V" Then
                a(j) = "B"
            ElseIf str = "W" Then
                a(j) = "V"
            ElseIf str = "X" Then
                a(j) = "C"
            ElseIf str = "Y" Then
                a(j) = "X"
            Else
                a(j) = "Z"
            End If
            ' Characters are appended in input order, so output position j always comes from input
            ' position j.
            m2 = m2 + a(j)
            j = j + 1
        Loop
        macSMS = m2
    End Function
    ''' <summary>
    ''' macBarcode walks positions 1 to 16 of m in the same way as macSMS but with its own
    ''' substitution table, so the same input gives a different 16-character result. Characters
    ''' beyond position 16 are ignored.
    ''' </summary>
    Private Function macBarcode(ByVal m As String) As String

        Dim j As Integer
        Dim str As String
        Dim m2 As String
        Dim a(16) As String
        m2 = ""
        j = 1
        Do While j <= 16
            str = Mid(m, j, 1)
            If str = "0" Then
                a(j) = "Q"
            ElseIf str = "1" Then
                a(j) = "W"
            ElseIf str = "2" Then
                a(j) = "R"
            ElseIf str = "3" Then
                a(j) = "E"
            ElseIf str = "4" Then
                a(j) = "Y"
            ElseIf str = "5" Then
                a(j) = "T"
            ElseIf str = "6" Then
                a(j) = "I"
            ElseIf str = "7" Then
                a(j) = "U"
            ElseIf str = "8" Then
                a(j) = "O"
            ElseIf str = "9" Then
                a(j) = "P"
            ElseIf str = "A" Then
                a(j) = "J"
            ElseIf str = "B" Then
                a(j) = "K"
            ElseIf str = "C" Then
                a(j) = "G"
            ElseIf str = "D" Then
                a(j) = "F"
            ElseIf str = "E" Then
                a(j) = "D"
            ElseIf str = "F" Then
                a(j) = "S"
            ElseIf str = "G" Then
                a(j) = "2"
            ElseIf str = "H" Then
                a(j) = "X"
            ElseIf str = "I" Then
                a(j) = "B"
            ElseIf str = "J" Then
                a(j) = "V"
            ElseIf str = "K" Then
                a(j) = "C"
            ElseIf str = "L" Then
                a(j) = "N"
            ElseIf str = "M" Then
                a(j) = "M"
            ElseIf str = "N" Then
                a(j) = "9"
            ElseIf str = "O" Then
                a(j) = "5"
            ElseIf str = "P" Then
                a(j) = "1"
            ElseIf str = "Q" Then
                a(j) = "8"
            ElseIf str = "R" Then
                a(j) = "6"
            ElseIf str = "S" Then
                a(j) = "A"
            ElseIf str = "T" Then
                a(j) = "4"
            ElseIf str = "U" Then
                a(j) = "Z"
            ElseIf str = "V" Then
                a(j) = "3"
            ElseIf str = "W" Then
                a(j) = "7"
            ElseIf str = "X" Then
                a(j) = "H"
            ElseIf str = "Y" Then
                a(j) = "L"
            Else
                a(j) = "0"
            End If
            m2 = m2 + a(j)
            j = j + 1
        Loop

        macBarcode = m2

    End Function
    ''' <summary>
    ''' macCard is a third variant of the same 16-position substitution, with a table that differs
    ''' from those in macSMS and macBarcode. It also always returns 16 characters and ignores input
    ''' beyond position 16.
    ''' </summary>
    Private Function macCard(ByVal m As String) As String

        Dim j As Integer
        Dim str As String
        Dim m2 As String
        Dim a(16) As String
        m2 = ""
        j = 1
        Do While j <= 16
            str = Mid(m, j, 1)
            If str = "0" Then
                a(j) = "M"
            ElseIf str = "1" Then
                a(j) = "N"
            ElseIf str = "2" Then
                a(j) = "B"
            ElseIf str = "3" Then
                a(j) = "V"
            ElseIf str = "4" Then
                a(j) = "C"
            ElseIf str = "5" Then
                a(j) = "X"
            ElseIf str = "6" Then
                a(j) = "Z"
            ElseIf str = "7" Then
                a(j) = "P"
            ElseIf str = "8" Then
                a(j) = "O"
            ElseIf str = "9" Then
                a(j) = "I"
            ElseIf str = "A" Then
                a(j) = "U"
            ElseIf str = "B" Then
                a(j) = "Y"
            ElseIf str = "C" Then
                a(j) = "T"
            ElseIf str = "D" Then
                a(j) = "R"
            ElseIf str = "E" Then
                a(j) = "E"
            ElseIf str = "F" Then
                a(j) = "W"
            ElseIf str = "G" Then
                a(j) = "Q"
            ElseIf str = "H" Then
                a(j) = "1"
            ElseIf str = "I" Then
                a(j) = "2"
            ElseIf str = "J" Then
                a(j) = "3"
            ElseIf str = "K" Then
                a(j) = "4"
            ElseIf str = "L" Then
                a(j) = "5"
            ElseIf str = "M" Then
                a(j) = "0"
            ElseIf str = "N" Then
                a(j) = "9"
            ElseIf str = "O" Then
                a(j) = "8"
            ElseIf str = "P" Then
                a(j) = "7"
            ElseIf str = "Q" Then
                a(j) = "6"
            ElseIf str = "R" Then
                a(j) = "A"
            ElseIf str = "S" Then
                a(j) = "S"
            ElseIf str = "T" Then
                a(j) = "D"
            ElseIf str = "U" Then
                a(j) = "F"
            ElseIf str = "V" Then
                a(j) = "G"
            ElseIf str = "W" Then
                a(j) = "L"
            ElseIf str = "X" Then
                a(j) = "K"
            ElseIf str = "Y" Then
                a(j) = "J"
            Else
                a(j) = "H"
            End If
            m2 = m2 + a(j)
            j = j + 1
        Loop
        macCard = m2
    End Function
    ''' <summary>
    ''' PCDLoader opens one SQL Server connection from ServerName and DBName, then reads the first
    ''' row of four tables in turn to fill CDKey, PCDKey, PDKey, BPCDKey and MPCDKey. Rows after the
    ''' first are ignored.
    ''' </summary>
    Private Sub PCDLoader()
        Dim conn As New SqlConnection
        ' Data Source is ServerName followed by the SQLEXPRESS instance name, and Database comes
        ' from DBName. Both fields must be set before this method runs.
        conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        ' Any exception from Open or from the queries propagates to the caller. Keys that come
        ' after the failing step keep the values they held before the call.
        conn.Open()
        Dim cmd As SqlCommand
        cmd = conn.CreateCommand
        Dim rsTemp As SqlDataReader
        cmd.CommandText = "SELECT * FROM MASTER"
        rsTemp = cmd.ExecuteReader
        cmd.Dispose()
        ' Each key is reset to an empty string before its read, so a table with no rows leaves
        ' that key empty rather than holding an earlier value.
        CDKey = ""
        If rsTemp.Read Then
            CDKey = rsTemp.Item("CDKey").ToString
        End If
        ' The reader is closed before the next ExecuteReader on the same connection, because a
        ' connection without multiple active result sets allows only one open reader at a time.
        rsTemp.Close()
        cmd.CommandText = "SELECT * FROM SMSMASTER"
        rsTemp = cmd.ExecuteReader
        cmd.Dispose()
        PCDKey = ""
        If rsTemp.Read Then
            PCDKey = rsTemp.Item("PCDKey").ToString
            ' PDKey is set only when SMSMASTER has a row and is not cleared beforehand. If the
            ' table is empty, it keeps its previous value.
            PDKey = rsTemp.Item("PDKey").ToString
        End If
        rsTemp.Close()
        cmd.CommandText = "SELECT * FROM BARCODEMASTER"
        rsTemp = cmd.ExecuteReader
        cmd.Dispose()
        BPCDKey = ""
        If rsTemp.Read Then
            ' BARCODEMASTER uses a column named PCDKey, the same name as in SMSMASTER, but its
            ' value goes into BPCDKey.
            BPCDKey = rsTemp.Item("PCDKey").ToString
        End If
        rsTemp.Close()
        cmd.CommandText = "SELECT * FROM MEMBERSHIPMASTER"
        rsTemp = cmd.ExecuteReader
        cmd.Dispose()
        MPCDKey = ""
        If rsTemp.Read Then
            ' MEMBERSHIPMASTER's PCDKey column is stored in MPCDKey.
            MPCDKey = rsTemp.Item("PCDKey").ToString
        End If
        rsTemp.Close()
        ' The connection is closed only after all four reads, so all four queries share the one
        ' connection opened above.
        conn.Close()
    End Sub
End Class
