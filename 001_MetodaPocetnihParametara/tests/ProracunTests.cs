/*
 * Checks Proracun's per-case formulas one case at a time, with the case name as the first
 * argument, as Podaci passes it. The tests check reactions, support conditions, the applied end
 * moments and mid-span values against closed forms.
 */
using System;
using MetodaPocetnihParametara;
using Xunit;

/// <summary>
/// Proracun's formulas against values worked out by hand, for L = 6 m, EI = 17556 kNm2 and
/// S = 500 kN.
/// </summary>
public class ProracunTests
{
    private readonly IProracun proracun = new Proracun();
    private const double L = 6, E = 2.1E8, I = 8.36E-5, S = 500;
    /// <summary>
    /// k = sqrt(500 / 17556), about 0.168761 1/m, the same k the default run prints.
    /// </summary>
    private readonly double k = Math.Sqrt(S / (E * I));

    [Fact]
    public void Reakcije()
    {
        // An end moment of 10 on L = 5 gives reactions of -10/5 and +10/5, and Mb gives the mirror
        // image.
        Assert.Equal(-2, proracun.RacunajVa("Ma", 5, 10, 0, 0), 12);
        Assert.Equal(2, proracun.RacunajVb("Ma", 5, 10, 0, 0), 12);
        Assert.Equal(2, proracun.RacunajVa("Mb", 5, 0, 10, 0), 12);
        Assert.Equal(-2, proracun.RacunajVb("Mb", 5, 0, 10, 0), 12);
        // Load p = 4 on L = 6 splits evenly, pL/2 = 12 at each end.
        Assert.Equal(12, proracun.RacunajVa("p", 6, 0, 0, 4), 12);
        Assert.Equal(12, proracun.RacunajVb("p", 6, 0, 0, 4), 12);
        // A case name other than Ma, Mb or p contributes zero.
        Assert.Equal(0, proracun.RacunajVa("q", 6, 1, 1, 4));
        // A negative S gives the same k as +500.
        Assert.Equal(Math.Sqrt(500 / 17556.0), proracun.RacunajK(-500, E, I), 12);
    }

    [Fact]
    public void JednakoPodeljeno_UgibIMomentNulaNaOsloncima_MaksimumUSredini()
    {
        double va = proracun.RacunajVa("p", L, 0, 0, 10);
        double fiNula = proracun.RacunajFiNula("p", k, L, 0, 0, E, I, 10);
        foreach (double x in new[] { 0.0, L })
        {
            // A simply supported beam has zero deflection and zero moment at both supports.
            Assert.Equal(0, proracun.RacunajUgib("p", x, fiNula, k, 0, va, 10, S), 9);
            Assert.Equal(0, proracun.RacunajMomentSavijanja("p", x, fiNula, k, 0, E, I, va, 10), 9);
        }
        // y = p/(k^4 EI) (sec u - 1 - u^2/2) and M = p/k^2 (sec u - 1), u = kL/2.
        double u = k * L / 2;
        Assert.Equal(10 / (Math.Pow(k, 4) * E * I) * (1 / Math.Cos(u) - 1 - u * u / 2), proracun.RacunajUgib("p", 3, fiNula, k, 0, va, 10, S), 9);
        Assert.Equal(10 / (k * k) * (1 / Math.Cos(u) - 1), proracun.RacunajMomentSavijanja("p", 3, fiNula, k, 0, E, I, va, 10), 9);
        // Slope at mid-span is zero by symmetry, and shear at the right end is -pL/2 = -30.
        Assert.Equal(0, proracun.RacunajNagib("p", 3, fiNula, k, 0, va, 10, S), 9);
        Assert.Equal(-30, proracun.RacunajPoprecnuSilu("p", L, va, 10), 9);
    }

    [Fact]
    public void MomentiNaKrajevima_MomentNaOsloncuJednakZadatom()
    {
        double vaA = proracun.RacunajVa("Ma", L, 20, 0, 0);
        double fiA = proracun.RacunajFiNula("Ma", k, L, 20, 0, E, I, 0);
        // The moment at x = 0 equals the applied Ma and falls to zero at the far support. The
        // deflection there is zero, and the slope at 0 is fiA itself.
        Assert.Equal(20, proracun.RacunajMomentSavijanja("Ma", 0, fiA, k, 20, E, I, vaA, 0), 9);
        Assert.Equal(0, proracun.RacunajMomentSavijanja("Ma", L, fiA, k, 20, E, I, vaA, 0), 9);
        Assert.Equal(0, proracun.RacunajUgib("Ma", L, fiA, k, 20, vaA, 0, S), 9);
        Assert.Equal(fiA, proracun.RacunajNagib("Ma", 0, fiA, k, 20, vaA, 0, S), 12);

        double vaB = proracun.RacunajVa("Mb", L, 0, 15, 0);
        double fiB = proracun.RacunajFiNula("Mb", k, L, 0, 15, E, I, 0);
        Assert.Equal(0, proracun.RacunajMomentSavijanja("Mb", 0, fiB, k, 0, E, I, vaB, 0), 9);
        Assert.Equal(15, proracun.RacunajMomentSavijanja("Mb", L, fiB, k, 0, E, I, vaB, 0), 9);
        Assert.Equal(0, proracun.RacunajUgib("Mb", L, fiB, k, 0, vaB, 0, S), 9);
        // With p = 0, the shear under Mb alone does not vary with x and equals Va.
        Assert.Equal(vaB, proracun.RacunajPoprecnuSilu("Mb", 2, vaB, 0), 12);
    }
}
