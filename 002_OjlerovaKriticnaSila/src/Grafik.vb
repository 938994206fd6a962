' Grafik redraws its chart on every Paint and Resize by calling podaciZaProracun.Grafik, passing
' "ne" while ButtonProracun reads "Ponovi unos" and "da" otherwise, so the argument follows the
' button's caption.
Partial Public Class Grafik
    Private Sub Grafik_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Any exception from the check or the drawing call is discarded, so the form keeps
        ' whatever was last drawn.
        Try
            If podaciZaProracun.ButtonProracun.Text = "Ponovi unos" Then
                podaciZaProracun.Grafik("ne")
            Else
                podaciZaProracun.Grafik("da")
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Resize repeats the Paint call unchanged, so both events always pass the same argument for
    ''' the same caption.
    ''' </summary>
    Private Sub Grafik_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            If podaciZaProracun.ButtonProracun.Text = "Ponovi unos" Then
                podaciZaProracun.Grafik("ne")
            Else
                podaciZaProracun.Grafik("da")
            End If
        Catch
        End Try
    End Sub
End Class
