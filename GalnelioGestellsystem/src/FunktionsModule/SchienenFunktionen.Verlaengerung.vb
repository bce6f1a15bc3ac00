' Extends mounting rails from a chosen module towards the nearest roof beam beyond the edge of its
' module field, and groups modules into fields. The public entry point first finds the field that
' holds the module. It then looks for a hole in that field that the module borders, matching
' corners within 20 mm. With that result it calls either a hole routine or one of the field-edge
' routines here. Each field-edge routine picks the nearest beam past the field edge and stretches
' the rails that cross the module to that beam's centre line. For some orientations and system
' types it also adds a crossing rail on that centre line. Fields are cached in
' listeModulfelderGSys and rebuilt only when that list is null or empty.
Imports System.Math

Imports Galnelio.Geometrie
Imports Galnelio.Gestellsystem.GSysDatas
Imports Galnelio.Gestellsystem.Typ

Namespace FunktionsModule
Partial Public Module SchienenFunktionen

#Region "Verlängerung der Schienen"
	''' <summary>
	''' Side of the module towards which rails are extended; SchienenManuelVerlaengern uses it to
	''' pick the routine.
	''' </summary>
	Public Enum enumRichtungErweiterung
		Links
		Unten
		Rechts
		Oben
	End Enum


#Region "Verlängern am Feldrand"

	''' <summary>
	''' Stretches vertical rails that cross the module down to the centre line of the nearest beam
	''' below the field. For landscape fields on systems other than EINLAGIG_KLEMMSYSTEM, it also
	''' adds one horizontal rail on that centre line across the module's width, unless a rail there
	''' already overlaps the module. Changes p_GSysData.ListeSchienen in place.
	''' </summary>
	Private Sub verlaengernNachUntenAmFeldRand(p_GSysData As GSysData, pModul As PVmodulGSys, field As Modulfeld)
		Dim nearestDach As DachKonstruktionGSys = Nothing
		Dim nearestDistance As Decimal = Decimal.MaxValue
		Dim nearestDachIndex As Integer = -1
		' Picks the beam whose lowest Y is closest below the field's lowest Y; a distance of zero
		' or less skips the beam. Example: field min Y 3000 and beam min Ys 2000, 2500 and 3200
		' give 1000, 500 and -200, so the 2500 beam wins. Only Y is compared, not X overlap.
		For iDach = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
			Dim distance As Decimal = field.MinPoint_mm.Y - p_GSysData.Dachdaten.ListeDachkonstruktion(iDach).getMinPoint.Y
			If distance > 0 AndAlso distance < nearestDistance Then
				nearestDach = p_GSysData.Dachdaten.ListeDachkonstruktion(iDach)
				nearestDachIndex = iDach
				nearestDistance = distance
			End If
		Next
		' With no beam below the field, nothing is changed.
		If nearestDach IsNot Nothing Then
			Dim lstIndexSchienen As New List(Of Integer)
			For iSchiene = 0 To p_GSysData.ListeSchienen.Count - 1
				' A fresh rectangle is built per rail. For portrait fields it is widened left and
				' right by the clamp distance, so rails just beside the module's side edges still
				' count as crossing it.
				Dim rechteck = pModul.toRechteckGSys_mm
				If field.IstHochkant Then
					Dim x_1 As Decimal = rechteck.PunktA.X - p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
					Dim y_1 As Decimal = rechteck.PunktA.Y
					Dim x_2 As Decimal = rechteck.PunktC.X + p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
					Dim y_2 As Decimal = rechteck.PunktC.Y
					rechteck.PunktA = New PunktGSys(x_1, y_1)
					rechteck.PunktB = New PunktGSys(x_1, y_2)
					rechteck.PunktC = New PunktGSys(x_2, y_2)
					rechteck.PunktD = New PunktGSys(x_2, y_1)
				End If
					If rechteck.crossedByLine(p_GSysData.ListeSchienen(iSchiene).toLine, False) Then
						lstIndexSchienen.Add(iSchiene)
					End If
			Next

			For Each iSchiene In lstIndexSchienen
				' Only vertical rails are stretched: the start moves to the beam's centre Y, while
				' X and end Y stay. Example: rail (500,3100)-(500,5000) with a beam spanning Y
				' 2500..2580 becomes (500,2540)-(500,5000). ID, fastener count and rail type are
				' carried over.
				If p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.X = p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.X Then
					Dim tmpSchiene As New SchienenteilGSys(p_GSysData.ListeSchienen(iSchiene).ID,
				 New PunktGSys(p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.X, (nearestDach.getMinPoint.Y + nearestDach.getMaxPoint.Y) / 2),
				 New PunktGSys(p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.X, p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.Y),
				  0, p_GSysData.ListeSchienen(iSchiene).AnzahlBefestigungsmittel, p_GSysData.ListeSchienen(iSchiene).ArtDerSchiene)
					korrigiereSchienenKoordinaten(tmpSchiene)
					p_GSysData.ListeSchienen(iSchiene) = New GesamtSchieneGSys(tmpSchiene)
				End If

			Next

			' Landscape fields also get a horizontal rail on the beam; single-layer clamp systems
			' skip this step.
			If field.IstHochkant = False AndAlso p_GSysData.GewaehltesGestellsystem.GestellsystemTyp <> ArtGSys.EINLAGIG_KLEMMSYSTEM Then
				lstIndexSchienen.Clear()
				For iSchiene = 0 To p_GSysData.ListeSchienen.Count - 1
					If p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.Y = p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.Y Then
						' A rail counts as existing when its Y equals the beam centre exactly and
						' its X range overlaps the module's.
						If p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.Y = (nearestDach.getMinPoint.Y + nearestDach.getMaxPoint.Y) / 2 AndAlso p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.X < pModul.getMaxPoint_mm.X AndAlso p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.X > pModul.getMinPoint_mm.X Then
							lstIndexSchienen.Add(iSchiene)
						End If
					End If
				Next
				' A rail already on the beam centre along this module is kept, and none is added.
				If lstIndexSchienen.Count > 0 Then Return

				' The new rail spans exactly the module's X range on the beam centre. Its ID
				' equals the list count, which is the index it gets when added.
				Dim tmpSchiene As New SchienenteilGSys(p_GSysData.ListeSchienen.Count,
				 New PunktGSys(pModul.getMinPoint_mm.X, (nearestDach.getMinPoint.Y + nearestDach.getMaxPoint.Y) / 2),
				 New PunktGSys(pModul.getMaxPoint_mm.X, (nearestDach.getMinPoint.Y + nearestDach.getMaxPoint.Y) / 2),
				  0, getAnzahlBfm(p_GSysData, field, False), getSchienenTyp(p_GSysData, field, False))
					korrigiereSchienenKoordinaten(tmpSchiene)
					tmpSchiene.ID = p_GSysData.ListeSchienen.Count
					p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(tmpSchiene))
			End If
		End If
	End Sub

	''' <summary>
	''' Mirror of the downward case along X. Horizontal rails crossing the module are stretched left
	''' to the centre of the nearest beam left of the field. Depending on orientation and system
	''' type, a vertical rail is then added on that centre line across the module's height.
	''' </summary>
	Private Sub verlaengernNachLinksAmFeldRand(ByRef p_GSysData As GSysData, pModul As PVmodulGSys, field As Modulfeld)
		Dim nearestDach As DachKonstruktionGSys = Nothing
		Dim nearestDistance As Decimal = Decimal.MaxValue
		Dim nearestDachIndex As Integer = -1
		For iDach = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
			' Only beams whose min X lies left of the field's min X count; the smallest such gap
			' wins.
			Dim distance As Decimal = field.MinPoint_mm.X - p_GSysData.Dachdaten.ListeDachkonstruktion(iDach).getMinPoint.X
			If distance > 0 AndAlso distance < nearestDistance Then
				nearestDach = p_GSysData.Dachdaten.ListeDachkonstruktion(iDach)
				nearestDachIndex = iDach
				nearestDistance = distance
			End If
		Next

		If nearestDach IsNot Nothing Then
			Dim lstIndexSchienen As New List(Of Integer)
			For iSchiene = 0 To p_GSysData.ListeSchienen.Count - 1
				Dim rechteck = pModul.toRechteckGSys_mm
				' For landscape fields the test rectangle is widened up and down by the clamp
				' distance.
				If field.IstHochkant = False Then
					Dim x_1 As Decimal = rechteck.PunktA.X
					Dim y_1 As Decimal = rechteck.PunktA.Y - p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
					Dim x_2 As Decimal = rechteck.PunktC.X
					Dim y_2 As Decimal = rechteck.PunktC.Y + p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm
					rechteck.PunktA = New PunktGSys(x_1, y_1)
					rechteck.PunktB = New PunktGSys(x_1, y_2)
					rechteck.PunktC = New PunktGSys(x_2, y_2)
					rechteck.PunktD = New PunktGSys(x_2, y_1)
				End If
					If rechteck.crossedByLine(p_GSysData.ListeSchienen(iSchiene).toLine, False) Then
						lstIndexSchienen.Add(iSchiene)
					End If
			Next

			For Each iSchiene In lstIndexSchienen
				If p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.Y = p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.Y Then
					Dim tmpSchieneVerl As New SchienenteilGSys(p_GSysData.ListeSchienen(iSchiene).ID,
					   New PunktGSys((nearestDach.getMinPoint.X + nearestDach.getMaxPoint.X) / 2, p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.Y),
					   New PunktGSys(p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.X, p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.Y),
						0, p_GSysData.ListeSchienen(iSchiene).AnzahlBefestigungsmittel, p_GSysData.ListeSchienen(iSchiene).ArtDerSchiene)
					korrigiereSchienenKoordinaten(tmpSchieneVerl)

					' The rail is replaced only if the corrected start is not right of the current
					' start, so rails only grow. Example: beam centre X 1200 and rail start X 1500
					' give a new start of 1200, and the rail is replaced; a centre of 1700 leaves
					' the rail as it is.
					If tmpSchieneVerl.Startpunkt.X <= p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.X Then
						p_GSysData.ListeSchienen(iSchiene) = New GesamtSchieneGSys(tmpSchieneVerl)
					End If
				End If
			Next

			' The empty Then branch lets the code go on to the vertical rail when the field is
			' portrait and the system is neither single-layer type, or when the system is
			' EINLEGESYSTEM; every other case returns here.
			If field.IstHochkant AndAlso p_GSysData.GewaehltesGestellsystem.GestellsystemTyp <> ArtGSys.EINLAGIG_KLEMMSYSTEM AndAlso p_GSysData.GewaehltesGestellsystem.GestellsystemTyp <> ArtGSys.EINLEGESYSTEM_EINLAGIG Then
			ElseIf p_GSysData.GewaehltesGestellsystem.GestellsystemTyp <> ArtGSys.EINLEGESYSTEM Then
				Return
			End If

			lstIndexSchienen.Clear()
			For iSchiene = 0 To p_GSysData.ListeSchienen.Count - 1
				If p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.X = p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.X Then
					' A vertical rail exactly on the beam centre X whose Y range overlaps the
					' module blocks adding another.
					If p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.X = (nearestDach.getMinPoint.X + nearestDach.getMaxPoint.X) / 2 AndAlso p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.Y < pModul.getMaxPoint_mm.Y AndAlso p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.Y > pModul.getMinPoint_mm.Y Then
						lstIndexSchienen.Add(iSchiene)
					End If
				End If
			Next
			If lstIndexSchienen.Count > 0 Then Return

			' The True flag asks getAnzahlBfm and getSchienenTyp for the vertical-rail values; the
			' rail spans the module's Y range.
			Dim tmpSchiene As New SchienenteilGSys(p_GSysData.ListeSchienen.Count,
			 New PunktGSys((nearestDach.getMinPoint.X + nearestDach.getMaxPoint.X) / 2, pModul.getMinPoint_mm.Y),
			 New PunktGSys((nearestDach.getMinPoint.X + nearestDach.getMaxPoint.X) / 2, pModul.getMaxPoint_mm.Y),
			  0, getAnzahlBfm(p_GSysData, field, True), getSchienenTyp(p_GSysData, field, True))
			korrigiereSchienenKoordinaten(tmpSchiene)
			tmpSchiene.ID = p_GSysData.ListeSchienen.Count
			p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(tmpSchiene))
		End If
	End Sub

	''' <summary>
	''' Mirror of the left case towards the right: the nearest beam is the one whose max X lies
	''' closest beyond the field's max X, and horizontal rail ends are moved to its centre.
	''' </summary>
	Private Sub verlaengernNachRechtsAmFeldRand(ByRef p_GSysData As GSysData, pModul As PVmodulGSys, field As Modulfeld)
		Dim nearestDach As DachKonstruktionGSys = Nothing
		Dim nearestDistance As Decimal = Decimal.MaxValue
		Dim nearestDachIndex As Integer = -1
		For iDach = 0 To p_GSysData.Dachdaten.ListeDachkonstruktion.Count - 1
			Dim distance As Decimal = p_GSysData.Dachdaten.ListeDachkonstruktion(iDach).getMaxPoint.X - field.MaxPoint_mm.X
			If distance > 0 AndAlso distance < nearestDistance Then
				nearestDach = p_GSysData.Dachdaten.ListeDachkonstruktion(iDach)
				nearestDachIndex = iDach
				nearestDistance = distance
			End If
		Next

		If nearestDach IsNot Nothing Then
			Dim lstIndexSchienen As New List(Of Integer)
			For iSchiene = 0 To p_GSysData.ListeSchienen.Count - 1
				Dim rechteck = pModul.toRechteckGSys_mm
					Dim x_1 As Decimal = rechteck.PunktA.X
					' The rectangle is widened in Y regardless of orientation, by the larger of
					' clamp distance and row spacing. Example: clamp 20 and row spacing 25 widen
					' it by 25 on each side.
					Dim y_1 As Decimal = rechteck.PunktA.Y - Max(p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm, p_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm)
					Dim x_2 As Decimal = rechteck.PunktC.X
					Dim y_2 As Decimal = rechteck.PunktC.Y + Max(p_GSysData.GewaehltesGestellsystem.Klemmabstand_mm, p_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm)
					rechteck.PunktA = New PunktGSys(x_1, y_1)
					rechteck.PunktB = New PunktGSys(x_1, y_2)
					rechteck.PunktC = New PunktGSys(x_2, y_2)
					rechteck.PunktD = New PunktGSys(x_2, y_1)
					If rechteck.crossedByLine(p_GSysData.ListeSchienen(iSchiene).toLine, False) Then
						lstIndexSchienen.Add(iSchiene)
					End If
			Next

			For Each iSchiene In lstIndexSchienen
				If p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.Y = p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.Y Then
					Dim tmpSchieneVerl As New SchienenteilGSys(p_GSysData.ListeSchienen(iSchiene).ID,
					   New PunktGSys(p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.X, p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.Y),
					   New PunktGSys((nearestDach.getMinPoint.X + nearestDach.getMaxPoint.X) / 2, p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.Y),
						0, p_GSysData.ListeSchienen(iSchiene).AnzahlBefestigungsmittel, p_GSysData.ListeSchienen(iSchiene).ArtDerSchiene)
					korrigiereSchienenKoordinaten(tmpSchieneVerl)

					' The rail is replaced only if the corrected end is at or right of the current
					' end, so rails only grow.
					If tmpSchieneVerl.Endpunkt.X >= p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.X Then
						p_GSysData.ListeSchienen(iSchiene) = New GesamtSchieneGSys(tmpSchieneVerl)
					End If
				End If
			Next

			' Same orientation and system-type rule as in the left case.
			If field.IstHochkant AndAlso p_GSysData.GewaehltesGestellsystem.GestellsystemTyp <> ArtGSys.EINLAGIG_KLEMMSYSTEM AndAlso p_GSysData.GewaehltesGestellsystem.GestellsystemTyp <> ArtGSys.EINLEGESYSTEM_EINLAGIG Then
			ElseIf p_GSysData.GewaehltesGestellsystem.GestellsystemTyp <> ArtGSys.EINLEGESYSTEM Then
				Return
			End If

			lstIndexSchienen.Clear()
			For iSchiene = 0 To p_GSysData.ListeSchienen.Count - 1
				If p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.X = p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.X Then
					If p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.X = (nearestDach.getMinPoint.X + nearestDach.getMaxPoint.X) / 2 AndAlso p_GSysData.ListeSchienen(iSchiene).Startpunkt_mm.Y < pModul.getMaxPoint_mm.Y AndAlso p_GSysData.ListeSchienen(iSchiene).Endpunkt_mm.Y > pModul.getMinPoint_mm.Y Then
						lstIndexSchienen.Add(iSchiene)
					End If
				End If
			Next
			If lstIndexSchienen.Count > 0 Then Return

			' Same vertical rail as in the left case, placed at the right-hand beam's centre.
			Dim tmpSchiene As New SchienenteilGSys(p_GSysData.ListeSchienen.Count,
			 New PunktGSys((nearestDach.getMinPoint.X + nearestDach.getMaxPoint.X) / 2, pModul.getMinPoint_mm.Y),
			 New PunktGSys((nearestDach.getMinPoint.X + nearestDach.getMaxPoint.X) / 2, pModul.getMaxPoint_mm.Y),
			  0, getAnzahlBfm(p_GSysData, field, True), getSchienenTyp(p_GSysData, field, True))
			korrigiereSchienenKoordinaten(tmpSchiene)
			tmpSchiene.ID = p_GSysData.ListeSchienen.Count
			p_GSysData.ListeSchienen.Add(New GesamtSchieneGSys(tmpSchiene))
		End If
	End Sub

#End Region


	''' <summary>
	''' Manual extension entry point. It finds the field that holds p_Modul and a hole the module
	''' borders, then calls the hole routine or the field-edge routine for p_Richtung. If no field
	''' holds the module, nothing happens.
	''' </summary>
	Public Sub SchienenManuelVerlaengern(p_Modul As PVmodulGSys, p_Richtung As enumRichtungErweiterung, ByRef r_GSys As GSysData)
		'Das Feld und das Loch, die den Modul überdecken
		Dim lst_field As List(Of Modulfeld) = getModuleFields(r_GSys)
		Dim tmpField As Modulfeld = Nothing
		Dim tmpHole As RechteckGSys = Nothing
		For Each f In lst_field
			For Each iPVmodul In f.ListePVModule
				' Modules are matched with PVmodulGSys.Equals, not by reference.
				If PVmodulGSys.Equals(iPVmodul, p_Modul) Then
					tmpField = f
					For Each iHole In f.listeLoecher
						For Each pkt In p_Modul.ListeEckpunkteModul_mm
							' A hole belongs to the module when any module corner lies within 20
							' mm in both X and Y of any hole corner. The empty branches all fall
							' through to the assignment; only a miss continues with the next
							' corner.
							If Abs(pkt.X - iHole.PunktA.X) <= 20 AndAlso Abs(pkt.Y - iHole.PunktA.Y) <= 20 Then

							ElseIf Abs(pkt.X - iHole.PunktB.X) <= 20 AndAlso Abs(pkt.Y - iHole.PunktB.Y) <= 20 Then
							ElseIf Abs(pkt.X - iHole.PunktC.X) <= 20 AndAlso Abs(pkt.Y - iHole.PunktC.Y) <= 20 Then
							ElseIf Abs(pkt.X - iHole.PunktD.X) <= 20 AndAlso Abs(pkt.Y - iHole.PunktD.Y) <= 20 Then
							Else
								Continue For
							End If
							tmpHole = iHole
							Exit For
						Next
						' When no module corner touches this hole, the corners of the sorted row
						' that holds the module are tested instead. That way a hole touching the
						' row is found even when the module's own corners are far from it.
						If tmpHole Is Nothing Then
							Dim left As Boolean = False
							For Each field In tmpField.getModulReihenSortiert(30, 30)
								For Each module2 In field.ListePVModule
									If PVmodulGSys.Equals(module2, p_Modul) Then
										For Each pkt In field.toRechteckGSys.getListeEckpunkte_mm
											If Abs(pkt.X - iHole.PunktA.X) <= 20 AndAlso Abs(pkt.Y - iHole.PunktA.Y) <= 20 Then

											ElseIf Abs(pkt.X - iHole.PunktB.X) <= 20 AndAlso Abs(pkt.Y - iHole.PunktB.Y) <= 20 Then
											ElseIf Abs(pkt.X - iHole.PunktC.X) <= 20 AndAlso Abs(pkt.Y - iHole.PunktC.Y) <= 20 Then
											ElseIf Abs(pkt.X - iHole.PunktD.X) <= 20 AndAlso Abs(pkt.Y - iHole.PunktD.Y) <= 20 Then
											Else
												Continue For
											End If
											tmpHole = iHole
											Exit For
										Next
										' left ends the row search after the row that holds the
										' module, whether or not a hole matched.
										left = True
										Exit For
									End If
								Next
								If left Then Exit For
							Next
						End If
						' The first matching hole is taken.
						If tmpHole IsNot Nothing Then Exit For
					Next
					' Leaves the module loop once the module is found; the loop over fields keeps
					' running.
					Exit For
				End If
			Next
		Next

		If tmpField IsNot Nothing Then
			' A found hole sends the call to the AmLoch variant of the direction; otherwise the
			' field-edge variant runs.
			Select Case p_Richtung
				Case enumRichtungErweiterung.Links
					If tmpHole IsNot Nothing Then
						verlaengernNachLinksAmLoch(r_GSys, p_Modul, tmpField, tmpHole)
					Else
						verlaengernNachLinksAmFeldRand(r_GSys, p_Modul, tmpField)
					End If
				Case enumRichtungErweiterung.Oben
					If tmpHole IsNot Nothing Then
						verlaengernNachObenAmLoch(r_GSys, p_Modul, tmpField, tmpHole)
					Else
						verlaengernNachObenAmFeldRand(r_GSys, p_Modul, tmpField)
					End If
				Case enumRichtungErweiterung.Rechts
					If tmpHole IsNot Nothing Then
						verlaengernNachRechtsAmLoch(r_GSys, p_Modul, tmpField, tmpHole)
					Else
						verlaengernNachRechtsAmFeldRand(r_GSys, p_Modul, tmpField)
					End If
				Case enumRichtungErweiterung.Unten
					If tmpHole IsNot Nothing Then
						verlaengernNachUntenAmLoch(r_GSys, p_Modul, tmpField, tmpHole)
					Else
						verlaengernNachUntenAmFeldRand(r_GSys, p_Modul, tmpField)
					End If
			End Select
		End If
	End Sub

