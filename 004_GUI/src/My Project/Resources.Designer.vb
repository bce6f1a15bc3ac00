Namespace My.Resources

    ''' <summary>The program's own resources: the symbols of its pages, the texts of its article lists.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private ReadOnly s_ResourceManager As New Global.System.Resources.ResourceManager("My.Resources.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property Artikelnummer() As String
            Get
                Return s_ResourceManager.GetString("Artikelnummer")
            End Get
        End Property

        Friend ReadOnly Property Verfuegbar_Ja_Nein() As String
            Get
                Return s_ResourceManager.GetString("Verfuegbar_Ja_Nein")
            End Get
        End Property

        Friend ReadOnly Property Beschreibung1_Deutsch_Beschreibung1_Enlish_Beschreibung_Spanisch_Beschre() As String
            Get
                Return s_ResourceManager.GetString("Beschreibung1_Deutsch_Beschreibung1_Enlish_Beschreibung_Spanisch_Beschre")
            End Get
        End Property

        Friend ReadOnly Property Beschreibung2_Deutsch_Beschreibung2_Enlish_Beschreibung_Spanisch_Beschr() As String
            Get
                Return s_ResourceManager.GetString("Beschreibung2_Deutsch_Beschreibung2_Enlish_Beschreibung_Spanisch_Beschr")
            End Get
        End Property

        Friend ReadOnly Property CSV_File_CSVNCsv_CSVNCsv() As String
            Get
                Return s_ResourceManager.GetString("CSV_File_CSVNCsv_CSVNCsv")
            End Get
        End Property

        Friend ReadOnly Property ja() As String
            Get
                Return s_ResourceManager.GetString("ja")
            End Get
        End Property

        Friend ReadOnly Property Einheit_Schraube_St() As String
            Get
                Return s_ResourceManager.GetString("Einheit_Schraube_St")
            End Get
        End Property

        Friend ReadOnly Property Einheit_Schraube_m() As String
            Get
                Return s_ResourceManager.GetString("Einheit_Schraube_m")
            End Get
        End Property

        Friend ReadOnly Property Calnovia_Schiene() As String
            Get
                Return s_ResourceManager.GetString("Calnovia_Schiene")
            End Get
        End Property

        Friend ReadOnly Property Calnovia_Schrauben() As String
            Get
                Return s_ResourceManager.GetString("Calnovia_Schrauben")
            End Get
        End Property

        Friend ReadOnly Property Details_Aktiv() As Global.System.Drawing.Bitmap
            Get
                Return CType(s_ResourceManager.GetObject("Details_Aktiv"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Details_Normal() As Global.System.Drawing.Bitmap
            Get
                Return CType(s_ResourceManager.GetObject("Details_Normal"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SymbolA() As Global.System.Drawing.Bitmap
            Get
                Return CType(s_ResourceManager.GetObject("SymbolA"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SymbolA_Hover() As Global.System.Drawing.Bitmap
            Get
                Return CType(s_ResourceManager.GetObject("SymbolA_Hover"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SymbolB() As Global.System.Drawing.Bitmap
            Get
                Return CType(s_ResourceManager.GetObject("SymbolB"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SymbolB_Hover() As Global.System.Drawing.Bitmap
            Get
                Return CType(s_ResourceManager.GetObject("SymbolB_Hover"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Aktiv() As Global.System.Drawing.Bitmap
            Get
                Return CType(s_ResourceManager.GetObject("Symbol_Aktiv"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Normal() As Global.System.Drawing.Bitmap
            Get
                Return CType(s_ResourceManager.GetObject("Symbol_Normal"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
