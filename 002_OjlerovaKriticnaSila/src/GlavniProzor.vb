' Hosts the program's four child windows (input data, results, chart and sketch) inside an MDI
' parent and arranges them in a fixed layout at load, on resize and on demand. The input window
' keeps a constant size, and the other three fill the remaining client area around it. Input
' values are saved to and loaded from plain-text .oks files, one value per line, followed by a
' support-type code from 1 to 4. The results text can be exported to a file once a calculation has
' run. The shared field putanja holds the current file path: it sets the window title, decides
' whether Save writes directly or asks for a name, and is restored whenever a load or save fails.
Option Strict On
Public Class GlavniProzor

#Region " Promenljive "

    ''' <summary>
    ''' Empty until a file is opened or saved, and Save treats empty as "ask for a name first".
    ''' </summary>
    Dim putanja As String = ""

    ''' <summary>
    ''' Margin in pixels subtracted from the computed width and height of the windows that stretch,
    ''' so their edges stay inside the client area.
    ''' </summary>
    Const korekcija As Integer = 5

    ''' <summary>
    ''' Fixed size of the input window, also used as the X and Y offsets where the neighbouring
    ''' windows begin.
    ''' </summary>
    Const sirina As Integer = 355
    Const visina As Integer = 385

#End Region

#Region " Ucitavanje i zatvaranje aplikacije "

    ''' <summary>
    ''' Each child gets MdiParent before Show so that it opens inside this form rather than as a
    ''' separate top-level window.
    ''' </summary>
    Private Sub GlavniProzor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            podaciZaProracun.MdiParent = Me
            rezultatiProracuna.MdiParent = Me
            grafikProracuna.MdiParent = Me
            skicaStuba.MdiParent = Me

            podaciZaProracun.Show()
            rezultatiProracuna.Show()
            grafikProracuna.Show()
            skicaStuba.Show()

            podaciZaProracun.Focus()
            ' The sketch picture starts hidden, and only the empty sketch window is shown at
            ' startup.
            skicaStuba.PictureBoxSkica.Visible = False

            ' Tiling arranges the children first, and PodesavanjeVelicineProzora then overwrites
            ' every size and position, so the final layout is the fixed one computed there.
            LayoutMdi(MdiLayout.TileVertical)
            PodesavanjeVelicineProzora()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Greska pri ucitavanju glavnog obrasca!")
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the layout on every resize so the stretching windows follow the new client size.
    ''' </summary>
    Private Sub GlavniProzor_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Try
            LayoutMdi(MdiLayout.TileVertical)
            PodesavanjeVelicineProzora()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Izvestaj o gresci")
        End Try
    End Sub

#End Region

#Region " Rutina za podesavanje velicine prozora "

    ''' <summary>
    ''' Example with a 1000x800 client area and a 24-pixel menu: the chart becomes 640x385 at
    ''' (355,0), the sketch 355x386 at (0,385), and the results 640x386 at (355,385), while the
    ''' input window stays 355x385 at (0,0). The menu height is subtracted because the menu strip
    ''' takes part of the client height.
    ''' </summary>
    Public Sub PodesavanjeVelicineProzora()

        Dim prozor1X, prozor1Y As Integer
        Dim prozor2X, prozor2Y, prozor2Sirina, prozor2Visina As Integer
        Dim prozor3X, prozor3Y, prozor3Sirina, prozor3Visina As Integer
        Dim prozor4X, prozor4Y, prozor4Sirina, prozor4Visina As Integer

        ' Stays 0, so it currently adds no gap between the input column and the windows to its
        ' right.
        Dim rastojanje As Integer = 0

        Dim visinaMenia As Integer = glavniMeni.Height

        prozor2Sirina = Me.ClientRectangle.Size.Width - rastojanje - sirina - korekcija
        prozor2Visina = Me.ClientRectangle.Size.Height - visinaMenia - visina - korekcija

        prozor3Sirina = Me.ClientRectangle.Size.Width - rastojanje - sirina - korekcija
        prozor3Visina = visina

        prozor4Sirina = sirina
        prozor4Visina = Me.ClientRectangle.Size.Height - visinaMenia - visina - korekcija

        podaciZaProracun.Size = New Size(sirina, visina)
        rezultatiProracuna.Size = New Size(prozor2Sirina, prozor2Visina)
        grafikProracuna.Size = New Size(prozor3Sirina, prozor3Visina)
        skicaStuba.Size = New Size(prozor4Sirina, prozor4Visina)

        prozor1X = 0 : prozor1Y = 0
        prozor2X = sirina : prozor2Y = visina
        prozor3X = sirina : prozor3Y = 0
        prozor4X = 0 : prozor4Y = visina

        podaciZaProracun.Location = New Point(prozor1X, prozor1Y)
        rezultatiProracuna.Location = New Point(prozor2X, prozor2Y)
        grafikProracuna.Location = New Point(prozor3X, prozor3Y)
        skicaStuba.Location = New Point(prozor4X, prozor4Y)

        ' Focus goes back to the input window after the layout is applied, so the user can keep
        ' entering data.
        podaciZaProracun.Focus()

    End Sub

