/*
 * Plots a time response on the chart pane, taking every input from static UlazniPodaci members and
 * every formula from static Proracun methods. Drawing happens only in Paint and only in results
 * mode. Resize invalidates the pane, so each new size repaints at a new scale. Nothing is cached
 * between paints: each repaint samples and scales the curves again.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace SDOF
{
    /// <summary>
    /// Chart pane: while results are on screen it draws the response from UlazniPodaci, scaled to
    /// its client area; in input mode it stays blank.
    /// </summary>
    public class Grafik : System.Windows.Forms.Form
    {
        public Grafik()
        {
            InitializeComponent();
        }

        private void Grafik_Resize(object sender, System.EventArgs e)
        {
            // The chart follows the client size, so a new size repaints it.
            Invalidate();
        }

        private void Grafik_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            try
            {
                // Results are on screen while the button reads "Ponovni unos"; any exception is
                // swallowed so a repaint never closes the window.
                if (GlavniProzor.podaci.TextNaDugmetu == "Ponovni unos")
                {
                    Crtaj(e.Graphics);
                }
            }
            catch {}
        }

        /// <summary>
        /// Draws the transient, steady-state and total response over 0 to UkupnoVreme in steps of
        /// KorakProracuna. The time axis runs through the middle, and the largest displacement
        /// reaches the top margin.
        /// </summary>
        private void Crtaj(Graphics g)
        {
            int margina = 40;
            int sredina = ClientSize.Height / 2;
            // Samples run from t = 0 through UkupnoVreme: total 2 and step 0.5 give 5 points. The
            // cast truncates, so a total that is not a whole number of steps stops at the last
            // whole step.
            int broj = (int)(UlazniPodaci.UkupnoVreme / UlazniPodaci.KorakProracuna) + 1;
            // Both frequencies depend only on the inputs, so they are computed once, outside the
            // sampling loop.
            double omega = Proracun.Omega(UlazniPodaci.Krutost, UlazniPodaci.Masa);
            double omegaD = Proracun.OmegaD(UlazniPodaci.Krutost, UlazniPodaci.Masa, UlazniPodaci.Prigusenje);
            double[] prolazni = new double[broj];
            double[] ustaljeni = new double[broj];
            double najveci = 0;

            for (int i = 0; i < broj; i++)
            {
                double vreme = i * UlazniPodaci.KorakProracuna;
                prolazni[i] = Proracun.ProlazniOdgovor(vreme, omega, omegaD, UlazniPodaci.Masa, UlazniPodaci.Prigusenje,
                                                       UlazniPodaci.PocetnoPomeranje, UlazniPodaci.PocetnaBrzina);
                ustaljeni[i] = Proracun.UstaljeniOdgovor(vreme, omega, UlazniPodaci.Masa, UlazniPodaci.FrekvencijaPrinudneSile,
                                                         UlazniPodaci.AmplitudaPrinudneSile, UlazniPodaci.Krutost, UlazniPodaci.Prigusenje);
                // The largest absolute value over all three curves sets one shared vertical scale.
                najveci = Math.Max(najveci, Math.Max(Math.Abs(prolazni[i]), Math.Max(Math.Abs(ustaljeni[i]), Math.Abs(prolazni[i] + ustaljeni[i]))));
            }
            // An all-zero response would make razmeraY divide by zero; 1 leaves the curves flat on
            // the axis.
            if (najveci == 0)
                najveci = 1;

            // Seconds to pixels between the margins: a client width of 539 and UkupnoVreme 10 give
            // (539 - 80) / 10 = 45.9 pixels per second.
            double razmeraX = (ClientSize.Width - 2 * margina) / UlazniPodaci.UkupnoVreme;
            // The largest magnitude reaches the top margin, or the bottom one if it is negative: a
            // client height of 373 gives (186 - 40) / najveci.
            double razmeraY = (sredina - margina) / najveci;
            PointF[] krivaProlazni = new PointF[broj];
            PointF[] krivaUstaljeni = new PointF[broj];
            PointF[] krivaUkupni = new PointF[broj];
            for (int i = 0; i < broj; i++)
            {
                float x = (float)(margina + i * UlazniPodaci.KorakProracuna * razmeraX);
                // Screen y grows downward, so values are subtracted from the axis row to draw
                // positive displacement upward.
                krivaProlazni[i] = new PointF(x, (float)(sredina - prolazni[i] * razmeraY));
                krivaUstaljeni[i] = new PointF(x, (float)(sredina - ustaljeni[i] * razmeraY));
                krivaUkupni[i] = new PointF(x, (float)(sredina - (prolazni[i] + ustaljeni[i]) * razmeraY));
            }

            g.DrawLine(Pens.Black, margina, sredina, ClientSize.Width - margina, sredina);
            g.DrawLine(Pens.Black, margina, margina, margina, ClientSize.Height - margina);
            g.DrawString("t [s]", Font, Brushes.Black, ClientSize.Width - 2 * margina, sredina + 5);
            g.DrawString("y [m], najvece: " + najveci.ToString("0.0000"), Font, Brushes.Black, margina, margina - 20);
            g.DrawString("prolazni odgovor", Font, Brushes.Green, margina + 200, margina - 20);
            g.DrawString("ustaljeni odgovor", Font, Brushes.Blue, margina + 320, margina - 20);
            g.DrawString("ukupni odgovor", Font, Brushes.Red, margina + 440, margina - 20);
            // DrawLines needs at least two points, so a single sample draws only the axes and
            // labels.
            if (broj > 1)
            {
                g.DrawLines(Pens.Green, krivaProlazni);
                g.DrawLines(Pens.Blue, krivaUstaljeni);
                g.DrawLines(Pens.Red, krivaUkupni);
            }
        }

        #region Windows Form Designer generated code
        private void InitializeComponent()
        {
            this.BackColor = System.Drawing.SystemColors.Window;
            this.ClientSize = new System.Drawing.Size(539, 373);
            this.ControlBox = false;
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
            this.Name = "Grafik";
            this.Text = "Grafik";
            this.Paint += new System.Windows.Forms.PaintEventHandler(this.Grafik_Paint);
            this.Resize += new System.EventHandler(this.Grafik_Resize);
        }
        #endregion
    }
}
