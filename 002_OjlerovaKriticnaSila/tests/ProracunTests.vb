''' <summary>
''' Proracun's formulas against values worked out by hand: E = 210000, I = 1000, A = 10, L = 1000.
''' </summary>
Public Class ProracunTests
    Private ReadOnly proracun As IProracun = New Proracun

    <Fact>
    Public Sub KriticnaSilaINapon_PoOjleru()
        ' pi^2 * 210000 * 1000 / 1000^2 = 2072.6; with beta = 2 the force is a quarter of that.
        Assert.Equal(2072.6, proracun.ProracunKriticneSile(210000, 1000, 1, 1000), 1)
        Assert.Equal(518.15, proracun.ProracunKriticneSile(210000, 1000, 2, 1000), 2)
        Assert.Equal(207.26, proracun.ProracunKriticnogNapona(210000, 1000, 1, 1000, 10), 2)
    End Sub

    <Fact>
    Public Sub PoluprecnikInercijeIVitkosti()
        Assert.Equal(10, proracun.ProracunPoluprecnikaInercije(1000, 10), 10)
        Assert.Equal(70, proracun.ProracunVitkosti(1000, 0.7, 1000, 10), 10)
        ' SigmaP = 0.8 * 240 = 192 and lambdaP = pi * sqrt(210000 / 192) = 103.9.
        Assert.Equal(192, proracun.ProracunNaponaNaGraniciProporcionalnosti(0.8, 240), 10)
        Assert.Equal(103.9, proracun.ProracunVitkosti(210000, 0.8, 240), 1)
    End Sub
End Class
