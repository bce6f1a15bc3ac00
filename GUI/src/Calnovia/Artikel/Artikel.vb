Namespace Calnovia.Artikel

    ''' <summary>
    ''' Adds no members, so it behaves exactly like its Galnelio base and differs from it only as a
    ''' type.
    ''' </summary>
    Public Class Artikel
        Inherits Galnelio.Artikel.Artikel
    End Class

    Public Class Schraube
        Inherits Galnelio.Artikel.Artikel

        ''' <summary>
        ''' HolzSchraube comes first and so has the value 0, which makes it the default of
        ''' Schraubentyp on a new Schraube, not Unbekannt.
        ''' </summary>
        Public Enum enumSchraubenTyp
            HolzSchraube
            InbusSchraube
            Unbekannt
        End Enum

        Public Property Schraubentyp As enumSchraubenTyp
    End Class

    ''' <summary>
    ''' Unlike its siblings here, it derives from Galnelio.Artikel.Schiene; istEinSet starts as
    ''' False.
    ''' </summary>
    Public Class Schiene
        Inherits Galnelio.Artikel.Schiene
        Public Property istEinSet As Boolean
    End Class

    Public Class Stuetze
        Inherits Galnelio.Artikel.Artikel
    End Class

    Public Class Unterkonstruktion
        Inherits Galnelio.Artikel.Artikel
    End Class

    Public Class DKArtikel
        Inherits Galnelio.Artikel.Artikel
    End Class

    Public Class Klemme
        Inherits Galnelio.Artikel.Artikel
        Public Property AbstandPVModule_mm As Decimal
        Public Property Eloxiert As Boolean
        ''' <summary>
        ''' KlemmenArt, RahmenArt and KlemmSystem are typed Object, so any value, Nothing included,
        ''' can be stored in them without a compile-time check.
        ''' </summary>
        Public Property KlemmenArt As Object
        Public Property MaxModulDicke_mm As Decimal
        Public Property MinModulDicke_mm As Decimal
        Public Property MitErdung As Boolean
        Public Property RahmenArt As Object
        Public Property ModulUeberlapung_mm As Decimal
        Public Property KlemmSystem As Object
    End Class

End Namespace

Namespace Calnovia.Typ

    ''' <summary>
    ''' Rail profile of Calnovia, known by its TextKey.
    ''' </summary>
    Public Class Schienentyp
        Inherits Galnelio.Typ.Base

        ''' <summary>
        ''' This is the only constructor, so every Schienentyp is built from a text key that goes
        ''' straight to the base.
        ''' </summary>
        Public Sub New(ByVal p_TextKey As String)
            MyBase.New(p_TextKey)
        End Sub
    End Class

End Namespace
