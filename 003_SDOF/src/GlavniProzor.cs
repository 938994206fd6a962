/*
 * Hosts the single-degree-of-freedom application as an MDI container with three child windows, for
 * input data, results and a graph, that exist once for the whole program in public static fields.
 * On load the children are attached to this form, shown and laid out by PodesiProzore, which the
 * Resize event and a help-menu item call again later. The File menu saves and loads the ten input
 * values of the data pane as a plain text file, one value per line, and tracks the current file in
 * putanja. Saving results writes the results pane text and is allowed only after the data pane
 * reports a finished calculation. The Program menu starts a sibling executable and then asks the
 * application to exit.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.IO;
using System.Diagnostics;

namespace SDOF
{
//*************************************************************************************************
    public class GlavniProzor : System.Windows.Forms.Form
    {
      /// <summary>
      /// The three child forms are created in the static constructor, before any instance exists,
      /// so every handler here can use them without null checks.
      /// </summary>
      public static Podaci podaci;
      public static Rezultati rezultati;
      public static Grafik grafik;
      /// <summary>
      /// Fixed height of the data pane; PodesiProzore places the results pane right below it and
      /// gives the results pane the remaining height.
      /// </summary>
      private static int visina = 456;
      public static int sirina = 397;
	   /// <summary>
	   /// Gap in pixels subtracted from the computed pane sizes so the panes fit inside the
	   /// container's client area.
	   /// </summary>
	   public static int korekcija = 5;
	  
      private System.Windows.Forms.ToolStripMenuItem sDKToolStripMenuItem;
      private ToolStripMenuItem eULERovobrazacToolStripMenuItem;
      private ToolStripMenuItem metodapocetnihparametaraToolStripMenuItem;
      private OpenFileDialog openFileDialog1;
      private SaveFileDialog saveFileDialog1;
      private MenuStrip menuStrip1;
      private ToolStripMenuItem programToolStripMenuItem;
      private ToolStripMenuItem ojlerovaKriticnaSilaToolStripMenuItem;
      private ToolStripMenuItem metodaPocetnihParametaraToolStripMenuItem1;
      private ToolStripMenuItem datotekaToolStripMenuItem;
      private ToolStripMenuItem otvoriToolStripMenuItem;
      private ToolStripMenuItem snimiToolStripMenuItem;
      private ToolStripMenuItem snimikaoToolStripMenuItem;
      private ToolStripMenuItem snimirezultateToolStripMenuItem;
      private ToolStripMenuItem txtToolStripMenuItem;
      private ToolStripMenuItem docToolStripMenuItem;
      private ToolStripMenuItem xlsToolStripMenuItem;
      private ToolStripSeparator toolStripSeparator1;
      private ToolStripMenuItem izlazToolStripMenuItem;
      private ToolStripMenuItem prozoriToolStripMenuItem;
      private ToolStripMenuItem resetovanjerasporedaivelicineprozoraToolStripMenuItem;
      private ToolStripMenuItem pomocToolStripMenuItem;
      private ToolStripMenuItem oprogramuToolStripMenuItem;
      private ToolStripMenuItem predavanjaToolStripMenuItem;
      private ToolStripMenuItem datotekaToolStripMenuItem1;
      private ToolStripMenuItem otvoriToolStripMenuItem1;
      private ToolStripMenuItem snimiToolStripMenuItem1;
      private ToolStripMenuItem snimiKaoToolStripMenuItem1;
      private ToolStripMenuItem snimiRezultateProracunaToolStripMenuItem;
      private ToolStripMenuItem txtToolStripMenuItem1;
      private ToolStripMenuItem docToolStripMenuItem1;
      private ToolStripMenuItem xlsToolStripMenuItem1;
      private ToolStripSeparator toolStripMenuItem1;
      private ToolStripMenuItem izlazToolStripMenuItem1;
      private ToolStripMenuItem pomocToolStripMenuItem1;
      private ToolStripMenuItem oProgramuToolStripMenuItem1;
      private ToolStripMenuItem stabilnostKonstrukcijaToolStripMenuItem;
      private ToolStripMenuItem dinamikaKonstrukcijaToolStripMenuItem;
      private ToolStripMenuItem resetPozicijaProzoraToolStripMenuItem;
     private System.ComponentModel.Container components = null;    
 
    /// <summary>
    /// Path of the .sdof file currently in use. Load sets it to "", and "Snimi" treats "" as "no
    /// file yet" and falls back to "Snimi kao".
    /// </summary>
    private string putanja;
  public GlavniProzor()
  {
    InitializeComponent();
  }

  /// <summary>
  /// Lays out the panes with the data pane at the top left, results below it, and the graph filling
  /// the right side. Example with a 1000x700 client area, a 24-pixel menu and korekcija 5: podaci
  /// is 397x456 at (0,0), rezultati is 397x215 (700-456-5-24) at (0,456), and grafik is 598x671
  /// (1000-397-5 by 700-24-5) at (397,0).
  /// </summary>
  private void PodesiProzore()
  //*************************
   {
	int VisinaMenija;
	Size VelicinaProzora;
	Point PozicijaProzora;

	// The tiled arrangement is only a starting point; the explicit sizes and locations set below
	// replace it.
	LayoutMdi(MdiLayout.TileHorizontal);

	// The form's ClientRectangle includes the docked menu strip, so its height is subtracted
	// wherever a pane height is taken from the client height.
	VisinaMenija=this.menuStrip1.Height;
	// The data pane keeps the fixed size sirina x visina, which the other two panes are measured
	// against.
	VelicinaProzora =new Size(sirina,visina);
	podaci.Width=VelicinaProzora.Width;
	podaci.Height=VelicinaProzora.Height;
	//--------------------------------------------
	VelicinaProzora =new Size(sirina,this.ClientRectangle.Height-visina-korekcija-VisinaMenija);
	rezultati.Width=VelicinaProzora.Width;
	rezultati.Height=VelicinaProzora.Height;
	//--------------------------------------------
	VelicinaProzora =new Size(this.ClientRectangle.Width-sirina-korekcija,
		                         this.ClientRectangle.Height-VisinaMenija-korekcija);
	grafik.Width=VelicinaProzora.Width;
	grafik.Height=VelicinaProzora.Height;
	//--------------------------------------------
		
	PozicijaProzora =new Point(0,0);
	podaci.Location=PozicijaProzora;
	//--------------------------------------------
	PozicijaProzora =new Point(0,visina);
	rezultati.Location=PozicijaProzora;
	//--------------------------------------------
	PozicijaProzora =new Point(sirina,0);
	grafik.Location=PozicijaProzora;
	//--------------------------------------------

	podaci.Focus();
   } //kraj PodesiProzore

  /// <summary>
  /// Maps "txt", "doc" or "xls" to a save-dialog filter, then writes the whole results text box as
  /// plain text under whichever extension was chosen. A value other than these three is passed to
  /// the dialog as the filter unchanged. Cancelling the dialog writes nothing, and any exception is
  /// reported in a message box instead of being thrown.
  /// </summary>
  private void SnimiRezultateProracuna(string nastavak)
  //****************************************************
     {
	string Ispis;

	try
	{
		if (nastavak=="txt")
			{
				nastavak="(*.txt)|*.txt";
			}

		if (nastavak=="doc")
			{
				nastavak="(*.doc)|*.doc";
			}

		if (nastavak=="xls")
			{
				nastavak="(*.xls)|*.xls";
			}

		saveFileDialog1.Filter=nastavak;
		saveFileDialog1.FileName="Rezultati proracuna SDOF";

		if (saveFileDialog1.ShowDialog() == DialogResult.OK)
		    {
			// The using block closes the file even when WriteLine throws, and the catch below
			// still shows the error.
			using (StreamWriter streamWriter1 =new StreamWriter(saveFileDialog1.FileName)) {
			streamWriter1.WriteLine(rezultati.textBoxRezultati.Text);
			streamWriter1.Flush();
			}
		   }

	}
	catch(Exception ex)
	{
		Ispis="U FAJL NISU SNIMLJENI REZULTATI PRORACUNA KOREKTNO!!!\r\n\r\n";
		Ispis=Ispis+System.Convert.ToString(ex);
		MessageBox.Show(Ispis,"Greska pri snimanju rezultata proracuna u fajl!!!");
	} 	
}  //kraj SnimiRezultateProracuna
  
  protected override void Dispose(bool disposing)
  //*********************************************
	   {
		if (disposing)
			{
				if (components != null)
					{
						components.Dispose();
					} 
			} 
		base.Dispose (disposing);
	}  //kraj Dispose

  /// <summary>
  /// Builds the menu bar. Only the three top-level items Datoteka, Program and Pomoc, with their
  /// drop-downs, are added to menuStrip1. It also makes the form a maximized MDI container and
  /// hooks the Load, FormClosing and Resize events.
  /// </summary>
  private void InitializeComponent()
  //********************************
    {
	this.datotekaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.otvoriToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.snimiToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.snimikaoToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.snimirezultateToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.txtToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.docToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.xlsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
	this.izlazToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.prozoriToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.resetovanjerasporedaivelicineprozoraToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.sDKToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.eULERovobrazacToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.metodapocetnihparametaraToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.pomocToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.oprogramuToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.predavanjaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.saveFileDialog1 = new System.Windows.Forms.SaveFileDialog();
	this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
	this.menuStrip1 = new System.Windows.Forms.MenuStrip();
	this.datotekaToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.otvoriToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.snimiToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.snimiKaoToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.snimiRezultateProracunaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.txtToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.docToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.xlsToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.toolStripMenuItem1 = new System.Windows.Forms.ToolStripSeparator();
	this.izlazToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.programToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.ojlerovaKriticnaSilaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.metodaPocetnihParametaraToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.pomocToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.oProgramuToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
	this.stabilnostKonstrukcijaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.dinamikaKonstrukcijaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.resetPozicijaProzoraToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
	this.menuStrip1.SuspendLayout();
	this.SuspendLayout();
	// 
	// datotekaToolStripMenuItem
	// 
	this.datotekaToolStripMenuItem.Name = "datotekaToolStripMenuItem";
	this.datotekaToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	this.datotekaToolStripMenuItem.Text = "Datoteka";
	// 
	// otvoriToolStripMenuItem
	// 
	this.otvoriToolStripMenuItem.Name = "otvoriToolStripMenuItem";
	this.otvoriToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	this.otvoriToolStripMenuItem.Text = "Otvori ...";
	this.otvoriToolStripMenuItem.Click += new System.EventHandler(this.otvoriToolStripMenuItem1_Click);
	// 
	// snimiToolStripMenuItem
	// 
	this.snimiToolStripMenuItem.Name = "snimiToolStripMenuItem";
	this.snimiToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// snimikaoToolStripMenuItem
	// 
	this.snimikaoToolStripMenuItem.Name = "snimikaoToolStripMenuItem";
	this.snimikaoToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// snimirezultateToolStripMenuItem
	// 
	this.snimirezultateToolStripMenuItem.Name = "snimirezultateToolStripMenuItem";
	this.snimirezultateToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	this.snimirezultateToolStripMenuItem.Text = "Snimi rezultate";
	// 
	// txtToolStripMenuItem
	// 
	this.txtToolStripMenuItem.Name = "txtToolStripMenuItem";
	this.txtToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// docToolStripMenuItem
	// 
	this.docToolStripMenuItem.Name = "docToolStripMenuItem";
	this.docToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// xlsToolStripMenuItem
	// 
	this.xlsToolStripMenuItem.Name = "xlsToolStripMenuItem";
	this.xlsToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// toolStripSeparator1
	// 
	this.toolStripSeparator1.Name = "toolStripSeparator1";
	this.toolStripSeparator1.Size = new System.Drawing.Size(6, 6);
	// 
	// izlazToolStripMenuItem
	// 
	this.izlazToolStripMenuItem.Name = "izlazToolStripMenuItem";
	this.izlazToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// prozoriToolStripMenuItem
	// 
	this.prozoriToolStripMenuItem.Name = "prozoriToolStripMenuItem";
	this.prozoriToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	this.prozoriToolStripMenuItem.Text = "Prozori";
	// 
	// resetovanjerasporedaivelicineprozoraToolStripMenuItem
	// 
	this.resetovanjerasporedaivelicineprozoraToolStripMenuItem.Name = "resetovanjerasporedaivelicineprozoraToolStripMenuItem";
	this.resetovanjerasporedaivelicineprozoraToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// sDKToolStripMenuItem
	// 
	this.sDKToolStripMenuItem.Name = "sDKToolStripMenuItem";
	this.sDKToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	this.sDKToolStripMenuItem.Text = "SDK";
	// 
	// eULERovobrazacToolStripMenuItem
	// 
	this.eULERovobrazacToolStripMenuItem.Name = "eULERovobrazacToolStripMenuItem";
	this.eULERovobrazacToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// metodapocetnihparametaraToolStripMenuItem
	// 
	this.metodapocetnihparametaraToolStripMenuItem.Name = "metodapocetnihparametaraToolStripMenuItem";
	this.metodapocetnihparametaraToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// pomocToolStripMenuItem
	// 
	this.pomocToolStripMenuItem.Name = "pomocToolStripMenuItem";
	this.pomocToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	this.pomocToolStripMenuItem.Text = "Pomoc";
	// 
	// oprogramuToolStripMenuItem
	// 
	this.oprogramuToolStripMenuItem.Name = "oprogramuToolStripMenuItem";
	this.oprogramuToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// predavanjaToolStripMenuItem
	// 
	this.predavanjaToolStripMenuItem.Name = "predavanjaToolStripMenuItem";
	this.predavanjaToolStripMenuItem.Size = new System.Drawing.Size(32, 19);
	// 
	// menuStrip1
	// 
	this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.datotekaToolStripMenuItem1,
            this.programToolStripMenuItem,
            this.pomocToolStripMenuItem1});
	this.menuStrip1.Location = new System.Drawing.Point(0, 0);
	this.menuStrip1.Name = "menuStrip1";
	this.menuStrip1.Size = new System.Drawing.Size(560, 24);
	this.menuStrip1.TabIndex = 1;
	this.menuStrip1.Text = "menuStrip1";
	// 
	// datotekaToolStripMenuItem1
	// 
	this.datotekaToolStripMenuItem1.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.otvoriToolStripMenuItem1,
            this.snimiToolStripMenuItem1,
            this.snimiKaoToolStripMenuItem1,
            this.snimiRezultateProracunaToolStripMenuItem,
            this.toolStripMenuItem1,
            this.izlazToolStripMenuItem1});
	this.datotekaToolStripMenuItem1.Name = "datotekaToolStripMenuItem1";
	this.datotekaToolStripMenuItem1.Size = new System.Drawing.Size(66, 20);
	this.datotekaToolStripMenuItem1.Text = "Datoteka";
	// 
	// otvoriToolStripMenuItem1
	// 
	this.otvoriToolStripMenuItem1.Name = "otvoriToolStripMenuItem1";
	this.otvoriToolStripMenuItem1.Size = new System.Drawing.Size(209, 22);
	this.otvoriToolStripMenuItem1.Text = "Otvori...";
	this.otvoriToolStripMenuItem1.Click += new System.EventHandler(this.otvoriToolStripMenuItem1_Click);
	// 
	// snimiToolStripMenuItem1
	// 
	this.snimiToolStripMenuItem1.Name = "snimiToolStripMenuItem1";
	this.snimiToolStripMenuItem1.Size = new System.Drawing.Size(209, 22);
	this.snimiToolStripMenuItem1.Text = "Snimi...";
	this.snimiToolStripMenuItem1.Click += new System.EventHandler(this.snimiToolStripMenuItem1_Click);
	// 
	// snimiKaoToolStripMenuItem1
	// 
	this.snimiKaoToolStripMenuItem1.Name = "snimiKaoToolStripMenuItem1";
	this.snimiKaoToolStripMenuItem1.Size = new System.Drawing.Size(209, 22);
	this.snimiKaoToolStripMenuItem1.Text = "Snimi kao...";
	this.snimiKaoToolStripMenuItem1.Click += new System.EventHandler(this.snimiKaoToolStripMenuItem1_Click);
	// 
	// snimiRezultateProracunaToolStripMenuItem
	// 
	this.snimiRezultateProracunaToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.txtToolStripMenuItem1,
            this.docToolStripMenuItem1,
            this.xlsToolStripMenuItem1});
	this.snimiRezultateProracunaToolStripMenuItem.Name = "snimiRezultateProracunaToolStripMenuItem";
	this.snimiRezultateProracunaToolStripMenuItem.Size = new System.Drawing.Size(209, 22);
	this.snimiRezultateProracunaToolStripMenuItem.Text = "Snimi rezultate proracuna";
	// 
	// txtToolStripMenuItem1
	// 
	this.txtToolStripMenuItem1.Name = "txtToolStripMenuItem1";
	this.txtToolStripMenuItem1.Size = new System.Drawing.Size(102, 22);
	this.txtToolStripMenuItem1.Text = "*.txt";
	this.txtToolStripMenuItem1.Click += new System.EventHandler(this.txtToolStripMenuItem1_Click);
	// 
	// docToolStripMenuItem1
	// 
	this.docToolStripMenuItem1.Name = "docToolStripMenuItem1";
	this.docToolStripMenuItem1.Size = new System.Drawing.Size(102, 22);
	this.docToolStripMenuItem1.Text = "*.doc";
	this.docToolStripMenuItem1.Click += new System.EventHandler(this.docToolStripMenuItem1_Click);
	// 
	// xlsToolStripMenuItem1
	// 
	this.xlsToolStripMenuItem1.Name = "xlsToolStripMenuItem1";
	this.xlsToolStripMenuItem1.Size = new System.Drawing.Size(102, 22);
	this.xlsToolStripMenuItem1.Text = "*.xls";
	this.xlsToolStripMenuItem1.Click += new System.EventHandler(this.xlsToolStripMenuItem1_Click);
	// 
	// toolStripMenuItem1
	// 
	this.toolStripMenuItem1.Name = "toolStripMenuItem1";
	this.toolStripMenuItem1.Size = new System.Drawing.Size(206, 6);
	// 
	// izlazToolStripMenuItem1
	// 
	this.izlazToolStripMenuItem1.Name = "izlazToolStripMenuItem1";
	this.izlazToolStripMenuItem1.Size = new System.Drawing.Size(209, 22);
	this.izlazToolStripMenuItem1.Text = "Izlaz";
	this.izlazToolStripMenuItem1.Click += new System.EventHandler(this.izlazToolStripMenuItem1_Click);
	// 
	// programToolStripMenuItem
	// 
	this.programToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ojlerovaKriticnaSilaToolStripMenuItem,
            this.metodaPocetnihParametaraToolStripMenuItem1});
	this.programToolStripMenuItem.Name = "programToolStripMenuItem";
	this.programToolStripMenuItem.Size = new System.Drawing.Size(65, 20);
	this.programToolStripMenuItem.Text = "Program";
	// 
	// ojlerovaKriticnaSilaToolStripMenuItem
	// 
	this.ojlerovaKriticnaSilaToolStripMenuItem.Name = "ojlerovaKriticnaSilaToolStripMenuItem";
	this.ojlerovaKriticnaSilaToolStripMenuItem.Size = new System.Drawing.Size(228, 22);
	this.ojlerovaKriticnaSilaToolStripMenuItem.Text = "Ojlerova kriticna sila";
	this.ojlerovaKriticnaSilaToolStripMenuItem.Click += new System.EventHandler(this.ojlerovaKriticnaSilaToolStripMenuItem_Click);
	// 
	// metodaPocetnihParametaraToolStripMenuItem1
	// 
	this.metodaPocetnihParametaraToolStripMenuItem1.Name = "metodaPocetnihParametaraToolStripMenuItem1";
	this.metodaPocetnihParametaraToolStripMenuItem1.Size = new System.Drawing.Size(228, 22);
	this.metodaPocetnihParametaraToolStripMenuItem1.Text = "Metoda pocetnih parametara";
	this.metodaPocetnihParametaraToolStripMenuItem1.Click += new System.EventHandler(this.metodaPocetnihParametaraToolStripMenuItem1_Click);
	// 
	// pomocToolStripMenuItem1
	// 
	this.pomocToolStripMenuItem1.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.resetPozicijaProzoraToolStripMenuItem,
            this.oProgramuToolStripMenuItem1,
            this.stabilnostKonstrukcijaToolStripMenuItem,
            this.dinamikaKonstrukcijaToolStripMenuItem});
	this.pomocToolStripMenuItem1.Name = "pomocToolStripMenuItem1";
	this.pomocToolStripMenuItem1.Size = new System.Drawing.Size(57, 20);
	this.pomocToolStripMenuItem1.Text = "Pomoc";
	// 
	// oProgramuToolStripMenuItem1
	// 
	this.oProgramuToolStripMenuItem1.Name = "oProgramuToolStripMenuItem1";
	this.oProgramuToolStripMenuItem1.Size = new System.Drawing.Size(202, 22);
	this.oProgramuToolStripMenuItem1.Text = "O programu...";
	this.oProgramuToolStripMenuItem1.Click += new System.EventHandler(this.oProgramuToolStripMenuItem1_Click);
	// 
	// stabilnostKonstrukcijaToolStripMenuItem
	// 
	this.stabilnostKonstrukcijaToolStripMenuItem.Name = "stabilnostKonstrukcijaToolStripMenuItem";
	this.stabilnostKonstrukcijaToolStripMenuItem.Size = new System.Drawing.Size(202, 22);
	this.stabilnostKonstrukcijaToolStripMenuItem.Text = "Stabilnost konstrukcija...";
	this.stabilnostKonstrukcijaToolStripMenuItem.Click += new System.EventHandler(this.stabilnostKonstrukcijaToolStripMenuItem_Click);
	// 
	// dinamikaKonstrukcijaToolStripMenuItem
	// 
	this.dinamikaKonstrukcijaToolStripMenuItem.Name = "dinamikaKonstrukcijaToolStripMenuItem";
	this.dinamikaKonstrukcijaToolStripMenuItem.Size = new System.Drawing.Size(202, 22);
	this.dinamikaKonstrukcijaToolStripMenuItem.Text = "Dinamika konstrukcija...";
	this.dinamikaKonstrukcijaToolStripMenuItem.Click += new System.EventHandler(this.dinamikaKonstrukcijaToolStripMenuItem_Click);
	// 
	// resetPozicijaProzoraToolStripMenuItem
	// 
	this.resetPozicijaProzoraToolStripMenuItem.Name = "resetPozicijaProzoraToolStripMenuItem";
	this.resetPozicijaProzoraToolStripMenuItem.Size = new System.Drawing.Size(202, 22);
	this.resetPozicijaProzoraToolStripMenuItem.Text = "Reset pozicija prozora";
	this.resetPozicijaProzoraToolStripMenuItem.Click += new System.EventHandler(this.resetPozicijaProzoraToolStripMenuItem_Click);
	// 
	// GlavniProzor
	// 
	this.AutoScaleBaseSize = new System.Drawing.Size(7, 15);
	this.ClientSize = new System.Drawing.Size(560, 350);
	this.Controls.Add(this.menuStrip1);
	this.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
	this.IsMdiContainer = true;
	this.MainMenuStrip = this.menuStrip1;
	this.Margin = new System.Windows.Forms.Padding(0);
	this.Name = "GlavniProzor";
	this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
	this.Text = "Sistemi sa jednim stepenom slobode pomeranja";
	this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
	this.Load += new System.EventHandler(this.GlavniProzor_Load);
	this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.GlavniProzor_FormClosing);
	this.Resize += new System.EventHandler(this.GlavniProzor_Resize);
	this.menuStrip1.ResumeLayout(false);
	this.menuStrip1.PerformLayout();
	this.ResumeLayout(false);
	this.PerformLayout();

  }  //kraj InitializeComponent

  /// <summary>
  /// MdiParent has to be set before Show so each child opens inside this container; PodesiProzore
  /// then sizes the visible children.
  /// </summary>
  private void GlavniProzor_Load(object sender, System.EventArgs e)
  {
    podaci.MdiParent=this;
    rezultati.MdiParent=this;
    grafik.MdiParent=this;

    podaci.Show();
    rezultati.Show();
    grafik.Show();

    PodesiProzore();
    putanja="";
  }  //kraj GlavniProzor_Load

   private void GlavniProzor_Resize(object sender, System.EventArgs e)
   //***************************************************************
         {
	PodesiProzore();
   }  //kraj GlavniProzor_Resize

   /// <summary>
   /// Asks for confirmation before closing; choosing No sets Cancel and keeps the application open.
   /// Close from the Izlaz item and Application.Exit from the Program items both pass through this
   /// prompt.
   /// </summary>
   private void GlavniProzor_FormClosing(object sender, FormClosingEventArgs e)
   //**************************************************************************
   {
	if (MessageBox.Show("Da li zelite da izadjete iz aplikacije?", "Izlaz",
                       MessageBoxButtons.YesNo, MessageBoxIcon.Question)==DialogResult.Yes)
		 {
		   e.Cancel=false;
		 }
	 else
		 {
		   e.Cancel=true;
		 }
   }  //kraj GlavniProzor_FormClosing
  //*********************************************************************************


  private void ojlerovaKriticnaSilaToolStripMenuItem_Click(object sender, System.EventArgs e)
  //*****************************************************************************************
    {
	string putanjaExeFajla;

	try
	{
		// The target executable is expected in the same directory as this program. If
		// Process.Start throws, the exit is skipped and the exception text is shown.
		putanjaExeFajla=Application.StartupPath;
		putanjaExeFajla=putanjaExeFajla+@"/OjlerovaKriticnaSila.exe";

		Process.Start(putanjaExeFajla);
		Application.Exit();
	}
    catch (Exception ex)
    {
	    MessageBox.Show(Convert.ToString(ex),"Izvestaj!");
    }
  } //kraj ojlerovaKriticnaSilaToolStripMenuItem_Click


  private void metodaPocetnihParametaraToolStripMenuItem1_Click(object sender, System.EventArgs e)
  //************************************************************************************************
    {
	string putanjaExeFajla;

	try
	{
	   // If the data pane's button reads "Ponovni unos", its click handler is run first, so that
	   // pane goes through its own button logic before this program hands over to the other one.
	   if (podaci.TextNaDugmetu=="Ponovni unos")
	       {
		 podaci.buttonProracun_Click(sender,e);
	       }
	   putanjaExeFajla=Application.StartupPath;
	   putanjaExeFajla=putanjaExeFajla+@"/MetodaPocetnihParametara.exe";

	   Process.Start(putanjaExeFajla);
	   Application.Exit();
	}
	catch (Exception ex)
	{
	   MessageBox.Show(Convert.ToString(ex),"Izvestaj!");
	}	
	
  } //kraj metodaPocetnihParametaraToolStripMenuItem1_Click


  private void otvoriToolStripMenuItem1_Click(object sender, System.EventArgs e) 
  //**************************************************************************
      {
	string ispis;
	StreamReader streamReader1=null;
	string pomPutanja;

        // Same guard as in the Program handlers: the data pane's click logic runs before the
        // loaded values overwrite its fields.
        if (podaci.TextNaDugmetu=="Ponovni unos")
            {
         	podaci.buttonProracun_Click(sender,e);
            }
	
	// Remembers the previous path so a failed load can restore both putanja and the window title.
	pomPutanja=putanja;
	try
	{
	openFileDialog1.Filter="(*.sdof)|*.sdof";
       if (openFileDialog1.ShowDialog() == DialogResult.OK)
	 {
	          putanja=openFileDialog1.FileName;
	          // Reads ten lines in exactly the order the two save handlers write them. ReadLine
	          // returns null past the end of the file, so a shorter file assigns nulls to the
	          // remaining fields, and no exception is raised for that alone.
	          streamReader1 =new StreamReader(putanja);

                podaci.K = streamReader1.ReadLine();
                podaci.M = streamReader1.ReadLine();
                podaci.Prig = streamReader1.ReadLine();
                podaci.Yo = streamReader1.ReadLine();
                podaci.Vo = streamReader1.ReadLine();
                podaci.Po = streamReader1.ReadLine();
                podaci.F = streamReader1.ReadLine();
                podaci.Vreme = streamReader1.ReadLine();
		  podaci.VremenskiInterval = streamReader1.ReadLine();
		  podaci.ProizvoljnoVreme = streamReader1.ReadLine();
                streamReader1.Close();
		  // The title bar shows the path of the file now in use.
		  Text=putanja;
	 }
	}
	catch (Exception ex)
	{
		// On any failure the previous path and title are put back, and the exception text is shown
		// under a "wrong file" heading.
		grafik.Show();

		putanja=pomPutanja;
		Text=pomPutanja;
		ispis="FAJL KOJI NE ODGOVARA!!!\r\n\r\n";
		ispis=ispis+System.Convert.ToString(ex);
		MessageBox.Show(ispis,"Greska pri ucitavanju podataka iz fajl!!!");
	}
  } //kraj otvoriToolStripMenuItem1_Click


  /// <summary>
  /// Overwrites the current file without a dialog. When no file has been opened or saved yet
  /// (putanja is ""), it behaves exactly like "Snimi kao".
  /// </summary>
  private void snimiToolStripMenuItem1_Click(object sender, System.EventArgs e) 
  //**************************************************************************
  {
	string ispis;
	string pomPutanja;

	pomPutanja=putanja;

	if (putanja!="") 
	    {
		try 
		{
		    using (StreamWriter streamWriter1 =new StreamWriter(putanja)) {

                // Line order must match what the open handler reads back; swapping two writes
                // would silently swap those values on the next load.
                streamWriter1.WriteLine(podaci.K);
                streamWriter1.WriteLine(podaci.M);
                streamWriter1.WriteLine(podaci.Prig);
                streamWriter1.WriteLine(podaci.Yo);
                streamWriter1.WriteLine(podaci.Vo);
                streamWriter1.WriteLine(podaci.Po);
                streamWriter1.WriteLine(podaci.F);
                streamWriter1.WriteLine(podaci.Vreme);
		    streamWriter1.WriteLine(podaci.VremenskiInterval);
		    streamWriter1.WriteLine(podaci.ProizvoljnoVreme);

		    streamWriter1.Flush();
		    }
		    Text=putanja;
		}
		catch (Exception ex)
		{
		    putanja=pomPutanja;
		    Text=pomPutanja;

                	ispis="U FAJL NISU SNIMLJENI PODACI KOREKTNO!!!\r\n\r\n";
		    ispis=ispis+System.Convert.ToString(ex);
		    MessageBox.Show(ispis,"Greska pri snimanju podataka u fajl!!!");
		}
	    }
	else
            {
	       snimiKaoToolStripMenuItem1_Click(sender,e);
            }
   }  //kraj snimiToolStripMenuItem1_Click


  /// <summary>
  /// Always asks for a file name, proposing "Podaci za proracun". putanja is updated before the
  /// write, which is why the catch restores the saved path if the write fails.
  /// </summary>
  private void snimiKaoToolStripMenuItem1_Click(object sender, System.EventArgs e) 
  //**************************************************************************
  {
	string ispis;
	string pomPutanja;
	
	pomPutanja=putanja;
	try
	{
		saveFileDialog1.Filter="(*.sdof)|*.sdof";
		saveFileDialog1.FileName = "Podaci za proracun";

		if (saveFileDialog1.ShowDialog() == DialogResult.OK) 
		{
		    putanja=saveFileDialog1.FileName;
		    using (StreamWriter streamWriter1 =new StreamWriter(putanja)) {

                streamWriter1.WriteLine(podaci.K);
                streamWriter1.WriteLine(podaci.M);
                streamWriter1.WriteLine(podaci.Prig);
                streamWriter1.WriteLine(podaci.Yo);
                streamWriter1.WriteLine(podaci.Vo);
                streamWriter1.WriteLine(podaci.Po);
                streamWriter1.WriteLine(podaci.F);
                streamWriter1.WriteLine(podaci.Vreme);
		    streamWriter1.WriteLine(podaci.VremenskiInterval);
		    streamWriter1.WriteLine(podaci.ProizvoljnoVreme);

                streamWriter1.Flush();
                }
	          Text=putanja;
		}
	}
	catch (Exception ex)
	{
		putanja=pomPutanja;
		Text=pomPutanja;

            	ispis="U FAJL NISU SNIMLJENI PODACI KOREKTNO!!!\r\n\r\n";
		ispis=ispis+System.Convert.ToString(ex);
		MessageBox.Show(ispis,"Greska pri snimanju podataka u fajl!!!");
	}
   }  //kraj snimiKaoToolStripMenuItem1_Click
  //*********************************************************************************

  private void txtToolStripMenuItem1_Click(object sender, System.EventArgs e)
  //*************************************************************************
  {
	// The results can be saved only when the data pane's button reads "Ponovni unos"; otherwise a
	// message says the calculation must be run first. The doc and xls handlers use the same check.
	if (podaci.TextNaDugmetu=="Ponovni unos")
	    {
		SnimiRezultateProracuna("txt");
	    }
	else
	    {
		MessageBox.Show("Pre nego sto zelite da snimite rezultate proracuna morate sprovesti proracun!",
                                                                 "Zahtev pre snimanja rezultata!");
	    }

  }  //kraj txtToolStripMenuItem1_Click


  private void docToolStripMenuItem1_Click(object sender, System.EventArgs e)
  //************************************************************************
  {
	if (podaci.TextNaDugmetu=="Ponovni unos")
	    {
		SnimiRezultateProracuna("doc");
	    }
	else
	    {
		MessageBox.Show("Pre nego sto zelite da snimite rezultate proracuna morate sprovesti proracun!",
                                                                 "Zahtev pre snimanja rezultata!");
	    }

   }  //kraj docToolStripMenuItem1_Click


  private void xlsToolStripMenuItem1_Click(object sender, System.EventArgs e)
  //*************************************************************************
  {
	if (podaci.TextNaDugmetu=="Ponovni unos")
	    {
		SnimiRezultateProracuna("xls");
	    }
	else
	    {
		MessageBox.Show("Pre nego sto zelite da snimite rezultate proracuna morate sprovesti proracun!",
                                                                 "Zahtev pre snimanja rezultata!");
	    }
   }  //kraj xlsToolStripMenuItem1_Click
  //*********************************************************************************


  private void izlazToolStripMenuItem1_Click(object sender, System.EventArgs e) 
  //***********************************************************************
   {
	// Goes through FormClosing, so the exit confirmation still applies.
	Close();
   }  //kraj izlazToolStripMenuItem1_Click

  //*********************************************************************************
  private void oProgramuToolStripMenuItem1_Click(object sender, System.EventArgs e)
  //*******************************************************************************
    {
	// Builds the about text line by line with CRLF separators and shows it in a message box.
	string poruka="";

	try
	{
	  poruka=poruka+"Jezik: VISUAL C++.NET"+"\r\n";
	  poruka=poruka+"Verzija programa: 1.0.0"+"\r\n";
	  poruka=poruka+"Datum proizvodnje: septembar 2005."+"\r\n";
        poruka=poruka+"Sistemi sa jednim stepenom slobode pomeranja."+"\r\n";
	  poruka=poruka+"izlozeni dejstvu harmonijske sile.";
 	  MessageBox.Show(poruka,"Podaci o programu");

	}
	catch (Exception ex)
	{
	    MessageBox.Show(Convert.ToString(ex),"Izvestaj!");
	}
    } // oProgramuToolStripMenuItem1_Click


    private void stabilnostKonstrukcijaToolStripMenuItem_Click(object sender, System.EventArgs e)
    //***********************************************************************************
    {
	// Both help topics open the same viewer through Pomoc.
	Pomoc();
    } //stabilnostKonstrukcijaToolStripMenuItem_Click

    
	
    private void dinamikaKonstrukcijaToolStripMenuItem_Click(object sender, System.EventArgs e)
    //**************************************************************************************
    {
	Pomoc();
    } //dinamikaKonstrukcijaToolStripMenuItem_Click

  /// <summary>
  /// Starts the viewer from the help subfolder next to the executable. Unlike the Program menu
  /// items, this leaves the application running; a failed start is reported in a message box.
  /// </summary>
  private void Pomoc()
  //*******************
    {
	string putanjaExeFajla;

	try
	{
		putanjaExeFajla=Application.StartupPath;
		putanjaExeFajla=putanjaExeFajla+@"/help/pptview.exe";

		Process.Start(putanjaExeFajla);
	}
    catch (Exception ex)
    {
	    MessageBox.Show(Convert.ToString(ex),"Greska pri ucitavanju prezentacije sa predavanjima!");
    }
  } //kraj Pomoc

  /// <summary>
  /// Restores the default pane layout after the user has moved or resized the children.
  /// </summary>
  private void resetPozicijaProzoraToolStripMenuItem_Click(object sender, System.EventArgs e)
  //*****************************************************************************************
    {
     PodesiProzore();
    } // resetPozicijaProzoraToolStripMenuItem_Click
	
  //*********************************************************************************
 
  [STAThread]
  static void Main()
  {
    // Entry point that runs the message loop on the main form; [STAThread] is required by Windows
    // Forms dialogs and menus.
    Application.Run(new GlavniProzor());
  }

  /// <summary>
  /// Runs once before the first GlavniProzor is built, so the children already exist when Load
  /// attaches and shows them.
  /// </summary>
  static GlavniProzor()
  {
    podaci = new Podaci();
    rezultati = new Rezultati();
    grafik = new Grafik();
  }
}  //kraj GlavniProzor
}  //kraj SDOF
