' Defines the three article types Rückwandblech, Blechaufhängung and Reihenverbinder as shared
' instances that carry only a resource text key. ArtikelVersion.getArtikelVersion compares a
' passed type against these fields to choose the allowed versions. getArtikelVersion here returns
' all three types in a new array on each call.
Imports Galnelio.Typ

Public Class ArtikelVersion_Typ
    Inherits Base

    Public Shared OBROTOR_ARTIKELOPTION_TYP_RUECKWANDBLECH As ArtikelVersion_Typ
    Public Shared OBROTOR_ARTIKELOPTION_TYP_BLECHAUFHAENGUNG As ArtikelVersion_Typ
    Public Shared OBROTOR_ARTIKELOPTION_TYP_REIHENVERBINDER As ArtikelVersion_Typ


    ''' <summary>
    ''' Runs once before any shared member is used; unlike ArtikelVersion, these instances hold no
    ''' number.
    ''' </summary>
    Shared Sub New()
        OBROTOR_ARTIKELOPTION_TYP_RUECKWANDBLECH = New ArtikelVersion_Typ(My.Resources.Schluessel_Artikeltyp_Rueckwand)
        OBROTOR_ARTIKELOPTION_TYP_BLECHAUFHAENGUNG = New ArtikelVersion_Typ(My.Resources.Schluessel_Artikeltyp_Blechaufhaenger)
        OBROTOR_ARTIKELOPTION_TYP_REIHENVERBINDER = New ArtikelVersion_Typ(My.Resources.Schluessel_Artikeltyp_ReihenVerbinder)
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

    Sub New(ByVal p_TextKey As String)

        MyBase.New()
        Me.TextKey = p_TextKey

    End Sub

    ''' <summary>
    ''' Builds a new object with the same text key; because it shadows Copy, a call through a Base
    ''' reference reaches it only via Clone.
    ''' </summary>
    Public Shadows Function Copy() As ArtikelVersion_Typ
        ' Erzeuge eine neue instanz
        Dim TypCopy As New ArtikelVersion_Typ(Me.TextKey)

        ' Return the instance
        Return TypCopy
    End Function

    Public Overrides Function Clone() As Object
        ' Delegiere die Anfrage
        Return Me.Copy
    End Function

    Public Shared Function getArtikelVersion() As ArtikelVersion_Typ()

        Dim Version() As ArtikelVersion_Typ
        Version = {OBROTOR_ARTIKELOPTION_TYP_RUECKWANDBLECH, OBROTOR_ARTIKELOPTION_TYP_BLECHAUFHAENGUNG, _
                   OBROTOR_ARTIKELOPTION_TYP_REIHENVERBINDER}
        Return Version
    End Function
End Class
