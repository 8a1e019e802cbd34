''' <summary>
''' Checks how norralor.Module1 spells numbers in Thai. numtotext gives baht and then satang, and
''' "21.00" gets no satang part at all. changenum spells a whole number with the rules each case
''' shows: the ones digit after a ten, a ten million made of tens, and ten million above ten
''' thousand hundreds.
''' </summary>
Public Class Module1Tests

    <Fact>
    Sub NumtotextSpellsBahtAndSatang()
        Assert.Equal("หนึ่งพันสองร้อยสามสิบสี่บาทห้าสิบสตางค์", norralor.Module1.numtotext("1234.50"))
        Assert.Equal("หนึ่งบาทห้าสิบสตางค์", norralor.Module1.numtotext("1.5"))
    End Sub

    <Fact>
    Sub ChangenumRules()
        Assert.Equal("ยี่สิบเอ็ดบาท", norralor.Module1.numtotext("21.00"))
        Assert.Equal("สิบเอ็ด", norralor.Module1.changenum("11"))
        Assert.Equal("หนึ่งร้อยเอ็ด", norralor.Module1.changenum("101"))
        Assert.Equal("หนึ่งล้าน", norralor.Module1.changenum("1000000"))
        Assert.Equal("ยี่สิบเอ็ดล้านห้าแสน", norralor.Module1.changenum("21500000"))
    End Sub
End Class
