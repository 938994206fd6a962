''' <summary>
''' Class whose constructor does nothing except call InitializeComponent.
''' </summary>
Public Class Rezultati

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
