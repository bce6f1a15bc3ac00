' Strongly typed access to the strings, symbols and embedded article files of Resources.resx.
Namespace My.Resources

    Friend Module Resources

        Private s_ResourceManager As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If s_ResourceManager Is Nothing Then s_ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                Return s_ResourceManager
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property CSV_File_CSVNCsv_CSVNCsv() As String
            Get
                Return ResourceManager.GetString("CSV_File_CSVNCsv_CSVNCsv", Culture)
            End Get
        End Property

        Friend ReadOnly Property Artikelnummer() As String
            Get
                Return ResourceManager.GetString("Artikelnummer", Culture)
            End Get
        End Property

        Friend ReadOnly Property Verfuegbar_Ja_Nein() As String
            Get
                Return ResourceManager.GetString("Verfuegbar_Ja_Nein", Culture)
            End Get
        End Property

        Friend ReadOnly Property Beschreibung1_Deutsch_Beschreibung1_Enlish_Beschreibung_Spanisch_Beschre() As String
            Get
                Return ResourceManager.GetString("Beschreibung1_Deutsch_Beschreibung1_Enlish_Beschreibung_Spanisch_Beschre", Culture)
            End Get
        End Property

        Friend ReadOnly Property Beschreibung2_Deutsch_Beschreibung2_Enlish_Beschreibung_Spanisch_Beschr() As String
            Get
                Return ResourceManager.GetString("Beschreibung2_Deutsch_Beschreibung2_Enlish_Beschreibung_Spanisch_Beschr", Culture)
            End Get
        End Property

        Friend ReadOnly Property ja() As String
            Get
                Return ResourceManager.GetString("ja", Culture)
            End Get
        End Property

        Friend ReadOnly Property Einheit_Schraube_St() As String
            Get
                Return ResourceManager.GetString("Einheit_Schraube_St", Culture)
            End Get
        End Property

        Friend ReadOnly Property Einheit_Schraube_m() As String
            Get
                Return ResourceManager.GetString("Einheit_Schraube_m", Culture)
            End Get
        End Property

        Friend ReadOnly Property Calnovia_Artikel() As String
            Get
                Return ResourceManager.GetString("Calnovia_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property Calnovia_Schiene() As String
            Get
                Return ResourceManager.GetString("Calnovia_Schiene", Culture)
            End Get
        End Property

        Friend ReadOnly Property Calnovia_Schrauben() As String
            Get
                Return ResourceManager.GetString("Calnovia_Schrauben", Culture)
            End Get
        End Property

        Friend ReadOnly Property Galnelio_Artikel() As String
            Get
                Return ResourceManager.GetString("Galnelio_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property LANNELIA_Artikel() As String
            Get
                Return ResourceManager.GetString("LANNELIA_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property Lanvotra_Artikel() As String
            Get
                Return ResourceManager.GetString("Lanvotra_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property MiveTro_Artikel() As String
            Get
                Return ResourceManager.GetString("MiveTro_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property Obrotor_Artikel() As String
            Get
                Return ResourceManager.GetString("Obrotor_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property RALLATIX_Artikel() As String
            Get
                Return ResourceManager.GetString("RALLATIX_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property Renusol_Artikel() As String
            Get
                Return ResourceManager.GetString("Renusol_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property Renvotro_Artikel() As String
            Get
                Return ResourceManager.GetString("Renvotro_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property SolRif_Artikel() As String
            Get
                Return ResourceManager.GetString("SolRif_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property Zenlalio_Artikel() As String
            Get
                Return ResourceManager.GetString("Zenlalio_Artikel", Culture)
            End Get
        End Property

        Friend ReadOnly Property Details_Aktiv() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Details_Aktiv", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Details_Normal() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Details_Normal", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SymbolA() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SymbolA", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SymbolA_Hover() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SymbolA_Hover", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SymbolB() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SymbolB", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SymbolB_Hover() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SymbolB_Hover", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Aktiv() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Aktiv", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Normal() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Normal", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
