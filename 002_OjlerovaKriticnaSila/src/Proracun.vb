''' <summary>
''' Computes the quantities of a buckling check. The critical force is π²EI/(βL)², and the critical
''' stress is that force divided by A. The radius of gyration is √(I/A), the slenderness is
''' βL/√(I/A), the product koefZaNapon·yield stress is one result, and √(π²E/(koefZaNapon·yield
''' stress)) is another. IProracun declares the formulas, AProracun binds each to the interface as
''' MustOverride, and Proracun supplies the bodies. Every method uses only its arguments and keeps
''' no state, so calls may come in any order.
''' </summary>
Public Interface IProracun
    Function ProracunKriticneSile(ByVal E As Double, ByVal I As Double, ByVal beta As Double, ByVal L As Double) As Double
    Function ProracunKriticnogNapona(ByVal E As Double, ByVal I As Double, ByVal beta As Double, ByVal L As Double, ByVal A As Double) As Double
    Function ProracunPoluprecnikaInercije(ByVal I As Double, ByVal A As Double) As Double
    Function ProracunVitkosti(ByVal I As Double, ByVal beta As Double, ByVal L As Double, ByVal A As Double) As Double
    ''' <summary>
    ''' This overload is told apart from the one above only by its three parameters, and it uses
    ''' material values instead of the member's geometry.
    ''' </summary>
    Function ProracunVitkosti(ByVal E As Double, ByVal koefZaNapon As Double, ByVal naponNaGraniciRazvlacenja As Double) As Double
    Function ProracunNaponaNaGraniciProporcionalnosti(ByVal koefZaNapon As Double, ByVal naponNaGraniciRazvlacenja As Double) As Double
End Interface

''' <summary>
''' Base of the calculation classes: each formula of IProracun is left to the class that inherits it.
''' </summary>
Public MustInherit Class AProracun
    Implements IProracun

    Public MustOverride Function ProracunKriticneSile(ByVal E As Double, ByVal I As Double, ByVal beta As Double, ByVal L As Double) As Double Implements IProracun.ProracunKriticneSile
    Public MustOverride Function ProracunKriticnogNapona(ByVal E As Double, ByVal I As Double, ByVal beta As Double, ByVal L As Double, ByVal A As Double) As Double Implements IProracun.ProracunKriticnogNapona
    Public MustOverride Function ProracunPoluprecnikaInercije(ByVal I As Double, ByVal A As Double) As Double Implements IProracun.ProracunPoluprecnikaInercije
    Public MustOverride Function ProracunVitkosti(ByVal I As Double, ByVal beta As Double, ByVal L As Double, ByVal A As Double) As Double Implements IProracun.ProracunVitkosti
    Public MustOverride Function ProracunVitkosti(ByVal E As Double, ByVal koefZaNapon As Double, ByVal naponNaGraniciRazvlacenja As Double) As Double Implements IProracun.ProracunVitkosti
    Public MustOverride Function ProracunNaponaNaGraniciProporcionalnosti(ByVal koefZaNapon As Double, ByVal naponNaGraniciRazvlacenja As Double) As Double Implements IProracun.ProracunNaponaNaGraniciProporcionalnosti
End Class

Public Class Proracun
    Inherits AProracun

#Region "Constructors"

    Public Sub New()
    End Sub

#End Region

    ''' <summary>
    ''' The arguments are Double, so βL of zero gives Infinity or NaN instead of an exception.
    ''' Example: E=210000, I=1000, β=1 and L=1000 give 9.8696·210000·1000/1000² ≈ 2072.6, in
    ''' whatever consistent units the caller uses.
    ''' </summary>
    Public Overrides Function ProracunKriticneSile(ByVal E As Double, ByVal I As Double, ByVal beta As Double, ByVal L As Double) As Double
        'Pkr = pi * pi * E * I / (beta * L)^2
        Return Math.PI * Math.PI * E * I / Math.Pow(beta * L, 2)
    End Function

    Public Overrides Function ProracunKriticnogNapona(ByVal E As Double, ByVal I As Double, ByVal beta As Double, ByVal L As Double, ByVal A As Double) As Double
        ' This repeats the force formula instead of calling ProracunKriticneSile, so a change to
        ' one must go to both. The inputs above with A=100 give about 20.73, which equals π²E/λ²
        ' for the slenderness 316.2 below.
        Return Math.PI * Math.PI * E * I / Math.Pow(beta * L, 2) / A
    End Function

    Public Overrides Function ProracunPoluprecnikaInercije(ByVal I As Double, ByVal A As Double) As Double
        Return Math.Sqrt(I / A)
    End Function

    Public Overrides Function ProracunVitkosti(ByVal I As Double, ByVal beta As Double, ByVal L As Double, ByVal A As Double) As Double
        ' The square root of I/A is recomputed here rather than taken from
        ' ProracunPoluprecnikaInercije. Example: I=1000 and A=100 give √10 ≈ 3.162, so β=1 and
        ' L=1000 give about 316.2.
        Return (beta * L / Math.Sqrt(I / A))
    End Function

    Public Overrides Function ProracunNaponaNaGraniciProporcionalnosti(ByVal koefZaNapon As Double, ByVal naponNaGraniciRazvlacenja As Double) As Double
        Return koefZaNapon * naponNaGraniciRazvlacenja
    End Function

    Public Overrides Function ProracunVitkosti(ByVal E As Double, ByVal koefZaNapon As Double, ByVal naponNaGraniciRazvlacenja As Double) As Double
        ' The divisor is the same product that ProracunNaponaNaGraniciProporcionalnosti returns.
        ' Example: E=210000, koefZaNapon=0.8 and a yield stress of 240 give 192, then
        ' √(2072616/192) ≈ √10794.9 ≈ 103.9.
        Return Math.Sqrt(Math.PI * Math.PI * E / (koefZaNapon * naponNaGraniciRazvlacenja))
    End Function

End Class
