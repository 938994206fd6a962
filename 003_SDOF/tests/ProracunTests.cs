using System;
using SDOF;
using Xunit;

/// <summary>
/// Proracun's three damping regimes and the forced response against values worked out by hand,
/// for k = 400 N/m and m = 4 kg, so omega = 10 rad/s and critical damping is c = 80 Ns/m.
/// </summary>
public class ProracunTests
{
    private static double Prolazni(double vreme, double prigusenje, double pocetnoPomeranje, double pocetnaBrzina)
    {
        return Proracun.ProlazniOdgovor(vreme, 10, Proracun.OmegaD(400, 4, prigusenje), 4, prigusenje, pocetnoPomeranje, pocetnaBrzina);
    }

    [Fact]
    public void Frekvencije()
    {
        Assert.Equal(10, Proracun.Omega(400, 4), 12);
        Assert.Equal(Math.Sqrt(99), Proracun.OmegaD(400, 4, 8), 12);
        Assert.Equal(0.6283185, Proracun.PeriodOscilovanja(10), 7);
        Assert.Equal(95.49297, Proracun.TehnickaFrekvencija(Proracun.PeriodOscilovanja(10)), 5);
    }

    [Fact]
    public void PodkriticnoPrigusenje_PolaziOdPocetnogPomeranjaIOpadaOscilujuci()
    {
        // c = 8: x = e^(-t) (0.01 cos(wD t) + (0.05 + 0.01) / wD sin(wD t)), wD = sqrt(99).
        Assert.Equal(0.01, Prolazni(0, 8, 0.01, 0.05), 9);
        Assert.Equal(-0.0066206376, Prolazni(0.3, 8, 0.01, 0.05), 9);
        // A velocity against the displacement, and one that cancels n * y0, keep the start at y0.
        Assert.Equal(0.01, Prolazni(0, 8, 0.01, -0.5), 9);
        Assert.Equal(-0.0130084982, Prolazni(0.3, 8, 0.01, -0.5), 9);
        Assert.Equal(-0.01, Prolazni(0, 8, -0.01, 0.01), 9);
        Assert.Equal(0.0073174951, Prolazni(0.3, 8, -0.01, 0.01), 9);
    }

    [Fact]
    public void KriticnoPrigusenje_PoObrascuZaDvostrukiKoren()
    {
        // c = 80: x = e^(-10 t) (0.01 + (0.05 + 10 * 0.01) t).
        Assert.Equal(0.01, Prolazni(0, 80, 0.01, 0.05), 9);
        Assert.Equal(0.0054134113, Prolazni(0.2, 80, 0.01, 0.05), 9);
    }

    [Fact]
    public void NadkriticnoPrigusenje_ZbirDveEksponencijale()
    {
        // c = 100: roots -5 and -20, x = 0.2/15 e^(-5t) - 0.05/15 e^(-20t).
        Assert.Equal(0.01, Prolazni(0, 100, 0.01, 0), 9);
        Assert.Equal(0.0076359579, Prolazni(0.1, 100, 0.01, 0), 9);
    }

    [Fact]
    public void BezPocetnihUslova_NemaProlaznogOdgovora()
    {
        Assert.Equal(0, Prolazni(0.7, 8, 0, 0));
    }

    [Fact]
    public void PrinudniOdgovor()
    {
        // At resonance (p = omega) with a damping ratio of 0.1 the factor is 1/(2 * 0.1) = 5 and
        // the lag is pi/2: y = -5 * 100/400 * cos(10 t).
        Assert.Equal(5, Proracun.DinamickiKoeficijent(10, 4, 10, 8), 9);
        Assert.Equal(-1.25, Proracun.UstaljeniOdgovor(0, 10, 4, 10, 100, 400, 8), 9);
        // At p = 5: Kd = 1/sqrt(0.75^2 + 0.1^2), lag atan(0.1/0.75), Au = Kd * 10/400.
        Assert.Equal(1.3216372, Proracun.DinamickiKoeficijent(10, 4, 5, 8), 7);
        Assert.Equal(0.0330409300, Proracun.AmplitudaUstaljenogOdgovora(10, 4, 5, 8, 10, 400), 9);
        Assert.Equal(-0.0326445164, Proracun.UstaljeniOdgovor(1, 10, 4, 5, 10, 400, 8), 9);
        Assert.Equal(0, Proracun.UstaljeniOdgovor(1, 10, 4, 0, 10, 400, 8));
        // Above resonance (p = 20) the lag lies between pi/2 and pi; with no damping it is pi,
        // so y = 10/400 / (1 - 4) * sin(20 t).
        Assert.Equal(-0.0070122582, Proracun.UstaljeniOdgovor(0.05, 10, 4, 20, 10, 400, 0), 9);
        Assert.Equal(-0.0074796230, Proracun.UstaljeniOdgovor(0.05, 10, 4, 20, 10, 400, 8), 9);
    }
}
