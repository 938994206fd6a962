/*
 * Drives the main window end to end through the static GlavniProzor.podaci, rezultati and grafik
 * panes. Tests fill the inputs with Unesi and call the input pane's click handler directly. They
 * then check the report text, the enabled state of the inputs and the count of red pixels in the
 * chart. The window outlives every test, so the constructor returns the input pane to input mode,
 * and the save test restores the path and title it changes.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using SDOF;
using Xunit;

/// <summary>
/// The jobs of the main window, through the panes as GlavniProzor joins them: it is shown once,
/// so its Load makes GlavniProzor.podaci, rezultati and grafik its MDI children, as at start.
/// </summary>
public class GlavniProzorTests : IClassFixture<GlavniProzorTests.Prozor>
{
    public class Prozor : IDisposable
    {
        public readonly GlavniProzor Glavni = new GlavniProzor();

        public Prozor()
        {
            // Pumps pending window messages so the window and its child panes are settled before
            // any test inspects them.
            Glavni.Show();
            Application.DoEvents();
        }

        public void Dispose()
        {
            Glavni.Dispose();
        }
    }

    private readonly GlavniProzor glavni;

    public GlavniProzorTests(Prozor prozor)
    {
        glavni = prozor.Glavni;
        // Without this reset, a test that ended in locked mode would make the next test's click
        // clear the results instead of computing.
        if (GlavniProzor.podaci.TextNaDugmetu != "Racunaj")
            GlavniProzor.podaci.buttonProracun_Click(null, EventArgs.Empty);
    }

    private static void Unesi(string prigusenje)
    {
        Podaci podaci = GlavniProzor.podaci;
        // These match the form's defaults except for damping, so each test picks its regime
        // through c alone: 8 is below the critical 80 and 100 is above it.
        podaci.K = "400"; podaci.M = "4"; podaci.Prig = prigusenje; podaci.Yo = "0.01"; podaci.Vo = "0";
        podaci.Po = "10"; podaci.F = "5"; podaci.Vreme = "5"; podaci.VremenskiInterval = "0.01"; podaci.ProizvoljnoVreme = "1";
    }

    /// <summary>Pixels of the total response (red) in the chart pane as its Paint draws it.</summary>
    private static int PikseliUkupnogOdgovora()
    {
        Grafik grafik = GlavniProzor.grafik;
        // The pane is rendered into an offscreen bitmap of its own size, and the pixels are
        // counted from that image.
        using (Bitmap slika = new Bitmap(grafik.Width, grafik.Height))
        {
            grafik.DrawToBitmap(slika, new Rectangle(0, 0, slika.Width, slika.Height));
            int broj = 0;
            for (int x = 0; x < slika.Width; x++)
                for (int y = 0; y < slika.Height; y++)
                    if (slika.GetPixel(x, y).ToArgb() == Color.Red.ToArgb())
                        broj++;
            return broj;
        }
    }

    private static TextBox[] UlazniTekstovi()
    {
        return GlavniProzor.podaci.Controls.OfType<GroupBox>().Single().Controls.OfType<TextBox>().ToArray();
    }

    [Fact]
    public void Start_RasporedjujeTriProzoraIMenije()
    {
        Assert.Equal("Sistemi sa jednim stepenom slobode pomeranja", glavni.Text);
        Assert.Equal(new[] { "Datoteka", "Program", "Pomoc" }, glavni.MainMenuStrip.Items.Cast<ToolStripItem>().Select(s => s.Text));
        Assert.Same(glavni, GlavniProzor.rezultati.MdiParent);
        // The input pane sits at the origin with 397 x 456 bounds, the results pane directly below
        // it and the chart directly to its right.
        Assert.Equal(new Rectangle(0, 0, 397, 456), GlavniProzor.podaci.Bounds);
        Assert.Equal(new Point(0, 456), GlavniProzor.rezultati.Location);
        Assert.Equal(new Point(397, 0), GlavniProzor.grafik.Location);
    }

    [Fact]
    public void Racunaj_SlaboPrigusenSistem_IspisujeRezultateICrta_PonovniUnosBrise()
    {
        Unesi("8");
        GlavniProzor.podaci.buttonProracun_Click(null, EventArgs.Empty);

        string rezultati = GlavniProzor.rezultati.textBoxRezultati.Text;
        Assert.Contains("omega = 10.0000 [rad/s]", rezultati);
        Assert.Contains("omegaD = 9.9499 [rad/s]", rezultati);
        Assert.Contains("T = 0.6283 [s]", rezultati);
        Assert.Contains("Kd = 1.3216", rezultati);
        Assert.Contains("Au = 0.033041 [m]", rezultati);
        Assert.Contains("Ap = 0.010050 [m]", rezultati);
        // yp and yu are taken at t = 1 s; their printed parts add to -0.036014 while y shows
        // -0.036013, because the total is formed before rounding.
        Assert.Contains("yp = -0.003369 [m]", rezultati);
        Assert.Contains("yu = -0.032645 [m]", rezultati);
        Assert.Contains("y = -0.036013 [m]", rezultati);
        Assert.Equal("Ponovni unos", GlavniProzor.podaci.TextNaDugmetu);
        // After a successful computation, every text box in the group must be disabled.
        Assert.DoesNotContain(UlazniTekstovi(), t => t.Enabled);
        Assert.True(PikseliUkupnogOdgovora() > 100);

        GlavniProzor.podaci.buttonProracun_Click(null, EventArgs.Empty);

        Assert.Equal("Racunaj", GlavniProzor.podaci.TextNaDugmetu);
        Assert.Equal("", GlavniProzor.rezultati.textBoxRezultati.Text);
        Assert.All(UlazniTekstovi(), t => Assert.True(t.Enabled));
        // After the second click, the chart shows no red total response at all.
        Assert.Equal(0, PikseliUkupnogOdgovora());
    }

    [Fact]
    public void Racunaj_NadkriticnoPrigusenSistem_OdgovorBezOscilovanja()
    {
        // c = 100 is above 2 * sqrt(400 * 4) = 80.
        Unesi("100");
        GlavniProzor.podaci.buttonProracun_Click(null, EventArgs.Empty);

        string rezultati = GlavniProzor.rezultati.textBoxRezultati.Text;
        // With c = 100 above critical damping, the report prints omegaD as NaN, yet the chart
        // still draws the response.
        Assert.Contains("omegaD = NaN [rad/s]", rezultati);
        Assert.Contains("Kd = 0.6860", rezultati);
        Assert.Contains("yp = 0.000090 [m]", rezultati);
        Assert.Contains("yu = -0.012633 [m]", rezultati);
        Assert.True(PikseliUkupnogOdgovora() > 100);
    }

    [Fact]
    public void Snimi_PiseDesetRedovaUFajlKojiJeOtvoren()
    {
        string fajl = Path.GetTempFileName();
        // The private path field is set through reflection, so the save handler writes to a
        // temporary file chosen here.
        FieldInfo putanja = typeof(GlavniProzor).GetField("putanja", BindingFlags.NonPublic | BindingFlags.Instance);
        putanja.SetValue(glavni, fajl);
        Unesi("8");
        try
        {
            typeof(GlavniProzor).GetMethod("snimiToolStripMenuItem1_Click", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(glavni, new object[] { null, EventArgs.Empty });

            // The file must hold ten lines, one per input, in the order of Podaci's text
            // properties.
            Assert.Equal(new[] { "400", "4", "8", "0.01", "0", "10", "5", "5", "0.01", "1" }, File.ReadAllLines(fajl));
            Assert.Equal(fajl, glavni.Text);
        }
        finally
        {
            // Restores the shared window's path and title so later tests see the start state, then
            // deletes the temporary file.
            putanja.SetValue(glavni, "");
            glavni.Text = "Sistemi sa jednim stepenom slobode pomeranja";
            File.Delete(fajl);
        }
    }
}
