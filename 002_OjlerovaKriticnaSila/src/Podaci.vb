''' <summary>
''' A form that checks seven numeric inputs for a compressed bar, converts them to SI units and
''' passes them to a Proracun object, which produces the values written into the report in
''' rezultatiProracuna, shown as a sketch in skicaStuba and drawn as a chart on grafikProracuna. The
''' one button switches between two states: a calculation state, where both input groups are locked
''' and the outputs are filled, and a re-entry state, where the groups are unlocked and the outputs
''' are cleared. Its caption holds that state, and Proracun and the click handler read it to decide
''' what to do. Checking a support radio button writes the buckling coefficient into TextBoxBeta and
''' sets tipKonturnihUslova, which later picks the sketch and labels the report. Errors raised after
''' validation are shown in a message box instead of escaping the handlers.
''' </summary>
Public Class Podaci


#Region "IMPLEMENTATION"
#Region "PRIVATE DATA"
    ''' <summary>
    ''' Set only by UsvojiBeta. Until a support radio button changes, it stays empty, so Proracun's
    ''' Select matches no case, loads no sketch, and the report prints an empty bar type.
    ''' </summary>
    Private tipKonturnihUslova As String = ""
#End Region


#Region "REALIZACIJA OBRADE DOGADJAJA"
    ''' <summary>
    ''' Validation runs before anything changes, so bad input leaves the state, the caption and the
    ''' outputs untouched. After that, the caption is flipped first, because Proracun and the chart
    ''' choice below read the new caption to decide between filling and clearing.
    ''' </summary>
    Public Sub ButtonProracun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProracun.Click
        Dim ControlaZaPristupKontrolama As Control
        Dim Izvestaj As String

        ' An empty string means every field passed. Otherwise there is one line per failing field,
        ' so the user sees all problems at once.
        Izvestaj = ProveraPodataka()
        If Izvestaj <> "" Then
            MsgBox(Izvestaj, vbInformation, "Greska u unosu podataka za proracun!")
            Exit Sub
        End If

        Try
            ' The caption is the form's state. "Racunaj" means inputs are editable, and pressing
            ' the button moves to "Ponovi unos" and locks them. Pressing again reverses this.
            If ButtonProracun.Text = "Racunaj" Then                                   'RACUNANJE
                ButtonProracun.Text = "Ponovi unos"
                For Each ControlaZaPristupKontrolama In GroupBox1.Controls
                    ControlaZaPristupKontrolama.Enabled = False
                Next
                For Each ControlaZaPristupKontrolama In GroupBox2.Controls
                    ControlaZaPristupKontrolama.Enabled = False
                Next
            Else                                                                      'PONOVNI UNOS
                ButtonProracun.Text = "Racunaj"
                For Each ControlaZaPristupKontrolama In GroupBox1.Controls
                    ControlaZaPristupKontrolama.Enabled = True
                Next
                For Each ControlaZaPristupKontrolama In GroupBox2.Controls
                    ControlaZaPristupKontrolama.Enabled = True
                Next
            End If

            ' Proracun must follow the caption change, since it fills the report only when the
            ' caption is already "Ponovi unos".
            Proracun()
            ' "ne" draws the chart for the results just shown, and "da" clears the pane when
            ' returning to re-entry.
            If ButtonProracun.Text = "Ponovi unos" Then
                Grafik("ne")
            Else
                Grafik("da")
            End If

        Catch ex As Exception
            ' A failure, for example a sketch file missing from disk, puts the form back into the
            ' editable "Racunaj" state and empties every output, so no partial results stay
            ' visible.
            MsgBox(ex.ToString, vbInformation, "Izvestaj!")
            ButtonProracun.Text = "Racunaj"
            For Each ControlaZaPristupKontrolama In GroupBox1.Controls
                ControlaZaPristupKontrolama.Enabled = True
            Next
            For Each ControlaZaPristupKontrolama In GroupBox2.Controls
                ControlaZaPristupKontrolama.Enabled = True
            Next
            rezultatiProracuna.TextBoxRezultati.Text = ""
            skicaStuba.PictureBoxSkica.Visible = False
            Grafik("da")
        End Try
    End Sub

    ''' <summary>
    ''' A switch between radio buttons raises CheckedChanged on both the unchecked and the checked
    ''' button. UsvojiBeta therefore runs twice, and both runs read whichever button is now checked,
    ''' so the result is the same.
    ''' </summary>
    Private Sub RadioButtonProstaGreda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonProstaGreda.CheckedChanged
        Try
            UsvojiBeta()
        Catch ex As Exception
            MsgBox(ex.ToString, vbInformation, "Izvestaj!")
        End Try
    End Sub

    Private Sub RadioButtonKonzolniStap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonKonzolniStap.CheckedChanged
        Try
            UsvojiBeta()
        Catch ex As Exception
            MsgBox(ex.ToString, vbInformation, "Izvestaj!")
        End Try
    End Sub

    Private Sub RadioButtonJednostranoUkljestenStap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonJednostranoUkljestenStap.CheckedChanged
        Try
            UsvojiBeta()
        Catch ex As Exception
            MsgBox(ex.ToString, vbInformation, "Izvestaj!")
        End Try
    End Sub

    Private Sub RadioButtonObostranoUkljestenStap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonObostranoUkljestenStap.CheckedChanged
        Try
            UsvojiBeta()
        Catch ex As Exception
            MsgBox(ex.ToString, vbInformation, "Izvestaj!")
        End Try
    End Sub
#End Region

#Region "PRIVATE PROCEDURES"
    ''' <summary>
    ''' Each field is checked on its own and the messages accumulate. Every value must be numeric
    ''' and greater than zero, and KoefZaNapon must also be below one. TextBoxBeta is checked like
    ''' the rest, so a typed coefficient is accepted as well as one set by a radio button.
    ''' </summary>
    Private Function ProveraPodataka() As String
        Dim Izvestaj As String = ""
        Dim pomVrednost As Double = 0

        If Not IsNumeric(TextBoxI.Text) Then
            Izvestaj &= ("Moment inercije mora biti brojcana vrednost." & vbCrLf)
        Else
            pomVrednost = System.Convert.ToDouble(TextBoxI.Text)
            If pomVrednost <= 0 Then
                Izvestaj &= ("Moment inercije mora biti brojcana vrednost veca od nule." & vbCrLf)
            End If
        End If

        If Not IsNumeric(TextBoxA.Text) Then
            Izvestaj &= ("Povrsina preseka mora biti brojcana vrednost." & vbCrLf)
        Else
            pomVrednost = System.Convert.ToDouble(TextBoxA.Text)
            If pomVrednost <= 0 Then
                Izvestaj &= ("Povrsina preseka mora biti brojcana vrednost veca od nule." & vbCrLf)
            End If
        End If

        If Not IsNumeric(TextBoxL.Text) Then
            Izvestaj &= ("Raspon mora biti brojcana vrednost." & vbCrLf)
        Else
            pomVrednost = System.Convert.ToDouble(TextBoxL.Text)
            If pomVrednost <= 0 Then
                Izvestaj &= ("Raspon mora biti brojcana vrednost veca od nule." & vbCrLf)
            End If
        End If


        If Not IsNumeric(TextBoxE.Text) Then
            Izvestaj &= ("Modul elasticnosti mora biti brojcana vrednost." & vbCrLf)
        Else
            pomVrednost = System.Convert.ToDouble(TextBoxE.Text)
            If pomVrednost <= 0 Then
                Izvestaj &= ("Modul elasticnosti mora biti brojcana vrednost veca od nule." & vbCrLf)
            End If
        End If

        If Not IsNumeric(TextBoxBeta.Text) Then
            Izvestaj &= ("Koeficijent izvijanja mora biti brojcana vrednost." & vbCrLf)
        Else
            pomVrednost = System.Convert.ToDouble(TextBoxBeta.Text)
            If pomVrednost <= 0 Then
                Izvestaj &= ("Koeficijent izvijanja mora biti brojcana vrednost veca od nule." & vbCrLf)
            End If
        End If

        If Not IsNumeric(TextBoxKoefZaNapon.Text) Then
            Izvestaj &= ("Koeficijent za napon mora biti brojcana vrednost." & vbCrLf)
        Else
            pomVrednost = System.Convert.ToDouble(TextBoxKoefZaNapon.Text)
            ' The range is open at both ends. For example, 0.8 passes, while 0 and 1 each produce
            ' the message.
            If pomVrednost <= 0 Or pomVrednost >= 1 Then
                Izvestaj &= ("Koeficijent za napon mora biti brojcana vrednost veca od nule a manja od jedinice." & vbCrLf)
            End If
        End If

        If Not IsNumeric(TextBoxNaponNaGraniciRazvlacenja.Text) Then
            Izvestaj &= ("Napon na granici razvlacenja mora biti brojcana." & vbCrLf)
        Else
            pomVrednost = System.Convert.ToDouble(TextBoxNaponNaGraniciRazvlacenja.Text)
            If pomVrednost <= 0 Then
                Izvestaj &= ("Napon na granici razvlacenja mora biti brojcana vrednost veca od nule." & vbCrLf)
            End If
        End If

        Return Izvestaj
    End Function

    ''' <summary>
    ''' Maps the checked button to a coefficient: RadioButtonProstaGreda gives 1.0,
    ''' RadioButtonKonzolniStap 2.0, RadioButtonJednostranoUkljestenStap 0.7, and the Else branch
    ''' 0.5. The Else branch also runs when no button is checked. The description strings set here
    ''' must match the Case labels in Proracun exactly, or no sketch is loaded.
    ''' </summary>
    Private Sub UsvojiBeta()
        If RadioButtonProstaGreda.Checked Then
            TextBoxBeta.Text = System.Convert.ToString(1.0)
            tipKonturnihUslova = "Prosto oslonjen stap"
        ElseIf RadioButtonKonzolniStap.Checked Then
            TextBoxBeta.Text = System.Convert.ToString(2.0)
            tipKonturnihUslova = "Konzolni stap"
        ElseIf RadioButtonJednostranoUkljestenStap.Checked Then
            TextBoxBeta.Text = System.Convert.ToString(0.7)
            tipKonturnihUslova = "Jednostrano ukljesten stap"
        Else
            TextBoxBeta.Text = System.Convert.ToString(0.5)
            tipKonturnihUslova = "Obostrano ukljesten stap"
        End If
    End Sub

    ''' <summary>
    ''' Reads the inputs into an UlazniPodaci, in SI units, for the report and the chart alike.
    ''' </summary>
    Private Function UlazniPodaciIzObrasca() As UlazniPodaci
        Dim ulazniPodaci As New UlazniPodaci

        With ulazniPodaci
            .MomentInercije = System.Convert.ToDouble(TextBoxI.Text) * 1.0E-8
            .PovrsinaPreseka = System.Convert.ToDouble(TextBoxA.Text) * 0.0001
            .ModulElasticnosti = System.Convert.ToDouble(TextBoxE.Text) * 1000000000.0
            .Raspon = System.Convert.ToDouble(TextBoxL.Text)
            .KoeficijentDuzineIzvijanja = System.Convert.ToDouble(TextBoxBeta.Text)
            .KoeficijentZaNapon = System.Convert.ToDouble(TextBoxKoefZaNapon.Text)
            .NaponNaGraniciRazvlacenja = System.Convert.ToDouble(TextBoxNaponNaGraniciRazvlacenja.Text) * 1000000.0
        End With
        Return ulazniPodaci
    End Function

    Private Sub Proracun()
        ' The form is read in both branches. The clearing branch uses none of it, but validation
        ' has already passed, so the conversion cannot fail on format.
        Dim ulazniPodaci As UlazniPodaci = UlazniPodaciIzObrasca()
        Dim ProracunOsnovnihVelicina As New Proracun
        Dim rezultat As Double = 0
        Dim duzinaIzvijanja As Double

        ' Only the calculation state fills the sketch and the report. In the other state both are
        ' cleared below.
        If ButtonProracun.Text = "Ponovi unos" Then
            skicaStuba.PictureBoxSkica.Visible = True
            ' Sketches load from the "skice stubova" folder beside the executable. A missing file
            ' throws, and the click handler catches it. The previous sketch is released first.
            If skicaStuba.PictureBoxSkica.Image IsNot Nothing Then
                skicaStuba.PictureBoxSkica.Image.Dispose()
                skicaStuba.PictureBoxSkica.Image = Nothing
            End If
            ' Selects the sketch by the text UsvojiBeta stored, so its four labels and these Case
            ' strings must be kept in step.
            Select Case tipKonturnihUslova
                Case "Prosto oslonjen stap"
                    skicaStuba.PictureBoxSkica.Image = Drawing.Image.FromFile(Application.StartupPath & "/skice stubova/prosto oslonjen stap.jpg")
                Case "Konzolni stap"
                    skicaStuba.PictureBoxSkica.Image = Drawing.Image.FromFile(Application.StartupPath & "/skice stubova/konzolni stap.jpg")
                Case "Jednostrano ukljesten stap"
                    skicaStuba.PictureBoxSkica.Image = Drawing.Image.FromFile(Application.StartupPath & "/skice stubova/jednostrano ukljesten stap.jpg")
                Case "Obostrano ukljesten stap"
                    skicaStuba.PictureBoxSkica.Image = Drawing.Image.FromFile(Application.StartupPath & "/skice stubova/obostrano ukljesten stap.jpg")
            End Select

            With rezultatiProracuna.TextBoxRezultati
                .Text = "ULAZNI PODACI ZA PRORACUN" & vbCrLf & vbCrLf
                .Text &= "Tip stapa: " & tipKonturnihUslova & vbCrLf
                ' The report multiplies each SI value back by the inverse factor, so the user sees
                ' the numbers as entered, for example 2e-5 m4 times 1e8 gives 2000 cm4.
                .Text &= "Moment inercije preseka: I = " & (ulazniPodaci.MomentInercije * 100000000.0).ToString & " [cm4]" & vbCrLf
                .Text &= "Povrsina preseka: A = " & (ulazniPodaci.PovrsinaPreseka * 10000.0).ToString & " [cm2]" & vbCrLf
                .Text &= "Modul elasticnosti: E = " & (ulazniPodaci.ModulElasticnosti / 1000000000.0).ToString & " [GPa]" & vbCrLf
                .Text &= "Raspon: L = " & ulazniPodaci.Raspon.ToString & " [m]" & vbCrLf
                .Text &= "Koeficijent duzine izvijanja: beta = " & ulazniPodaci.KoeficijentDuzineIzvijanja.ToString & vbCrLf
                ' The buckling length is the product of the coefficient and the span. For example,
                ' beta 0.7 and L 5 m give Lo 3.5 m.
                duzinaIzvijanja = ulazniPodaci.KoeficijentDuzineIzvijanja * ulazniPodaci.Raspon
                .Text &= "Duzina izvijanja: Lo = " & duzinaIzvijanja.ToString & " [m]" & vbCrLf
                .Text &= "Koeficijent za proracun napona na granici proporcionalnosti: " & ulazniPodaci.KoeficijentZaNapon.ToString & vbCrLf
                .Text &= "Napon na granici razvlacenja: SigmaV = " & (ulazniPodaci.NaponNaGraniciRazvlacenja / 1000000.0).ToString & " [MPa]" & vbCrLf & vbCrLf & vbCrLf
                .Text &= "REZULTATI PRORACUNA" & vbCrLf & vbCrLf
                ' rezultat is reused for every result, so each value must be appended
                ' before the next call overwrites it. Dividing by 1000 gives the kN shown.
                rezultat = ProracunOsnovnihVelicina.ProracunKriticneSile(ulazniPodaci.ModulElasticnosti, ulazniPodaci.MomentInercije, ulazniPodaci.KoeficijentDuzineIzvijanja, ulazniPodaci.Raspon) / 1000.0
                .Text &= "Vrednost kriticne sile: Pkr = " & rezultat.ToString("0.0") & " [kN]" & vbCrLf
                ' The result comes back in Pa, and dividing by 1e6 gives the MPa in the label.
                rezultat = ProracunOsnovnihVelicina.ProracunKriticnogNapona(ulazniPodaci.ModulElasticnosti, ulazniPodaci.MomentInercije, ulazniPodaci.KoeficijentDuzineIzvijanja, ulazniPodaci.Raspon, ulazniPodaci.PovrsinaPreseka) / 1000000.0
                .Text &= "Kriticni napon: SigmaK = " & rezultat.ToString("0.0") & " [MPa]" & vbCrLf
                ' Multiplying by 100 turns metres into the centimetres shown, printed to three
                ' decimals.
                rezultat = ProracunOsnovnihVelicina.ProracunPoluprecnikaInercije(ulazniPodaci.MomentInercije, ulazniPodaci.PovrsinaPreseka) * 100.0
                .Text &= "Poluprecnik inercije: i = " & rezultat.ToString("0.000") & " [cm]" & vbCrLf
                ' This four-argument overload takes I, beta, L and A and gives the bar's own
                ' slenderness. No unit factor is applied because the value has no units.
                rezultat = ProracunOsnovnihVelicina.ProracunVitkosti(ulazniPodaci.MomentInercije, ulazniPodaci.KoeficijentDuzineIzvijanja, ulazniPodaci.Raspon, ulazniPodaci.PovrsinaPreseka)
                .Text &= "Vitkost: lambda = " & rezultat.ToString("0.0") & vbCrLf
                rezultat = ProracunOsnovnihVelicina.ProracunNaponaNaGraniciProporcionalnosti(ulazniPodaci.KoeficijentZaNapon, ulazniPodaci.NaponNaGraniciRazvlacenja) / 1000000.0
                .Text &= "Napon na granici proporcionalnosti: SigmaP = " & rezultat.ToString("0.0") & " [MPa]" & vbCrLf
                ' The three-argument overload takes E, the stress coefficient and the yield
                ' stress, all in SI units, and gives the slenderness at the proportional limit.
                rezultat = ProracunOsnovnihVelicina.ProracunVitkosti(ulazniPodaci.ModulElasticnosti, ulazniPodaci.KoeficijentZaNapon, ulazniPodaci.NaponNaGraniciRazvlacenja)
                .Text &= "Vitkost na granici proporcionalnosti: lambdaP = " & rezultat.ToString("0.0") & vbCrLf
            End With
        Else
            ' Re-entry state: the report text is emptied and the sketch hidden, while the loaded
            ' image stays until the next calculation disposes it.
            rezultatiProracuna.TextBoxRezultati.Text = ""
            skicaStuba.PictureBoxSkica.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' With "ne" draws on grafikProracuna, scaled to its client area, the Euler curve of the critical
    ''' stress against slenderness for the entered E, the proportional limit SigmaP with its
    ''' slenderness lambdaP, and this column's lambda and SigmaK. With "da" it only clears the pane.
    ''' </summary>
    Public Sub Grafik(ByVal brisanje As String)
        ' A pane that is not shown yet has nothing to draw on; making its handle here, before it
        ' becomes an MDI child, would keep it out of the main window.
        If Not grafikProracuna.Visible Then Exit Sub
        ' Draws straight onto the pane's surface. The Graphics object is released at the end of
        ' the method.
        Dim g As Graphics = grafikProracuna.CreateGraphics()
        g.Clear(grafikProracuna.BackColor)

        ' Any argument other than "ne" leaves the pane cleared and draws nothing more.
        If brisanje = "ne" Then
            Dim ProracunOsnovnihVelicina As New Proracun
            Dim margina As Integer = 40
            ' dno is the pixel row of the horizontal axis. Screen y grows downward, so every
            ' plotted value is subtracted from dno.
            Dim dno As Integer = grafikProracuna.ClientSize.Height - margina
            Dim isprekidana As New Pen(Color.Gray)
            isprekidana.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash

            With UlazniPodaciIzObrasca()
                Dim vitkost As Double = ProracunOsnovnihVelicina.ProracunVitkosti(.MomentInercije, .KoeficijentDuzineIzvijanja, .Raspon, .PovrsinaPreseka)
                Dim naponK As Double = ProracunOsnovnihVelicina.ProracunKriticnogNapona(.ModulElasticnosti, .MomentInercije, .KoeficijentDuzineIzvijanja, .Raspon, .PovrsinaPreseka) / 1000000.0
                Dim vitkostP As Double = ProracunOsnovnihVelicina.ProracunVitkosti(.ModulElasticnosti, .KoeficijentZaNapon, .NaponNaGraniciRazvlacenja)
                Dim naponP As Double = ProracunOsnovnihVelicina.ProracunNaponaNaGraniciProporcionalnosti(.KoeficijentZaNapon, .NaponNaGraniciRazvlacenja) / 1000000.0

                ' Both axes reach a quarter past the largest value marked, in pixels per unit.
                Dim razmeraX As Double = (grafikProracuna.ClientSize.Width - 2 * margina) / (1.25 * Math.Max(vitkost, vitkostP))
                ' Example: a width of 600 leaves 520 pixels between the margins. With a largest
                ' slenderness of 120, the axis spans 150 units, giving 520 / 150 ≈ 3.47 pixels per
                ' unit. The vertical scale is found the same way from the larger of SigmaK and
                ' SigmaP.
                Dim razmeraY As Double = (dno - margina) / (1.25 * Math.Max(naponK, naponP))

                g.DrawLine(Pens.Black, margina, dno, grafikProracuna.ClientSize.Width - margina, dno)
                g.DrawLine(Pens.Black, margina, dno, margina, margina)
                g.DrawString("lambda", grafikProracuna.Font, Brushes.Black, grafikProracuna.ClientSize.Width - 2 * margina, dno + 5)
                g.DrawString("SigmaK [MPa]", grafikProracuna.Font, Brushes.Black, margina, margina - 20)

                ' The Euler curve pi^2*E/lambda^2 is the critical stress of a bar with i = 1 and
                ' buckling length lambda, drawn one pixel at a time where it fits below the top.
                Dim kriva As New List(Of PointF)
                For x As Integer = 1 To grafikProracuna.ClientSize.Width - 2 * margina
                    ' x / razmeraX turns the pixel column back into a slenderness value. At about
                    ' 3.47 pixels per unit, column 347 stands for lambda 100.
                    Dim napon As Double = ProracunOsnovnihVelicina.ProracunKriticnogNapona(.ModulElasticnosti, 1, 1, x / razmeraX, 1) / 1000000.0
                    ' Near the vertical axis the stress is very large, so those columns are
                    ' skipped and the curve starts where it first drops below the top margin.
                    If napon * razmeraY <= dno - margina Then
                        kriva.Add(New PointF(margina + x, dno - napon * razmeraY))
                    End If
                Next
                ' Graphics.DrawLines needs at least two points, so a curve that never enters the
                ' plot area is simply not drawn.
                If kriva.Count > 1 Then
                    g.DrawLines(Pens.Blue, kriva.ToArray())
                End If

                ' Pixel positions of SigmaP, lambdaP and this column's point.
                Dim yP As Single = CSng(dno - naponP * razmeraY)
                Dim xP As Single = CSng(margina + vitkostP * razmeraX)
                Dim xK As Single = CSng(margina + vitkost * razmeraX)
                Dim yK As Single = CSng(dno - naponK * razmeraY)
                ' A dashed horizontal line at SigmaP spans the full plot width, and a dashed
                ' vertical line at lambdaP spans its full height. Each carries its value in gray.
                g.DrawLine(isprekidana, margina, yP, grafikProracuna.ClientSize.Width - margina, yP)
                g.DrawString("SigmaP = " & naponP.ToString("0.0") & " [MPa]", grafikProracuna.Font, Brushes.Gray, margina + 5, yP - 15)
                g.DrawLine(isprekidana, xP, dno, xP, margina)
                g.DrawString("lambdaP = " & vitkostP.ToString("0.0"), grafikProracuna.Font, Brushes.Gray, xP + 5, margina)

                ' An 8-pixel red dot is centred on the bar's own point by offsetting its bounding
                ' box by half its size.
                g.FillEllipse(Brushes.Red, xK - 4, yK - 4, 8, 8)
                g.DrawString("lambda = " & vitkost.ToString("0.0") & ", SigmaK = " & naponK.ToString("0.0") & " [MPa]", grafikProracuna.Font, Brushes.Red, margina + 120, margina - 20)
            End With
            ' Only this pen is disposed. The stock Pens and Brushes objects are shared by the
            ' framework and are left alone.
            isprekidana.Dispose()
        End If
        g.Dispose()
    End Sub
#End Region


#End Region


End Class
