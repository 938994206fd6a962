Partial Class GlavniProzor
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.glavniMeni = New System.Windows.Forms.MenuStrip
        Me.DatotekaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OtvoriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SnimiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SnimiKaoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SnimiRezultateProracunaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DocToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.IzlazToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MetodaPocetnihParametaraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SDOFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PomocToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OProgramuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StabilnostKonstrukcijaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DinamikaKonstrukcijaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetPozicijaProzoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.glavniMeni.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        '
        'SaveFileDialog1
        '
        '
        'glavniMeni
        '
        Me.glavniMeni.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatotekaToolStripMenuItem, Me.ProgramToolStripMenuItem, Me.PomocToolStripMenuItem})
        Me.glavniMeni.Location = New System.Drawing.Point(0, 0)
        Me.glavniMeni.Name = "glavniMeni"
        Me.glavniMeni.Size = New System.Drawing.Size(492, 24)
        Me.glavniMeni.TabIndex = 1
        Me.glavniMeni.Text = "MenuStrip1"
        '
        'DatotekaToolStripMenuItem
        '
        Me.DatotekaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OtvoriToolStripMenuItem, Me.SnimiToolStripMenuItem, Me.SnimiKaoToolStripMenuItem, Me.SnimiRezultateProracunaToolStripMenuItem, Me.ToolStripMenuItem1, Me.IzlazToolStripMenuItem})
        Me.DatotekaToolStripMenuItem.Name = "DatotekaToolStripMenuItem"
        Me.DatotekaToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.DatotekaToolStripMenuItem.Text = "Datoteka"
        '
        'OtvoriToolStripMenuItem
        '
        Me.OtvoriToolStripMenuItem.Name = "OtvoriToolStripMenuItem"
        Me.OtvoriToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.OtvoriToolStripMenuItem.Text = "Otvori..."
        '
        'SnimiToolStripMenuItem
        '
        Me.SnimiToolStripMenuItem.Name = "SnimiToolStripMenuItem"
        Me.SnimiToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SnimiToolStripMenuItem.Text = "Snimi..."
        '
        'SnimiKaoToolStripMenuItem
        '
        Me.SnimiKaoToolStripMenuItem.Name = "SnimiKaoToolStripMenuItem"
        Me.SnimiKaoToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SnimiKaoToolStripMenuItem.Text = "Snimi kao..."
        '
        'SnimiRezultateProracunaToolStripMenuItem
        '
        Me.SnimiRezultateProracunaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TxtToolStripMenuItem, Me.DocToolStripMenuItem, Me.XlsToolStripMenuItem})
        Me.SnimiRezultateProracunaToolStripMenuItem.Name = "SnimiRezultateProracunaToolStripMenuItem"
        Me.SnimiRezultateProracunaToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SnimiRezultateProracunaToolStripMenuItem.Text = "Snimi rezultate proracuna"
        '
        'TxtToolStripMenuItem
        '
        Me.TxtToolStripMenuItem.Name = "TxtToolStripMenuItem"
        Me.TxtToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.TxtToolStripMenuItem.Text = "*.txt"
        '
        'DocToolStripMenuItem
        '
        Me.DocToolStripMenuItem.Name = "DocToolStripMenuItem"
        Me.DocToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.DocToolStripMenuItem.Text = "*.doc"
        '
        'XlsToolStripMenuItem
        '
        Me.XlsToolStripMenuItem.Name = "XlsToolStripMenuItem"
        Me.XlsToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.XlsToolStripMenuItem.Text = "*.xls"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(206, 6)
        '
        'IzlazToolStripMenuItem
        '
        Me.IzlazToolStripMenuItem.Name = "IzlazToolStripMenuItem"
        Me.IzlazToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.IzlazToolStripMenuItem.Text = "Izlaz"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MetodaPocetnihParametaraToolStripMenuItem, Me.SDOFToolStripMenuItem})
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ProgramToolStripMenuItem.Text = "Program"
        '
        'MetodaPocetnihParametaraToolStripMenuItem
        '
        Me.MetodaPocetnihParametaraToolStripMenuItem.Name = "MetodaPocetnihParametaraToolStripMenuItem"
        Me.MetodaPocetnihParametaraToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.MetodaPocetnihParametaraToolStripMenuItem.Text = "Metoda pocetnih parametara"
        '
        'SDOFToolStripMenuItem
        '
        Me.SDOFToolStripMenuItem.Name = "SDOFToolStripMenuItem"
        Me.SDOFToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.SDOFToolStripMenuItem.Text = "SDOF"
        '
        'PomocToolStripMenuItem
        '
        Me.PomocToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetPozicijaProzoraToolStripMenuItem, Me.OProgramuToolStripMenuItem, Me.StabilnostKonstrukcijaToolStripMenuItem, Me.DinamikaKonstrukcijaToolStripMenuItem})
        Me.PomocToolStripMenuItem.Name = "PomocToolStripMenuItem"
        Me.PomocToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.PomocToolStripMenuItem.Text = "Pomoc"
        '
        'OProgramuToolStripMenuItem
        '
        Me.OProgramuToolStripMenuItem.Name = "OProgramuToolStripMenuItem"
        Me.OProgramuToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.OProgramuToolStripMenuItem.Text = "O programu..."
        '
        'StabilnostKonstrukcijaToolStripMenuItem
        '
        Me.StabilnostKonstrukcijaToolStripMenuItem.Name = "StabilnostKonstrukcijaToolStripMenuItem"
        Me.StabilnostKonstrukcijaToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.StabilnostKonstrukcijaToolStripMenuItem.Text = "Stabilnost konstrukcija..."
        '
        'DinamikaKonstrukcijaToolStripMenuItem
        '
        Me.DinamikaKonstrukcijaToolStripMenuItem.Name = "DinamikaKonstrukcijaToolStripMenuItem"
        Me.DinamikaKonstrukcijaToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DinamikaKonstrukcijaToolStripMenuItem.Text = "Dinamika konstrukcija..."
        '
        'ResetPozicijaProzoraToolStripMenuItem
        '
        Me.ResetPozicijaProzoraToolStripMenuItem.Name = "ResetPozicijaProzoraToolStripMenuItem"
        Me.ResetPozicijaProzoraToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ResetPozicijaProzoraToolStripMenuItem.Text = "Reset pozicija prozora"
        '
        'GlavniProzor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(492, 366)
        Me.Controls.Add(Me.glavniMeni)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.glavniMeni
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "GlavniProzor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ojlerov obrazac"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.glavniMeni.ResumeLayout(False)
        Me.glavniMeni.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents glavniMeni As System.Windows.Forms.MenuStrip
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MetodaPocetnihParametaraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SDOFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatotekaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtvoriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SnimiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SnimiKaoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SnimiRezultateProracunaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TxtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XlsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IzlazToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PomocToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OProgramuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StabilnostKonstrukcijaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DinamikaKonstrukcijaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetPozicijaProzoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
