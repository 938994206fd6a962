using System;
using System.Windows.Forms;
using System.Drawing;

namespace MetodaPocetnihParametara {
	class Grafik : System.Windows.Forms.Form {
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;
		public Grafik(){
			// The InitializeComponent() call is required for Windows Forms designer support.
			InitializeComponent();
		}
		private void Grafik_Resize(object sender, System.EventArgs e) {
			try{
				// Recalculation runs only after input has been accepted, when the button reads
				// "Ponovi unos"; any exception is swallowed so a resize with bad or missing data
				// never closes the window.
				if(GlavniProzor.podaci.TextNaDugmetu == "Ponovi unos"){
					GlavniProzor.podaci.Proracun();
				}
			}
			catch{}
		}
		private void Grafik_Paint(object sender, System.Windows.Forms.PaintEventArgs e) {
			try{
				// Every repaint reruns the whole calculation and redraw, so the chart follows the
				// current client size.
				if(GlavniProzor.podaci.TextNaDugmetu == "Ponovi unos"){
					GlavniProzor.podaci.Proracun();
				}
			}
			catch{}
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing ){
			if( disposing && components != null ){
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.SystemColors.Window;
			this.ClientSize = new System.Drawing.Size(539, 373);
			this.ControlBox = false;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
			this.Name = "Grafik";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Grafik";
			this.Paint += new System.Windows.Forms.PaintEventHandler(this.Grafik_Paint);
			this.Resize += new System.EventHandler(this.Grafik_Resize);

		}
		#endregion
	}
}
