Namespace Calnovia
    Public Module ModEnum
        Public Enum StatischesSystem
            Einfeldtraeger
            Zweifeldtraeger
            Dreifeldtraeger
            Mehrfeldtraeger
            ''' <summary>
            ''' Unbekannt is -1, so the default value 0 of an unset field is Einfeldtraeger and not
            ''' Unbekannt.
            ''' </summary>
            Unbekannt = -1
        End Enum
        Public Enum Dachart
            Pultdach
            Satteldach
            Aufgestaendert
            ''' <summary>
            ''' Here too the default 0 is Pultdach, and Unbekannt has to be set explicitly.
            ''' </summary>
            Unbekannt = -1
        End Enum
    End Module

End Namespace
Namespace Galnelio.ACAnschlussplan
    Public Enum EinspeiseManagementNachEEGRealisierung
        NichtMoeglich
        InternOhneZubehoer
        Zubehoer
    End Enum

End Namespace

Namespace Galnelio.Globals
    Public Module Enums

        ''' <summary>
        ''' Members are numbered by position, so a new panel status starts as nichterledigt (0).
        ''' </summary>
        Public Enum StatusNavigationPanel

            ''' <summary>
            ''' wurde noch nicht berührt
            ''' Symbol grau
            ''' </summary>
            nichterledigt

            ''' <summary>
            ''' wird gerade bearbeitet
            ''' Symbol gelb
            ''' </summary>
            aktiv

            ''' <summary>
            ''' von diesem Button aus wurde ein neuer Dialog geöffnet
            ''' aber der Nutzer verlässt dies wieder zurück zur Übersicht, 
            ''' der Task ist erledigt
            ''' </summary>
            erledigt

        End Enum

        ''' <summary>
        ''' Values follow position: Text = 0 up to Postleitzahl = 16, then NichtDefiniert (None) = 17.
        ''' ZahlNachStellen6 is 5, so the number does not equal the decimal places. Inserting a member
        ''' shifts every later value wherever a mask is kept as a number.
        ''' </summary>
        Public Enum Maske
            Text
            ZahlNachStellen1
            ZahlNachStellen2
            ZahlNachStellen3
            ZahlNachStellen4
            ZahlNachStellen6
            ZahlNachStellen1MitTausendertrennzeichen
            ZahlNachStellen2MitTausendertrennzeichen
            ZahlNachStellen3MitTausendertrennzeichen
            ZahlNachStellen6MitTausendertrennzeichen
            ZahlMitNoetigenAberMaximal8NachStellenGetrimmt
            TextMitFuehrenderNull
            ZahlOhneNachkommaStellen
            ZahlOhneNachkommaStellenMitTausendertrennzeichen

            EmailAdresse
            KommunikationsNummer
            Postleitzahl

            ''' <summary>No mask: what is typed stays as it is.</summary>
            NichtDefiniert
            None = NichtDefiniert

        End Enum

    End Module

End Namespace
Namespace Galnelio.Statik
    Public Enum EnumModus
        ''' <summary>
        ''' Numbering starts at 1, so a default 0 matches neither mode.
        ''' </summary>
        Stuetzweite = 1
        HakenProQuadratmeter = 2
    End Enum
End Namespace
Namespace WelroNo.Gestellsystem
    Public Enum BerechnungsModus
        ''' <summary>
        ''' Implicit numbering continues from -1, so GalnelioGestellsystemDll is 0 and is the
        ''' default value. The later members are 1, 2 and 3.
        ''' </summary>
        unbekannt = -1
        GalnelioGestellsystemDll
        StatischesModulfeld
        ExterneDLLVelterex
        AufstaenderungBerechnenAlt
    End Enum
End Namespace

Namespace WelroNo.Gestellsystem.Zenlalio
    Public Enum ReihenPos
        ReihenAnfang
        ReihenEnde
        Mitte
    End Enum
    Public Enum Spaltenpos
        Nord
        Mitte
        Sued
        NordSued
    End Enum
End Namespace
Namespace WelroNo.Gestellsystem.Obrotor
    ''' <summary>
    ''' Same members and order as Zenlalio.ReihenPos but a separate type. Conversion between them
    ''' needs a cast through the number, which only holds while both orders match.
    ''' </summary>
    Public Enum ReihenPos
        ReihenAnfang
        ReihenEnde
        Mitte
    End Enum
    Public Enum Spaltenpos
        Nord
        Mitte
        Sued
        NordSued
    End Enum

End Namespace

Namespace WelroNo.BaseGestellsystem
    Public Enum ModulTyp
        gerahmt
        rahmenlos
        egal
    End Enum
End Namespace

Namespace LANNELIA.Typ
    Public Enum Profilart
        Modultraegerprofil
        Basisprofil
        Einlegeprofil
    End Enum
End Namespace

Namespace MiveTro.Typ
    Public Enum Profilart
        Modultraegerprofil
        Basisprofil
        Einlegeprofil
    End Enum
End Namespace

Namespace RALLATIX.Typ
    Public Enum Profilart
        Modultraegerprofil
        Basisprofil
        Einlegeprofil
    End Enum
End Namespace

Namespace Obrotor.Typ
    Public Enum Profilart
        Modultraegerprofil
        Basisprofil
        Einlegeprofil
    End Enum
End Namespace

Namespace IXRATEC.Typ
    Public Enum Profilart
        Modultraegerprofil
        Basisprofil
        Einlegeprofil
    End Enum
End Namespace

Namespace LANDANEX.Typ
    ''' <summary>
    ''' Einlegeprofil is 1 here but 2 in the vendors with Basisprofil. Converting Profilart between
    ''' vendors by number therefore maps to different members.
    ''' </summary>
    Public Enum Profilart
        Modultraegerprofil
        Einlegeprofil
    End Enum
End Namespace

Namespace Calnovia.Typ
    ''' <summary>
    ''' No Einlegeprofil member, so a numeric 2 from another vendor's Profilart is undefined here.
    ''' </summary>
    Public Enum Profilart
        Modultraegerprofil
        Basisprofil
    End Enum
End Namespace

Namespace Lanvotra.Typ
    Public Enum Profilart
        Modultraegerprofil
        Basisprofil
        Einlegeprofil
    End Enum
End Namespace

Namespace Zaltanex.Typ
    Public Enum Blechart
        Stahl
        Aluminium165
        Aluminium215
    End Enum
End Namespace

Namespace Renvotro.Gestellsystem.Ballastberechnung
    Public Enum Modul
        ErstesBisViertesModul
        InnereModule
        ErstesBisFuenftesDoppelmodul
        InnereDoppelmodule
    End Enum
    Public Enum Reihe
        ErsteUndZweiteNordreihe
        Innerereihe
        Südreihe
        ErsteUndZweiteRandreihe
        InnereReihen
        InnereRandreihen
    End Enum
    Public Enum Zone
        Nordecke
        Randzone
        Zwischenzone
        Innerezone
    End Enum
End Namespace

Namespace Renvotro.Typ
    Public Enum Profilart
        Modultraegerprofil
        Basisprofil
    End Enum
End Namespace

Namespace Zenlalio.Typ
    Public Enum Profilart
        Modultraegerprofil
        Basisprofil
        Einlegeprofil
    End Enum
End Namespace

Namespace welvinex.Typ
    Public Enum Profilart
        Modultraegerprofil
        Basisprofil
        Einlegeprofil
    End Enum
End Namespace
