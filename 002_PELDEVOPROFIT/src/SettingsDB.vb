Module PublicModule
    Public CBasic As Boolean = False
    Public DisplayComp As Boolean = True
    ''' <summary>
    ''' DBName is read by UserTable to choose the sign-in table, so it must be set before the user
    ''' and password screens query it.
    ''' </summary>
    Public nower, add, UserName, UserType, FrAcNum, FrPayName, PDKey, ItemCodeSub, ItemNameSub, ItemSpecSub, ServerName, DBName As String
    Public SMSPerm, SignOut, actype, TransPerm, ForActivation As Integer
    Public Minimizer, isTrans, CompAllow, EstLoaded, changeDate As Boolean
    Public AllowSMS As Boolean
    Public AllowBarcode As Boolean
    Public AllowCard As Boolean
    ''' <summary>
    ''' DOCTOR signs its users in from USERMASTER, PROFIT from BILLUSER; the user and password
    ''' screens serve both.
    ''' </summary>
    Public Function UserTable() As String
        Return If(DBName = "DOCTORSTORAGE", "USERMASTER", "BILLUSER")
    End Function
    ''' <summary>
    ''' Spells an amount in Indian grouping, for example 1234567.5 gives "Twelve Lakh Thirty Four
    ''' Thousand Five Hundred Sixty Seven Rupees and Fifty Paisas", apart from spacing.
    ''' </summary>
    Public Function SpellNumber(ByVal MyNumber As String) As String
        Dim Units As String = ""
        Dim paisas As String = ""
        Dim Place(9) As String
        Dim i As Integer
        Dim n As Integer
        Dim Temp As String = ""
        Dim Rupees As String
        Dim Paise As String
        Place(2) = " Thousand "
        Place(3) = " Lakh "
        Place(4) = " Crore "
        Rupees = "Rupees"
        Paise = "Paisas"
        MyNumber = Trim(Str(MyNumber))
        n = InStr(MyNumber, ".")

        If n > 0 Then
            ' Pads the fraction with "00" and keeps its first two digits, so ".5" reads as 50
            ' paisas and ".057" as 05, which GetTens spells as "Five".
            paisas = GetTens(Left(Mid(MyNumber, n + 1) & "00", 2))
            MyNumber = Trim(Left(MyNumber, n - 1))
        End If

        ' i picks the scale word from Place. Place(1) is never set and concatenates as empty, and
        ' groups past the crore group get no scale word.
        i = 1
        Do While MyNumber <> ""
            ' Only the lowest group takes three digits; every later group takes two, which gives
            ' the thousand, lakh and crore grouping.
            If i = 1 Then
                Temp = GetHundreds(Right(MyNumber, 3))

                ' An all-zero group gives an empty Temp and is skipped together with its scale
                ' word. So 100000 yields "One Lakh" and no empty "Thousand".
                If Temp <> "" Then Units = Temp & Place(i) & Units
                If Len(MyNumber) > 3 Then
                    MyNumber = Left(MyNumber, Len(MyNumber) - 3)
                Else
                    MyNumber = ""
                End If
            Else
                Temp = GetHundreds(Right(MyNumber, 2))

                If Temp <> "" Then Units = Temp & Place(i) & Units
                If Len(MyNumber) > 2 Then
                    MyNumber = Left(MyNumber, Len(MyNumber) - 2)
                Else
                    MyNumber = ""
                End If
            End If
            i = i + 1
        Loop

        ' An exact "One" becomes singular by dropping the trailing "s" from "Rupees". No digits at
        ' all gives "No Rupees".
        Select Case Units
            Case ""
                Units = "No " & Rupees
            Case "One"
                Units = "One " & Left(Rupees, Len(Rupees) - 1)
            Case Else
                Units = Units & " " & Rupees
        End Select

        Select Case paisas
            Case ""
                paisas = " and No " & Paise
            Case "One"
                paisas = " and One " & Left(Paise, Len(Paise) - 1)
            Case Else
                paisas = " and " & paisas & " " & Paise
        End Select
        SpellNumber = Units & paisas
    End Function

    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Temp As String = ""
        ' Zero groups return empty, so callers can tell that nothing should be added.
        If Val(MyNumber) = 0 Then Return ""
        ' Left-pads to three digits, so "5" becomes "005" and the hundreds, tens and units
        ' positions are fixed.
        MyNumber = Right("000" & MyNumber, 3)

        If Mid(MyNumber, 1, 1) <> "0" Then
            Temp = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' A nonzero tens digit hands both last digits to GetTens, which covers the teens.
        ' Otherwise only the units digit is spelled.
        If Mid(MyNumber, 2, 1) <> "0" Then
            Temp = Temp & GetTens(Mid(MyNumber, 2))
        Else
            Temp = Temp & GetDigit(Mid(MyNumber, 3))
        End If

        GetHundreds = Temp
    End Function

    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String = ""

        ' A leading 1 maps the whole two-digit value to a teen word. Any other leading digit gives
        ' a tens word (empty for 0) followed by the units word, so "05" gives "Five".
        If Val(Left(TensText, 1)) = 1 Then
            Select Case Val(TensText)
                Case 10 : Result = "Ten"
                Case 11 : Result = "Eleven"
                Case 12 : Result = "Twelve"
                Case 13 : Result = "Thirteen"
                Case 14 : Result = "Fourteen"
                Case 15 : Result = "Fifteen"
                Case 16 : Result = "Sixteen"
                Case 17 : Result = "Seventeen"
                Case 18 : Result = "Eighteen"
                Case 19 : Result = "Nineteen"
                Case Else
            End Select
        Else
            Select Case Val(Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
                Case Else
            End Select
            Result = Result & GetDigit(Right(TensText, 1))
        End If
        GetTens = Result
    End Function

    Public Function GetDigit(ByVal Digit As String) As String
        Select Case Val(Digit)
            Case 1 : Return "One"
            Case 2 : Return "Two"
            Case 3 : Return "Three"
            Case 4 : Return "Four"
            Case 5 : Return "Five"
            Case 6 : Return "Six"
            Case 7 : Return "Seven"
            Case 8 : Return "Eight"
            Case 9 : Return "Nine"
            ' Zero and anything Val reads as zero return empty, so zero digits add no words.
            Case Else : Return ""
        End Select
    End Function
End Module
''' <summary>
''' A plain holder of the values for one bill and its optional customer and owner messages; it has
''' no behaviour of its own.
''' </summary>
Public Class WorkArgs

    Public PrmName As String
    Public PrmPH As String
    Public PrmDate As String
    Public PrmCompany As String
    Public PrmCr As String
    Public PrmFooter As String
    Public PrmOwnerNumber As String
    Public PrmSendSMS As Boolean
    Public PrmSendToOwner As Boolean
    Public PrmInNum As String
    Public PrmGrdTotal As String
    Public PrmDuePending As Double
    Public PrmSendDue As Boolean
    Public PrmCashPaid As String
    Public PrmBankPaid As String
End Class
