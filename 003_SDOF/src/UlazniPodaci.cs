/*
 * Stores a set of numeric inputs in static fields exposed through static read-write properties, so
 * every instance and every caller reads and changes one shared set of values. Each field starts at
 * 0.0 until a caller assigns it, and no setter checks its value, so zero or negative inputs are
 * stored unchanged. Instances hold no state of their own, so creating or disposing one leaves the
 * stored values as they are.
 */
using System;

namespace SDOF
{
    public class UlazniPodaci : IDisposable
    {
        private static double krutost = 0.0;
        private static double masa = 0.0;
        private static double prigusenje = 0.0;
        private static double pocetnoPomeranje = 0.0;
        private static double pocetnaBrzina = 0.0;
        private static double amplitudaPrinudneSile = 0.0;
        private static double frekvencijaPrinudneSile = 0.0;
        private static double ukupnoVreme = 0.0;
        private static double korakProracuna = 0.0;
        private static double proizvoljnoVreme = 0.0;

        public UlazniPodaci()
        {
        }
        public static double Krutost
        {
            get { return krutost; }
            set { krutost = value; }
        }

        public static double Masa
        {
            get { return masa; }
            set { masa = value; }
        }

        public static double Prigusenje
        {
            get { return prigusenje; }
            set { prigusenje = value; }
        }

        public static double PocetnoPomeranje
        {
            get { return pocetnoPomeranje; }
            set { pocetnoPomeranje = value; }
        }

        public static double PocetnaBrzina
        {
            get { return pocetnaBrzina; }
            set { pocetnaBrzina = value; }
        }

        public static double AmplitudaPrinudneSile
        {
            get { return amplitudaPrinudneSile; }
            set { amplitudaPrinudneSile = value; }
        }

        public static double FrekvencijaPrinudneSile
        {
            get { return frekvencijaPrinudneSile; }
            set { frekvencijaPrinudneSile = value; }
        }

        public static double UkupnoVreme
        {
            get { return ukupnoVreme; }
            set { ukupnoVreme = value; }
        }

        public static double KorakProracuna
        {
            get { return korakProracuna; }
            set { korakProracuna = value; }
        }
        public static double ProizvoljnoVreme
        {
            get { return proizvoljnoVreme; }
            set { proizvoljnoVreme = value; }
        }
        /// <summary>
        /// Runs the release step only when called with true, as Dispose() does; with false it does
        /// nothing.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if(disposing == true)
            {
                OslobodiResurse();
                return;
            }
        }
        public void Dispose()
        {
            this.Dispose(true);
            // Tells the garbage collector not to run a finalizer for this object, since cleanup
            // has already run.
            GC.SuppressFinalize(this);
        }
        /// <summary>
        /// Has an empty body, so disposing releases nothing and the static values stay set.
        /// </summary>
        private void OslobodiResurse()
        {
        }
    }
}
