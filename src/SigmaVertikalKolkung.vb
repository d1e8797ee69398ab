''' <summary>
''' Builds seven per-entry vertical stress vectors from the shared soil and pile value lists, once
''' for deformation and once for bearing capacity, with optional Kolk reduction. Item 0 always comes
''' from soil items 0 and 4. With Kolkeffekt, item 1 uses only entries beyond the global Kolk depth
''' and item 3 only entries beyond global plus local depth. Item 4 rescales item 3 and caps it by
''' item 1. Item 5 accumulates soil item 0, and item 6 offsets item 5 by the Kolk depths.
''' getSigmavVector and getKolkFaktorVector each pick from a returned list.
''' </summary>
Module SigmaVertikalKolkung
	''' <summary>
	''' Deformation variant: reads the Verformung lists, and item 6 subtracts both the global and
	''' the local Kolk depth.
	''' </summary>
	Public Function getSigmaVertikalKolkungVerformung() As List(Of Vector)
		Dim vectorSigmav As List(Of Vector) = New List(Of Vector)
		Dim kennwerteBoden As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
		Dim kennwertePfahl As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
		Dim schichtDaten As Bodenschicht = PROJEKTNEW.Eingabedaten.Bodenschicht
		Dim schichtGlobal As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenGlobalKolk
		Dim schichtLokal As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenLokalKolk
		Dim i_lokal As Integer = 0

		For i = 0 To 6
			vectorSigmav.Add(New Vector(kennwerteBoden.Item(0).Count))
		Next

		vectorSigmav.Item(5).replaceVector(kennwerteBoden.Item(0))
		vectorSigmav.Item(5).accumulationVector()

		'gamma * rs
		For i = 0 To vectorSigmav.Item(0).length - 1
			' For example, item 5 of 5 with global 1 and local 2 gives 2 in item 6, while 2.5
			' gives 0.
			If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt AndAlso vectorSigmav.Item(5).getElement(i) <= schichtGlobal + schichtLokal Then
				vectorSigmav.Item(6).setElement(0.0, i)
			ElseIf PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt Then
				vectorSigmav.Item(6).setElement(vectorSigmav.Item(5).getElement(i) - schichtGlobal - schichtLokal, i)
			Else
				vectorSigmav.Item(6).setElement(vectorSigmav.Item(5).getElement(i), i)
			End If
		Next

		'gamma' * rs
		vectorSigmav.Item(0).replaceVector(kennwerteBoden.Item(0))
		vectorSigmav.Item(0).multiplicationVector(kennwerteBoden.Item(4))
		vectorSigmav.Item(0).accumulationVector()

		' Item 2 is raised by 1 before any Kolk handling. Without Kolkeffekt nothing else touches
		' it, and getKolkFaktorVector returns it as is.
		vectorSigmav.Item(2).addConstante(1.0)

		'u=1 und s=1
		If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt Then
			'u berechnen
			For i = 0 To kennwertePfahl.Item(0).Count - 1
				' Marks with 1 the entries whose pile item 0 exceeds the global Kolk depth. The
				' loop runs over pile item 0, so that vector must not have more entries than the
				' vectors sized from soil item 0.
				If kennwertePfahl.Item(0).getElement(i) > schichtDaten.bodenGlobalKolk Then
					vectorSigmav.Item(1).setElement(1.0, i)
				End If
			Next

			' Marked entries carry their product of soil items 0 and 4 into the accumulation of
			' item 1.
			vectorSigmav.Item(1).multiplicationVector(kennwerteBoden.Item(0))
			vectorSigmav.Item(1).multiplicationVector(kennwerteBoden.Item(4))
			vectorSigmav.Item(1).accumulationVector()

			'si berechnen (Vektor s mit lokaler Kolktiefe)
			For i = 0 To kennwertePfahl.Item(0).Count - 1
				' Zeros item 2 at each entry within global plus local Kolk depth. Item 3 is then
				' weighted by item 2, just as item 1 is weighted by its marks.
				If kennwertePfahl.Item(0).getElement(i) <= schichtDaten.bodenGlobalKolk + schichtDaten.bodenLokalKolk Then
					vectorSigmav.Item(2).setElement(0.0, i)
				End If
			Next

			vectorSigmav.Item(3).replaceVector(vectorSigmav.Item(2))
			vectorSigmav.Item(3).multiplicationVector(kennwerteBoden.Item(0))
			vectorSigmav.Item(3).multiplicationVector(kennwerteBoden.Item(4))
			vectorSigmav.Item(3).accumulationVector()

			'Spalte C
			If PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = False Then
				' Finds the first entry beyond the limit depth, or stops after the last entry.
				' The entry before it is read below.
				Do Until i_lokal >= kennwertePfahl.Item(0).Count OrElse kennwertePfahl.Item(0).getElement(i_lokal) > schichtDaten.bodenGrenztiefe + schichtDaten.bodenGlobalKolk
					i_lokal += 1
				Loop
			ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = True Then
				' With bodenKolkniveau set, the limit also includes the local Kolk depth. i_lokal
				' stays 0 if the first entry already lies beyond the limit.
				Do Until i_lokal >= kennwertePfahl.Item(0).Count OrElse kennwertePfahl.Item(0).getElement(i_lokal) > schichtDaten.bodenGrenztiefe + schichtDaten.bodenGlobalKolk + schichtDaten.bodenLokalKolk
					i_lokal += 1
				Loop
			End If

			'[10]=[6]*(s*1/1)
			vectorSigmav.Item(4).replaceVector(vectorSigmav.Item(3))
			' Scales item 3 so that it equals item 1 at the last entry not beyond the limit.
			' Example: 40 there against 50 in item 1 gives a factor of 1.25. A zero there, or no
			' such entry, leaves item 3 unscaled.
			If i_lokal > 0 AndAlso vectorSigmav.Item(3).getElement(i_lokal - 1) <> 0.0 Then
				vectorSigmav.Item(4).multiplicationConstante(vectorSigmav.Item(1).getElement(i_lokal - 1) / vectorSigmav.Item(3).getElement(i_lokal - 1))
			End If

			For i = 0 To kennwertePfahl.Item(0).Count - 1
				' Caps item 4 by item 1 entry by entry, so the rescaled values never exceed item
				' 1; for example, 60 against 55 keeps 55.
				vectorSigmav.Item(4).setElement(Math.Min(vectorSigmav.Item(1).getElement(i), vectorSigmav.Item(4).getElement(i)), i)
			Next
		End If

		For i = 0 To vectorSigmav.Count - 1
			' Rounding to GenauigkeitDis covers all seven items, including items 2 and 5.
			vectorSigmav.Item(i).roundVector(PROJEKTNEW.Berechnung.GenauigkeitDis)
		Next

		Return vectorSigmav
	End Function
	''' <summary>
	''' Bearing capacity variant: the same steps over the Tragfaehigkeit lists. Here item 6
	''' subtracts only the global Kolk depth, and sizes come from length rather than Count.
	''' </summary>
	Public Function getSigmaVertikalKolkungTragfaehigkeit() As List(Of Vector)
		Dim vectorSigmav As List(Of Vector) = New List(Of Vector)
		Dim kennwerteBoden As List(Of Vector) = PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
		Dim kennwertePfahl As List(Of Vector) = PROJEKTNEW.Berechnung.TragfaehigkeitPfahlKennwerte
		Dim schichtDaten As Bodenschicht = PROJEKTNEW.Eingabedaten.Bodenschicht
		Dim i_lokal As Integer = 0

		For i = 0 To 6
			vectorSigmav.Add(New Vector(kennwerteBoden.Item(0).length))
		Next

		vectorSigmav.Item(5).replaceVector(kennwerteBoden.Item(0))
		vectorSigmav.Item(5).accumulationVector()

		'gamma * rs
		For i = 0 To vectorSigmav.Item(0).length - 1
			' For example, item 5 of 3 with global depth 1 gives 2, while 0.8 gives 0.
			If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt AndAlso vectorSigmav.Item(5).getElement(i) <= PROJEKTNEW.Eingabedaten.Bodenschicht.bodenGlobalKolk Then
				vectorSigmav.Item(6).setElement(0.0, i)
			ElseIf PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt Then
				vectorSigmav.Item(6).setElement(vectorSigmav.Item(5).getElement(i) - PROJEKTNEW.Eingabedaten.Bodenschicht.bodenGlobalKolk, i)
			Else
				vectorSigmav.Item(6).setElement(vectorSigmav.Item(5).getElement(i), i)
			End If
		Next

		'gamma' * rs
		vectorSigmav.Item(0).replaceVector(kennwerteBoden.Item(0))
		vectorSigmav.Item(0).multiplicationVector(kennwerteBoden.Item(4))
		vectorSigmav.Item(0).accumulationVector()

		vectorSigmav.Item(2).addConstante(1.0)

		'u=1 und s=1
		If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt Then
			'u berechnen
			For i = 0 To kennwertePfahl.Item(0).length - 1
				If kennwertePfahl.Item(0).getElement(i) > schichtDaten.bodenGlobalKolk Then
					vectorSigmav.Item(1).setElement(1.0, i)
				End If
			Next

			vectorSigmav.Item(1).multiplicationVector(kennwerteBoden.Item(0))
			vectorSigmav.Item(1).multiplicationVector(kennwerteBoden.Item(4))
			vectorSigmav.Item(1).accumulationVector()

			'si berechnen (Vektor s mit lokaler Kolktiefe)
			For i = 0 To kennwertePfahl.Item(0).length - 1
				If kennwertePfahl.Item(0).getElement(i) <= schichtDaten.bodenGlobalKolk + schichtDaten.bodenLokalKolk Then
					vectorSigmav.Item(2).setElement(0.0, i)
				End If
			Next

			vectorSigmav.Item(3).replaceVector(vectorSigmav.Item(2))
			vectorSigmav.Item(3).multiplicationVector(kennwerteBoden.Item(0))
			vectorSigmav.Item(3).multiplicationVector(kennwerteBoden.Item(4))
			vectorSigmav.Item(3).accumulationVector()

			'Spalte C
			If PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = False Then
				Do Until i_lokal >= kennwertePfahl.Item(0).Count OrElse kennwertePfahl.Item(0).getElement(i_lokal) > schichtDaten.bodenGrenztiefe + schichtDaten.bodenGlobalKolk
					i_lokal += 1
				Loop
			ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.bodenKolkniveau = True Then
				Do Until i_lokal >= kennwertePfahl.Item(0).Count OrElse kennwertePfahl.Item(0).getElement(i_lokal) > schichtDaten.bodenGrenztiefe + schichtDaten.bodenGlobalKolk + schichtDaten.bodenLokalKolk
					i_lokal += 1
				Loop
			End If

			'[10]=[6]*(s*1/1)
			vectorSigmav.Item(4).replaceVector(vectorSigmav.Item(3))
			' Same rescaling as in the deformation variant. It is skipped when i_lokal is 0 or the
			' reference entry of item 3 is zero.
			If i_lokal > 0 AndAlso vectorSigmav.Item(3).getElement(i_lokal - 1) <> 0.0 Then
				vectorSigmav.Item(4).multiplicationConstante(vectorSigmav.Item(1).getElement(i_lokal - 1) / vectorSigmav.Item(3).getElement(i_lokal - 1))
			End If

			For i = 0 To kennwertePfahl.Item(0).length - 1
				vectorSigmav.Item(4).setElement(Math.Min(vectorSigmav.Item(1).getElement(i), vectorSigmav.Item(4).getElement(i)), i)
			Next
		End If

		For i = 0 To vectorSigmav.Count - 1
			vectorSigmav.Item(i).roundVector(PROJEKTNEW.Berechnung.GenauigkeitDis)
		Next

		Return vectorSigmav
	End Function

	''' <summary>
	''' Fills a new vector from item 4 with Kolkeffekt, otherwise from item 0. Its length follows
	''' item 4, which matches item 0 because all seven items are created with one size.
	''' </summary>
	Public Function getSigmavVector(vectorSigmav As List(Of Vector)) As Vector
		Dim sigmav As Vector = New Vector(vectorSigmav.Item(4).Count)

		If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt Then
			sigmav.replaceVector(vectorSigmav.Item(4))
		Else
			sigmav.replaceVector(vectorSigmav.Item(0))
		End If

		Return sigmav
	End Function
	''' <summary>
	''' Fills a new vector from item 2, which is 1 plus its start value outside the Kolk zone and
	''' zero inside it when Kolkeffekt is on.
	''' </summary>
	Public Function getKolkFaktorVector(vectorSigmav As List(Of Vector)) As Vector
		Dim KolkFaktorVector As Vector = New Vector(vectorSigmav.Item(4).Count)
		Dim PROJEKTNEWBerechnung As Berechnung = PROJEKTNEW.Berechnung

		KolkFaktorVector.replaceVector(vectorSigmav.Item(2))

		Return KolkFaktorVector
	End Function
End Module
