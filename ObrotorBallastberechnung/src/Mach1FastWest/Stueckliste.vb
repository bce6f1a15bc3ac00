' Builds a parts list in which each line item is an entry looked up by a generic article name in a
' dictionary of mapping entries. Each item's quantity is a weighted sum of the module, row,
' row-connector, safety-clip and reinforced-module counts held in this object. getArtikelliste is
' the entry point and runs a fixed sequence of private builders. Those builders pick the entry
' name from the frame system's tilt angle and flags or from the module thickness. Every lookup
' goes through getStuecklistenzuordnung, which loads the dictionary from the mapping file on first
' use if the constructor did not. Counts, frame system and module can be changed through the
' properties before calling getArtikelliste, and each call recomputes all quantities from the
' current values.
Option Strict On
Option Explicit On
Namespace Mach1FastWest
    Public Class Stueckliste
        ''' <summary>
        ''' Source of the tilt angle (AufstaenderungsWinkel), the Erdung, Kabelklemmen and mat
        ''' flags, the row spacing and the bending-tool count that steer which entries the builders
        ''' use.
        ''' </summary>
        Private m_Gestellsystem As Obrotor.Ballastberechnung.Hilfsklasse.Gestellsystem
        ''' <summary>
        ''' Only its Moduldicke_mm is read, by getKlammer, to choose the clamp entry.
        ''' </summary>
        Private m_PvModul As Obrotor.Ballastberechnung.Hilfsklasse.Modul

        ''' <summary>
        ''' Passed to StuecklistenZuordnung.getZuordnung whenever the dictionary has to be filled,
        ''' both in the constructor and lazily in getStuecklistenzuordnung.
        ''' </summary>
        Private m_PfadZuordnungsdatei As String
        ''' <summary>
        ''' Keyed by ArtikelNameAllgemein with one entry per name. When the caller supplies a
        ''' non-empty dictionary, this field refers to that same dictionary object rather than to a
        ''' new one.
        ''' </summary>
        Private m_StuecklistenZuordnung As Dictionary(Of String, Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung)

        ''' <summary>
        ''' Multiplier for AnzProModul in every quantity sum. It is a Double, so a fractional count
        ''' passes straight into the result.
        ''' </summary>
        Private m_AnzModule As Double
        ''' <summary>
        ''' Multiplier for AnzProRow in every quantity sum; like AnzModule it is a Double.
        ''' </summary>
        Private m_AnzReihe As Double
        Private m_AnzReihenVerbinder As Integer
        Private m_AnzSicherungsClip As Integer
        Private m_AnzVerstaerkteModule As Integer

        Private m_winddruck As Double
        Public Sub New( _
           ByVal p_Gestellsystem As Obrotor.Ballastberechnung.Hilfsklasse.Gestellsystem, _
           ByVal p_Modul As Obrotor.Ballastberechnung.Hilfsklasse.Modul, _
           ByVal p_Winddruck As Double, _
           ByVal p_PfadZuordnungsdatei As String, _
           ByVal p_StuecklistenZuordnung As Dictionary(Of String, Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung), _
           ByVal p_AnzModule As Double, _
           ByVal p_AnzReihe As Double, _
           ByVal p_AnzReihenVerbinder As Integer, _
           ByVal p_AnzSicherungsClip As Integer, _
           ByVal p_AnzVerstaerkteModule As Integer, _
           ByVal p_Artikeloptionen As ArtikelOption)

            m_Gestellsystem = p_Gestellsystem
            m_PvModul = p_Modul
            m_PfadZuordnungsdatei = p_PfadZuordnungsdatei
            m_AnzModule = p_AnzModule
            m_AnzReihe = p_AnzReihe
            m_AnzReihenVerbinder = p_AnzReihenVerbinder
            m_AnzSicherungsClip = p_AnzSicherungsClip
            m_AnzVerstaerkteModule = p_AnzVerstaerkteModule
            m_winddruck = p_Winddruck

            ' The mapping is loaded here only when the caller gave no usable dictionary (Nothing
            ' or empty) and a path is set. Example: passing Nothing with a non-empty path loads
            ' from the file, while passing Nothing with an empty path leaves the field Nothing
            ' until the first lookup. The loop reads the PfadZuordnungsdatei property, so the
            ' assignment of m_PfadZuordnungsdatei above must stay before it.
            If (p_StuecklistenZuordnung Is Nothing OrElse p_StuecklistenZuordnung.Count = 0) AndAlso p_PfadZuordnungsdatei <> "" Then
                m_StuecklistenZuordnung = New Dictionary(Of String, Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung)
                For Each i_StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung In Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung.getZuordnung(PfadZuordnungsdatei, p_Artikeloptionen)
                    ' When the file yields several entries with the same ArtikelNameAllgemein, the
                    ' first one is kept and later ones are skipped. This is what keeps Add from
                    ' throwing on a duplicate key.
                    If Not m_StuecklistenZuordnung.ContainsKey(i_StuecklistenZuordnung.ArtikelNameAllgemein) Then
                        m_StuecklistenZuordnung.Add(i_StuecklistenZuordnung.ArtikelNameAllgemein, i_StuecklistenZuordnung)
                    End If
                Next
            Else
                ' Either the caller's non-empty dictionary is used as it stands, or, with an empty
                ' path, whatever was passed (possibly Nothing or empty) is kept so that
                ' getStuecklistenzuordnung can load lazily later.
                m_StuecklistenZuordnung = p_StuecklistenZuordnung
            End If
        End Sub

        ''' <summary>
        ''' Replacing the frame system after construction changes which entries and quantities the
        ''' next getArtikelliste call produces. The mapping dictionary is not reloaded.
        ''' </summary>
        Public Property Gestellsystem() As Obrotor.Ballastberechnung.Hilfsklasse.Gestellsystem
            Get
                Return m_Gestellsystem
            End Get
            Set(ByVal Wert As Obrotor.Ballastberechnung.Hilfsklasse.Gestellsystem)
                m_Gestellsystem = Wert
            End Set
        End Property

        ''' <summary>
        ''' Read only by getKlammer, so a module of a different thickness can switch the clamp item.
        ''' </summary>
        Public Property PvModul() As Obrotor.Ballastberechnung.Hilfsklasse.Modul
            Get
                Return m_PvModul
            End Get
            Set(ByVal Wert As Obrotor.Ballastberechnung.Hilfsklasse.Modul)
                m_PvModul = Wert
            End Set
        End Property

        ''' <summary>
        ''' Read-only because the path is used for every lazy reload of the mapping.
        ''' </summary>
        Public ReadOnly Property PfadZuordnungsdatei() As String
            Get
                Return m_PfadZuordnungsdatei
            End Get
        End Property

        ''' <summary>
        ''' Returns the mapping entry for p_Artikelname, or Nothing if the name is absent. If the
        ''' dictionary is Nothing or empty, it is first filled from the mapping file using the
        ''' options of this call. Once the dictionary holds entries, p_Artikeloptionen is ignored,
        ''' so the options given on the first filling call decide the content for all later lookups.
        ''' </summary>
        Public Function getStuecklistenzuordnung(ByVal p_Artikeloptionen As ArtikelOption, ByVal p_Artikelname As String) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung
            If m_StuecklistenZuordnung Is Nothing OrElse m_StuecklistenZuordnung.Count = 0 Then
                m_StuecklistenZuordnung = New Dictionary(Of String, Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung)
                For Each i_StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung In Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung.getZuordnung(PfadZuordnungsdatei, p_Artikeloptionen)
                    ' As in the constructor, the first entry per generic name wins, so duplicate
                    ' names in the file cannot make Add fail.
                    If Not m_StuecklistenZuordnung.ContainsKey(i_StuecklistenZuordnung.ArtikelNameAllgemein) Then
                        m_StuecklistenZuordnung.Add(i_StuecklistenZuordnung.ArtikelNameAllgemein, i_StuecklistenZuordnung)
                    End If
                Next
            End If
            ' The builders below use the returned entry without a Nothing check, so every name
            ' they ask for must exist in the mapping.
            If m_StuecklistenZuordnung.ContainsKey(p_Artikelname) Then
                Return m_StuecklistenZuordnung(p_Artikelname)
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Changing any count property takes effect on the next getArtikelliste call, because each
        ''' builder reads the properties at the moment it computes its sum.
        ''' </summary>
        Public Property AnzModule() As Double
            Get
                Return m_AnzModule
            End Get
            Set(ByVal Wert As Double)
                m_AnzModule = Wert
            End Set
        End Property

        Public Property AnzReihe() As Double
            Get
                Return m_AnzReihe
            End Get
            Set(ByVal Wert As Double)
                m_AnzReihe = Wert
            End Set
        End Property

        ''' <summary>
        ''' Multiplied by AnzProReihenVerbinder in every quantity sum.
        ''' </summary>
        Public Property AnzReihenVerbinder() As Integer
            Get
                Return m_AnzReihenVerbinder
            End Get
            Set(ByVal Wert As Integer)
                m_AnzReihenVerbinder = Wert
            End Set
        End Property

        ''' <summary>
        ''' Multiplied by AnzProSicherungsClip in every quantity sum.
        ''' </summary>
        Public Property AnzSicherungsClip() As Integer
            Get
                Return m_AnzSicherungsClip
            End Get
            Set(ByVal Wert As Integer)
                m_AnzSicherungsClip = Wert
            End Set
        End Property

        ''' <summary>
        ''' Multiplied by the entry's AnzVerstaerkteModule factor in every quantity sum.
        ''' </summary>
        Public Property AnzVerstaerkteModule() As Integer
            Get
                Return m_AnzVerstaerkteModule
            End Get
            Set(ByVal Wert As Integer)
                m_AnzVerstaerkteModule = Wert
            End Set
        End Property

        ''' <summary>
        ''' Assembles the list in a fixed order: base profile items, then an assembly-dependent
        ''' block, then console, universal item, clamp, mat, optional grounding and cable items, and
        ''' finally the bending tool. Example: with p_ModultraegerVOrmontiert False, the upper
        ''' holder, lower holder and small-parts items are added. With True, the angle-specific
        ''' screw set and connection clamp are added (only for 10 or 15 degrees), plus the centre
        ''' clamp.
        ''' </summary>
        Public Function getArtikelliste(ByVal p_Artikeloptionen As ArtikelOption, ByVal p_ModultraegerVOrmontiert As Boolean) As List(Of Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement)
            Dim _Output As New List(Of Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement)
            Dim _Element As Hilfsklasse.StuecklisteAusgabeElement

            ' This item is kept even when its quantity is zero or negative, because only an empty
            ' article number removes it. Every other item also needs Anzahl > 0.
            _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.Leichtbau25_mm, p_Artikeloptionen)
            If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" Then
                _Output.Add(_Element)
            End If

            _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.AluProfilXpl03, p_Artikeloptionen)
            If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                _Output.Add(_Element)
            End If

            _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.AluProfilXpl05, p_Artikeloptionen)
            If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                _Output.Add(_Element)
            End If

            ' Carrier not pre-assembled: holders chosen by tilt angle plus loose small parts are
            ' listed.
            If Not p_ModultraegerVOrmontiert Then
                _Element = getHalterOben(p_Artikeloptionen)
                If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                    _Output.Add(_Element)
                End If

                _Element = getHalterUnten(p_Artikeloptionen)
                If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                    _Output.Add(_Element)
                End If

                _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.AluKleinTeileXpl01, p_Artikeloptionen)
                If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                    _Output.Add(_Element)
                End If
            Else
                ' Pre-assembled carrier: 15 and 10 degrees each get their own screw set and
                ' connection clamp entries. Any other angle adds neither of these and falls
                ' through to the centre clamp only.
                If m_Gestellsystem.AufstaenderungsWinkel = 15 Then
                    _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.EdelstahlSchraubenKomplett, p_Artikeloptionen)
                    If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                        _Output.Add(_Element)
                    End If

                    _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.ModulverbindungsKlammmer_15Grad, p_Artikeloptionen)
                    If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                        _Output.Add(_Element)
                    End If
                ElseIf m_Gestellsystem.AufstaenderungsWinkel = 10 Then
                    _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.EdelstahlSchraubenKomplett1, p_Artikeloptionen)
                    If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                        _Output.Add(_Element)
                    End If

                    _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.ModulverbindungsKlammer_10Grad, p_Artikeloptionen)
                    If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                        _Output.Add(_Element)
                    End If
                End If
                ' Added for every pre-assembled carrier, whatever the tilt angle.
                _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.ZentrumsKlemmeMitSchrauben, p_Artikeloptionen)
                If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                    _Output.Add(_Element)
                End If
            End If

            ' getStuetzeKonsole substitutes default factors when the mapping holds none, so this
            ' item normally appears whenever modules or rows exist.
            _Element = getStuetzeKonsole(p_Artikeloptionen)
            If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                _Output.Add(_Element)
            End If

            _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.UniversalSinibel, p_Artikeloptionen)
            If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                _Output.Add(_Element)
            End If

            ' When the module thickness falls outside the clamp ranges, getKlammer returns an
            ' empty element with quantity 0, and this check drops it.
            _Element = getKlammer(p_Artikeloptionen)
            If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                _Output.Add(_Element)
            End If

            ' getBautenschutzMatte returns Nothing when the frame system has
            ' KeineBautenschutzmatte set, and the Nothing check here is what keeps that from
            ' failing.
            _Element = getBautenschutzMatte(p_Artikeloptionen)
            If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                _Output.Add(_Element)
            End If

            ' The grounding clamp is looked up only when grounding is selected, so its entry is
            ' needed in the mapping only in that case.
            If Gestellsystem.Erdung Then
                _Element = getStandartStuecklistenElement(Global.Obrotor.Ballastberechnung.My.Resources.Res.ErdungsKlemme, p_Artikeloptionen)
                If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                    _Output.Add(_Element)
                End If
            End If

            If Gestellsystem.Kabelklemmen Then
                ' getKabelKlemme checks the same flag itself, so the item is gated twice and
                ' always yields an item here.
                _Element = getKabelKlemme(p_Artikeloptionen)
                If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                    _Output.Add(_Element)
                End If
            End If

            ' The quantity comes straight from the frame system's bending-tool count, not from the
            ' module or row counts.
            _Element = getBiegeWerkZeug(p_Artikeloptionen)
            If Not _Element Is Nothing AndAlso _Element.Artikelnummer <> "" AndAlso _Element.Anzahl > 0 Then
                _Output.Add(_Element)
            End If

            Return _Output
        End Function

        ''' <summary>
        ''' Shared quantity rule for plain items: AnzModule*AnzProModul + AnzReihe*AnzProReihe +
        ''' AnzReihenVerbinder*AnzProReihenVerbinder + AnzSicherungsClip*AnzProSicherungsClip +
        ''' AnzVerstaerkteModule*AnzVerstaerkteModule. Example: 20 modules at factor 2 and 4 rows at
        ''' factor 1, with the other factors 0, gives 20*2 + 4*1 = 44. The result is not rounded.
        ''' </summary>
        Private Function getStandartStuecklistenElement(ByVal p_ArtikelNameAllgemein As String, ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, p_ArtikelNameAllgemein)
            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, AnzModule * _StuecklistenZuordnung.AnzProModul _
                                                                                                                             + AnzReihe * _StuecklistenZuordnung.AnzProReihe _
                                                                                                                             + AnzReihenVerbinder * _StuecklistenZuordnung.AnzProReihenVerbinder _
                                                                                                                             + AnzSicherungsClip * _StuecklistenZuordnung.AnzProSicherungsClip _
                                                                                                                             + AnzVerstaerkteModule * _StuecklistenZuordnung.AnzVerstaerkteModule)
        End Function

        ''' <summary>
        ''' The upper holder has a separate entry for exactly 10 degrees. Every other angle,
        ''' including 15, uses the general entry. The quantity uses the same weighted sum as
        ''' getStandartStuecklistenElement.
        ''' </summary>
        Private Function getHalterOben(ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung
            If Gestellsystem.AufstaenderungsWinkel = 10 Then
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.SchoezHalterBO_10_Grad)
            Else
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.SchoezHalterBO)
            End If

            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, AnzModule * _StuecklistenZuordnung.AnzProModul _
                                                                                                                             + AnzReihe * _StuecklistenZuordnung.AnzProReihe _
                                                                                                                             + AnzReihenVerbinder * _StuecklistenZuordnung.AnzProReihenVerbinder _
                                                                                                                             + AnzSicherungsClip * _StuecklistenZuordnung.AnzProSicherungsClip _
                                                                                                                             + AnzVerstaerkteModule * _StuecklistenZuordnung.AnzVerstaerkteModule)
        End Function

        ''' <summary>
        ''' Same angle rule as getHalterOben: exactly 10 degrees selects the 10-degree entry, and
        ''' every other angle selects the general lower-holder entry.
        ''' </summary>
        Private Function getHalterUnten(ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung

            If Gestellsystem.AufstaenderungsWinkel = 10 Then
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.SchoezhalterUE_10_Grad)
            Else
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.SchoezhalterUE)

            End If

            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, AnzModule * _StuecklistenZuordnung.AnzProModul _
                                                                                                                             + AnzReihe * _StuecklistenZuordnung.AnzProReihe _
                                                                                                                             + AnzReihenVerbinder * _StuecklistenZuordnung.AnzProReihenVerbinder _
                                                                                                                             + AnzSicherungsClip * _StuecklistenZuordnung.AnzProSicherungsClip _
                                                                                                                             + AnzVerstaerkteModule * _StuecklistenZuordnung.AnzVerstaerkteModule)
        End Function

        ''' <summary>
        ''' Returns an empty element with quantity 0 for a 10-degree tilt, which the list filters
        ''' would drop. For every other angle it returns the weighted sum of the one entry looked up
        ''' before the angle test.
        ''' </summary>
        Private Function getStuetze15G(ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung
            _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.Stuetze15G_10Grad)
            If Gestellsystem.AufstaenderungsWinkel = 10 Then
                Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement("", 0)
            End If


            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, AnzModule * _StuecklistenZuordnung.AnzProModul _
                                                                                                                             + AnzReihe * _StuecklistenZuordnung.AnzProReihe _
                                                                                                                             + AnzReihenVerbinder * _StuecklistenZuordnung.AnzProReihenVerbinder _
                                                                                                                             + AnzSicherungsClip * _StuecklistenZuordnung.AnzProSicherungsClip _
                                                                                                                             + AnzVerstaerkteModule * _StuecklistenZuordnung.AnzVerstaerkteModule)
        End Function

        ''' <summary>
        ''' Chooses the centre clamp entry by row spacing, with the 1600 mm bound inclusive.
        ''' Example: 1600 mm selects the _16Modules entry, while 1601 mm selects the general
        ''' MittelKlemme entry.
        ''' </summary>
        Private Function getReihenverbinder(ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung
            If Gestellsystem.GewaehlteReihenEinteilung_mm <= 1600 Then
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.MittelKlemme_16Modules)
            Else
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.MittelKlemme)
            End If

            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, AnzModule * _StuecklistenZuordnung.AnzProModul _
                                                                                                                             + AnzReihe * _StuecklistenZuordnung.AnzProReihe _
                                                                                                                             + AnzReihenVerbinder * _StuecklistenZuordnung.AnzProReihenVerbinder _
                                                                                                                             + AnzSicherungsClip * _StuecklistenZuordnung.AnzProSicherungsClip _
                                                                                                                             + AnzVerstaerkteModule * _StuecklistenZuordnung.AnzVerstaerkteModule)
        End Function

        ''' <summary>
        ''' Chooses one of four entries from two frame-system settings: a continuous back wall or
        ''' not, crossed with exactly 10 degrees or any other angle.
        ''' </summary>
        Private Function getRueckWandBlech(ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung

            If Gestellsystem.RueckWandDruchgehend Then
                If Gestellsystem.AufstaenderungsWinkel = 10 Then
                    _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.Mitelecklech_EgaiL60_10Grad)
                Else
                    _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.Mitelecklech_EgaiL60)
                End If
            Else
                If Gestellsystem.AufstaenderungsWinkel = 10 Then
                    _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.Mitelecklech_Egal_10Grad)
                Else
                    _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.Mitelecklech_Egal)
                End If
            End If

            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, AnzModule * _StuecklistenZuordnung.AnzProModul _
                                                                                                                             + AnzReihe * _StuecklistenZuordnung.AnzProReihe _
                                                                                                                             + AnzReihenVerbinder * _StuecklistenZuordnung.AnzProReihenVerbinder _
                                                                                                                             + AnzSicherungsClip * _StuecklistenZuordnung.AnzProSicherungsClip _
                                                                                                                             + AnzVerstaerkteModule * _StuecklistenZuordnung.AnzVerstaerkteModule)
        End Function

        ''' <summary>
        ''' Maps module thickness in mm to a clamp entry through closed ranges. A thickness that
        ''' lies in no range returns an empty element instead of failing.
        ''' </summary>
        Private Function getKlammer(ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung = Nothing
            Dim _Moduldicke As Double

            ' The module thickness selects the clamp size.
            _Moduldicke = PvModul.Moduldicke_mm

            ' The ranges leave gaps: below 30, above 50, and non-integer values between ranges
            ' such as 31.5, 35.5 or 46.5 match no branch. Example: 33 selects the 32-to-35 entry,
            ' 46 selects its own branch, and 47.0 to 50.0 select the last branch.
            If _Moduldicke >= 30 AndAlso _Moduldicke <= 31 Then
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.mittelKlemme30bis31)
            ElseIf _Moduldicke >= 32 AndAlso _Moduldicke <= 35 Then
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.mittelKlemme32bis35)
            ElseIf _Moduldicke >= 36 AndAlso _Moduldicke <= 38 Then
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.mittelKlemme36bis38)
            ElseIf _Moduldicke >= 39 AndAlso _Moduldicke <= 40 Then
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.mittelKlemme39bis40)
            ElseIf _Moduldicke >= 41 AndAlso _Moduldicke <= 45 Then
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.mittelKlemme41bis45)
            ElseIf _Moduldicke = 46 Then
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.mittelKlemme46bis50)
            ElseIf _Moduldicke >= 47 AndAlso _Moduldicke <= 50 Then
                _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.mittelKlemme47bis51)
            End If

            ' Reached only when no thickness branch matched. Returning quantity 0 lets
            ' getArtikelliste drop the clamp silently.
            If _StuecklistenZuordnung Is Nothing Then
                Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement("", 0)
            End If


            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, AnzModule * _StuecklistenZuordnung.AnzProModul _
                                                                                                                             + AnzReihe * _StuecklistenZuordnung.AnzProReihe _
                                                                                                                             + AnzReihenVerbinder * _StuecklistenZuordnung.AnzProReihenVerbinder _
                                                                                                                             + AnzSicherungsClip * _StuecklistenZuordnung.AnzProSicherungsClip _
                                                                                                                             + AnzVerstaerkteModule * _StuecklistenZuordnung.AnzVerstaerkteModule)
        End Function

        ''' <summary>
        ''' Returns Nothing when no mat is wanted. Otherwise it chooses the aluminium or the
        ''' standard mat entry and substitutes a default for any per-module or per-row factor of
        ''' zero or less. Aluminium uses 0.0909 and standard uses 0.0625. The default is written
        ''' onto the looked-up entry itself.
        ''' </summary>
        Private Function getBautenschutzMatte(ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung

            If Not Gestellsystem.KeineBautenschutzmatte Then
                If Gestellsystem.BautenschutzMatteAlu Then
                    _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.BaustenschutzMatteAlu)
                    If _StuecklistenZuordnung.AnzProModul <= 0 Then
                        _StuecklistenZuordnung.AnzProModul = 0.0909
                    End If

                    If _StuecklistenZuordnung.AnzProReihe <= 0 Then
                        _StuecklistenZuordnung.AnzProReihe = 0.0909
                    End If
                Else
                    _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.BaustenschutzMatte)
                    If _StuecklistenZuordnung.AnzProModul <= 0 Then
                        _StuecklistenZuordnung.AnzProModul = 0.0625
                    End If

                    If _StuecklistenZuordnung.AnzProReihe <= 0 Then
                        _StuecklistenZuordnung.AnzProReihe = 0.0625
                    End If
                End If
            Else
                Return Nothing
            End If


            ' Only this builder rounds up, so a partly used mat counts as a whole one. Example: 30
            ' modules and 5 rows with both aluminium defaults give 35*0.0909 = 3.1815, which
            ' rounds up to 4. With standard defaults, 35*0.0625 = 2.1875 rounds up to 3.
            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, Math.Ceiling(AnzModule * _StuecklistenZuordnung.AnzProModul _
                                                                                                                                                      + AnzReihe * _StuecklistenZuordnung.AnzProReihe _
                                                                                                                                                      + AnzReihenVerbinder * _StuecklistenZuordnung.AnzProReihenVerbinder _
                                                                                                                                                      + AnzSicherungsClip * _StuecklistenZuordnung.AnzProSicherungsClip _
                                                                                                                                                      + AnzVerstaerkteModule * _StuecklistenZuordnung.AnzVerstaerkteModule))
        End Function

        ''' <summary>
        ''' Uses 0.5 per module and 0.5 per row whenever the mapping gives zero or less for these
        ''' factors. The default is written onto the looked-up entry. Example: 20 modules and 4 rows
        ''' give 10 + 2 = 12. With 21 modules the result is 12.5, because the sum is not rounded.
        ''' </summary>
        Private Function getStuetzeKonsole(ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung

            _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.StuetzenKonsole2000Xpl01)
            If _StuecklistenZuordnung.AnzProModul <= 0 Then
                _StuecklistenZuordnung.AnzProModul = 0.5
            End If

            If _StuecklistenZuordnung.AnzProReihe <= 0 Then
                _StuecklistenZuordnung.AnzProReihe = 0.5
            End If

            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, AnzModule * _StuecklistenZuordnung.AnzProModul _
                                                                                                                             + AnzReihe * _StuecklistenZuordnung.AnzProReihe _
                                                                                                                             + AnzReihenVerbinder * _StuecklistenZuordnung.AnzProReihenVerbinder _
                                                                                                                             + AnzSicherungsClip * _StuecklistenZuordnung.AnzProSicherungsClip _
                                                                                                                             + AnzVerstaerkteModule * _StuecklistenZuordnung.AnzVerstaerkteModule)
        End Function

        ''' <summary>
        ''' The cable-tie entry is looked up before the flag test, so it must exist in the mapping
        ''' even when cable clamps are off. In that case an empty element with quantity 0 is
        ''' returned.
        ''' </summary>
        Private Function getKabelKlemme(ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung
            _StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.Kabelbinder)
            If Not Gestellsystem.Kabelklemmen Then
                Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement("", 0)
            End If

            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, AnzModule * _StuecklistenZuordnung.AnzProModul _
                                                                                                                             + AnzReihe * _StuecklistenZuordnung.AnzProReihe _
                                                                                                                             + AnzReihenVerbinder * _StuecklistenZuordnung.AnzProReihenVerbinder _
                                                                                                                             + AnzSicherungsClip * _StuecklistenZuordnung.AnzProSicherungsClip _
                                                                                                                             + AnzVerstaerkteModule * _StuecklistenZuordnung.AnzVerstaerkteModule)
        End Function

        ''' <summary>
        ''' The entry supplies only the article number. The per-unit factors are ignored, and the
        ''' quantity is the frame system's AnzahlBiegeWerkzeug as it stands.
        ''' </summary>
        Private Function getBiegeWerkZeug(ByVal p_Artikeloptionen As ArtikelOption) As Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement
            Dim _StuecklistenZuordnung As Obrotor.Ballastberechnung.Hilfsklasse.StuecklistenZuordnung = getStuecklistenzuordnung(p_Artikeloptionen, Global.Obrotor.Ballastberechnung.My.Resources.Res.BiegeWerkzeugXpl01)
            Return New Obrotor.Ballastberechnung.Hilfsklasse.StuecklisteAusgabeElement(_StuecklistenZuordnung.Artikelnummer, Gestellsystem.AnzahlBiegeWerkzeug)
        End Function
    End Class
End Namespace
