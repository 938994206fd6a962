''' <summary>
''' The one instance of each pane. GlavniProzor makes them its MDI children; Podaci and Grafik
''' reach each other and the results, sketch and chart through these.
''' </summary>
Public Module Prozori
    Public podaciZaProracun As New Podaci
    Public rezultatiProracuna As New Rezultati
    Public grafikProracuna As New Grafik
    Public skicaStuba As New Skica
End Module
