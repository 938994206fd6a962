Partial Class Rezultati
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
        Me.TextBoxRezultati = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBoxRezultati
        '
        Me.TextBoxRezultati.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxRezultati.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxRezultati.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxRezultati.Multiline = True
        Me.TextBoxRezultati.Name = "TextBoxRezultati"
        Me.TextBoxRezultati.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxRezultati.Size = New System.Drawing.Size(294, 276)
        Me.TextBoxRezultati.TabIndex = 0
        Me.TextBoxRezultati.WordWrap = False
        '
        'Rezultati
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(294, 276)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBoxRezultati)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "Rezultati"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Rezultati proracuna"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxRezultati As System.Windows.Forms.TextBox
End Class
