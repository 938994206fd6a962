/*
 * Holds the report that Podaci writes into the public textBoxRezultati and clears on "Ponovi
 * unos"; the box fills the pane without wrapping.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace MetodaPocetnihParametara {
	/// <summary>
	/// Results pane whose only control is a multiline text box filling it.
	/// </summary>
	class Rezultati : System.Windows.Forms.Form {
		public System.Windows.Forms.TextBox textBoxRezultati;

		public Rezultati(){
			InitializeComponent();
		}

		#region Windows Form Designer generated code
		private void InitializeComponent() {
			this.textBoxRezultati = new System.Windows.Forms.TextBox();
			this.SuspendLayout();
			// 
			// textBoxRezultati
			// 
			this.textBoxRezultati.Dock = System.Windows.Forms.DockStyle.Fill;
			this.textBoxRezultati.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.textBoxRezultati.Multiline = true;
			this.textBoxRezultati.Name = "textBoxRezultati";
			this.textBoxRezultati.ScrollBars = System.Windows.Forms.ScrollBars.Both;
			this.textBoxRezultati.WordWrap = false;
			// 
			// Rezultati
			// 
			this.ClientSize = new System.Drawing.Size(294, 276);
			this.ControlBox = false;
			this.Controls.Add(this.textBoxRezultati);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
			this.Name = "Rezultati";
			this.Text = "Rezultati proracuna";
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		#endregion
	}
}
