/*
 * Input pane of the SDOF program, whose ten text boxes hold stiffness, mass, damping, initial
 * conditions, forcing and time settings as text. In input mode a click runs ProveraPodataka. Only
 * when it returns no errors does IzvrsiProracun copy the parsed values into the static
 * UlazniPodaci, call Proracun's formulas and write a report into GlavniProzor.rezultati. The
 * caption then flips to locked mode, the group's controls are disabled and GlavniProzor.grafik is
 * asked to repaint. A second click clears the report and unlocks the inputs.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace SDOF
{
    /// <summary>
    /// Input pane. The button caption doubles as the mode flag: "Racunaj" means the inputs are
    /// editable, and "Ponovni unos" means the results and the chart are on screen and the inputs
    /// are locked.
    /// </summary>
    public class Podaci : System.Windows.Forms.Form
    {
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Button buttonProracun;
        /// <summary>
        /// The ten text boxes are created and placed by Red inside InitializeComponent, one per row
        /// of groupBox1, rather than by individual designer statements.
        /// </summary>
        private System.Windows.Forms.TextBox textBoxK;
        private System.Windows.Forms.TextBox textBoxM;
        private System.Windows.Forms.TextBox textBoxPrig;
        private System.Windows.Forms.TextBox textBoxYo;
        private System.Windows.Forms.TextBox textBoxVo;
        private System.Windows.Forms.TextBox textBoxPo;
        private System.Windows.Forms.TextBox textBoxF;
        private System.Windows.Forms.TextBox textBoxVreme;
        private System.Windows.Forms.TextBox textBoxVremenskiInterval;
        private System.Windows.Forms.TextBox textBoxProizvoljnoVreme;

        public Podaci()
        {
            InitializeComponent();
        }

        // The inputs as text, in the order of the .sdof file that GlavniProzor reads and writes.
        public string K { get { return textBoxK.Text; } set { textBoxK.Text = value; } }
        public string M { get { return textBoxM.Text; } set { textBoxM.Text = value; } }
        public string Prig { get { return textBoxPrig.Text; } set { textBoxPrig.Text = value; } }
        public string Yo { get { return textBoxYo.Text; } set { textBoxYo.Text = value; } }
        public string Vo { get { return textBoxVo.Text; } set { textBoxVo.Text = value; } }
        public string Po { get { return textBoxPo.Text; } set { textBoxPo.Text = value; } }
        public string F { get { return textBoxF.Text; } set { textBoxF.Text = value; } }
        public string Vreme { get { return textBoxVreme.Text; } set { textBoxVreme.Text = value; } }
        public string VremenskiInterval { get { return textBoxVremenskiInterval.Text; } set { textBoxVremenskiInterval.Text = value; } }
        public string ProizvoljnoVreme { get { return textBoxProizvoljnoVreme.Text; } set { textBoxProizvoljnoVreme.Text = value; } }

        /// <summary>
        /// The property has no setter, so the mode changes only through buttonProracun_Click;
        /// callers outside the form, such as the tests, read it to tell which mode the pane is in.
        /// </summary>
        public string TextNaDugmetu
        {
            get { return buttonProracun.Text; }
        }

        /// <summary>
        /// "Racunaj" checks the inputs, computes and locks them; "Ponovni unos" unlocks them and
        /// clears the results and the chart.
        /// </summary>
        public void buttonProracun_Click(object sender, System.EventArgs e)
        {
            // The mode test compares the exact caption text, so a caption change has to be made in
            // InitializeComponent and in every literal in this method together.
            if (buttonProracun.Text == "Racunaj")
            {
                string izvestaj = ProveraPodataka();
                if (izvestaj != "")
                {
                    MessageBox.Show(izvestaj, "Greska u unosu podataka za proracun!");
                    // Returning here leaves the caption at "Racunaj", the inputs enabled and the
                    // chart untouched, so the user can fix the listed fields and click again.
                    return;
                }
                // The caption changes only after the report is written, so the loop below and the
                // chart repaint see the new mode with UlazniPodaci already filled.
                IzvrsiProracun();
                buttonProracun.Text = "Ponovni unos";
            }
            else
            {
                buttonProracun.Text = "Racunaj";
                // Only the report text is cleared; UlazniPodaci keeps the values of the last
                // computation.
                GlavniProzor.rezultati.textBoxRezultati.Text = "";
            }
            foreach (Control kontrola in groupBox1.Controls)
            {
                // Labels and text boxes in groupBox1 are all toggled, while the button sits
                // outside the group and so stays clickable in both modes.
                kontrola.Enabled = buttonProracun.Text == "Racunaj";
            }
            // Requests a repaint of the chart pane so it matches the mode just entered and the
            // values now in UlazniPodaci.
            GlavniProzor.grafik.Invalidate();
        }

        /// <summary>
        /// Collects every problem, one per line, instead of stopping at the first. An empty string
        /// means all inputs are valid.
        /// </summary>
        internal string ProveraPodataka()
        {
            string izvestaj = "";
            // Each field is checked on its own and the messages are concatenated in field order.
            // For example, M = "0" adds "Masa mora biti brojcana vrednost veca od nule." plus
            // CRLF, while text that doesn't parse adds the shorter message without the condition.
            izvestaj += Proveri(K, "Krutost", v => v > 0, " veca od nule");
            izvestaj += Proveri(M, "Masa", v => v > 0, " veca od nule");
            izvestaj += Proveri(Prig, "Prigusenje", v => v >= 0, " koja nije manja od nule");
            // Initial conditions, forcing and the chosen time only need to parse, with any sign
            // allowed; the always-true condition means only the parse message can appear for them.
            izvestaj += Proveri(Yo, "Pocetno pomeranje", v => true, "");
            izvestaj += Proveri(Vo, "Pocetna brzina", v => true, "");
            izvestaj += Proveri(Po, "Amplituda prinudne sile", v => true, "");
            izvestaj += Proveri(F, "Frekvencija prinudne sile", v => true, "");
            izvestaj += Proveri(Vreme, "Ukupno vreme", v => v > 0, " veca od nule");
            izvestaj += Proveri(VremenskiInterval, "Korak proracuna", v => v > 0, " veca od nule");
            izvestaj += Proveri(ProizvoljnoVreme, "Proizvoljno vreme", v => true, "");
            return izvestaj;
        }

        private static string Proveri(string tekst, string naziv, Func<double, bool> uslov, string opisUslova)
        {
            double vrednost;
            if (!double.TryParse(tekst, out vrednost))
                return naziv + " mora biti brojcana vrednost.\r\n";
            // The condition is tested only on a value that parsed, so a field never yields both
            // messages.
            if (!uslov(vrednost))
                return naziv + " mora biti brojcana vrednost" + opisUslova + ".\r\n";
            return "";
        }

        /// <summary>
        /// Stores the inputs in UlazniPodaci, where the chart reads them too, and writes them with
        /// the results of Proracun's formulas into the results pane.
        /// </summary>
        private void IzvrsiProracun()
        {
            // These fields are filled first because every formula call below takes its arguments
            // from them.
            UlazniPodaci.Krutost = Convert.ToDouble(K);
            UlazniPodaci.Masa = Convert.ToDouble(M);
            UlazniPodaci.Prigusenje = Convert.ToDouble(Prig);
            UlazniPodaci.PocetnoPomeranje = Convert.ToDouble(Yo);
            UlazniPodaci.PocetnaBrzina = Convert.ToDouble(Vo);
            UlazniPodaci.AmplitudaPrinudneSile = Convert.ToDouble(Po);
            UlazniPodaci.FrekvencijaPrinudneSile = Convert.ToDouble(F);
            UlazniPodaci.UkupnoVreme = Convert.ToDouble(Vreme);
            UlazniPodaci.KorakProracuna = Convert.ToDouble(VremenskiInterval);
            UlazniPodaci.ProizvoljnoVreme = Convert.ToDouble(ProizvoljnoVreme);

            // With the default k = 400 and m = 4, omega is 10 rad/s and the printed period 2π/10
            // is 0.6283 s. Above critical damping, omegaD comes out as NaN and is printed that
            // way.
            double omega = Proracun.Omega(UlazniPodaci.Krutost, UlazniPodaci.Masa);
            double omegaD = Proracun.OmegaD(UlazniPodaci.Krutost, UlazniPodaci.Masa, UlazniPodaci.Prigusenje);
            double period = Proracun.PeriodOscilovanja(omega);
            // Both responses are evaluated only at ProizvoljnoVreme; the total printed further
            // down is their sum.
            double prolazni = Proracun.ProlazniOdgovor(UlazniPodaci.ProizvoljnoVreme, omega, omegaD, UlazniPodaci.Masa,
                UlazniPodaci.Prigusenje, UlazniPodaci.PocetnoPomeranje, UlazniPodaci.PocetnaBrzina);
            double ustaljeni = Proracun.UstaljeniOdgovor(UlazniPodaci.ProizvoljnoVreme, omega, UlazniPodaci.Masa,
                UlazniPodaci.FrekvencijaPrinudneSile, UlazniPodaci.AmplitudaPrinudneSile, UlazniPodaci.Krutost, UlazniPodaci.Prigusenje);

            string ispis = "ULAZNI PODACI ZA PRORACUN\r\n\r\n";
            ispis += "Krutost: k = " + UlazniPodaci.Krutost + " [N/m]\r\n";
            ispis += "Masa: m = " + UlazniPodaci.Masa + " [kg]\r\n";
            ispis += "Prigusenje: c = " + UlazniPodaci.Prigusenje + " [Ns/m]\r\n";
            ispis += "Pocetno pomeranje: yo = " + UlazniPodaci.PocetnoPomeranje + " [m]\r\n";
            ispis += "Pocetna brzina: vo = " + UlazniPodaci.PocetnaBrzina + " [m/s]\r\n";
            ispis += "Amplituda prinudne sile: Po = " + UlazniPodaci.AmplitudaPrinudneSile + " [N]\r\n";
            ispis += "Frekvencija prinudne sile: p = " + UlazniPodaci.FrekvencijaPrinudneSile + " [rad/s]\r\n";
            ispis += "Ukupno vreme: " + UlazniPodaci.UkupnoVreme + " [s], korak proracuna: " + UlazniPodaci.KorakProracuna + " [s]\r\n\r\n\r\n";
            ispis += "REZULTATI PRORACUNA\r\n\r\n";
            // Fixed formats set the printed precision: four decimals for frequencies and Kd, two
            // for rpm and six for amplitudes and displacements. The inputs above use the default
            // ToString.
            ispis += "Kruzna frekvencija: omega = " + omega.ToString("0.0000") + " [rad/s]\r\n";
            ispis += "Kruzna frekvencija prigusenih oscilacija: omegaD = " + omegaD.ToString("0.0000") + " [rad/s]\r\n";
            ispis += "Period oscilovanja: T = " + period.ToString("0.0000") + " [s]\r\n";
            ispis += "Frekvencija: f = " + Proracun.Frekvencija(period).ToString("0.0000") + " [Hz]\r\n";
            ispis += "Tehnicka frekvencija: n = " + Proracun.TehnickaFrekvencija(period).ToString("0.00") + " [o/min]\r\n";
            ispis += "Dinamicki koeficijent: Kd = " + Proracun.DinamickiKoeficijent(omega, UlazniPodaci.Masa,
                UlazniPodaci.FrekvencijaPrinudneSile, UlazniPodaci.Prigusenje).ToString("0.0000") + "\r\n";
            ispis += "Amplituda ustaljenog odgovora: Au = " + Proracun.AmplitudaUstaljenogOdgovora(omega, UlazniPodaci.Masa,
                UlazniPodaci.FrekvencijaPrinudneSile, UlazniPodaci.Prigusenje, UlazniPodaci.AmplitudaPrinudneSile,
                UlazniPodaci.Krutost).ToString("0.000000") + " [m]\r\n";
            ispis += "Amplituda prolaznog odgovora: Ap = " + Proracun.AmplitudaProlaznogOdgovora(omega, omegaD, UlazniPodaci.Masa,
                UlazniPodaci.Prigusenje, UlazniPodaci.PocetnoPomeranje, UlazniPodaci.PocetnaBrzina).ToString("0.000000") + " [m]\r\n\r\n";
            ispis += "Odgovor u proizvoljnom vremenu t = " + UlazniPodaci.ProizvoljnoVreme + " [s]\r\n";
            ispis += "Prolazni odgovor: yp = " + prolazni.ToString("0.000000") + " [m]\r\n";
            ispis += "Ustaljeni odgovor: yu = " + ustaljeni.ToString("0.000000") + " [m]\r\n";
            // The sum is taken from the unrounded values, so it can differ in the last digit from
            // adding the printed parts. For example, -0.003369 and -0.032645 print with a total of
            // -0.036013.
            ispis += "Ukupni odgovor: y = " + (prolazni + ustaljeni).ToString("0.000000") + " [m]\r\n";
            // Each run replaces the whole report text, so nothing from an earlier run remains.
            GlavniProzor.rezultati.textBoxRezultati.Text = ispis;
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// groupBox1 must exist before the Red calls, since each call adds its controls to
        /// groupBox1.Controls. The defaults describe a valid system, so a fresh form passes
        /// ProveraPodataka.
        /// </summary>
        private void InitializeComponent()
        {
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.buttonProracun = new System.Windows.Forms.Button();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            this.textBoxK = Red(0, "krutost k [N/m]", "400");
            this.textBoxM = Red(1, "masa m [kg]", "4");
            this.textBoxPrig = Red(2, "prigusenje c [Ns/m]", "8");
            this.textBoxYo = Red(3, "pocetno pomeranje yo [m]", "0.01");
            this.textBoxVo = Red(4, "pocetna brzina vo [m/s]", "0");
            this.textBoxPo = Red(5, "amplituda prinudne sile Po [N]", "10");
            this.textBoxF = Red(6, "frekvencija prinudne sile p [rad/s]", "5");
            this.textBoxVreme = Red(7, "ukupno vreme [s]", "5");
            this.textBoxVremenskiInterval = Red(8, "korak proracuna [s]", "0.01");
            this.textBoxProizvoljnoVreme = Red(9, "proizvoljno vreme [s]", "1");
            // 
            // groupBox1
            // 
            this.groupBox1.Location = new System.Drawing.Point(13, 13);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(365, 300);
            this.groupBox1.Text = "Karakteristike sistema i opterecenje";
            // 
            // buttonProracun
            // 
            this.buttonProracun.Location = new System.Drawing.Point(269, 330);
            this.buttonProracun.Name = "buttonProracun";
            this.buttonProracun.Size = new System.Drawing.Size(109, 25);
            this.buttonProracun.Text = "Racunaj";
            this.buttonProracun.Click += new System.EventHandler(this.buttonProracun_Click);
            // 
            // Podaci
            // 
            this.ClientSize = new System.Drawing.Size(391, 432);
            this.ControlBox = false;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.buttonProracun);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.Name = "Podaci";
            this.Text = "Podaci za proracun";
            this.groupBox1.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Adds to groupBox1, in the given row, a label with the value's name and unit and the text
        /// box that holds the value.
        /// </summary>
        private System.Windows.Forms.TextBox Red(int red, string naziv, string vrednost)
        {
            System.Windows.Forms.Label oznaka = new System.Windows.Forms.Label();
            oznaka.BackColor = System.Drawing.SystemColors.Window;
            oznaka.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            // Rows are 27 pixels apart starting at y = 20, so row 9 lands at y = 263 inside the
            // 300-pixel group. The label spans x 7 to 247 and the box spans x 254 to 354.
            oznaka.Location = new System.Drawing.Point(7, 20 + 27 * red);
            oznaka.Size = new System.Drawing.Size(240, 20);
            oznaka.Text = naziv;
            oznaka.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            System.Windows.Forms.TextBox polje = new System.Windows.Forms.TextBox();
            polje.Location = new System.Drawing.Point(254, 20 + 27 * red);
            polje.Size = new System.Drawing.Size(100, 20);
            polje.Text = vrednost;
            polje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // Each label is added before its box, so the group's Controls alternate label and box
            // row by row.
            this.groupBox1.Controls.Add(oznaka);
            this.groupBox1.Controls.Add(polje);
            return polje;
        }
        #endregion
    }
}