#End Region

#Region "Modulfeld erfassen"
	''' <summary>
	''' Returns the module fields and builds them on first use. Modules are taken from a working
	''' copy of all modules and grouped into a field with tolerance 30 and the row spacing. Holes
	''' are then found, and the field's modules are removed from the copy until it is empty. The
	''' returned list is new, so adding to it leaves the cache alone, though the field objects are
	''' shared.
	''' </summary>
	Public Function getModuleFields(ByRef r_GSysData As GSysData) As List(Of Modulfeld)
		Dim result As New List(Of Modulfeld)
		If r_GSysData.listeModulfelderGSys Is Nothing OrElse r_GSysData.listeModulfelderGSys.Count = 0 Then

			Dim lstModuleToFind As New List(Of PVmodulGSys)
			lstModuleToFind.AddRange(r_GSysData.ListeAllerPVmodule)
			r_GSysData.listeModulfelderGSys = New List(Of Modulfeld)

			' The loop ends only if each built field contains at least one module still in the
			' working list.
			While lstModuleToFind.Count > 0
				Dim nextField As New Modulfeld
				nextField.buildModulfeld(lstModuleToFind, New Decimal(30), r_GSysData.GewaehltesGestellsystem.AbstandZwischenModulreihen_mm)
				nextField.findeLoecher()
				result.Add(nextField)
				For Each iNextFieldModule In nextField.ListePVModule
					Dim foundModul As Boolean = False
					Dim indexFoundModule As Integer = -1
					' Per field module, only the first entry that is equal by PVmodulGSys.Equals
					' is removed.
					For Each iModul In lstModuleToFind
						If PVmodulGSys.Equals(iNextFieldModule, iModul) Then
							indexFoundModule = lstModuleToFind.IndexOf(iModul)
							foundModul = True
							Exit For
						End If
					Next

					If foundModul Then
						lstModuleToFind.RemoveAt(indexFoundModule)
					End If
				Next
			End While
			' The cache is filled only here; with no modules it stays empty, so the next call
			' builds again.
			r_GSysData.listeModulfelderGSys.AddRange(result)
		Else
			result.AddRange(r_GSysData.listeModulfelderGSys)
		End If
		Return result
	End Function

	''' <summary>
	''' Returns a bounding-box corner of the module: min True gives (min X, min Y), otherwise (max
	''' X, max Y). Example: corners (0,0), (1000,0), (1000,1700) and (0,1700) give (0,0) or
	''' (1000,1700). At least one corner is needed, since index 0 seeds the values.
	''' </summary>
	Private Function getEckpunkt(m As PVmodulGSys, min As Boolean) As PunktGSys
		Dim pkt_min_x As Decimal = m.ListeEckpunkteModul_mm(0).X
		Dim pkt_max_x As Decimal = m.ListeEckpunkteModul_mm(0).X

		Dim pkt_min_y As Decimal = m.ListeEckpunkteModul_mm(0).Y
		Dim pkt_max_y As Decimal = m.ListeEckpunkteModul_mm(0).Y

		For i = 0 To m.ListeEckpunkteModul_mm.Count - 1
			If m.ListeEckpunkteModul_mm(i).X < pkt_min_x Then pkt_min_x = m.ListeEckpunkteModul_mm(i).X
			If m.ListeEckpunkteModul_mm(i).X > pkt_max_x Then pkt_max_x = m.ListeEckpunkteModul_mm(i).X

			If m.ListeEckpunkteModul_mm(i).Y < pkt_min_y Then pkt_min_y = m.ListeEckpunkteModul_mm(i).Y
			If m.ListeEckpunkteModul_mm(i).Y > pkt_max_y Then pkt_max_y = m.ListeEckpunkteModul_mm(i).Y
		Next

		If min Then
			Return New PunktGSys(pkt_min_x, pkt_min_y)
		Else
			Return New PunktGSys(pkt_max_x, pkt_max_y)
		End If

	End Function
#End Region
End Module
End Namespace
