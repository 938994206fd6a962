/*
 * Input pane of the beam calculation, built around one button with two modes. In "Racunaj" mode a
 * click runs ProveraPodataka; if it reports nothing, Proracun parses the boxes into kN and m, sums
 * the reactions and the initial slope over the three load cases through IProracun, and writes a
 * report into the results pane. CrtajDijagrame then draws the diagrams straight onto the chart
 * pane. The panes are reached through GlavniProzor's static fields. VelicineURastojanju is shared
 * by the single-section report and every sampled column of the diagrams.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace MetodaPocetnihParametara {
	/// <summary>
	/// Input pane. The button caption doubles as the mode flag: "Racunaj" means the inputs are
	/// editable, and "Ponovi unos" means the results and the diagrams are on screen and the inputs
	/// are locked.
	/// </summary>
	class Podaci : System.Windows.Forms.Form {
		/// <summary>
		/// Holds only the label and text box pairs that Red adds; the click handler enables or
		/// disables everything in it, so any control added here is locked together with the inputs.
		/// </summary>
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.Button buttonProracun;
		internal System.Windows.Forms.TextBox textBoxI;
		internal System.Windows.Forms.TextBox textBoxL;
		internal System.Windows.Forms.TextBox textBoxE;
		internal System.Windows.Forms.TextBox textBoxMa;
		internal System.Windows.Forms.TextBox textBoxMb;
		internal System.Windows.Forms.TextBox textBoxP;
		internal System.Windows.Forms.TextBox textBoxS;
		internal System.Windows.Forms.TextBox textBoxX;

		/// <summary>
		/// The three load cases that Proracun computes one at a time; the beam's response is their
		/// sum.
		/// </summary>
		private static readonly string[] slucajeviOpterecenja = { "Ma", "Mb", "p" };

		public Podaci(){
			InitializeComponent();
		}

		/// <summary>
		/// Read-only, so code outside can learn the mode, but only the click handler changes it.
		/// </summary>
		public string TextNaDugmetu {
			get { return buttonProracun.Text; }
		}

		/// <summary>
		/// "Racunaj" checks the inputs, computes and locks them; "Ponovi unos" unlocks them and
		/// clears the results and the diagrams.
		/// </summary>
		internal void buttonProracun_Click(object sender, System.EventArgs e) {
			// The mode test is an exact string comparison, so a caption changed in
			// InitializeComponent must match the strings used here.
			if(buttonProracun.Text == "Racunaj"){
				string izvestaj = ProveraPodataka();
				if(izvestaj != ""){
					MessageBox.Show(izvestaj, "Greska u unosu podataka za proracun!");
					return;
				}
				// The caption changes before computing, and the loop at the end locks the inputs
				// according to this new caption.
				buttonProracun.Text = "Ponovi unos";
				Proracun();
			}
			else{
				buttonProracun.Text = "Racunaj";
				GlavniProzor.rezultati.textBoxRezultati.Text = "";
				// The diagrams are drawn with CreateGraphics rather than in a paint handler, so
				// the repaint that Invalidate causes wipes them.
				GlavniProzor.grafik.Invalidate();
			}
			foreach(Control kontrola in groupBox1.Controls){
				kontrola.Enabled = buttonProracun.Text == "Racunaj";
			}
		}

		/// <summary>
		/// Gathers the messages of all failed checks rather than stopping at the first; an empty
		/// string means every input is valid.
		/// </summary>
		internal string ProveraPodataka() {
			string izvestaj = "";
			double raspon, x;
			// I, L, E and S must be positive, while the moments, p and x may be zero or negative;
			// S = 0, for example, fails with the "veca od nule" message.
			izvestaj += Proveri(textBoxI.Text, "Moment inercije", true);
			izvestaj += Proveri(textBoxL.Text, "Raspon", true);
			izvestaj += Proveri(textBoxE.Text, "Modul elasticnosti", true);
			izvestaj += Proveri(textBoxMa.Text, "Moment na levom kraju", false);
			izvestaj += Proveri(textBoxMb.Text, "Moment na desnom kraju", false);
			izvestaj += Proveri(textBoxP.Text, "Jednako podeljeno opterecenje", false);
			izvestaj += Proveri(textBoxS.Text, "Aksijalna sila", true);
			izvestaj += Proveri(textBoxX.Text, "Proizvoljno rastojanje", false);
			// The point must lie on the beam, from 0 to L, once both are numbers.
			if(double.TryParse(textBoxL.Text, out raspon) && double.TryParse(textBoxX.Text, out x) && (x < 0 || x > raspon)){
				izvestaj += "Proizvoljno rastojanje mora biti izmedju 0 i raspona.\r\n";
			}
			return izvestaj;
		}

		/// <summary>
		/// Returns one message line ending in \r\n, so the MessageBox shows each problem on its own
		/// line, or "" when the text passes.
		/// </summary>
		private static string Proveri(string tekst, string naziv, bool vecaOdNule) {
			double vrednost;
			if(!double.TryParse(tekst, out vrednost)){
				return naziv + " mora biti brojcana vrednost.\r\n";
			}
			if(vecaOdNule && vrednost <= 0){
				return naziv + " mora biti brojcana vrednost veca od nule.\r\n";
			}
			return "";
		}

		/// <summary>
		/// Deflection, slope, bending moment and shear at x: each load case through Proracun, with
		/// the reaction Va of that case, summed.
		/// </summary>
		internal static double[] VelicineURastojanju(IProracun proracun, IUlazniPodaci u, double k, double x) {
			// Index 0 is deflection, 1 slope, 2 bending moment, 3 shear, the same order as the
			// titles in CrtajDijagrame.
			double[] zbir = new double[4];
			foreach(string ko in slucajeviOpterecenja){
				// Unlike Proracun, va and fiNula are not summed first: each case's formulas get
				// the reaction and initial slope of that case alone.
				double va = proracun.RacunajVa(ko, u.RasponGrede, u.MomentNaLevomKraju, u.MomentNaDesnomKraju, u.JednakoPodeljenoOpterecenje);
				double fiNula = proracun.RacunajFiNula(ko, k, u.RasponGrede, u.MomentNaLevomKraju, u.MomentNaDesnomKraju, u.ModulElasticnosti, u.MomentInercije, u.JednakoPodeljenoOpterecenje);
				zbir[0] += proracun.RacunajUgib(ko, x, fiNula, k, u.MomentNaLevomKraju, va, u.JednakoPodeljenoOpterecenje, u.AksijalnaSila);
				zbir[1] += proracun.RacunajNagib(ko, x, fiNula, k, u.MomentNaLevomKraju, va, u.JednakoPodeljenoOpterecenje, u.AksijalnaSila);
				zbir[2] += proracun.RacunajMomentSavijanja(ko, x, fiNula, k, u.MomentNaLevomKraju, u.ModulElasticnosti, u.MomentInercije, va, u.JednakoPodeljenoOpterecenje);
				zbir[3] += proracun.RacunajPoprecnuSilu(ko, x, va, u.JednakoPodeljenoOpterecenje);
			}
			return zbir;
		}

		/// <summary>
		/// The whole calculation and redraw: reads the inputs, writes them with the results into the
		/// results pane and draws the four diagrams on the chart pane, sized to its client area.
		/// </summary>
		public void Proracun() {
			// Form units to kN and m: I in cm4 times 1e-8 gives m4, E in GPa times 1e6 gives kN/m2.
			UlazniPodaci ulazniPodaci = new UlazniPodaci();
			// With the defaults, 8360 cm4 gives 8.36e-5 m4 and 210 GPa gives 2.1e8 kN/m2, so EI =
			// 17556 kNm2.
			ulazniPodaci.MomentInercije = Convert.ToDouble(textBoxI.Text) * 1.0E-8;
			ulazniPodaci.RasponGrede = Convert.ToDouble(textBoxL.Text);
			ulazniPodaci.ModulElasticnosti = Convert.ToDouble(textBoxE.Text) * 1.0E6;
			ulazniPodaci.MomentNaLevomKraju = Convert.ToDouble(textBoxMa.Text);
			ulazniPodaci.MomentNaDesnomKraju = Convert.ToDouble(textBoxMb.Text);
			ulazniPodaci.JednakoPodeljenoOpterecenje = Convert.ToDouble(textBoxP.Text);
			ulazniPodaci.AksijalnaSila = Convert.ToDouble(textBoxS.Text);
			ulazniPodaci.ProizvoljnoRastojanje = Convert.ToDouble(textBoxX.Text);

			IProracun proracun = new MetodaPocetnihParametara.Proracun();
			double k = proracun.RacunajK(ulazniPodaci.AksijalnaSila, ulazniPodaci.ModulElasticnosti, ulazniPodaci.MomentInercije);
			double va = 0, vb = 0, fiNula = 0;
			foreach(string ko in slucajeviOpterecenja){
				va += proracun.RacunajVa(ko, ulazniPodaci.RasponGrede, ulazniPodaci.MomentNaLevomKraju, ulazniPodaci.MomentNaDesnomKraju, ulazniPodaci.JednakoPodeljenoOpterecenje);
				vb += proracun.RacunajVb(ko, ulazniPodaci.RasponGrede, ulazniPodaci.MomentNaLevomKraju, ulazniPodaci.MomentNaDesnomKraju, ulazniPodaci.JednakoPodeljenoOpterecenje);
				fiNula += proracun.RacunajFiNula(ko, k, ulazniPodaci.RasponGrede, ulazniPodaci.MomentNaLevomKraju, ulazniPodaci.MomentNaDesnomKraju, ulazniPodaci.ModulElasticnosti, ulazniPodaci.MomentInercije, ulazniPodaci.JednakoPodeljenoOpterecenje);
			}
			double[] uPreseku = VelicineURastojanju(proracun, ulazniPodaci, k, ulazniPodaci.ProizvoljnoRastojanje);

			// The input section echoes the text boxes as typed, so it shows form units such as cm4
			// and GPa, not the converted values.
			string ispis = "ULAZNI PODACI ZA PRORACUN\r\n\r\n";
			ispis += "Moment inercije: I = " + textBoxI.Text + " [cm4]\r\n";
			ispis += "Raspon: L = " + textBoxL.Text + " [m]\r\n";
			ispis += "Modul elasticnosti: E = " + textBoxE.Text + " [GPa]\r\n";
			ispis += "Moment na levom kraju: Ma = " + textBoxMa.Text + " [kNm]\r\n";
			ispis += "Moment na desnom kraju: Mb = " + textBoxMb.Text + " [kNm]\r\n";
			ispis += "Jednako podeljeno opterecenje: p = " + textBoxP.Text + " [kN/m]\r\n";
			ispis += "Aksijalna sila pritiska: S = " + textBoxS.Text + " [kN]\r\n";
			ispis += "Proizvoljno rastojanje: x = " + textBoxX.Text + " [m]\r\n\r\n\r\n";
			ispis += "REZULTATI PRORACUNA\r\n\r\n";
			// Forces and moments get three decimals; k, slopes and deflection get six.
			ispis += "Reakcija na levom kraju: Va = " + va.ToString("0.000") + " [kN]\r\n";
			ispis += "Reakcija na desnom kraju: Vb = " + vb.ToString("0.000") + " [kN]\r\n";
			ispis += "Parametar: k = " + k.ToString("0.000000") + " [1/m]\r\n";
			ispis += "Pocetni nagib: fi0 = " + fiNula.ToString("0.000000") + " [rad]\r\n\r\n";
			ispis += "U preseku x = " + textBoxX.Text + " [m]\r\n";
			ispis += "Ugib: y = " + uPreseku[0].ToString("0.000000") + " [m]\r\n";
			ispis += "Nagib: fi = " + uPreseku[1].ToString("0.000000") + " [rad]\r\n";
			ispis += "Moment savijanja: M = " + uPreseku[2].ToString("0.000") + " [kNm]\r\n";
			ispis += "Poprecna sila: T = " + uPreseku[3].ToString("0.000") + " [kN]\r\n";
			GlavniProzor.rezultati.textBoxRezultati.Text = ispis;

			CrtajDijagrame(proracun, ulazniPodaci, k);
		}

		/// <summary>
		/// Draws the diagrams of deflection, slope, bending moment and shear one under another along
		/// the beam from 0 to L, a point a pixel, each scaled to its largest value.
		/// </summary>
		private static void CrtajDijagrame(IProracun proracun, IUlazniPodaci u, double k) {
			string[] nazivi = { "Ugib [m]", "Nagib [rad]", "Moment savijanja [kNm]", "Poprecna sila [kN]" };
			int margina = 40;
			// The diagrams take width w = client width minus 80 and w + 1 samples, the i-th at
			// L·i/w. A 600 px client gives w = 520, samples every 6/520 m, and a line ending at
			// column 560.
			int sirinaDijagrama = GlavniProzor.grafik.ClientSize.Width - 2 * margina;
			// Each of the four diagrams gets a quarter of the client height as its band.
			int visinaDijagrama = GlavniProzor.grafik.ClientSize.Height / 4;
			double[][] vrednosti = new double[sirinaDijagrama + 1][];
			for(int i = 0; i <= sirinaDijagrama; i++){
				vrednosti[i] = VelicineURastojanju(proracun, u, k, u.RasponGrede * i / sirinaDijagrama);
			}

			Graphics g = GlavniProzor.grafik.CreateGraphics();
			// Clearing first removes the diagrams of any earlier run.
			g.Clear(GlavniProzor.grafik.BackColor);
			for(int d = 0; d < 4; d++){
				double najveca = 0;
				for(int i = 0; i <= sirinaDijagrama; i++){
					najveca = Math.Max(najveca, Math.Abs(vrednosti[i][d]));
				}
				// An all-zero diagram keeps a finite scale and lies flat on its axis.
				if(najveca == 0){
					najveca = 1;
				}
				// The axis sits at the middle of the band plus 8 px, leaving room for the title;
				// with a band of 100 px, diagram 1 has its axis at 100 + 50 + 8 = 158.
				int osa = d * visinaDijagrama + visinaDijagrama / 2 + 8;
				// The largest absolute value reaches half the band less 14 px from the axis, 36 px
				// for a 100 px band.
				double razmera = (visinaDijagrama / 2 - 14) / najveca;
				PointF[] kriva = new PointF[sirinaDijagrama + 1];
				for(int i = 0; i <= sirinaDijagrama; i++){
					// The value is subtracted because screen y grows downward, so positive values
					// are drawn above the axis.
					kriva[i] = new PointF(margina + i, (float)(osa - vrednosti[i][d] * razmera));
				}
				g.DrawString(nazivi[d] + ", najveca apsolutna vrednost: " + najveca.ToString("0.000000"), GlavniProzor.grafik.Font, Brushes.Black, margina, d * visinaDijagrama + 2);
				g.DrawLine(Pens.Black, margina, osa, margina + sirinaDijagrama, osa);
				g.DrawLines(Pens.Blue, kriva);
			}
			// The Graphics from CreateGraphics is released here once all four diagrams are drawn.
			g.Dispose();
		}

		#region Windows Form Designer generated code
		private void InitializeComponent() {
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.buttonProracun = new System.Windows.Forms.Button();
			this.groupBox1.SuspendLayout();
			this.SuspendLayout();
			this.textBoxI = Red(0, "moment inercije I [cm4]", "8360");
			this.textBoxL = Red(1, "raspon L [m]", "6");
			this.textBoxE = Red(2, "modul elasticnosti E [GPa]", "210");
			this.textBoxMa = Red(3, "moment na levom kraju Ma [kNm]", "0");
			this.textBoxMb = Red(4, "moment na desnom kraju Mb [kNm]", "0");
			this.textBoxP = Red(5, "jednako podeljeno opterecenje p [kN/m]", "10");
			this.textBoxS = Red(6, "aksijalna sila pritiska S [kN]", "500");
			this.textBoxX = Red(7, "proizvoljno rastojanje x [m]", "3");
			// 
			// groupBox1
			// 
			this.groupBox1.Location = new System.Drawing.Point(13, 13);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(365, 245);
			this.groupBox1.Text = "Karakteristike grede i opterecenje";
			// 
			// buttonProracun
			// 
			this.buttonProracun.Location = new System.Drawing.Point(269, 270);
			this.buttonProracun.Name = "buttonProracun";
			this.buttonProracun.Size = new System.Drawing.Size(109, 25);
			this.buttonProracun.Text = "Racunaj";
			this.buttonProracun.Click += new System.EventHandler(this.buttonProracun_Click);
			// 
			// Podaci
			// 
			this.ClientSize = new System.Drawing.Size(391, 306);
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
		private System.Windows.Forms.TextBox Red(int red, string naziv, string vrednost) {
			System.Windows.Forms.Label oznaka = new System.Windows.Forms.Label();
			oznaka.BackColor = System.Drawing.SystemColors.Window;
			oznaka.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			// Rows are 27 px apart from y = 20, so row 7 sits at 209 and ends at 229, inside the
			// group box's height of 245.
			oznaka.Location = new System.Drawing.Point(7, 20 + 27 * red);
			oznaka.Size = new System.Drawing.Size(262, 20);
			oznaka.Text = naziv;
			oznaka.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			System.Windows.Forms.TextBox polje = new System.Windows.Forms.TextBox();
			polje.Location = new System.Drawing.Point(274, 20 + 27 * red);
			polje.Size = new System.Drawing.Size(80, 20);
			polje.Text = vrednost;
			polje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.groupBox1.Controls.Add(oznaka);
			this.groupBox1.Controls.Add(polje);
			return polje;
		}
		#endregion
	}
}
