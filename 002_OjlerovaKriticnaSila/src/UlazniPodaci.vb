''' <summary>
''' Holds the values that the Proracun formulas take as E, I, A, L, beta, koefZaNapon and the yield
''' stress. IUlazniPodaci declares them, AUlazniPodaci binds each one to the interface as
''' MustOverride, and UlazniPodaci keeps each in a private field named like the matching formula
''' parameter. No setter checks its value, so zeros or negatives reach the formulas unchanged.
''' </summary>
Public Interface IUlazniPodaci
    Property Raspon() As Double
    '_______________________________________________________________________________________________________
    Property MomentInercije() As Double
    '_______________________________________________________________________________________________________
    Property PovrsinaPreseka() As Double
    '_______________________________________________________________________________________________________
    Property ModulElasticnosti() As Double
    '_______________________________________________________________________________________________________
    Property KoeficijentDuzineIzvijanja() As Double
    '_______________________________________________________________________________________________________
    Property KoeficijentZaNapon() As Double
    '_______________________________________________________________________________________________________
    Property NaponNaGraniciRazvlacenja() As Double
    '_______________________________________________________________________________________________________
End Interface

''' <summary>
''' Base of the input classes: the storage of each IUlazniPodaci value is left to the class that
''' inherits it.
''' </summary>
Public MustInherit Class AUlazniPodaci
    Implements IUlazniPodaci

    Public MustOverride Property Raspon() As Double Implements IUlazniPodaci.Raspon
    Public MustOverride Property MomentInercije() As Double Implements IUlazniPodaci.MomentInercije
    Public MustOverride Property PovrsinaPreseka() As Double Implements IUlazniPodaci.PovrsinaPreseka
    Public MustOverride Property ModulElasticnosti() As Double Implements IUlazniPodaci.ModulElasticnosti
    Public MustOverride Property KoeficijentDuzineIzvijanja() As Double Implements IUlazniPodaci.KoeficijentDuzineIzvijanja
    Public MustOverride Property KoeficijentZaNapon() As Double Implements IUlazniPodaci.KoeficijentZaNapon
    Public MustOverride Property NaponNaGraniciRazvlacenja() As Double Implements IUlazniPodaci.NaponNaGraniciRazvlacenja
End Class

Public Class UlazniPodaci
    Inherits AUlazniPodaci

#Region "Properties"

    Public Overrides Property KoeficijentDuzineIzvijanja() As Double
        Get
            Return beta
        End Get
        Set(ByVal Value As Double)
            beta = Value
        End Set
    End Property
    '_______________________________________________________________________________________________________
    Public Overrides Property KoeficijentZaNapon() As Double
        Get
            ' If this stays at 0, the product koefZaNapon·yield stress is zero, so the
            ' three-argument ProracunVitkosti returns Infinity for a positive E.
            Return koefZaNapon
        End Get
        Set(ByVal Value As Double)
            koefZaNapon = Value
        End Set
    End Property
    '_______________________________________________________________________________________________________

    Public Overrides Property ModulElasticnosti() As Double
        Get
            Return E
        End Get
        Set(ByVal Value As Double)
            E = Value
        End Set
    End Property
    '_______________________________________________________________________________________________________
    Public Overrides Property MomentInercije() As Double
        Get
            Return I
        End Get
        Set(ByVal Value As Double)
            I = Value
        End Set
    End Property
    '_______________________________________________________________________________________________________
    Public Overrides Property PovrsinaPreseka() As Double
        Get
            ' With a positive I, an area of 0 makes ProracunKriticnogNapona return Infinity and
            ' drives √(I/A) to Infinity, so the four-argument slenderness comes out 0.
            Return A
        End Get
        Set(ByVal Value As Double)
            A = Value
        End Set
    End Property
    '_______________________________________________________________________________________________________
    Public Overrides Property Raspon() As Double
        Get
            ' Raspon fills the L field, the length that the formulas multiply by beta.
            Return L
        End Get
        Set(ByVal Value As Double)
            L = Value
        End Set
    End Property
    '_______________________________________________________________________________________________________
    Public Overrides Property NaponNaGraniciRazvlacenja() As Double
        Get
            Return SigmaV
        End Get
        Set(ByVal Value As Double)
            SigmaV = Value
        End Set
    End Property
    '_______________________________________________________________________________________________________
#End Region

    ''' <summary>
    ''' Class-level Dim fields are Private. beta and koefZaNapon start at 0 explicitly and the five
    ''' fields below take the Double default of 0, so a new object reports zero for every property.
    ''' </summary>
    Dim beta As Double = 0
    Dim koefZaNapon As Double = 0
    ''' <summary>
    ''' One As clause applies to every name in the list, so all five are Double.
    ''' </summary>
    Dim E, I, A, L, SigmaV As Double

#Region "Constructors"

    ''' <summary>
    ''' The constructor is empty, so values arrive only through the property setters.
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

End Class
