/*
 * Computes the free and forced response of a damped mass-spring oscillator from stiffness, mass
 * and a viscous damping coefficient. Omega and OmegaD give the natural and damped circular
 * frequencies, which the response methods take as arguments instead of recomputing them.
 * ProlazniOdgovor builds the decaying free displacement from initial displacement and velocity,
 * choosing the under-, critically or over-damped formula. UstaljeniOdgovor gives the harmonic
 * forced displacement scaled by DinamickiKoeficijent. The calculations are static and share no
 * state.
 */
using System;
using System.Windows.Forms;

namespace SDOF {
    abstract class Proracun : AProracun {
        /// <summary>
        /// Initializes a new instance of the <see cref="Proracun"/> class.
        /// </summary>
        public Proracun() {
        }

        private void OslobodiResurse() {}

        public static double Omega(double krutost,double masa) {
            return Math.Sqrt(krutost / masa);
        }

        /// <summary>
        /// Scales omega by sqrt(1 - zeta^2), where zeta = c / (2 m omega) is the damping ratio. For
        /// k = 400, m = 1, c = 24 this gives omega = 20, zeta = 0.6 and omegaD = 16. Above critical
        /// damping the root is NaN.
        /// </summary>
        public static double OmegaD(double krutost,double masa,double prigusenje) {
            double omega = Math.Sqrt(krutost / masa);
            double omegaD = Math.Sqrt(1 - Math.Pow(prigusenje / (masa * 2 * omega), 2)) * omega;
            return omegaD;
        }

        /// <summary>
        /// n is the decay rate c / 2m, and comparing it with omega picks the regime. Below critical
        /// damping, A = sqrt(((n x0 + v0) / omegaD)^2 + x0^2), so n = 12, omegaD = 16, x0 = 1, v0 =
        /// 4 gives sqrt(2). Otherwise it returns 1, which ProlazniOdgovor does not read in those
        /// regimes.
        /// </summary>
        public static double AmplitudaProlaznogOdgovora(double omega,double omegaD,double masa,double prigusenje,double pocetnoPomeranje,double pocetnaBrzina) {
            double A = 0;
            double n = prigusenje / (masa * 2);
            if (n < omega)
                A = Math.Sqrt(Math.Pow((n * pocetnoPomeranje + pocetnaBrzina) / omegaD, 2) + Math.Pow(pocetnoPomeranje, 2));
            if (n == omega)
                A = 1;
            if (n > omega)
                A = 1;
            return A;
        }

        public static double PeriodOscilovanja(double omega) {
            return (2 * Math.PI) / omega;
        }
        public static double Frekvencija(double periodOscilovanja) {
            return 1 / periodOscilovanja;
        }

        public static double TehnickaFrekvencija(double periodOscilovanja) {
            return 60 / periodOscilovanja;
        }

        /// <summary>
        /// Returns 1 / sqrt((1 - r^2)^2 + 4 zeta^2 r^2), with r the ratio of forcing to natural
        /// frequency. At r = 0 it is 1, and at r = 1 with zeta = 0.05 it is 10.
        /// </summary>
        public static double DinamickiKoeficijent(double omega,double masa,double frekvencijaPrinudneSile,double prigusenje) {
            double n = frekvencijaPrinudneSile / omega;
            double brojilac = Math.Pow(prigusenje / (masa * 2 * omega), 2) * 4;
            return 1 / Math.Sqrt(Math.Pow(1 - Math.Pow(n, 2), 2) + Math.Pow(n, 2) * brojilac);
        }

        public static double AmplitudaUstaljenogOdgovora(double omega,double masa,double frekvencijaPrinudneSile,double prigusenje, double amplitudaSile , double krutost) {
            return DinamickiKoeficijent(omega, masa, frekvencijaPrinudneSile, prigusenje) * (amplitudaSile / krutost);
        }

