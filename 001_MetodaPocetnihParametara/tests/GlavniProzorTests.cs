using System;
using System.Drawing;
using System.Windows.Forms;
using MetodaPocetnihParametara;
using Xunit;

/// <summary>
/// The jobs of the main window, through the panes as GlavniProzor joins them: it is shown once,
/// so its Load makes GlavniProzor.podaci, rezultati and grafik its MDI children, as at start.
/// </summary>
public class GlavniProzorTests : IClassFixture<GlavniProzorTests.Prozor>
{
    public class Prozor : IDisposable
    {
        internal readonly GlavniProzor Glavni = new GlavniProzor();

        public Prozor()
        {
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
        if (GlavniProzor.podaci.TextNaDugmetu != "Racunaj")
            GlavniProzor.podaci.buttonProracun_Click(null, EventArgs.Empty);
        GlavniProzor.grafik.Size = new Size(600, 400);
    }

    private static void Racunaj(string Ma, string Mb, string p)
    {
        Podaci podaci = GlavniProzor.podaci;
        podaci.textBoxI.Text = "8360"; podaci.textBoxL.Text = "6"; podaci.textBoxE.Text = "210";
        podaci.textBoxMa.Text = Ma; podaci.textBoxMb.Text = Mb; podaci.textBoxP.Text = p;
        podaci.textBoxS.Text = "500"; podaci.textBoxX.Text = "3";
        podaci.buttonProracun_Click(null, EventArgs.Empty);
    }

    /// <summary>The columns of the chart pane, as the screen shows it, that hold a diagram's line.</summary>
    private static bool[] StubciSaDijagramom()
    {
        Application.DoEvents();
        Grafik grafik = GlavniProzor.grafik;
        Rectangle okvir = grafik.RectangleToScreen(grafik.ClientRectangle);
        bool[] stubci = new bool[okvir.Width];
        using (Bitmap slika = new Bitmap(okvir.Width, okvir.Height))
        {
            using (Graphics g = Graphics.FromImage(slika))
                g.CopyFromScreen(okvir.Location, Point.Empty, okvir.Size);
            for (int x = 0; x < slika.Width; x++)
                for (int y = 0; y < slika.Height; y++)
                    stubci[x] |= slika.GetPixel(x, y).ToArgb() == Color.Blue.ToArgb();
        }
        return stubci;
    }

    [Fact]
    public void Start_RasporedjujeTriProzora()
    {
        Assert.Same(glavni, GlavniProzor.grafik.MdiParent);
        Assert.Equal(new Rectangle(0, 0, 397, 330), GlavniProzor.podaci.Bounds);
        Assert.Equal(new Point(0, 330), GlavniProzor.rezultati.Location);
        Assert.Equal(new Point(397, 0), GlavniProzor.grafik.Location);
    }

    [Fact]
    public void Racunaj_SamoJednakoPodeljenoOpterecenje_PonoviUnosBrise()
    {
        Racunaj("0", "0", "10");

        // Mid-span of a beam-column under p: M = p/k^2 (sec(kL/2) - 1), k = sqrt(S/EI).
        string rezultati = GlavniProzor.rezultati.textBoxRezultati.Text;
        Assert.Contains("Va = 30.000 [kN]", rezultati);
        Assert.Contains("Vb = 30.000 [kN]", rezultati);
        Assert.Contains("k = 0.168761 [1/m]", rezultati);
        Assert.Contains("y = 0.010730 [m]", rezultati);
        Assert.Contains("fi = 0.000000 [rad]", rezultati);
        Assert.Contains("M = 50.365 [kNm]", rezultati);
        Assert.Contains("T = 0.000 [kN]", rezultati);
        Assert.Equal("Ponovi unos", GlavniProzor.podaci.TextNaDugmetu);
        Assert.False(GlavniProzor.podaci.textBoxP.Enabled);
        Assert.Contains(true, StubciSaDijagramom());

        GlavniProzor.podaci.buttonProracun_Click(null, EventArgs.Empty);

        Assert.Equal("Racunaj", GlavniProzor.podaci.TextNaDugmetu);
        Assert.True(GlavniProzor.podaci.textBoxP.Enabled);
        Assert.Equal("", GlavniProzor.rezultati.textBoxRezultati.Text);
        Assert.DoesNotContain(true, StubciSaDijagramom());
    }

    [Fact]
    public void Racunaj_MomentiNaKrajevimaIOpterecenje()
    {
        Racunaj("20", "15", "10");

        // M(x) = (Ma sin k(L-x) + Mb sin kx) / sin kL + p/k^2 (sec(kL/2) - 1) at x = L/2.
        string rezultati = GlavniProzor.rezultati.textBoxRezultati.Text;
        Assert.Contains("Va = 29.167 [kN]", rezultati);
        Assert.Contains("Vb = 30.833 [kN]", rezultati);
        Assert.Contains("M = 70.375 [kNm]", rezultati);
        Assert.Contains("T = -0.833 [kN]", rezultati);
    }

    [Fact]
    public void Dijagrami_PratePromenuVelicineGrafika()
    {
        Racunaj("0", "0", "10");

        // The diagrams run from the left margin of 40 to 40 short of the right edge.
        foreach (Size velicina in new[] { new Size(800, 500), new Size(450, 300) })
        {
            GlavniProzor.grafik.Size = velicina;
            Assert.Equal(GlavniProzor.grafik.ClientSize.Width - 40, Array.LastIndexOf(StubciSaDijagramom(), true));
        }
    }
}
