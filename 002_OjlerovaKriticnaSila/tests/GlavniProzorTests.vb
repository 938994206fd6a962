Imports System.Drawing
Imports System.Reflection

''' <summary>
''' The jobs of the main window, through the panes as GlavniProzor joins them: it is shown once,
''' so its Load makes podaciZaProracun, rezultatiProracuna, grafikProracuna and skicaStuba its
''' MDI children, as at start.
''' </summary>
Public Class GlavniProzorTests
    Implements IClassFixture(Of GlavniProzorTests.Prozor)

    ''' <summary>
    ''' The shared fixture: xUnit builds one Prozor for the whole class, so every test works on the
    ''' same shown window and on the same module-level panes, and state left by one test carries
    ''' into the next.
    ''' </summary>
    Public Class Prozor
        Implements IDisposable
        Public ReadOnly Glavni As New GlavniProzor

        Public Sub New()
            Glavni.Show()
            ' DoEvents processes pending window messages so the panes are laid out and painted
            ' before the first test reads their locations or screen pixels.
            Application.DoEvents()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Glavni.Dispose()
        End Sub
    End Class

    Private ReadOnly glavni As GlavniProzor

    Public Sub New(ByVal prozor As Prozor)
        glavni = prozor.Glavni
        ' This runs before each test. If an earlier test left results shown, the button reads
        ' "Ponovi unos", and one click returns to input mode. Checking the simply supported type
        ' then restores beta 1.
        If podaciZaProracun.ButtonProracun.Text <> "Racunaj" Then podaciZaProracun.ButtonProracun.PerformClick()
        podaciZaProracun.RadioButtonProstaGreda.Checked = True
    End Sub

    ''' <summary>Blue pixels of the Euler curve in the chart pane as the screen shows it.</summary>
    Private Shared Function PikseliKrive() As Integer
        Application.DoEvents()
        ' The pixels are copied from the screen rather than from the form, so the chart pane must
        ' be visible and uncovered for the count to mean anything.
        Dim okvir As Rectangle = grafikProracuna.RectangleToScreen(grafikProracuna.ClientRectangle)
        Dim slika As New Bitmap(okvir.Width, okvir.Height)
        Using g As Graphics = Graphics.FromImage(slika)
            g.CopyFromScreen(okvir.Location, Point.Empty, okvir.Size)
        End Using
        Dim broj As Integer = 0
        For x As Integer = 0 To slika.Width - 1
            For y As Integer = 0 To slika.Height - 1
                ' Only an exact Color.Blue ARGB match counts; any other shade does not.
                If slika.GetPixel(x, y).ToArgb() = Color.Blue.ToArgb() Then broj += 1
            Next
        Next
        Return broj
    End Function

    <Fact>
    Public Sub Start_PostavljaCetiriProzoraUMrezuIMenije()
        Assert.Equal("Ojlerov obrazac", glavni.Text)
        Assert.Equal({"Datoteka", "Program", "Pomoc"}, glavni.glavniMeni.Items.Cast(Of ToolStripItem).Select(Function(s) s.Text).ToArray())
        Assert.Same(glavni, podaciZaProracun.MdiParent)
        ' The four panes form a 2x2 grid: data top-left, chart top-right at x = 355, sketch
        ' bottom-left at y = 385, results bottom-right.
        Assert.Equal(New Point(0, 0), podaciZaProracun.Location)
        Assert.Equal(New Point(355, 0), grafikProracuna.Location)
        Assert.Equal(New Point(0, 385), skicaStuba.Location)
        Assert.Equal(New Point(355, 385), rezultatiProracuna.Location)
    End Sub

    <Fact>
    Public Sub Racunaj_PrikazujeIzvestajSkicuIGrafik_PonoviUnosSveBrise()
        podaciZaProracun.ButtonProracun.PerformClick()

        Dim izvestaj As String = rezultatiProracuna.TextBoxRezultati.Text
        Assert.Contains("Tip stapa: Prosto oslonjen stap", izvestaj)
        Assert.Contains("Pkr = 35.4 [kN]", izvestaj)
        Assert.Contains("SigmaK = 33.4 [MPa]", izvestaj)
        Assert.Contains("i = 4.016 [cm]", izvestaj)
        Assert.Contains("lambda = 249.0", izvestaj)
        Assert.Contains("SigmaP = 288.0 [MPa]", izvestaj)
        Assert.Contains("lambdaP = 84.8", izvestaj)
        Assert.Equal("Ponovi unos", podaciZaProracun.ButtonProracun.Text)
        Assert.False(podaciZaProracun.TextBoxI.Enabled)
        Assert.False(podaciZaProracun.RadioButtonKonzolniStap.Enabled)
        Assert.True(skicaStuba.PictureBoxSkica.Visible)
        Assert.True(PikseliKrive() > 50)

        ' A second click on the same button returns to input mode. It empties the report, hides
        ' the sketch and erases the curve, so zero blue pixels remain.
        podaciZaProracun.ButtonProracun.PerformClick()

        Assert.Equal("Racunaj", podaciZaProracun.ButtonProracun.Text)
        Assert.True(podaciZaProracun.TextBoxI.Enabled)
        Assert.Equal("", rezultatiProracuna.TextBoxRezultati.Text)
        Assert.False(skicaStuba.PictureBoxSkica.Visible)
        Assert.Equal(0, PikseliKrive())
    End Sub

    <Fact>
    Public Sub Racunaj_SaDrugimTipomStapa_KoristiNjegovuBetuISkicu()
        ' The cantilever sets beta to 2, so the buckling length doubles to 20 m. The force drops
        ' to about a quarter of the simply supported case: 35.4 / 4 ≈ 8.85, shown as 8.9.
        podaciZaProracun.RadioButtonKonzolniStap.Checked = True
        podaciZaProracun.ButtonProracun.PerformClick()

        Dim izvestaj As String = rezultatiProracuna.TextBoxRezultati.Text
        Assert.Contains("Tip stapa: Konzolni stap", izvestaj)
        Assert.Contains("Duzina izvijanja: Lo = 20 [m]", izvestaj)
        Assert.Contains("Pkr = 8.9 [kN]", izvestaj)
        Assert.NotNull(skicaStuba.PictureBoxSkica.Image)
    End Sub

    <Fact>
    Public Sub Snimi_PisePodatkeUOsamRedovaKojeOtvoriCita()
        Dim fajl As String = System.IO.Path.GetTempFileName()
        ' The private path field is set by reflection so that Snimi writes to the temporary file.
        Dim putanja As FieldInfo = GetType(GlavniProzor).GetField("putanja", BindingFlags.NonPublic Or BindingFlags.Instance)
        putanja.SetValue(glavni, fajl)
        podaciZaProracun.RadioButtonJednostranoUkljestenStap.Checked = True
        Try
            glavni.SnimiToolStripMenuItem.PerformClick()

            ' The file holds eight lines in this order. The fifth, 0.7, is the beta of the
            ' one-side fixed type chosen above. After saving, the window title becomes the file
            ' path.
            Assert.Equal({"171.0", "10.6", "210", "10", "0.7", "0.8", "360", "3"}, System.IO.File.ReadAllLines(fajl))
            Assert.Equal(fajl, glavni.Text)
        Finally
            ' Restoring the path and title and deleting the file leaves the shared window as the
            ' other tests expect it.
            putanja.SetValue(glavni, "")
            glavni.Text = "Ojlerov obrazac"
            System.IO.File.Delete(fajl)
        End Try
    End Sub
End Class
