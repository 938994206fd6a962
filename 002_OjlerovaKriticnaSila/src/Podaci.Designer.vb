<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Podaci
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonProracun = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButtonObostranoUkljestenStap = New System.Windows.Forms.RadioButton
        Me.RadioButtonJednostranoUkljestenStap = New System.Windows.Forms.RadioButton
        Me.RadioButtonKonzolniStap = New System.Windows.Forms.RadioButton
        Me.RadioButtonProstaGreda = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBoxNaponNaGraniciRazvlacenja = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBoxKoefZaNapon = New System.Windows.Forms.TextBox
        Me.TextBoxBeta = New System.Windows.Forms.TextBox
        Me.TextBoxL = New System.Windows.Forms.TextBox
        Me.TextBoxE = New System.Windows.Forms.TextBox
        Me.TextBoxA = New System.Windows.Forms.TextBox
        Me.TextBoxI = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonProracun
        '
        Me.ButtonProracun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonProracun.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonProracun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonProracun.Location = New System.Drawing.Point(228, 324)
        Me.ButtonProracun.Name = "ButtonProracun"
        Me.ButtonProracun.Size = New System.Drawing.Size(109, 25)
        Me.ButtonProracun.TabIndex = 2
        Me.ButtonProracun.Text = "Racunaj"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.RadioButtonObostranoUkljestenStap)
        Me.GroupBox2.Controls.Add(Me.RadioButtonJednostranoUkljestenStap)
        Me.GroupBox2.Controls.Add(Me.RadioButtonKonzolniStap)
        Me.GroupBox2.Controls.Add(Me.RadioButtonProstaGreda)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(13, 232)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(207, 116)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tip konturnih uslova stapa"
        '
        'RadioButtonObostranoUkljestenStap
        '
        Me.RadioButtonObostranoUkljestenStap.AutoSize = True
        Me.RadioButtonObostranoUkljestenStap.Location = New System.Drawing.Point(7, 92)
        Me.RadioButtonObostranoUkljestenStap.Name = "RadioButtonObostranoUkljestenStap"
        Me.RadioButtonObostranoUkljestenStap.Size = New System.Drawing.Size(164, 17)
        Me.RadioButtonObostranoUkljestenStap.TabIndex = 3
        Me.RadioButtonObostranoUkljestenStap.Text = "obostrano ukljesten stap"
        '
        'RadioButtonJednostranoUkljestenStap
        '
        Me.RadioButtonJednostranoUkljestenStap.AutoSize = True
        Me.RadioButtonJednostranoUkljestenStap.Location = New System.Drawing.Point(7, 68)
        Me.RadioButtonJednostranoUkljestenStap.Name = "RadioButtonJednostranoUkljestenStap"
        Me.RadioButtonJednostranoUkljestenStap.Size = New System.Drawing.Size(174, 17)
        Me.RadioButtonJednostranoUkljestenStap.TabIndex = 2
        Me.RadioButtonJednostranoUkljestenStap.Text = "jednostrano ukljesten stap"
        '
        'RadioButtonKonzolniStap
        '
        Me.RadioButtonKonzolniStap.AutoSize = True
        Me.RadioButtonKonzolniStap.Location = New System.Drawing.Point(7, 44)
        Me.RadioButtonKonzolniStap.Name = "RadioButtonKonzolniStap"
        Me.RadioButtonKonzolniStap.Size = New System.Drawing.Size(100, 17)
        Me.RadioButtonKonzolniStap.TabIndex = 1
        Me.RadioButtonKonzolniStap.Text = "konzolni stap"
        '
        'RadioButtonProstaGreda
        '
        Me.RadioButtonProstaGreda.AutoSize = True
        Me.RadioButtonProstaGreda.Checked = True
        Me.RadioButtonProstaGreda.Location = New System.Drawing.Point(7, 20)
        Me.RadioButtonProstaGreda.Name = "RadioButtonProstaGreda"
        Me.RadioButtonProstaGreda.Size = New System.Drawing.Size(139, 17)
        Me.RadioButtonProstaGreda.TabIndex = 0
        Me.RadioButtonProstaGreda.TabStop = True
        Me.RadioButtonProstaGreda.Text = "prosto oslonjen stap"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TextBoxNaponNaGraniciRazvlacenja)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TextBoxKoefZaNapon)
        Me.GroupBox1.Controls.Add(Me.TextBoxBeta)
        Me.GroupBox1.Controls.Add(Me.TextBoxL)
        Me.GroupBox1.Controls.Add(Me.TextBoxE)
        Me.GroupBox1.Controls.Add(Me.TextBoxA)
        Me.GroupBox1.Controls.Add(Me.TextBoxI)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 212)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Geometrijske i mehanicke karakteristike stapa"
        '
        'TextBoxNaponNaGraniciRazvlacenja
        '
        Me.TextBoxNaponNaGraniciRazvlacenja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNaponNaGraniciRazvlacenja.Location = New System.Drawing.Point(214, 182)
        Me.TextBoxNaponNaGraniciRazvlacenja.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNaponNaGraniciRazvlacenja.MaxLength = 0
        Me.TextBoxNaponNaGraniciRazvlacenja.Name = "TextBoxNaponNaGraniciRazvlacenja"
        Me.TextBoxNaponNaGraniciRazvlacenja.Size = New System.Drawing.Size(99, 20)
        Me.TextBoxNaponNaGraniciRazvlacenja.TabIndex = 6
        Me.TextBoxNaponNaGraniciRazvlacenja.Text = "360"
        Me.TextBoxNaponNaGraniciRazvlacenja.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 182)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 20)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "napon na granici razvlacenja [MPa]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxKoefZaNapon
        '
        Me.TextBoxKoefZaNapon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxKoefZaNapon.Location = New System.Drawing.Point(214, 155)
        Me.TextBoxKoefZaNapon.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxKoefZaNapon.MaxLength = 0
        Me.TextBoxKoefZaNapon.Name = "TextBoxKoefZaNapon"
        Me.TextBoxKoefZaNapon.Size = New System.Drawing.Size(99, 20)
        Me.TextBoxKoefZaNapon.TabIndex = 5
        Me.TextBoxKoefZaNapon.Text = "0.8"
        Me.TextBoxKoefZaNapon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxBeta
        '
        Me.TextBoxBeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBeta.Location = New System.Drawing.Point(214, 128)
        Me.TextBoxBeta.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxBeta.MaxLength = 0
        Me.TextBoxBeta.Name = "TextBoxBeta"
        Me.TextBoxBeta.Size = New System.Drawing.Size(99, 20)
        Me.TextBoxBeta.TabIndex = 4
        Me.TextBoxBeta.Text = "1"
        Me.TextBoxBeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxL
        '
        Me.TextBoxL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxL.Location = New System.Drawing.Point(214, 101)
        Me.TextBoxL.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxL.MaxLength = 0
        Me.TextBoxL.Name = "TextBoxL"
        Me.TextBoxL.Size = New System.Drawing.Size(99, 20)
        Me.TextBoxL.TabIndex = 3
        Me.TextBoxL.Text = "10"
        Me.TextBoxL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxE
        '
        Me.TextBoxE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxE.Location = New System.Drawing.Point(214, 74)
        Me.TextBoxE.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxE.MaxLength = 0
        Me.TextBoxE.Name = "TextBoxE"
        Me.TextBoxE.Size = New System.Drawing.Size(99, 20)
        Me.TextBoxE.TabIndex = 2
        Me.TextBoxE.Text = "210"
        Me.TextBoxE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxA
        '
        Me.TextBoxA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxA.Location = New System.Drawing.Point(214, 47)
        Me.TextBoxA.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxA.MaxLength = 0
        Me.TextBoxA.Name = "TextBoxA"
        Me.TextBoxA.Size = New System.Drawing.Size(99, 20)
        Me.TextBoxA.TabIndex = 1
        Me.TextBoxA.Text = "10.6"
        Me.TextBoxA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxI
        '
        Me.TextBoxI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxI.Location = New System.Drawing.Point(214, 20)
        Me.TextBoxI.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxI.MaxLength = 0
        Me.TextBoxI.Name = "TextBoxI"
        Me.TextBoxI.Size = New System.Drawing.Size(99, 20)
        Me.TextBoxI.TabIndex = 0
        Me.TextBoxI.Text = "171.0"
        Me.TextBoxI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 20)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "koeficijent za napon [ ]"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 20)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "koeficijent beta [ ]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 20)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "raspon [m]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 20)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "modul elasticnosti [GPa]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 20)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "povrsina preseka [cm2]"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 20)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "moment inercije preseka [cm4]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Podaci
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(349, 361)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ButtonProracun)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "Podaci"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Podaci za proracun"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonProracun As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxKoefZaNapon As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBeta As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxL As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxE As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxA As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxI As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonProstaGreda As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonObostranoUkljestenStap As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonJednostranoUkljestenStap As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonKonzolniStap As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxNaponNaGraniciRazvlacenja As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
