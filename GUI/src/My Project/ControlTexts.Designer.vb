Namespace My.Resources

    ''' <summary>The texts of the mounting-system panels.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module ControlTexts

        Private ReadOnly s_ResourceManager As New Global.System.Resources.ResourceManager("My.Resources.ControlTexts", GetType(ControlTexts).Assembly)

        Friend ReadOnly Property Constants_Unterbaufreie_Hoehe_Modul() As String
            Get
                Return s_ResourceManager.GetString("Constants_Unterbaufreie_Hoehe_Modul")
            End Get
        End Property

        Friend ReadOnly Property LBHFestlegen() As String
            Get
                Return s_ResourceManager.GetString("LBHFestlegen")
            End Get
        End Property

        Friend ReadOnly Property Lagebedingte_Bemessung() As String
            Get
                Return s_ResourceManager.GetString("Lagebedingte_Bemessung")
            End Get
        End Property

        Friend ReadOnly Property Lagerstandort() As String
            Get
                Return s_ResourceManager.GetString("Lagerstandort")
            End Get
        End Property

        Friend ReadOnly Property Modullast() As String
            Get
                Return s_ResourceManager.GetString("Modullast")
            End Get
        End Property

        Friend ReadOnly Property Modulmaterial() As String
            Get
                Return s_ResourceManager.GetString("Modulmaterial")
            End Get
        End Property

        Friend ReadOnly Property Pfostenbreite() As String
            Get
                Return s_ResourceManager.GetString("Pfostenbreite")
            End Get
        End Property

        Friend ReadOnly Property Title_Holzunterkonstruktion_jeweils() As String
            Get
                Return s_ResourceManager.GetString("Title_Holzunterkonstruktion_jeweils")
            End Get
        End Property

        Friend ReadOnly Property Variante() As String
            Get
                Return s_ResourceManager.GetString("Variante")
            End Get
        End Property

        Friend ReadOnly Property VersatzLängs() As String
            Get
                Return s_ResourceManager.GetString("VersatzLängs")
            End Get
        End Property

        Friend ReadOnly Property VersatzQuer() As String
            Get
                Return s_ResourceManager.GetString("VersatzQuer")
            End Get
        End Property

    End Module

End Namespace
