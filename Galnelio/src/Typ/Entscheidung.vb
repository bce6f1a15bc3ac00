Imports System.Xml

Namespace Galnelio.Typ

    ''' <summary>
    ''' A yes/no decision: JA or NEIN, known by its TextKey.
    ''' </summary>
    Public Class Entscheidung
        Inherits Base

        ''' <summary>
        ''' Equality compares TextKey only, so a copy or a value read from XML with this key equals
        ''' JA.
        ''' </summary>
        Public Shared ReadOnly JA As New Entscheidung("com.Auswahlmoeglichkeiten.Ja")
        Public Shared ReadOnly NEIN As New Entscheidung("com.Auswahlmoeglichkeiten.Nein")

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal p_TextKey As String)
            MyBase.New(p_TextKey)
        End Sub

        ''' <summary>
        ''' Shadows, not overrides, so calling Copy through a Base variable still yields a plain
        ''' Base.
        ''' </summary>
        Public Shadows Function Copy() As Entscheidung
            Return New Entscheidung(Me.TextKey)
        End Function

        ''' <summary>
        ''' Makes ICloneable.Clone yield an Entscheidung instead of the plain Base that Base.Copy
        ''' builds.
        ''' </summary>
        Public Overrides Function Clone() As Object
            Return Me.Copy
        End Function

    End Class

End Namespace
