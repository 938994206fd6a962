/*
 * Tests ProveraPodataka on fresh Podaci forms, which start with valid defaults, so each case
 * changes only the fields it means to test.
 */
using SDOF;
using Xunit;

/// <summary>
/// The input checks of Podaci: every problem is listed, one a line, and nothing is computed.
/// </summary>
public class PodaciTests
{
    [Fact]
    public void ProveraPodataka_NabrajaSveGreske()
    {
        Podaci podaci = new Podaci();
        Assert.Equal("", podaci.ProveraPodataka());

        podaci.K = "";
        podaci.M = "0";
        podaci.Prig = "-1";
        podaci.Vo = "brzo";
        // Yo and the other untouched fields keep their valid defaults, so exactly five messages
        // come back, in field order rather than assignment order.
        podaci.VremenskiInterval = "0";

        Assert.Equal("Krutost mora biti brojcana vrednost.\r\n" +
                     "Masa mora biti brojcana vrednost veca od nule.\r\n" +
                     "Prigusenje mora biti brojcana vrednost koja nije manja od nule.\r\n" +
                     "Pocetna brzina mora biti brojcana vrednost.\r\n" +
                     "Korak proracuna mora biti brojcana vrednost veca od nule.\r\n", podaci.ProveraPodataka());
    }

    [Fact]
    public void ProveraPodataka_PrimaSistemBezPrigusenja()
    {
        Podaci podaci = new Podaci();
        // Zero damping meets the rule that damping may not be below zero, and the initial
        // displacement may be negative.
        podaci.Prig = "0";
        podaci.Yo = "-0.5";
        Assert.Equal("", podaci.ProveraPodataka());
    }
}
