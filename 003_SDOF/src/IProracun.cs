/*
 * Declares the single-degree-of-freedom vibration calculations with the same names and parameter
 * lists as the static methods of Proracun. These cover natural and damped circular frequency,
 * period and frequencies, dynamic amplification, and transient and steady-state displacements with
 * their amplitudes.
 */
namespace SDOF
{
    interface IProracun
    {
        double Omega(double krutost, double masa);
        double OmegaD(double krutost, double masa, double prigusenje);
        double AmplitudaProlaznogOdgovora(double omega, double omegaD, double masa, double prigusenje, double pocetnoPomeranje, double pocetnaBrzina);
        double PeriodOscilovanja(double omega);
        double Frekvencija(double periodOscilovanja);
        double TehnickaFrekvencija(double periodOscilovanja);
        double DinamickiKoeficijent(double omega, double masa, double frekvencijaPrinudneSile, double prigusenje);
        /// <summary>
        /// Here prigusenje comes before amplitudaSile and krutost, while UstaljeniOdgovor puts it
        /// last, so positional arguments must follow each signature.
        /// </summary>
        double AmplitudaUstaljenogOdgovora(double omega, double masa, double frekvencijaPrinudneSile, double prigusenje, double amplitudaSile, double krutost);
        double ProlazniOdgovor(double vreme, double omega, double omegaD, double masa, double prigusenje, double pocetnoPomeranje, double pocetnaBrzina);
        double UstaljeniOdgovor(double vreme, double omega, double masa, double frekvencijaPrinudneSile, double amplitudaSile, double krutost, double prigusenje);
    }
}
