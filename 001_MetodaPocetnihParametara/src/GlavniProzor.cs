using System;
using System.Windows.Forms;
using System.Drawing;

namespace MetodaPocetnihParametara {
	/// <summary>
	/// Main window: an MDI container for the input, results and chart panes.
	/// </summary>
	class GlavniProzor : System.Windows.Forms.Form {
		public static Podaci podaci;
		public static Rezultati rezultati;
		public static Grafik grafik;

		/// <summary>
		/// The input pane keeps this fixed size; the other two panes are measured against it, and
		/// korekcija is taken off the right and bottom so they end just inside the client area.
		/// </summary>
		private const int sirina = 397;
		private const int visina = 330;
		private const int korekcija = 5;

		public GlavniProzor(){
			InitializeComponent();
		}

		[STAThread]
		static void Main(){
			Application.Run(new GlavniProzor());
		}

		/// <summary>
		/// The panes are created once, before any GlavniProzor exists; Grafik and Podaci reach each
		/// other through these static fields.
		/// </summary>
		static GlavniProzor(){
			podaci = new Podaci();
			rezultati = new Rezultati();
			grafik = new Grafik();
		}

		private void GlavniProzor_Load(object sender, System.EventArgs e) {
			podaci.MdiParent = this;
			rezultati.MdiParent = this;
			grafik.MdiParent = this;

			podaci.Show();
			rezultati.Show();
			grafik.Show();

			PodesiProzore();
		}

		private void GlavniProzor_Resize(object sender, System.EventArgs e) {
			PodesiProzore();
		}

		/// <summary>
		/// Input at the top left at a fixed size, results below it and the chart over the rest of
		/// the client area.
		/// </summary>
		private void PodesiProzore() {
			podaci.Bounds = new Rectangle(0, 0, sirina, visina);
			rezultati.Bounds = new Rectangle(0, visina, sirina, ClientSize.Height - visina - korekcija);
			grafik.Bounds = new Rectangle(sirina, 0, ClientSize.Width - sirina - korekcija, ClientSize.Height - korekcija);
		}

		#region Windows Form Designer generated code
		private void InitializeComponent() {
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(1000, 700);
			this.IsMdiContainer = true;
			this.Name = "GlavniProzor";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Metoda pocetnih parametara";
			this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
			this.Load += new System.EventHandler(this.GlavniProzor_Load);
			this.Resize += new System.EventHandler(this.GlavniProzor_Resize);
		}
		#endregion
	}
}