#End Region

#Region " Funkcije menia File "

    ''' <summary>
    ''' The calculate button's caption serves as the state flag. "Racunaj" means no calculation has
    ''' run yet, so there is nothing to export.
    ''' </summary>
    Private Sub SnimiRezultateProracuna(ByVal tipExtenzije As String)

        If podaciZaProracun.ButtonProracun.Text = "Racunaj" Then
            MsgBox("Prvo sprovedite proracun pa onda snimite rezultate analize", MsgBoxStyle.Information, "Greska!")
            Exit Sub
        End If
        Try
            ' The extension only changes the dialog filter. An unlisted value keeps whatever
            ' filter was set before.
            Select Case tipExtenzije
                Case "txt"
                    SaveFileDialog1.Filter = "(*.txt)|*.txt"
                Case "doc"
                    SaveFileDialog1.Filter = "(*.doc)|*.doc"
                Case "xls"
                    SaveFileDialog1.Filter = "(*.xls)|*.xls"
            End Select
            SaveFileDialog1.FileName = "Rezultati proracuna"
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                ' Every export choice writes the results text box as plain text. The StreamWriter
                ' replaces any existing file, and Using closes it even when writing throws.
                Using SW As New System.IO.StreamWriter(SaveFileDialog1.FileName)
                SW.WriteLine(rezultatiProracuna.TextBoxRezultati.Text)
                End Using
            End If

        Catch ex As Exception
            Dim Poruka As String
            Poruka = "U FAJL NISU SNIMLJENI REZULTATI PRARACUNA KOREKTNO!!!" & _
                                     vbCrLf & vbCrLf
            MsgBox(Poruka & ex.ToString, MsgBoxStyle.Information, _
                                     "Greska pri snimanju rezultata proracuna u fajl!!!")
        End Try
    End Sub

#End Region

