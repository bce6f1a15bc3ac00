' Compares two lists of roof drawing data for equality without regard to element order, with one
' overload for each element type in Dachzeichnung.Data. Every overload runs the same steps. It
' treats two Nothing lists as equal and exactly one Nothing as unequal, then rejects lists of
' different lengths. It then pairs each element of the first list with a distinct, not yet claimed
' element of the second list, using that type's shared Equals(a, b). Lists match when the elements
' of both are equal as multisets, so duplicates must appear equally often on both sides.
Imports Galnelio.Dachzeichnung
Namespace Global.Galnelio.Zeichnung.Helper

    Public Module Compare
        ''' <summary>
        ''' Order-insensitive comparison for Dachobjekt lists. It is true when each element of
        ''' p_list1 can be given its own equal partner in p_list2. Partners are taken greedily: the
        ''' first unclaimed equal element wins, and no earlier pairing is revisited.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.Dachobjekt), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.Dachobjekt)) As Boolean
            ' The three branches cover every case where a list is Nothing, so the Count access
            ' below only runs when both lists exist. And evaluates both sides here, which is
            ' harmless because Is Nothing cannot throw.
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            ' Equal counts make the pairing complete. Each element of p_list1 claims a different
            ' element of p_list2, so a full match of n elements uses up all n elements of p_list2
            ' and none are left over.
            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            ' Holds the p_list2 elements already paired, so one element cannot satisfy two
            ' duplicates. Example: p_list1 = [A, A] and p_list2 = [A, B], with B unequal to A. The
            ' first A claims p_list2(0). The second A skips it, fails against B, and the result is
            ' False. Without this list the result would be True.
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.Dachobjekt In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.Dachobjekt In p_list2
                    ' Skipping claimed elements relies on ArrayList.IndexOf, which tests with the
                    ' element's instance Equals. The match itself uses the shared
                    ' Dachobjekt.Equals(a, b). Both checks must pass before the element is
                    ' claimed.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.Dachobjekt.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                ' One unpaired element is enough to decide the result, so the remaining elements
                ' are not examined.
                If Not found Then
                    Return False
                End If
            Next

            ' Reached when every element found a partner. Two empty lists also end here and
            ' compare equal, because the loop never runs.
            Return True
        End Function

        ''' <summary>
        ''' Shadow overload. It uses the same null, count and pairing steps, with Shadow.Equals(a,
        ''' b) deciding when two shadows match.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.Shadow), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.Shadow)) As Boolean
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.Shadow In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.Shadow In p_list2
                    ' A shadow already claimed by an earlier element of p_list1 is passed over
                    ' even if it is equal. Two equal shadows in p_list1 therefore need two equal
                    ' shadows in p_list2.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.Shadow.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                ' Leaves as soon as any shadow has no remaining equal partner.
                If Not found Then
                    Return False
                End If
            Next

            Return True
        End Function

        ''' <summary>
        ''' Item overload. It compares item lists as multisets, using Item.Equals(a, b) for each
        ''' candidate pair.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.Item), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.Item)) As Boolean
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.Item In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.Item In p_list2
                    ' Scans p_list2 from the start for each item. With n items this costs up to n
                    ' squared comparisons, plus the IndexOf scans of addedIndex.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.Item.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                If Not found Then
                    Return False
                End If
            Next

            ' True only after each item in p_list1 has claimed a distinct equal item in p_list2.
            Return True
        End Function

        ''' <summary>
        ''' Modulfield overload. The steps match the overloads above, and Modulfield.Equals(a, b)
        ''' decides equality of two fields.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.Modulfield), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.Modulfield)) As Boolean
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.Modulfield In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.Modulfield In p_list2
                    ' Exit For stops at the first unclaimed equal field, so at most one p_list2
                    ' field is claimed for each p_list1 field.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.Modulfield.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                ' A field without a partner makes the lists unequal, regardless of the order of
                ' the remaining fields.
                If Not found Then
                    Return False
                End If
            Next

            Return True
        End Function

        ''' <summary>
        ''' PVModul overload. It compares module lists independent of their order, so [M1, M2]
        ''' equals [M2, M1] when each module equals its counterpart.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.PVModul), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.PVModul)) As Boolean
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.PVModul In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.PVModul In p_list2
                    ' Modules are matched by PVModul.Equals(a, b), and a claimed module cannot be
                    ' paired again.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.PVModul.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                If Not found Then
                    Return False
                End If
            Next

            ' Every module found its own partner and the counts are equal, so both lists contain
            ' the same modules.
            Return True
        End Function

        ''' <summary>
        ''' Dachkonstruktion overload. It uses the same null handling, length check and one-to-one
        ''' pairing, applied to roof constructions.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.Dachkonstruktion), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.Dachkonstruktion)) As Boolean
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.Dachkonstruktion In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.Dachkonstruktion In p_list2
                    ' Equality of two constructions is decided entirely by
                    ' Dachkonstruktion.Equals(a, b). Any change there changes this result too.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.Dachkonstruktion.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                If Not found Then
                    Return False
                End If
            Next

            ' Reached only when all constructions were paired one-to-one.
            Return True
        End Function

        ''' <summary>
        ''' RafterPoint overload. Point order is ignored, so the same points listed in a different
        ''' sequence still compare equal.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.RafterPoint), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.RafterPoint)) As Boolean
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.RafterPoint In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.RafterPoint In p_list2
                    ' Two points count as matching under RafterPoint.Equals(a, b). A point already
                    ' claimed is skipped, so repeated points must repeat equally often in both
                    ' lists.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.RafterPoint.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                If Not found Then
                    Return False
                End If
            Next

            ' True once each rafter point has a distinct partner.
            Return True
        End Function

        ''' <summary>
        ''' Rail overload. It follows the same pairing steps, with Rail.Equals(a, b) as the test.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.Rail), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.Rail)) As Boolean
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.Rail In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.Rail In p_list2
                    ' The greedy choice takes the first unclaimed equal rail. A later rail in
                    ' p_list1 can only use the rails that are still free.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.Rail.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                If Not found Then
                    Return False
                End If
            Next

            ' All rails paired, so the lists are equal as multisets.
            Return True
        End Function

        ''' <summary>
        ''' RoofPoint overload. It compares roof point lists regardless of order, with the same
        ''' Nothing and length rules.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.RoofPoint), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.RoofPoint)) As Boolean
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.RoofPoint In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.RoofPoint In p_list2
                    ' Matching uses RoofPoint.Equals(a, b). The addedIndex check keeps the pairing
                    ' one-to-one.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.RoofPoint.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                If Not found Then
                    Return False
                End If
            Next

            ' Every roof point in p_list1 has its own equal point in p_list2.
            Return True
        End Function

        ''' <summary>
        ''' Buegel overload. It uses the same order-insensitive pairing, with Buegel.Equals(a, b)
        ''' deciding each match.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.Buegel), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.Buegel)) As Boolean
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.Buegel In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.Buegel In p_list2
                    ' An element claimed once is excluded from later searches, so duplicates must
                    ' be balanced across both lists.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.Buegel.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                If Not found Then
                    Return False
                End If
            Next

            ' True once each Buegel element of p_list1 has been paired.
            Return True
        End Function

        ''' <summary>
        ''' Verblechung overload. It uses the same null, count and one-to-one pairing steps as every
        ''' other overload in this module.
        ''' </summary>
        Public Function Equals(ByVal p_list1 As Generic.List(Of Dachzeichnung.Data.Verblechung), ByVal p_list2 As Generic.List(Of Dachzeichnung.Data.Verblechung)) As Boolean
            If p_list1 Is Nothing And p_list2 Is Nothing Then
                Return True
            ElseIf p_list1 Is Nothing And Not p_list2 Is Nothing Then
                Return False
            ElseIf Not p_list1 Is Nothing And p_list2 Is Nothing Then
                Return False
            End If

            If p_list1.Count <> p_list2.Count Then
                Return False
            End If

            Dim Counter As Boolean = False
            Dim found As Boolean = False
            Dim addedIndex As New ArrayList
            For Each objList1 As Dachzeichnung.Data.Verblechung In p_list1
                found = False
                For Each objList2 As Dachzeichnung.Data.Verblechung In p_list2
                    ' Verblechung.Equals(a, b) decides each match, and only elements not yet
                    ' claimed are considered.
                    If Not addedIndex.IndexOf(objList2) >= 0 AndAlso Dachzeichnung.Data.Verblechung.Equals(objList1, objList2) Then
                        found = True
                        addedIndex.Add(objList2)
                        Exit For
                    End If
                Next
                If Not found Then
                    Return False
                End If
            Next

            ' All elements were paired and the counts are equal, so the two lists hold the same
            ' elements.
            Return True
        End Function
    End Module
End Namespace
