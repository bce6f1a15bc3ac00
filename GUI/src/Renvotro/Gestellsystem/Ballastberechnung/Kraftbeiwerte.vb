Namespace Renvotro.Gestellsystem.Ballastberechnung
Partial Public Class Kraftbeiwerte

#Region "Kraftbeiwerte fuer Montagesystem Triton"
    ''' <summary>
    ''' Returns the wind force coefficient table for the south-facing Triton system. It is an
    ''' instance method of the same class whose objects make up the rows. Each row is keyed by tilt
    ''' (10 or 15), roof hook count (1, 4, 9, 16, 24, 48, 96 or 192), zone, row and module position.
    ''' If m_KraftbeiwerteTritonSued is already set, that list is returned and nothing below runs.
    ''' </summary>
    Public Function getKraftbeiwerteTritonSued() As List(Of Kraftbeiwerte)
        ' When the field is unset, this list is what the caller receives. Nothing in this method
        ' stores it in m_KraftbeiwerteTritonSued, so each such call builds a separate list of 384
        ' rows. Changes a caller makes to one such list do not reach later calls.
        Dim kraftbeiwerte As New List(Of Kraftbeiwerte)
        ' Only the Nothing test decides here. A field that holds an empty list is returned empty,
        ' not refilled.
        If (m_KraftbeiwerteTritonSued Is Nothing) Then
            ' Every block sets both variables before its first Add, so the initial 0 never ends up
            ' in a row. A new block must set both, otherwise its rows silently take the tilt and
            ' hook count of the block above.
            Dim neigung As Integer = 0
            ' Both locals exist only inside the If branch, so their final values, 15 and 192, are
            ' never read after it. They are only handed to each constructor, and no arithmetic is
            ' done on them. The largest count written, 192, and both tilts fit an Integer with a
            ' wide margin.
            Dim anzahlDachhaken As Integer = 0

            ' The table has 16 blocks of 24 rows each. For each hook count in ascending order
            ' comes tilt 10, then tilt 15. Inside a block the zones run Nordecke, Randzone,
            ' Zwischenzone, Innerezone. Per zone the rows run ErsteUndZweiteNordreihe,
            ' Innerereihe, Südreihe, and per row ErstesBisViertesModul comes before InnereModule.
            ' Each combination of tilt, hook count, zone, row and module occurs exactly once, so
            ' an exact lookup finds at most one row. No row exists for any other tilt or hook
            ' count.
            neigung = 10
            ' Hook counts appear in the order 1, 4, 9, 16, 24, 48, 96, 192, each set once per
            ' tilt. An exact match on a count between two of them, such as 20, finds nothing. Of
            ' its two neighbours, 16 gives larger values than 24. For the first Nordecke row at
            ' tilt 10, that is 0.08, 0.01, 0.23, 0.24 against 0.07, 0.01, 0.21, 0.21.
            anzahlDachhaken = 1
            ' The four trailing numbers go to the constructor by position, so their order must
            ' match its parameter list. The second of them is 0.01 in every row of the table.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.23, 0.01, 0.75, 0.75))
            ' The inner-module row keeps the first two values of the row above, 0.23 and 0.01.
            ' Only the last two fall, from 0.75 to 0.71, so here the module position changes the
            ' result only through those two values.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.23, 0.01, 0.71, 0.71))
            ' The last two values split for the first time here, 0.64 against 0.66. In all 384
            ' rows the fourth value is at least the third, and the first value is below the third.
            ' A row entered with these swapped would be the only exception in the table.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.18, 0.01, 0.64, 0.66))
            ' With 0.16, 0.49 and 0.5 this is the lowest Nordecke row of the block in both the
            ' first and the third value. Inner modules of the inner row therefore carry the
            ' smallest corner-zone numbers at tilt 10 with one hook.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.16, 0.01, 0.49, 0.5))
            ' The Südreihe outer modules share the first value 0.18 with the Innerereihe outer
            ' modules two rows up. Their third value is higher, 0.66 against 0.64, and their last
            ' two values are equal.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.18, 0.01, 0.66, 0.66))
            ' At 0.17, 0.51, 0.51 this row sits just above the Innerereihe inner-module row (0.16,
            ' 0.49, 0.5). In the corner zone the south row is therefore slightly higher than the
            ' inner row for both module positions.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.17, 0.01, 0.51, 0.51))
            ' This Randzone row is identical in all four values to the Nordecke inner-module row
            ' of the first two north rows (0.23, 0.01, 0.71, 0.71). A lookup that mixed up these
            ' two keys would return the same numbers here, so such a mix-up would not show in the
            ' result for this case.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.23, 0.01, 0.71, 0.71))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.23, 0.01, 0.7, 0.7))
            ' The Randzone drops sharply from the north rows to the inner row. The first value
            ' falls from 0.23 to 0.12, about half, and the third from 0.71 to 0.37. The fourth,
            ' 0.41, stays 0.04 above the third.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.37, 0.41))
            ' Inner modules of the Randzone inner row keep the same first value, 0.12, as the
            ' outer modules above. Only the last two differ, 0.32 and 0.33 against 0.37 and 0.41.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.12, 0.01, 0.32, 0.33))
            ' The Randzone south row has a lower first value than the inner row (0.11 against
            ' 0.12) but higher last two values (0.42 and 0.43 against 0.37 and 0.41). The four
            ' values do not rise and fall together, so no single value puts the rows in order.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.11, 0.01, 0.42, 0.43))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.11, 0.01, 0.36, 0.36))
            ' Zwischenzone north rows start at 0.16, 0.55, 0.55. That lies between the Randzone
            ' north rows (0.23, 0.71) and the Innerezone north rows further down (0.15, 0.51).
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.16, 0.01, 0.55, 0.55))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.13, 0.01, 0.44, 0.46))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.11, 0.01, 0.38, 0.4))
            ' At 0.26 this row has the smallest third value of the whole tilt-10, one-hook block.
            ' Only the Innerezone inner-row inner modules, at 0.05, have a lower first value than
            ' its 0.06.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.06, 0.01, 0.26, 0.28))
            ' The values 0.36 and 0.41 leave a gap of 0.05 between the last two values. That is
            ' the largest gap among the Zwischenzone rows of this block; the others range from 0
            ' to 0.02.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.11, 0.01, 0.36, 0.41))
            ' This row's four values, 0.08, 0.01, 0.34, 0.35, recur unchanged in the Innerezone
            ' south-row inner modules at the end of the block.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.08, 0.01, 0.34, 0.35))
            ' In the Innerezone north rows, 0.15, 0.51, 0.51, the last two values match the
            ' Nordecke south-row inner modules (0.51, 0.51). The first value is 0.15 there against
            ' 0.17.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.15, 0.01, 0.51, 0.51))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.13, 0.01, 0.44, 0.45))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.34, 0.34))
            ' 0.05 is the lowest first value of this block. The third value, 0.27, is the second
            ' lowest after the Zwischenzone inner row's 0.26.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.27, 0.27))
            ' The south-row outer modules have 0.33 and 0.38. Their inner-module row below has a
            ' larger third value (0.34) but a smaller fourth (0.35), so neither row is higher in
            ' every value.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.33, 0.38))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.08, 0.01, 0.34, 0.35))

            ' Compared with tilt 10 at one hook, the first coefficient is higher here and the last
            ' two are slightly lower. For example, the Nordecke first row has 0.34 against 0.23
            ' and 0.72 against 0.75.
            neigung = 15
            ' Only the tilt changes against the block above. The rows keep the same zone, row and
            ' module order, so each row here pairs with the row at the same position in the
            ' tilt-10 block. That makes a side-by-side check of the two blocks simple.
            anzahlDachhaken = 1
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.34, 0.01, 0.72, 0.72))
            ' At tilt 15 the first value of each row is about one and a half times its tilt-10
            ' counterpart. For example, 0.23 becomes 0.34, 0.18 becomes 0.27, 0.16 becomes 0.24
            ' and 0.12 becomes 0.18. The third values instead fall by 0.01 to 0.03.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.34, 0.01, 0.68, 0.68))
            ' Against the tilt-10 row (0.18, 0.64, 0.66), this row has 0.27, 0.62, 0.64. The first
            ' value rises by half while each of the last two loses 0.02, so their gap stays 0.02.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.27, 0.01, 0.62, 0.64))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.24, 0.01, 0.47, 0.48))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.27, 0.01, 0.64, 0.64))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.25, 0.01, 0.49, 0.49))
            ' As at tilt 10, the Randzone north-row outer modules repeat the Nordecke north-row
            ' inner modules exactly, here with 0.34, 0.01, 0.68, 0.68.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.34, 0.01, 0.68, 0.68))
            ' The inner modules differ from the outer row above only in the third value, 0.67
            ' against 0.68. The fourth value is 0.68 in both.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.34, 0.01, 0.67, 0.68))
            ' 0.18 against 0.12 at tilt 10 follows the one-and-a-half pattern. The third value
            ' falls by only 0.01 (0.37 to 0.36), and the fourth from 0.41 to 0.4.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.18, 0.01, 0.36, 0.4))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.18, 0.01, 0.31, 0.32))
            ' The Randzone south row again has a lower first value than the inner row (0.16
            ' against 0.18) but higher last two values (0.41, 0.42 against 0.36, 0.4). It is the
            ' same crossover as at tilt 10.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.16, 0.01, 0.41, 0.42))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.16, 0.01, 0.35, 0.35))
            ' Against tilt 10, the Zwischenzone north rows go from 0.16 to 0.24 in the first value
            ' and from 0.55 to 0.53 in the last two.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.24, 0.01, 0.53, 0.53))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.2, 0.01, 0.43, 0.45))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.16, 0.01, 0.37, 0.39))
            ' With 0.25 this row holds the smallest third value in the block, as its tilt-10
            ' counterpart did with 0.26. Its first value, 0.09, is not the smallest, since the
            ' Innerezone inner row has 0.08.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.09, 0.01, 0.25, 0.28))
            ' The pair 0.35 and 0.4 keeps the 0.05 gap of the tilt-10 row (0.36 and 0.41), because
            ' both values dropped by exactly 0.01.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.17, 0.01, 0.35, 0.4))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.12, 0.01, 0.33, 0.34))
            ' The Innerezone north rows, at 0.23, 0.49, 0.49, again share their last two values
            ' with the Nordecke south-row inner modules of the same block (0.25, 0.01, 0.49,
            ' 0.49).
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.23, 0.01, 0.49, 0.49))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.2, 0.01, 0.43, 0.44))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.33, 0.33))
            ' 0.08 is the lowest first value of this block, one step below the 0.09 of the
            ' Zwischenzone inner-row inner modules.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.08, 0.01, 0.26, 0.27))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.14, 0.01, 0.32, 0.37))
            ' This row equals the Zwischenzone south-row inner modules of this block, 0.12, 0.01,
            ' 0.33, 0.34. The same two rows also matched at tilt 10.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.12, 0.01, 0.33, 0.34))

            ' With 4 hooks the values fall well below the one-hook block at the same tilt. The
            ' Nordecke first row goes from 0.23, 0.01, 0.75, 0.75 to 0.14, 0.01, 0.43, 0.43.
            neigung = 10
            ' From here on the hook count changes as well. Tilt, zone, row and module alone match
            ' eight rows per tilt, one for each hook count from 1 to 192, so a lookup has to
            ' compare both fields.
            anzahlDachhaken = 4
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.14, 0.01, 0.43, 0.43))
            ' The north-row inner modules drop to 0.11, 0.4, 0.4 from 0.23, 0.71, 0.71 with one
            ' hook. Both the first and the third value fall to roughly half.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.11, 0.01, 0.4, 0.4))
            ' Unlike the one-hook block, the Nordecke inner row starts with the same first value
            ' as the north rows, 0.14. Its last two values (0.4, 0.4) equal those of the north-row
            ' inner modules.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.14, 0.01, 0.4, 0.4))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.11, 0.01, 0.3, 0.31))
            ' The south-row outer modules, 0.14, 0.42, 0.42, sit above the inner row's 0.4 in the
            ' corner zone, as they did with one hook (0.66 against 0.64).
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.14, 0.01, 0.42, 0.42))
            ' 0.11, 0.3, 0.32 matches the inner-row inner modules in the first and third value. It
            ' differs only in the fourth, 0.32 against 0.31.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.11, 0.01, 0.3, 0.32))
            ' In the Randzone the inner-module row below has a higher third value (0.39) than this
            ' outer row (0.38), although its first value is lower (0.11 against 0.12). The fourth
            ' value is 0.4 in both.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.38, 0.4))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.11, 0.01, 0.39, 0.4))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.31, 0.31))
            ' 0.21 and 0.22 are the lowest Randzone last values of this block. The first value
            ' 0.08 is shared with the outer modules of the same row.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.08, 0.01, 0.21, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.31, 0.31))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.07, 0.01, 0.24, 0.24))
            ' The gap of 0.05 between 0.28 and 0.33 is the largest in this block. Only the
            ' Zwischenzone south-row outer modules (0.26, 0.31) have the same gap.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.28, 0.33))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.07, 0.01, 0.24, 0.24))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.3, 0.31))
            ' 0.18 is the lowest third value of the block. It appears here and again in the
            ' Innerezone inner-row inner modules.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.18, 0.2))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.26, 0.31))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.24, 0.24))
            ' The Innerezone north-row outer modules, at 0.08, 0.25, 0.26, fall to roughly half
            ' their one-hook values of 0.15, 0.51, 0.51.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.25, 0.26))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.07, 0.01, 0.23, 0.23))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.24, 0.24))
            ' 0.03 is the floor of the whole table: no row anywhere has a smaller first value. The
            ' same 0.03 returns in the Innerezone from 48 hooks on at tilt 10.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.03, 0.01, 0.18, 0.18))
            ' The Innerezone south row has higher last values (0.27, 0.27) than its north rows
            ' (0.25, 0.26). That is the reverse of the one-hook block, where the north rows led
            ' with 0.51 against 0.33.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.27, 0.27))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.24, 0.24))

            ' Against tilt 10 at 4 hooks, the first coefficient rises again and the last two drop
            ' a little. For example, the Nordecke first row has 0.21 against 0.14 and 0.41 against
            ' 0.43.
            neigung = 15
            ' Row by row against tilt 10 at 4 hooks, the first value again grows by about half
            ' (0.14 to 0.21, 0.11 to 0.17, 0.08 to 0.12). The third value falls by 0.01 or 0.02.
            anzahlDachhaken = 4
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.21, 0.01, 0.41, 0.41))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.17, 0.01, 0.39, 0.39))
            ' At 0.21, 0.38, 0.39, the Nordecke inner row keeps the north rows' first value of
            ' 0.21, just as it kept 0.14 at tilt 10.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.21, 0.01, 0.38, 0.39))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.17, 0.01, 0.29, 0.3))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.21, 0.01, 0.4, 0.4))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.17, 0.01, 0.29, 0.31))
            ' The Randzone north rows have 0.18, 0.37, 0.39 against 0.12, 0.38, 0.4 at tilt 10, so
            ' each of the last two values drops by 0.01.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.18, 0.01, 0.37, 0.39))
            ' As at tilt 10, the inner modules have a higher third value than the outer modules
            ' (0.38 against 0.37) despite a lower first value (0.17 against 0.18).
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.17, 0.01, 0.38, 0.39))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.3, 0.3))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.12, 0.01, 0.2, 0.21))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.13, 0.01, 0.3, 0.31))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.11, 0.01, 0.23, 0.23))
            ' The 0.05 gap between third and fourth value (0.27, 0.32) carries over from tilt 10.
            ' The same gap also carries over in the Zwischenzone south row (0.25, 0.3).
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.14, 0.01, 0.27, 0.32))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.1, 0.01, 0.23, 0.23))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.11, 0.01, 0.29, 0.3))
            ' 0.17 is the smallest third value of this block, one step below the 0.18 of the
            ' Innerezone inner-row inner modules.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.07, 0.01, 0.17, 0.2))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.14, 0.01, 0.25, 0.3))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.08, 0.01, 0.23, 0.23))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.24, 0.25))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.1, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.23, 0.23))
            ' At 0.05, 0.18, 0.18, this is the only row in the block whose third value equals its
            ' tilt-10 counterpart. Every other row lost 0.01 or 0.02.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.18, 0.18))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.26, 0.26))
            ' The Innerezone south-row inner modules, 0.08, 0.01, 0.23, 0.23, match the
            ' Zwischenzone south-row inner modules of this block in all four values.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.08, 0.01, 0.23, 0.23))

            ' With 9 hooks the Nordecke first row is 0.09, 0.01, 0.31, 0.31, compared with 0.14,
            ' 0.01, 0.43, 0.43 at 4 hooks.
            neigung = 10
            ' In the corner zone the first value barely varies at 9 hooks: it is 0.09 or 0.08 in
            ' all six Nordecke rows. The third value still ranges from 0.2 to 0.31.
            anzahlDachhaken = 9
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.31, 0.31))
            ' The north-row inner modules, 0.09, 0.01, 0.3, 0.3, repeat exactly in the Randzone
            ' north-row outer modules below. It is the same pairing as in the one-hook blocks.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.09, 0.01, 0.3, 0.3))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.25, 0.26))
            ' 0.2 is the lowest Nordecke third value of this block, and the fourth value sits 0.02
            ' above it.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.08, 0.01, 0.2, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.27, 0.27))
            ' Here the inner modules have a higher first value (0.09) than the outer modules of
            ' the same row (0.08), while their third value is lower (0.22 against 0.27). Code that
            ' assumes inner modules never exceed outer ones in any value does not hold for this
            ' row.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.09, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.3, 0.3))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.09, 0.01, 0.29, 0.29))
            ' In the Randzone the inner row and the south row are identical at 9 hooks. Outer
            ' modules have 0.08, 0.23, 0.23 and inner modules 0.07, 0.22, 0.22.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.23, 0.23))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.07, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.23, 0.23))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.07, 0.01, 0.22, 0.22))
            ' The Zwischenzone north-row outer modules have 0.06, 0.24, 0.25 against 0.09, 0.28,
            ' 0.33 at 4 hooks. The gap between the last two values shrinks from 0.05 to 0.01.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.24, 0.25))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.17, 0.17))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.23, 0.23))
            ' The Zwischenzone inner-row inner modules keep the last values 0.14, 0.14 in every
            ' block from here up to 24 hooks, at both tilts.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.04, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.22, 0.23))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.04, 0.01, 0.18, 0.19))
            ' The Innerezone north-row outer modules fall to 0.06, 0.19, 0.19 from 0.08, 0.25,
            ' 0.26 at 4 hooks.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.17, 0.17))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.04, 0.01, 0.18, 0.18))
            ' 0.13 is the smallest third value of the block. The smallest first value, 0.04, is
            ' shared by several Zwischenzone and Innerezone rows.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.04, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.04, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.04, 0.01, 0.18, 0.19))

            ' The Innerezone Südreihe rows share their last two values with tilt 10 at 9 hooks
            ' (0.22, 0.22 and 0.18, 0.19). Only the first coefficient differs: 0.06 against 0.04.
            neigung = 15
            ' Against tilt 10 at 9 hooks, the first values rise by about half (0.09 to 0.14, 0.08
            ' to 0.12), and most third values drop by 0.01. Four of the six Innerezone rows keep
            ' their tilt-10 last values unchanged.
            anzahlDachhaken = 9
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.14, 0.01, 0.3, 0.3))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.13, 0.01, 0.29, 0.29))
            ' This row has 0.13, 0.24, 0.25 against 0.09, 0.25, 0.26 at tilt 10. The first value
            ' is up by 0.04 and each of the last two is down by 0.01.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.13, 0.01, 0.24, 0.25))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.12, 0.01, 0.19, 0.21))
            ' Both Südreihe rows of the corner zone are identical here, 0.12, 0.01, 0.26, 0.26. At
            ' tilt 10 they differ, with 0.08, 0.27, 0.27 and 0.09, 0.22, 0.22.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.26, 0.26))
            ' For the south-row inner modules this makes the third value 0.26 at tilt 15 against
            ' 0.22 at tilt 10. It is the only row of this block pair where tilt 15 has the higher
            ' third value.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.12, 0.01, 0.26, 0.26))
            ' The Randzone north-row outer modules again equal the Nordecke north-row inner
            ' modules, here with 0.13, 0.01, 0.29, 0.29.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.13, 0.01, 0.29, 0.29))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.13, 0.01, 0.28, 0.28))
            ' As at tilt 10, the Randzone inner and south rows carry the same values. Outer
            ' modules have 0.12, 0.22, 0.22 and inner modules 0.11, 0.21, 0.21.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.11, 0.01, 0.21, 0.21))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.11, 0.01, 0.21, 0.21))
            ' The Zwischenzone north-row outer modules, 0.09, 0.23, 0.24, keep the 0.01 gap of
            ' their tilt-10 row.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.23, 0.24))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.07, 0.01, 0.16, 0.16))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.06, 0.01, 0.14, 0.14))
            ' 0.1 is the highest Zwischenzone first value of this block, above the north rows'
            ' 0.09. Here the south-row outer modules lead on the first value.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.1, 0.01, 0.21, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.06, 0.01, 0.18, 0.19))
            ' The Innerezone north rows have 0.09, 0.18, 0.18. The first value matches the
            ' Zwischenzone north-row outer modules, and the third is one step lower.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.18, 0.18))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.07, 0.01, 0.16, 0.16))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.18, 0.18))
            ' 0.06, 0.13, 0.14 shares its last two values with the tilt-10 row, and so do the two
            ' Innerezone south rows below.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.06, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.06, 0.01, 0.18, 0.19))

            ' In this block Randzone and Zwischenzone do not vary by row: all three rows carry the
            ' same values for the same module position. Randzone has 0.07, 0.01, 0.23, 0.23 for
            ' the first to fourth module and 0.07, 0.01, 0.22, 0.22 for inner modules.
            ' Zwischenzone has 0.05, 0.01, 0.2, 0.2 and 0.04, 0.01, 0.14, 0.14.
            neigung = 10
            anzahlDachhaken = 16
            ' The Nordecke north-row outer modules, at 0.08, 0.23, 0.24, barely change in the
            ' first value from 9 hooks (0.09). The third value falls from 0.31 to 0.23.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.23, 0.24))
            ' This row, with 0.07, is the only Nordecke row of the block whose first value is not
            ' 0.08.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.07, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.22, 0.23))
            ' 0.2 and 0.22 give this row the widest Nordecke gap of the block, 0.02, and the
            ' lowest Nordecke third value.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.08, 0.01, 0.2, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.23, 0.23))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.08, 0.01, 0.21, 0.22))
            ' The Randzone north-row outer modules share the third value 0.23 with the Nordecke
            ' north rows above. Their first and fourth values are 0.07 and 0.23 instead of 0.08
            ' and 0.24.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.23, 0.23))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.07, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.23, 0.23))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.07, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.23, 0.23))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.07, 0.01, 0.22, 0.22))
            ' Compared with 9 hooks, the Zwischenzone outer-module third value flattens to 0.2 in
            ' every row. At 9 hooks it was 0.24, 0.23 and 0.22 for the north, inner and south
            ' rows.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.2, 0.2))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.04, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.2, 0.2))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.04, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.2, 0.2))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.04, 0.01, 0.14, 0.14))
            ' Innerezone outer modules take the first value 0.05 and inner modules 0.04 in every
            ' row, the same split as the Zwischenzone above. Unlike the Zwischenzone, their last
            ' two values still vary by row.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.15, 0.17))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.04, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.15, 0.16))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.04, 0.01, 0.13, 0.14))
            ' The south-row outer modules have equal last values, 0.16 and 0.16. The north and
            ' inner rows have gaps of 0.02 and 0.01.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.16, 0.16))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.04, 0.01, 0.14, 0.14))

            ' The same row independence holds at tilt 15. Randzone has 0.11, 0.01, 0.22, 0.22 and
            ' 0.11, 0.01, 0.21, 0.21. Zwischenzone has 0.07, 0.01, 0.19, 0.19 and 0.06, 0.01,
            ' 0.14, 0.14.
            neigung = 15
            anzahlDachhaken = 16
            ' The Nordecke north-row outer modules have 0.12, 0.22, 0.23 against 0.08, 0.23, 0.24
            ' at tilt 10. Again the first value grows by half and the last two lose 0.01.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.22, 0.23))
            ' As at tilt 10, the north-row inner modules are the only Nordecke row with a smaller
            ' first value, 0.11 against 0.12 in the other five.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.11, 0.01, 0.21, 0.21))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.21, 0.22))
            ' 0.19 and 0.21 keep the 0.02 gap of the matching tilt-10 row. They also hold the
            ' lowest Nordecke third value of the block.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.12, 0.01, 0.19, 0.21))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.12, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.12, 0.01, 0.2, 0.21))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.11, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.11, 0.01, 0.21, 0.21))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.11, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.11, 0.01, 0.21, 0.21))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.11, 0.01, 0.22, 0.22))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.11, 0.01, 0.21, 0.21))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.06, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.06, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.06, 0.01, 0.14, 0.14))
            ' Innerezone outer modules are 0.07 and inner modules 0.06 in every row, each 0.02
            ' above the tilt-10 values of 0.05 and 0.04. The north and inner rows share 0.14, 0.16
            ' for outer modules.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.14, 0.16))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.06, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.14, 0.16))
            ' The Innerezone inner-module rows keep 0.13, 0.14 in the north and inner rows and
            ' 0.14, 0.14 in the south row. These are the same last values as at tilt 10.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.06, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.15, 0.16))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.06, 0.01, 0.14, 0.14))

            ' At 24 hooks the Nordecke rows differ only slightly. The last two values are 0.2 in
            ' every row except the first, which has 0.21. The first coefficient is 0.07 for the
            ' first to fourth module and 0.05 for inner modules.
            neigung = 10
            ' At 24 hooks and tilt 10, the first value of the Randzone and Zwischenzone no longer
            ' depends on row or module. In the Innerezone it depends on the row only.
            anzahlDachhaken = 24
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.21, 0.21))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.2, 0.2))
            ' The Nordecke inner-row outer modules, 0.07, 0.2, 0.2, differ from the inner modules
            ' below only in the first value.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.2, 0.2))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.2, 0.2))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.2, 0.2))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.2, 0.2))
            ' All six Randzone rows share the first value 0.06. The inner-module rows are 0.18,
            ' 0.19 in every row, and the outer-module rows are 0.19, 0.19 except in the south row.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.06, 0.01, 0.18, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.06, 0.01, 0.18, 0.19))
            ' With 0.2, 0.2, the Randzone south-row outer modules hold the highest Randzone third
            ' value of the block. It equals the value of five of the six Nordecke rows.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.2, 0.2))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.06, 0.01, 0.18, 0.19))
            ' Every Zwischenzone row has the first value 0.04. Inner modules are 0.14, 0.14 in
            ' every row; outer modules are 0.16, 0.16 in the north and inner rows and 0.17, 0.17
            ' in the south row.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.04, 0.01, 0.16, 0.16))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.04, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.04, 0.01, 0.16, 0.16))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.04, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.04, 0.01, 0.17, 0.17))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.04, 0.01, 0.14, 0.14))
            ' The Innerezone first value is 0.04 for the north rows and 0.03 for the inner and
            ' south rows, whatever the module. The fourth value is 0.14 in all six rows.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.04, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.04, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.03, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.03, 0.01, 0.14, 0.14))

            ' At tilt 15 the Nordecke last two values are 0.19 in every row except the first,
            ' which has 0.2. The first coefficient is 0.1 for the first to fourth module and 0.08
            ' for inner modules in all three rows.
            neigung = 15
            ' Against tilt 10 at 24 hooks, the first values go 0.07 to 0.1, 0.05 to 0.08, 0.06 to
            ' 0.09 and 0.04 to 0.06. The Nordecke and Randzone last values drop by 0.01.
            anzahlDachhaken = 24
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.1, 0.01, 0.2, 0.2))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.08, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.1, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.08, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.1, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.08, 0.01, 0.19, 0.19))
            ' All six Randzone rows share the first value 0.09. Inner modules are 0.17, 0.18 in
            ' every row, and outer modules are 0.18, 0.18 except the south row's 0.19, 0.19. This
            ' mirrors tilt 10 one step lower.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.18, 0.18))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.09, 0.01, 0.17, 0.18))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.18, 0.18))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.09, 0.01, 0.17, 0.18))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.09, 0.01, 0.19, 0.19))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.09, 0.01, 0.17, 0.18))
            ' The Zwischenzone last two values match tilt 10 at 24 hooks in every row. Only the
            ' first value changes, from 0.04 to 0.06.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.16, 0.16))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.06, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.16, 0.16))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.06, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.17, 0.17))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.06, 0.01, 0.14, 0.14))
            ' The Innerezone last two values also match tilt 10 exactly. The first values, 0.06
            ' for the north rows and 0.05 for the rest, are each 0.02 above their tilt-10 values.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.06, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.13, 0.14))
            ' Both south-row entries have 0.05, 0.14, 0.14, so the module position makes no
            ' difference in the Innerezone south row. The same holds at tilt 10 with 0.03.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.14, 0.14))

            ' From this block on, each zone except Nordecke has one set of values for all its rows
            ' and module positions. Randzone is 0.05, 0.01, 0.15, 0.15, Zwischenzone 0.03, 0.01,
            ' 0.1, 0.1, and Innerezone 0.03, 0.01, 0.09, 0.09. Nordecke still varies only between
            ' 0.13 and 0.14 in the third value.
            neigung = 10
            anzahlDachhaken = 48
            ' The corner-zone north rows are 0.05, 0.14, 0.14 for both module positions, and the
            ' inner and south rows are 0.05, 0.13, 0.14 for both. In this block only the row
            ' changes a Nordecke value.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.13, 0.14))
            ' The Randzone third value, 0.15, is above every Nordecke third value of this block
            ' (0.13 or 0.14). Its first value, 0.05, equals the Nordecke first value.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.15, 0.15))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.15, 0.15))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.15, 0.15))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.15, 0.15))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.15, 0.15))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.15, 0.15))
            ' The Zwischenzone goes from 0.04 with 0.14 to 0.17 at 24 hooks to a flat 0.03, 0.1,
            ' 0.1.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.1, 0.1))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.03, 0.01, 0.1, 0.1))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.1, 0.1))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.03, 0.01, 0.1, 0.1))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.1, 0.1))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.03, 0.01, 0.1, 0.1))
            ' The Innerezone values 0.03, 0.01, 0.09, 0.09 are the table minimum in the first,
            ' third and fourth value, so no row anywhere has smaller numbers. The tilt-10
            ' Innerezone keeps exactly these values at 96 and 192 hooks.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))

            ' Per zone the values are constant apart from Nordecke. Randzone is 0.07, 0.01, 0.14,
            ' 0.14, Zwischenzone 0.05, 0.01, 0.1, 0.1, and Innerezone 0.05, 0.01, 0.09, 0.09. The
            ' Nordecke first coefficient is 0.08 in all six rows.
            neigung = 15
            ' Against tilt 10 at 48 hooks, the Zwischenzone and Innerezone keep their last values
            ' (0.1 and 0.09) and only raise the first value by 0.02. The Randzone goes from 0.05,
            ' 0.15 to 0.07, 0.14.
            anzahlDachhaken = 48
            ' The Nordecke fourth value is 0.14 in all six rows. The third value is 0.13 in the
            ' north rows and 0.12 in the inner and south rows, again whatever the module position.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.08, 0.01, 0.13, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.12, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.08, 0.01, 0.12, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.08, 0.01, 0.12, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.08, 0.01, 0.12, 0.14))
            ' The Randzone last values, 0.14, equal the Nordecke fourth value. Its first value,
            ' 0.07, is one step below Nordecke's 0.08.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.07, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.07, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.07, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.1, 0.1))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.1, 0.1))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.1, 0.1))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.1, 0.1))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.1, 0.1))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.1, 0.1))
            ' At tilt 15 the Innerezone keeps 0.05, 0.01, 0.09, 0.09 from this block through 192
            ' hooks.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))

            ' Zwischenzone and Innerezone are identical here, with 0.03, 0.01, 0.09, 0.09 in all
            ' twelve rows. These are the same values as the Innerezone at 48 hooks and tilt 10.
            ' Randzone is 0.04, 0.01, 0.12, 0.12 throughout.
            neigung = 10
            anzahlDachhaken = 96
            ' Only the first Nordecke row keeps 0.14, 0.14; the other five are 0.13, 0.13. This
            ' first row and the first value 0.05 are unchanged from 48 hooks at the same tilt.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.14, 0.14))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.13, 0.13))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.13, 0.13))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.13, 0.13))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.13, 0.13))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.13, 0.13))
            ' The Randzone drops from 0.05, 0.15, 0.15 at 48 hooks to 0.04, 0.12, 0.12.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.04, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.04, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.04, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.04, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.04, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.04, 0.01, 0.12, 0.12))
            ' The Zwischenzone third value goes from 0.1 to 0.09 while its first value stays at
            ' 0.03. That gives it the same numbers as the Innerezone.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))

            ' The Nordecke first coefficient is 0.07 in every row. Its last two values are 0.12,
            ' except in the first row, which has 0.13. Randzone is 0.06, 0.01, 0.12, 0.12
            ' throughout, and Zwischenzone and Innerezone are both 0.05, 0.01, 0.09, 0.09.
            neigung = 15
            ' Against tilt 10 at 96 hooks, the first values go 0.05 to 0.07, 0.04 to 0.06 and 0.03
            ' to 0.05. The Nordecke last values fall by 0.01, while the Randzone, Zwischenzone and
            ' Innerezone keep theirs.
            anzahlDachhaken = 96
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.13, 0.13))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.07, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.07, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.07, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.07, 0.01, 0.12, 0.12))
            ' The Randzone third value, 0.12, equals that of five of the six Nordecke rows. At
            ' this hook count the two zones differ mainly in the first value, 0.06 against 0.07.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.06, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.06, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.06, 0.01, 0.12, 0.12))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.06, 0.01, 0.12, 0.12))
            ' Here the Zwischenzone reaches the tilt-15 Innerezone values, 0.05, 0.09, 0.09. At 48
            ' hooks it still had 0.1, 0.1.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))

            ' All 24 rows are identical at 0.03, 0.01, 0.09, 0.09, so zone, row and module
            ' position make no difference at this hook count.
            neigung = 10
            ' Against 96 hooks, the Nordecke first value falls from 0.05 to 0.03 and its third
            ' from 0.13 or 0.14 to 0.09. The Randzone falls from 0.04, 0.12 to 0.03, 0.09.
            anzahlDachhaken = 192
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            ' The Randzone third value falls from 0.12 to 0.09 between 96 and 192 hooks at tilt
            ' 10. Outside the corner zone, that is the largest change between these two blocks.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            ' The Zwischenzone and Innerezone rows are unchanged from 96 hooks; only the Nordecke
            ' and Randzone rows differ between the two blocks.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.03, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.03, 0.01, 0.09, 0.09))

            ' All 24 rows are 0.05, 0.01, 0.09, 0.09. They differ from tilt 10 at 192 hooks only
            ' in the first coefficient.
            neigung = 15
            ' Against tilt 15 at 96 hooks, the Nordecke falls from 0.07 with 0.12 or 0.13 to 0.05,
            ' 0.09, 0.09. The Randzone falls from 0.06, 0.12 to 0.05, 0.09, and the Zwischenzone
            ' and Innerezone stay the same.
            anzahlDachhaken = 192
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Nordecke, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Randzone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Zwischenzone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.ErsteUndZweiteNordreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Innerereihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.ErstesBisViertesModul, 0.05, 0.01, 0.09, 0.09))
            ' In the Innerezone the first value differs by exactly 0.02 between tilt 15 and tilt
            ' 10 (0.05 against 0.03) at 48, 96 and 192 hooks. The last two values are identical at
            ' both tilts in those blocks.
            kraftbeiwerte.Add(New Kraftbeiwerte(neigung, anzahlDachhaken, Zone.Innerezone, Reihe.Südreihe, Modul.InnereModule, 0.05, 0.01, 0.09, 0.09))

        Else
            ' This is the stored list itself, not a copy. Rows a caller adds, removes or changes
            ' in it show up in every later call.
            kraftbeiwerte = m_KraftbeiwerteTritonSued
        End If

        ' The result is either the freshly built 384-row list or the stored one. Nothing is never
        ' returned, because the Else branch runs only when the field is set.
        Return kraftbeiwerte
    End Function
#End Region

End Class
End Namespace
