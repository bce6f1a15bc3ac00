Namespace Galnelio.[Interface].Strangverschaltung.Kombination

    ''' <summary>
    ''' One wiring combination: its inverters with their terminals, and the number of strings.
    ''' </summary>
    Public Interface IData
        ReadOnly Property AnzahlStraenge As Integer
        ReadOnly Property Verschaltungen As IEnumerable(Of IVerschaltung)
    End Interface

End Namespace

Namespace Galnelio.[Interface].Strangverschaltung

    ''' <summary>
    ''' One inverter of a combination and its terminals.
    ''' </summary>
    Public Interface IVerschaltung
        ReadOnly Property Wechselrichter As String
        ReadOnly Property Anschlussklemmen As Global.Galnelio.Interface.Strangverschaltung.Anschlussklemmen.IData
    End Interface

End Namespace

Namespace Galnelio.[Interface].Strangverschaltung.Anschlussklemmen

    Public Interface IData
        ReadOnly Property Anschlussklemmen As IEnumerable(Of Anschlussklemme.IData)
    End Interface

End Namespace

Namespace Galnelio.[Interface].Strangverschaltung.Anschlussklemme

    ''' <summary>
    ''' One terminal: strings of equal module count; strings with the same InterneVerschaltungsIndex
    ''' are laid out together.
    ''' </summary>
    Public Interface IData
        ReadOnly Property AnzahlStrings As Integer
        ReadOnly Property AnzahlModuleProString As Integer
        ReadOnly Property InterneVerschaltungsIndex As Integer
    End Interface

End Namespace