        public static double ProlazniOdgovor(double vreme,double omega,double omegaD,double masa,double prigusenje,double pocetnoPomeranje,double pocetnaBrzina) {
            if (pocetnoPomeranje == 0 && pocetnaBrzina == 0)
                return 0;

            double xt = 0;

            double n, n1;
            double fi, brojilac, imenilac, mirt, eMirt;
            double masa2 = masa * 2;

            // n1 is the decay rate c / 2m and n is the damping ratio. n1 decides the regime below.
            n1 = prigusenje / masa2;
            n = prigusenje / (masa2 * omega);

            double A = AmplitudaProlaznogOdgovora(omega, omegaD, masa, prigusenje, pocetnoPomeranje, pocetnaBrzina);
            brojilac = n1 * pocetnoPomeranje + pocetnaBrzina;
            // With a zero denominator the angle is the limiting pi/2, with the sign of the
            // initial displacement.
            if (brojilac == 0) {
                fi = Math.PI / 2 * Math.Sign(pocetnoPomeranje);
            } else {
                // The phase makes A sin(fi) equal the initial displacement. With the numbers
                // above, fi = atan2(16, 16) = pi/4, and sqrt(2) sin(pi/4) = 1.
                fi = Math.Atan2(omegaD * pocetnoPomeranje, brojilac);
            }
            mirt = omega * pocetnoPomeranje;

            // C1 and C2 are computed for every regime. Below critical damping, sqrt(n^2 - 1) is
            // NaN, and at critical damping it is 0, but these values are read only in the
            // overdamped branch.
            brojilac = (Math.Sqrt(Math.Pow(n, 2) - 1) + n) * mirt + pocetnaBrzina;
            imenilac = Math.Sqrt(Math.Pow(n, 2) - 1) * (omega * 2);
            double C2 = brojilac / imenilac;

            brojilac = (Math.Sqrt(Math.Pow(n, 2) - 1) - n) * mirt - pocetnaBrzina;
            // C1 + C2 equals the initial displacement, so the overdamped sum starts at x0.
            double C1 = brojilac / imenilac;

            if (n1 < omega) {
                eMirt = Math.Exp(-(n1 * vreme)) * A;
                xt = Math.Sin(vreme * omegaD + fi) * eMirt;
            }
            if (n1 == omega) {
                xt = Math.Exp(-(n1 * vreme)) * ((n1 * pocetnoPomeranje + pocetnaBrzina) * vreme + pocetnoPomeranje);
            }
            if (n1 > omega) {
                double C3 = Math.Exp(-((Math.Sqrt(Math.Pow(n, 2) - 1) + n) * omega * vreme)) * C1;
                xt = Math.Exp((Math.Sqrt(Math.Pow(n, 2) - 1) - n) * omega * vreme) * C2 + C3;
            }
            return xt;
        }

        public static double UstaljeniOdgovor(double vreme,double omega,double masa,double frekvencijaPrinudneSile,double amplitudaSile,double krutost,double prigusenje) {
            if (frekvencijaPrinudneSile == 0 || amplitudaSile == 0)
                return 0;

            double odnosFrekvencija, faza, a;
            double amplituda = DinamickiKoeficijent(omega, masa, frekvencijaPrinudneSile, prigusenje) * (amplitudaSile / krutost);
            odnosFrekvencija = frekvencijaPrinudneSile / omega;
            // At resonance the phase tangent has a zero denominator, so the lag is set to pi/2
            // directly. Above resonance the lag lies between pi/2 and pi.
            if (1 - Math.Pow(odnosFrekvencija, 2) == 0)
                faza = Math.PI / 2;
            else {
                a = prigusenje / (masa * 2 * omega) * (odnosFrekvencija * 2);
                faza = Math.Atan2(a, 1 - Math.Pow(odnosFrekvencija, 2));
            }
            return Math.Sin(vreme * frekvencijaPrinudneSile - faza) * amplituda;
        }

        #region DISPOSE
        /// <summary>
        /// The return inside try still runs the finally block, so base.Dispose(false) is reached
        /// only when disposing is false.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing) {
                try {
                    this.OslobodiResurse();
                    return;
                } finally {
                    base.Dispose(true);
                }
            }
            base.Dispose(false);
        }
        #endregion
    }
}
