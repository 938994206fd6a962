''' <summary>
''' Keeps the sketch picture box fitted to the client area. Load and Resize both call PodesiSkicu,
''' which recomputes the box's size and position each time.
''' </summary>
Public Class Skica

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    '=======================================================================================================
    Private Sub Skica_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PodesiSkicu()
    End Sub

    '_______________________________________________________________________________________________________
    Private Sub Skica_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PodesiSkicu()
    End Sub

    '_______________________________________________________________________________________________________
    Private Sub PodesiSkicu()
        PictureBoxSkica.Height = Me.ClientRectangle.Height - 2 * 10
        ' The width is a fifth of the height, and the height leaves a 10-pixel margin above and
        ' below. A client height of 420 gives a 400 by 80 box.
        PictureBoxSkica.Width = PictureBoxSkica.Height / 5
        With PictureBoxSkica
            ' The x position is half the outer form width minus the box width minus 2, so the
            ' box's right edge sits just left of center.
            .Location = New Point((Me.Width / 2 - PictureBoxSkica.Width - 2), 10)
            Me.Focus()
        End With
    End Sub

End Class
'=======================================================================================================
