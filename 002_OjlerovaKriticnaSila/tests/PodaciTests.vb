Imports System.Reflection

''' <summary>
''' The rules the calculation rests on: beta by support type and the input checks of Podaci.
''' </summary>
Public Class PodaciTests

    <Fact>
    Public Sub TipStapa_PostavljaBetu()
        ' A fresh Podaci is used, not the shared pane, so these changes cannot reach the
        ' main-window tests. Each support type writes its own beta: 2, 0.7, 0.5 and 1.
        With New Podaci
            .RadioButtonKonzolniStap.Checked = True
            Assert.Equal("2", .TextBoxBeta.Text)
            .RadioButtonJednostranoUkljestenStap.Checked = True
            Assert.Equal("0.7", .TextBoxBeta.Text)
            .RadioButtonObostranoUkljestenStap.Checked = True
            Assert.Equal("0.5", .TextBoxBeta.Text)
            .RadioButtonProstaGreda.Checked = True
            Assert.Equal("1", .TextBoxBeta.Text)
        End With
    End Sub

    <Fact>
    Public Sub ProveraPodataka_NabrajaSveGreske()
        Dim podaci As New Podaci
        ' ProveraPodataka is private, so reflection reaches it. With the default inputs it returns
        ' an empty string, meaning no errors.
        Dim provera As MethodInfo = GetType(Podaci).GetMethod("ProveraPodataka", BindingFlags.NonPublic Or BindingFlags.Instance)
        Assert.Equal("", provera.Invoke(podaci, Nothing))

        ' Each field is wrong in a different way. Empty and non-numeric text both fail the number
        ' check, E = 0 fails the greater-than-zero rule, and a coefficient of 1 fails the strict
        ' upper bound.
        podaci.TextBoxI.Text = ""
        podaci.TextBoxA.Text = "deset"
        podaci.TextBoxE.Text = "0"
        podaci.TextBoxKoefZaNapon.Text = "1"
        Dim izvestaj As String = CStr(provera.Invoke(podaci, Nothing))

        ' The check reports every failure, one message per line joined by CRLF, rather than
        ' stopping at the first. Splitting with RemoveEmptyEntries drops any empty pieces.
        Assert.Equal({"Moment inercije mora biti brojcana vrednost.",
                      "Povrsina preseka mora biti brojcana vrednost.",
                      "Modul elasticnosti mora biti brojcana vrednost veca od nule.",
                      "Koeficijent za napon mora biti brojcana vrednost veca od nule a manja od jedinice."},
                     izvestaj.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries))
    End Sub
End Class
