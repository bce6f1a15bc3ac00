Imports Galnelio.Sprache

Namespace Galnelio.Language
    ''' <summary>
    ''' Has the same name as the inherited Galnelio.Sprache interface, so references outside this
    ''' namespace need the full name.
    ''' </summary>
    Public Interface IControlMultiLanguage
        Inherits Galnelio.Sprache.IControlMultiLanguage

        Sub setLanguage()
    End Interface
End Namespace
