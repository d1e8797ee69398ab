''' <summary>
''' Supplies the pile finite element calculation with per-segment products of pile values, node
''' spring lengths and splitters for the solution vector. getEA, getEI and getGA read the shared
''' lists in PROJEKTNEW.Berechnung, so those lists must be filled before these methods are called.
''' The 6X6 helpers assume three values per node (u, y, beta) and the 4X4 helpers assume two (y,
''' beta). In both, element j spans nodes j and j+1, so neighbouring element slices share one node's
''' values.
''' </summary>
Module FiniteElemente
	''' <summary>
	''' Multiplies pile items 10 and 7 entry by entry, starting at index 1. For example, 5 entries
	''' in soil item 0 give 4 values, for indices 1 to 4.
	''' </summary>
	Public Function getEA() As List(Of Double)
		Dim EA As List(Of Double) = New List(Of Double)
		Dim kennwertePfahl As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
		Dim kennwerteBoden As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
		Dim e As Vector = kennwertePfahl.Item(7)
		Dim a As Vector = kennwertePfahl.Item(10)

		For i As Integer = 1 To kennwerteBoden.Item(0).Count - 1
			EA.Add(a.getElement(i) * e.getElement(i))
		Next

		Return EA
	End Function
	''' <summary>
	''' Uses the same indexing as getEA, with pile items 10 and 9.
	''' </summary>
	Public Function getEI() As List(Of Double)
		Dim EI As List(Of Double) = New List(Of Double)
		Dim kennwertePfahl As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
		Dim kennwerteBoden As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
		Dim Dpr As Vector = kennwertePfahl.Item(9)
		Dim Pp As Vector = kennwertePfahl.Item(10)

		For i As Integer = 1 To kennwerteBoden.Item(0).Count - 1
			EI.Add(Pp.getElement(i) * Dpr.getElement(i))
		Next

		Return EI
	End Function
	''' <summary>
	''' Uses the same indexing as getEA, with pile items 13 and 7.
	''' </summary>
	Public Function getGA() As List(Of Double)
		Dim GA As List(Of Double) = New List(Of Double)
		Dim kennwertePfahl As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
		Dim kennwerteBoden As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
		Dim GrundflachePfahl As Vector = kennwertePfahl.Item(13)
		Dim e As Vector = kennwertePfahl.Item(7)

		For i As Integer = 1 To kennwerteBoden.Item(0).Count - 1
			GA.Add(GrundflachePfahl.getElement(i) * e.getElement(i))
		Next

		Return GA
	End Function
	''' <summary>
	''' Spreads n element lengths onto n+1 nodes. Each end node gets half of its one element, and
	''' each inner node gets half of each neighbour. For example, lengths 2 and 4 give 1, 3 and 2,
	''' which still sum to 6.
	''' </summary>
	Public Function getleFeder(ByVal leVector As Vector) As Vector
		Dim leFederVecor As Vector = New Vector(leVector.Count + 1)

		For i = 0 To leVector.Count
			If i = 0 Then
				leFederVecor.setElement(leVector.getElement(0) / 2, i)
			ElseIf i = leVector.Count Then
				leFederVecor.setElement(leVector.getElement(leVector.Count - 1) / 2, i)
			Else
				leFederVecor.setElement((leVector.getElement(i - 1) + leVector.getElement(i)) / 2, i)
			End If
		Next

		Return leFederVecor
	End Function
	''' <summary>
	''' Entry 3*i is node i's first value, and getY6X6 and getBeta6X6 read offsets 1 and 2 the same
	''' way. For example, nine entries give three nodes.
	''' </summary>
	Public Function getU6X6(ByVal erg As Vector) As Vector
		Dim u As Vector = New Vector(CInt(erg.length / 3))

		For i As Integer = 0 To CInt(erg.length / 3 - 1)
			u.setElement(erg.getElement(i * 3), i)
		Next

		Return u
	End Function
	Public Function getY6X6(ByVal erg As Vector) As Vector
		Dim y As Vector = New Vector(CInt(erg.length / 3))

		For i As Integer = 0 To CInt(erg.length / 3 - 1)
			y.setElement(erg.getElement(i * 3 + 1), i)
		Next

		Return y
	End Function
	Public Function getBeta6X6(ByVal erg As Vector) As Vector
		Dim beta As Vector = New Vector(CInt(erg.length / 3))

		For i As Integer = 0 To CInt(erg.length / 3 - 1)
			beta.setElement(erg.getElement(i * 3 + 2), i)
		Next

		Return beta
	End Function
	''' <summary>
	''' Only the last entry is written: the negated product of the last qb and the last u. So only
	''' the final node receives a value.
	''' </summary>
	Public Function getFqb6X6(ByVal u As Vector, ByVal qb As Vector) As Vector
		Dim fqb As Vector = New Vector(u.length)

		fqb.setElement(-qb.getElement(qb.length - 1) * u.getElement(u.length - 1), fqb.length - 1)

		Return fqb
	End Function
	''' <summary>
	''' Negated entry-wise product, so ka needs at least as many entries as u. getFy6X6 and getFy4X4
	''' work the same way with y and kl.
	''' </summary>
	Public Function getFu6X6(ByVal u As Vector, ByVal ka As Vector, ByVal fqb As Vector) As Vector
		Dim Fu As Vector = New Vector(u.length)

		For i = 0 To u.length - 1
			Fu.setElement(-u.getElement(i) * ka.getElement(i), i)
		Next

		Return Fu
	End Function
	Public Function getFy6X6(ByVal y As Vector, ByVal kl As Vector) As Vector
		Dim Fy As Vector = New Vector(y.length)

		For i = 0 To y.length - 1
			Fy.setElement(-y.getElement(i) * kl.getElement(i), i)
		Next

		Return Fy
	End Function
	Public Function getElemList6X6(ByVal leVector As Vector) As List(Of Vector)
		Dim elemList As List(Of Vector) = New List(Of Vector)

		For i = 0 To leVector.Count - 1
			elemList.Add(New Vector(6))
		Next

		Return elemList
	End Function
	''' <summary>
	''' Element j takes six entries starting at 3*j: node j's three values, then node j+1's. For
	''' example, j=2 reads entries 6 to 11, so erg_total needs at least 3*j+6 entries.
	''' </summary>
	Public Function getErgElem6X6(ByVal j As Integer, ByVal erg_total As Vector) As Vector
		Dim erg_elem As Vector = New Vector(6)

		erg_elem.setElement(erg_total.getElement(j * 3 + 0), 0)
		erg_elem.setElement(erg_total.getElement(j * 3 + 1), 1)
		erg_elem.setElement(erg_total.getElement(j * 3 + 2), 2)
		erg_elem.setElement(erg_total.getElement(j * 3 + 3), 3)
		erg_elem.setElement(erg_total.getElement(j * 3 + 4), 4)
		erg_elem.setElement(erg_total.getElement(j * 3 + 5), 5)

		Return erg_elem
	End Function
	''' <summary>
	''' Two values per node: even entries are read here, odd ones in getBeta4X4.
	''' </summary>
	Public Function getY4X4(ByVal erg As Vector) As Vector
		Dim y As Vector = New Vector(CInt(erg.length / 2))

		For i As Integer = 0 To CInt(erg.length / 2 - 1)
			y.setElement(erg.getElement(i * 2), i)
		Next

		Return y
	End Function
	Public Function getBeta4X4(ByVal erg As Vector) As Vector
		Dim beta As Vector = New Vector(CInt(erg.length / 2))

		For i As Integer = 0 To CInt(erg.length / 2 - 1)
			beta.setElement(erg.getElement(i * 2 + 1), i)
		Next

		Return beta
	End Function
	Public Function getFy4X4(ByVal y As Vector, ByVal kl As Vector) As Vector
		Dim Fy As Vector = New Vector(y.length)

		For i = 0 To y.length - 1
			Fy.setElement(-y.getElement(i) * kl.getElement(i), i)
		Next

		Return Fy
	End Function
	Public Function getElemList4X4(ByVal leVector As Vector) As List(Of Vector)
		Dim elemList As List(Of Vector) = New List(Of Vector)

		For i = 0 To leVector.Count - 1
			elemList.Add(New Vector(4))
		Next

		Return elemList
	End Function
	''' <summary>
	''' Element j takes four entries starting at 2*j; for example, j=2 reads entries 4 to 7.
	''' </summary>
	Public Function getErgElem4X4(ByVal j As Integer, ByVal erg_total As Vector) As Vector
		Dim erg_elem As Vector = New Vector(4)

		erg_elem.setElement(erg_total.getElement(j * 2 + 0), 0)
		erg_elem.setElement(erg_total.getElement(j * 2 + 1), 1)
		erg_elem.setElement(erg_total.getElement(j * 2 + 2), 2)
		erg_elem.setElement(erg_total.getElement(j * 2 + 3), 3)

		Return erg_elem
	End Function
End Module
