Namespace Galnelio.Sprache

    ''' <summary>
    ''' A control whose texts follow the chosen language. Galnelio.Language.IControlMultiLanguage
    ''' adds setLanguage.
    ''' </summary>
    Public Interface IControlMultiLanguage
    End Interface

End Namespace
