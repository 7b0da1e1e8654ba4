Imports PELDEVO_PROFIT

' The amount in words that the bills print (PublicModule.SpellNumber in SettingsDB.vb).
Public Class SpellNumberTests
    <Fact>
    Public Sub SpellsRupeesAndPaise()
        ' The whole part is spelled as rupees and the two digits after the point as paisas, here
        ' 21 and 25.
        Assert.Equal("Twenty One Rupees and Twenty Five Paisas", SpellNumber("21.25"))
    End Sub

    <Fact>
    Public Sub OneRupeeIsSingular()
        ' With no decimal part the paisas read "No Paisas", and a count of one takes the singular
        ' Rupee.
        Assert.Equal("One Rupee and No Paisas", SpellNumber("1"))
    End Sub

    <Fact>
    Public Sub GroupsInLakhsAndCrores()
        ' 12345678 is grouped Indian style: 1 crore, 23 lakh, 45 thousand and 678.
        Assert.Equal("One Crore Twenty Three Lakh Forty Five Thousand Six Hundred Seventy Eight Rupees and No Paisas", SpellNumber("12345678"))
    End Sub
End Class
