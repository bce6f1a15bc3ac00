Imports System.Globalization
Imports Galnelio.Globals.Enums

Namespace Galnelio.Controls

    ''' <summary>
    ''' A combo box whose entries bring their text in the chosen language themselves, so none is
    ''' looked up unless IsDescriptionTranslated is off; entries that are numbers show through the
    ''' mask. Value is the chosen entry.
    ''' </summary>
    Public Class ComboBoxLanguageSelfTranslatedClass
        Inherits ComboBox

        Private m_Maske As Maske = Maske.Text

        Public Sub New()
            FormattingEnabled = True
        End Sub

        Public Property IsDescriptionTranslated As Boolean = True

        Public Property Maske As Maske
            Get
                Return m_Maske
            End Get
            Set(ByVal value As Maske)
                m_Maske = value
                RefreshItems()
            End Set
        End Property

        Public Property Value As Object
            Get
                Return SelectedItem
            End Get
            Set(ByVal value As Object)
                SelectedItem = value
            End Set
        End Property

        Protected Overrides Sub OnFormat(ByVal e As ListControlConvertEventArgs)
            MyBase.OnFormat(e)
            If TypeOf e.ListItem Is Decimal OrElse TypeOf e.ListItem Is Double OrElse TypeOf e.ListItem Is Integer Then
                e.Value = Formatiere(CDec(e.ListItem), m_Maske, CultureInfo.CurrentCulture)
            ElseIf Not IsDescriptionTranslated AndAlso TypeOf e.Value Is String Then
                e.Value = Uebersetze(CStr(e.Value), CStr(e.Value))
            End If
        End Sub

    End Class

End Namespace
