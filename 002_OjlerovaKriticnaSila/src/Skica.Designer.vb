Partial Class Skica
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
        Me.PictureBoxSkica = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBoxSkica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxSkica
        '
        Me.PictureBoxSkica.Location = New System.Drawing.Point(13, 13)
        Me.PictureBoxSkica.Name = "PictureBoxSkica"
        Me.PictureBoxSkica.Size = New System.Drawing.Size(137, 199)
        Me.PictureBoxSkica.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxSkica.TabIndex = 0
        Me.PictureBoxSkica.TabStop = False
        '
        'Skica
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(294, 276)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBoxSkica)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "Skica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Skica stuba"
        CType(Me.PictureBoxSkica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBoxSkica As System.Windows.Forms.PictureBox
End Class
