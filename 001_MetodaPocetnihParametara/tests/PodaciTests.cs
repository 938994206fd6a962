/*
 * Checks Podaci's input validation and the summing of load cases in VelicineURastojanju. The
 * validation tests use a fresh Podaci, whose text boxes hold the designer defaults. The
 * superposition test calls the static method directly with values already in kN and m.
 */
using System;
using MetodaPocetnihParametara;
using Xunit;

/// <summary>
/// The rules under Racunaj: the input checks, and the superposition of the three load cases.
/// </summary>
public class PodaciTests
{
    [Fact]
    public void ProveraPodataka_NabrajaSveGreske()
    {
        Podaci podaci = new Podaci();
        // The defaults (I 8360, L 6, E 210, Ma 0, Mb 0, p 10, S 500, x 3) pass every check, so the
        // report is empty.
        Assert.Equal("", podaci.ProveraPodataka());

        podaci.textBoxI.Text = "";
        podaci.textBoxE.Text = "0";
        podaci.textBoxMa.Text = "dvadeset";
        podaci.textBoxS.Text = "-500";
        podaci.textBoxX.Text = "6.5";

        Assert.Equal("Moment inercije mora biti brojcana vrednost.\r\n" +
                     "Modul elasticnosti mora biti brojcana vrednost veca od nule.\r\n" +
                     "Moment na levom kraju mora biti brojcana vrednost.\r\n" +
                     "Aksijalna sila mora biti brojcana vrednost veca od nule.\r\n" +
                     "Proizvoljno rastojanje mora biti izmedju 0 i raspona.\r\n", podaci.ProveraPodataka());
    }

    [Fact]
    public void ProveraPodataka_PrimaKrajeveGrede()
    {
        Podaci podaci = new Podaci();
        // Both ends pass, because the range check rejects only x < 0 and x > L.
        podaci.textBoxX.Text = "0";
        Assert.Equal("", podaci.ProveraPodataka());
        podaci.textBoxX.Text = "6";
        Assert.Equal("", podaci.ProveraPodataka());
    }

    private static UlazniPodaci Greda(double Ma, double Mb, double p)
    {
        UlazniPodaci u = new UlazniPodaci();
        // Same beam as the form defaults after conversion: 8360 cm4 times 1e-8 is 8.36e-5 m4, and
        // 210 GPa times 1e6 is 2.1e8 kN/m2.
        u.MomentInercije = 8.36E-5; u.RasponGrede = 6; u.ModulElasticnosti = 2.1E8; u.AksijalnaSila = 500;
        u.MomentNaLevomKraju = Ma; u.MomentNaDesnomKraju = Mb; u.JednakoPodeljenoOpterecenje = p;
        return u;
    }

    [Fact]
    public void VelicineURastojanju_ZbirTriSlucajaOpterecenja()
    {
        IProracun proracun = new Proracun();
        double k = proracun.RacunajK(500, 2.1E8, 8.36E-5);
        double[] zajedno = Podaci.VelicineURastojanju(proracun, Greda(20, 15, 10), k, 2);
        double[] Ma = Podaci.VelicineURastojanju(proracun, Greda(20, 0, 0), k, 2);
        double[] Mb = Podaci.VelicineURastojanju(proracun, Greda(0, 15, 0), k, 2);
        double[] p = Podaci.VelicineURastojanju(proracun, Greda(0, 0, 10), k, 2);
        // Each case is computed on its own and then added, so the single-load results must sum to
        // the combined one within nine decimals.
        for (int i = 0; i < 4; i++)
            Assert.Equal(Ma[i] + Mb[i] + p[i], zajedno[i], 9);

        // Each end moment alone: M(x) = Ma sin k(L-x) / sin kL and Mb sin kx / sin kL.
        Assert.Equal(20 * Math.Sin(k * 4) / Math.Sin(k * 6), Ma[2], 9);
        Assert.Equal(15 * Math.Sin(k * 2) / Math.Sin(k * 6), Mb[2], 9);
    }
}