#Region " Menu Krajnji Korisnik "

    'Izlaz iz programa
    Private Sub GlavniProzor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Answering No cancels the close. Izlaz and the window's close button both go through this
        ' prompt.
        If MessageBox.Show("Da li zelite da izadjete iz programa?", "Izlaz iz programa!", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

#End Region

#Region " Menu File "

    Private Sub MetodaPocetnihParametaraToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetodaPocetnihParametaraToolStripMenuItem.Click
        Try
            ' If Start throws, for example because the executable is missing, Application.Exit is
            ' never reached and this program stays open with an error message.
            System.Diagnostics.Process.Start(Application.StartupPath & "\MetodaPocetnihParametara.exe")
            Application.Exit()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Izvestaj!")
        End Try

    End Sub

    Private Sub SDOFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SDOFToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start(Application.StartupPath & "\SDOF.exe")
            Application.Exit()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Izvestaj!")
        End Try
    End Sub

    Private Sub OtvoriToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtvoriToolStripMenuItem.Click

        ' If results are currently shown, the button's own click handler runs first to switch the
        ' input form back to edit mode before the new values are loaded.
        If podaciZaProracun.ButtonProracun.Text = "Ponovi unos" Then
            podaciZaProracun.ButtonProracun_Click(sender, e)
        End If

        ' Remembers the current path so it can be restored if the chosen file cannot be read.
        Dim Privremena_putanja As String = putanja
        Try
            OpenFileDialog1.Filter = "ojlerov obrazac (.oks)|*.oks"

            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                putanja = OpenFileDialog1.FileName
                ' The expected order is I, A, E, L, Beta, the stress coefficient and the yield
                ' stress, then the support code. A short file leaves the later text boxes empty
                ' because ReadLine returns Nothing at end of stream.
                Dim SR As New System.IO.StreamReader(putanja)
                podaciZaProracun.TextBoxI.Text = SR.ReadLine
                podaciZaProracun.TextBoxA.Text = SR.ReadLine
                podaciZaProracun.TextBoxE.Text = SR.ReadLine
                podaciZaProracun.TextBoxL.Text = SR.ReadLine
                podaciZaProracun.TextBoxBeta.Text = SR.ReadLine
                podaciZaProracun.TextBoxKoefZaNapon.Text = SR.ReadLine
                podaciZaProracun.TextBoxNaponNaGraniciRazvlacenja.Text = SR.ReadLine
                ' A code other than 1 to 4, or a missing eighth line, leaves the support radio
                ' buttons as they were.
                Select Case SR.ReadLine
                    Case "1"
                        podaciZaProracun.RadioButtonProstaGreda.Checked = True
                    Case "2"
                        podaciZaProracun.RadioButtonKonzolniStap.Checked = True
                    Case "3"
                        podaciZaProracun.RadioButtonJednostranoUkljestenStap.Checked = True
                    Case "4"
                        podaciZaProracun.RadioButtonObostranoUkljestenStap.Checked = True
                End Select
                SR.Close()
                Me.Text = putanja
            End If
        Catch ex As Exception
            ' The path and title return to the previous file, but text boxes already filled before
            ' the failure keep their new values.
            putanja = Privremena_putanja
            Me.Text = putanja
            Dim Poruka As String
            Poruka = "FAJL KOJI NE ODGOVARA!!!" & vbCrLf & vbCrLf
            MsgBox(Poruka & ex.ToString, MsgBoxStyle.Information, _
                              "Greska pri ucitavanju podataka iz fajla!!!")
        End Try
    End Sub

    ''' <summary>
    ''' Writes straight to the current path in the same format as Save As. Without a path it
    ''' delegates to Save As.
    ''' </summary>
    Private Sub SnimiToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SnimiToolStripMenuItem.Click
        Dim Privremena_putanja As String = putanja

        If putanja <> "" Then
            Try
                Using SW As New System.IO.StreamWriter(putanja)
                SW.WriteLine(podaciZaProracun.TextBoxI.Text)
                SW.WriteLine(podaciZaProracun.TextBoxA.Text)
                SW.WriteLine(podaciZaProracun.TextBoxE.Text)
                SW.WriteLine(podaciZaProracun.TextBoxL.Text)
                SW.WriteLine(podaciZaProracun.TextBoxBeta.Text)
                SW.WriteLine(podaciZaProracun.TextBoxKoefZaNapon.Text)
                SW.WriteLine(podaciZaProracun.TextBoxNaponNaGraniciRazvlacenja.Text)
                ' Only the checked support type writes its code. If none is checked, the file has
                ' seven lines, and loading it later leaves the support choice unchanged.
                If podaciZaProracun.RadioButtonProstaGreda.Checked = True Then
                    SW.WriteLine("1")
                End If
                If podaciZaProracun.RadioButtonKonzolniStap.Checked = True Then
                    SW.WriteLine("2")
                End If
                If podaciZaProracun.RadioButtonJednostranoUkljestenStap.Checked = True Then
                    SW.WriteLine("3")
                End If
                If podaciZaProracun.RadioButtonObostranoUkljestenStap.Checked = True Then
                    SW.WriteLine("4")
                End If

                End Using
                Me.Text = putanja
            Catch ex As Exception
                putanja = Privremena_putanja
                Me.Text = putanja
                Dim Poruka As String
                Poruka = "U FAJL NISU SNIMLJENI PODACI KOREKTNO!!!" & vbCrLf & vbCrLf
                MsgBox(Poruka & ex.ToString, MsgBoxStyle.Information, _
                                  "Greska pri snimanju podataka u fajl!!!")
            End Try
        Else
            SnimiKaoToolStripMenuItem_Click_1(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The path is updated before writing so the title reflects the new file. On failure it is
    ''' restored from privremeniNazivfajla. Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub SnimiKaoToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SnimiKaoToolStripMenuItem.Click
        Dim privremeniNazivfajla As String = putanja
        Try
            SaveFileDialog1.Filter = "(*.oks)|*.oks"
            SaveFileDialog1.FileName = "Kriticna sila"
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                putanja = SaveFileDialog1.FileName
                Using SW As New System.IO.StreamWriter(putanja)
                SW.WriteLine(podaciZaProracun.TextBoxI.Text)
                SW.WriteLine(podaciZaProracun.TextBoxA.Text)
                SW.WriteLine(podaciZaProracun.TextBoxE.Text)
                SW.WriteLine(podaciZaProracun.TextBoxL.Text)
                SW.WriteLine(podaciZaProracun.TextBoxBeta.Text)
                SW.WriteLine(podaciZaProracun.TextBoxKoefZaNapon.Text)
                SW.WriteLine(podaciZaProracun.TextBoxNaponNaGraniciRazvlacenja.Text)
                If podaciZaProracun.RadioButtonProstaGreda.Checked = True Then
                    SW.WriteLine("1")
                End If
                If podaciZaProracun.RadioButtonKonzolniStap.Checked = True Then
                    SW.WriteLine("2")
                End If
                If podaciZaProracun.RadioButtonJednostranoUkljestenStap.Checked = True Then
                    SW.WriteLine("3")
                End If
                If podaciZaProracun.RadioButtonObostranoUkljestenStap.Checked = True Then
                    SW.WriteLine("4")
                End If
                End Using
                Me.Text = putanja
            End If

        Catch ex As Exception
            putanja = privremeniNazivfajla
            Me.Text = putanja
            Dim Poruka As String
            Poruka = "U FAJL NISU SNIMLJENI PODACI KOREKTNO!!!" & _
                                     vbCrLf & vbCrLf
            MsgBox(Poruka & ex.ToString, MsgBoxStyle.Information, _
                                     "Greska pri snimanju podataka u fajl!!!")
        End Try
    End Sub

    ''' <summary>
    ''' The three export items differ only in the filter passed to SnimiRezultateProracuna.
    ''' </summary>
    Private Sub TxtToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtToolStripMenuItem.Click
        SnimiRezultateProracuna("txt")
    End Sub

    Private Sub DocToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocToolStripMenuItem.Click
        SnimiRezultateProracuna("doc")
    End Sub

    Private Sub XlsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XlsToolStripMenuItem.Click
        SnimiRezultateProracuna("xls")
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, so exit from the menu also asks for confirmation.
    ''' </summary>
    Private Sub IzlazToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IzlazToolStripMenuItem.Click
        Me.Close()
    End Sub

#End Region

#Region " Menu Pomoc "

    ''' <summary>
    ''' Builds the about text line by line and shows it. Any error is reported instead of being
    ''' thrown from the click.
    ''' </summary>
    Private Sub OProgramuToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OProgramuToolStripMenuItem.Click
        Try
            Dim podaci As String = ""
            podaci = "Jezik: VISUAL BASIC.NET" & vbCrLf
            podaci &= "Verzija programa: 1.0.0" & vbCrLf
            podaci &= "Datum proizvodnje: septembar 2005." & vbCrLf
            podaci &= "Program racuna kriticnu silu na bazi EULER-ovog obrasca."
            MsgBox(podaci, MsgBoxStyle.Information, "Podaci o programu")
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Izvestaj!")
        End Try
    End Sub

    Private Sub StabilnostKonstrukcijaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StabilnostKonstrukcijaToolStripMenuItem.Click
        OtvoriHelp()
    End Sub

    Private Sub DinamikaKonstrukcijaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DinamikaKonstrukcijaToolStripMenuItem.Click
        OtvoriHelp()
    End Sub

    ''' <summary>
    ''' Both help items start the same viewer from the help subfolder next to the executable, with
    ''' no arguments, so they open the same thing.
    ''' </summary>
    Private Sub OtvoriHelp()
        Try
            System.Diagnostics.Process.Start(Application.StartupPath & "\help\pptview.exe")
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Izvestaj!")
        End Try
    End Sub

    ''' <summary>
    ''' Reapplies the load-time layout, putting back any child windows the user moved or resized.
    ''' </summary>
    Private Sub ResetPozicijaProzoraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetPozicijaProzoraToolStripMenuItem.Click
        Try
            LayoutMdi(MdiLayout.TileVertical)
            PodesavanjeVelicineProzora()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Izvestaj!")
        End Try
    End Sub

#End Region


End Class
