' Keeps per-layer soil data and the load-case collections in step with the input grids. In the
' Bodenschicht part, each soil layer is one index across seven parallel lists. Each layer's top
' depth and thickness are derived from the bottom depths, and the top depths are written back into
' whichever grid tab is visible. Eingabedaten is a serializable container that holds every input
' section. FaelleBelastung and FaelleGrenzzustand send checking, saving, grid refresh and row
' edits to their axial and lateral sub-collections, choosing which ones from option flags read
' from the global PROJEKTNEW project at call time. Row add, insert and delete touch both
' sub-collections, so their row counts stay equal.
Partial Public Class Bodenschicht

    ''' <summary>
    ''' Recomputes top depth and thickness for every layer, in index order. The order matters
    ''' because each layer's top is taken from the layer above it. Call this after bottom depths
    ''' change so that bodenOT and bodenS stay consistent with bodenUT.
    ''' </summary>
    Sub ErgaenzungBodenCell()
        For i As Integer = 0 To bodenOT.Count - 1
            ErgaenzungBodenCellZeile(i)
        Next
    End Sub

    ''' <summary>
    ''' Derives one layer's top depth from its neighbour and its thickness from its own bottom.
    ''' Example: bodenUT = {2.5, 6.0} gives tops {0, 2.5} and thicknesses {2.5, 3.5}. A NaN bottom
    ''' depth (an unfilled row) carries through as a NaN thickness.
    ''' </summary>
    Sub ErgaenzungBodenCellZeile(ByVal SchichtNummer As Integer)
        ' The first layer always starts at depth 0, whatever was stored before.
        If (SchichtNummer = 0) Then
            bodenOT(0) = 0
        ElseIf (SchichtNummer >= 0) Then
            ' Every later layer starts where the previous layer ends, so layers stack without gaps
            ' or overlaps.
            bodenOT(SchichtNummer) = bodenUT(SchichtNummer - 1)
        Else
            bodenOT(SchichtNummer) = Double.NaN
        End If

        ' Thickness is bottom minus top. It comes out negative if a bottom depth lies above the
        ' layer's top, and nothing here rejects that.
        bodenS(SchichtNummer) = bodenUT(SchichtNummer) - bodenOT(SchichtNummer)
    End Sub

    ''' <summary>
    ''' Pushes every layer's top depth into the grid of the currently selected input tab, one row
    ''' per layer index. The grid is expected to have at least as many rows as bodenOT has entries.
    ''' </summary>
    Sub aktualisierenBodenCellErgaenzung(ByVal EingabeForm As ProjektMaske)
        For zeilenNr As Integer = 0 To bodenOT.Count - 1
            aktualisierenBodenCellZeileErgaenzung(EingabeForm, zeilenNr)
        Next
    End Sub

    ''' <summary>
    ''' Writes one layer's top depth into column 2 of the grid on the selected tab. If
    ''' aktualisierenFormat1 reports failure, a critical message is shown through
    ''' AnalyseBeschreibung. The two tab checks are independent, but only one tab can be selected,
    ''' so at most one grid is updated. When neither tab is selected, nothing happens.
    ''' </summary>
    Sub aktualisierenBodenCellZeileErgaenzung(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer)
        ' The language flag is read once and chooses between the German and English message text.
        ' True selects German.
        Dim deutsch As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' The INPUT2 tab shows the layers in DataGridView3. Both tabs use column 2 and the same
        ' row index as the list index.
        If (EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2) Then
            If Not aktualisierenFormat1(bodenOT, EingabeForm.DataGridView3.Item(2, SchichtNummer), SchichtNummer) Then
                If (deutsch) Then
                    AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
        End If

        ' The INPUT3 tab shows the same bodenOT values in DataGridView4.
        If (EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3) Then
            If Not aktualisierenFormat1(bodenOT, EingabeForm.DataGridView4.Item(2, SchichtNummer), SchichtNummer) Then
                If (deutsch) Then
                    AnalyseBeschreibung(EingabeForm, "Die Tiefe O.K. wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The top depth was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends one empty layer to all seven lists together. Each list must gain an entry so that
    ''' one index still means the same layer everywhere. NaN marks every value of the new layer as
    ''' not yet entered.
    ''' </summary>
    Sub addBodenZeile()
        bodenOT.Add(Double.NaN)
        bodenUT.Add(Double.NaN)
        bodenS.Add(Double.NaN)
        bodenGamma.Add(Double.NaN)
        bodenPhi.Add(Double.NaN)
        bodenCukOben.Add(Double.NaN)
        bodenCukUnten.Add(Double.NaN)
    End Sub

    ''' <summary>
    ''' Inserts an empty layer at the given position in all seven lists, so later layers shift down
    ''' by one index. Because tops are derived from the layer above, ErgaenzungBodenCell must run
    ''' again afterwards.
    ''' </summary>
    Sub insertBodenZeile(ByVal Count As Integer)
        bodenOT.Insert(Count, Double.NaN)
        bodenUT.Insert(Count, Double.NaN)
        bodenS.Insert(Count, Double.NaN)
        bodenGamma.Insert(Count, Double.NaN)
        bodenPhi.Insert(Count, Double.NaN)
        bodenCukOben.Insert(Count, Double.NaN)
        bodenCukUnten.Insert(Count, Double.NaN)
    End Sub

    ''' <summary>
    ''' Removes the last layer from all seven lists. Each list is trimmed by its own Count, which
    ''' stays correct only while the lists are equally long. At least one layer must exist,
    ''' otherwise the index becomes -1.
    ''' </summary>
    Sub loeschenBodenLetzteZeil()
        bodenOT.RemoveAt(bodenOT.Count - 1)
        bodenUT.RemoveAt(bodenUT.Count - 1)
        bodenS.RemoveAt(bodenS.Count - 1)
        bodenGamma.RemoveAt(bodenGamma.Count - 1)
        bodenPhi.RemoveAt(bodenPhi.Count - 1)
        bodenCukOben.RemoveAt(bodenCukOben.Count - 1)
        bodenCukUnten.RemoveAt(bodenCukUnten.Count - 1)
    End Sub

    ''' <summary>
    ''' Removes the layer at the given position from every list, keeping indices aligned. The layer
    ''' that moves up keeps its stale top depth until ErgaenzungBodenCell recomputes it.
    ''' </summary>
    Sub loeschenBodenZeil(ByVal Count As Integer)
        bodenOT.RemoveAt(Count)
        bodenUT.RemoveAt(Count)
        bodenS.RemoveAt(Count)
        bodenGamma.RemoveAt(Count)
        bodenPhi.RemoveAt(Count)
        bodenCukOben.RemoveAt(Count)
        bodenCukUnten.RemoveAt(Count)
    End Sub

    ''' <summary>
    ''' Empties all seven layer lists at once, leaving zero layers. The recompute and grid-refresh
    ''' loops then do nothing.
    ''' </summary>
    Sub loeschenBoden()
        bodenOT.Clear()
        bodenUT.Clear()
        bodenS.Clear()
        bodenGamma.Clear()
        bodenPhi.Clear()
        bodenCukOben.Clear()
        bodenCukUnten.Clear()
    End Sub

End Class


''' <summary>
''' Serializable root of all input data. Each section is a public field, so the whole object graph
''' is serialized together. The fields hold whatever references the constructor was given.
''' </summary>
<Serializable()>
Public Class Eingabedaten
    Public Projektdaten As Projektdaten
    Public Berechnungsverfahren As Berechnungsverfahren
    Public Pfahleigenschaften As Pfahleigenschaften
    Public Bodenschicht As Bodenschicht
    Public FaelleBelastung As FaelleBelastung
    Public FaelleGrenzzustand As FaelleGrenzzustand
    Public FaelleVerformung As FaelleVerformung
    Public AxialZyklischLast As AxialZyklischLast
    Public BenutzerdefiniertePYKurven As BenutzerdefiniertePYKurven

    ''' <summary>
    ''' Not set by the constructor, so it starts at 0 until other code assigns it.
    ''' </summary>
    Public anzahlLoadNachBerechnung As Integer

    ''' <summary>
    ''' Stores the nine given section objects as they are. Nothing here checks them for Nothing or
    ''' creates defaults.
    ''' </summary>
    Public Sub New(ByVal ProjektdatenNew As Projektdaten,
                   ByVal BerechnungsverfahrenNew As Berechnungsverfahren,
                   ByVal PfahleigenschaftenNew As Pfahleigenschaften,
                   ByVal BodenschichtNew As Bodenschicht,
                   ByVal FaelleBelastungNew As FaelleBelastung,
                   ByVal FaelleGrenzzustandNew As FaelleGrenzzustand,
                   ByVal FaelleVerformungNew As FaelleVerformung,
                   ByVal AxialZyklischLastNew As AxialZyklischLast,
                   ByVal BenutzerdefiniertePYKurvenNew As BenutzerdefiniertePYKurven)

        Me.Projektdaten = ProjektdatenNew
        Me.Berechnungsverfahren = BerechnungsverfahrenNew
        Me.Pfahleigenschaften = PfahleigenschaftenNew
        Me.Bodenschicht = BodenschichtNew
        Me.FaelleBelastung = FaelleBelastungNew
        Me.FaelleGrenzzustand = FaelleGrenzzustandNew
        Me.FaelleVerformung = FaelleVerformungNew
        Me.AxialZyklischLast = AxialZyklischLastNew
        Me.BenutzerdefiniertePYKurven = BenutzerdefiniertePYKurvenNew

    End Sub

End Class


''' <summary>
''' Static load cases, split into an axial and a lateral collection. Each method reads the active
''' calculation options from the global project and routes the work to one or both collections.
''' </summary>
<Serializable()>
Public Class FaelleBelastung
    Public AxialStatischLast As AxialStatischLast
    Public LateralStatischLast As LateralStatischLast

    ''' <summary>
    ''' Creates both collections empty, so later routing never finds a missing collection on a new
    ''' project.
    ''' </summary>
    Public Sub New()
        Me.AxialStatischLast = New AxialStatischLast
        Me.LateralStatischLast = New LateralStatischLast
    End Sub

    ''' <summary>
    ''' Uses the given collections directly, as when an existing project is restored.
    ''' </summary>
    Public Sub New(ByVal AxialStatischLastNew As AxialStatischLast, ByVal LateralStatischLastNew As LateralStatischLast)
        Me.AxialStatischLast = AxialStatischLastNew
        Me.LateralStatischLast = LateralStatischLastNew
    End Sub

    ''' <summary>
    ''' Checks only the load collections that the chosen deformation options need. With axial
    ''' deformation only, the axial loads are checked. With lateral deformation or head rotation
    ''' only, the lateral loads are checked. With both kinds, both are checked. With no deformation
    ''' option set, nothing is checked.
    ''' </summary>
    Sub ueberpruefenLast(ByVal EingabeForm As ProjektMaske)

        Dim axialeTragfaehigkeit As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung
        Dim PYKurven As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven
        Dim lateralGrenzlast As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast
        Dim lateralSteifigkeitsmatrixSingle As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle

        ' This branch does nothing, so capacity-only, p-y curve, limit-load or single
        ' stiffness-matrix runs without deformation options skip load checks. The three following
        ' branches cover every case where a deformation option is set.
        If ((axialeTragfaehigkeit Or PYKurven Or lateralGrenzlast Or lateralSteifigkeitsmatrixSingle) And Not axialeVerformung And Not lateraleVerformungVerdrehung And Not Pfahlkopfverdrehung) Then
        ElseIf (axialeVerformung And Not lateraleVerformungVerdrehung And Not Pfahlkopfverdrehung) Then
            Me.AxialStatischLast.ueberpruefenAxialLast(EingabeForm)
        ElseIf (Not axialeVerformung And (lateraleVerformungVerdrehung Or Pfahlkopfverdrehung)) Then
            Me.LateralStatischLast.ueberpruefenLateralLast(EingabeForm)
        ElseIf (axialeVerformung And (lateraleVerformungVerdrehung Or Pfahlkopfverdrehung)) Then
            Me.AxialStatischLast.ueberpruefenAxialLast(EingabeForm)
            Me.LateralStatischLast.ueberpruefenLateralLast(EingabeForm)
        End If

    End Sub

    ''' <summary>
    ''' Returns whether the load input needed by the chosen options passes the calculation check.
    ''' With no deformation option, the result is True without any check. Example: axial deformation
    ''' plus head rotation, with the axial check failing, returns False.
    ''' </summary>
    Function ueberpruefenLastBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean

        Dim axialeTragfaehigkeit As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim axialeLast As Boolean
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung
        Dim PYKurven As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven
        Dim lateraleLastMoment As Boolean
        axialeLast = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast
        lateraleLastMoment = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment

        ' The flags are combined the same way as in ueberpruefenLast, so the checks that run
        ' before a calculation match the ones run during input.
        If (axialeVerformung And Not lateraleVerformungVerdrehung And Not Pfahlkopfverdrehung) Then
            Return Me.AxialStatischLast.ueberpruefenAxialLastBerechnung(EingabeForm)
        ElseIf (Not axialeVerformung And (lateraleVerformungVerdrehung Or Pfahlkopfverdrehung)) Then
            Return Me.LateralStatischLast.ueberpruefenLateralLastBerechnung(EingabeForm)
        ElseIf (axialeVerformung And (lateraleVerformungVerdrehung Or Pfahlkopfverdrehung)) Then
            ' AndAlso stops after a failed axial check, so the lateral check, and any messages it
            ' shows, does not run in that case.
            If Me.AxialStatischLast.ueberpruefenAxialLastBerechnung(EingabeForm) AndAlso Me.LateralStatischLast.ueberpruefenLateralLastBerechnung(EingabeForm) Then
                Return True
            Else
                Return False
            End If
        Else
            ' No load-dependent option is active, so there is nothing to reject.
            Return True
        End If

    End Function

    ''' <summary>
    ''' Saves the axial and/or lateral loads under the same option rules as the checks. Collections
    ''' for inactive options are left unchanged.
    ''' </summary>
    Sub speichernLast(ByVal EingabeForm As ProjektMaske)

        Dim axialeTragfaehigkeit As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung
        Dim PYKurven As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven

        If (axialeVerformung And Not lateraleVerformungVerdrehung And Not Pfahlkopfverdrehung) Then
            Me.AxialStatischLast.speichernAxialLast(EingabeForm)
        ElseIf (Not axialeVerformung And (lateraleVerformungVerdrehung Or Pfahlkopfverdrehung)) Then
            Me.LateralStatischLast.speichernLateralLast(EingabeForm)
        ElseIf (axialeVerformung And (lateraleVerformungVerdrehung Or Pfahlkopfverdrehung)) Then
            Me.AxialStatischLast.speichernAxialLast(EingabeForm)
            Me.LateralStatischLast.speichernLateralLast(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the first set of load grid cells for the active collections only, using the same
    ''' option rules as saving.
    ''' </summary>
    Sub aktualisierenLastCell1(ByVal EingabeForm As ProjektMaske)

        Dim axialeTragfaehigkeit As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung
        Dim PYKurven As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven

        If (axialeVerformung And Not lateraleVerformungVerdrehung And Not Pfahlkopfverdrehung) Then
            Me.AxialStatischLast.aktualisierenAxialLastCell1(EingabeForm)
        ElseIf (Not axialeVerformung And (lateraleVerformungVerdrehung Or Pfahlkopfverdrehung)) Then
            Me.LateralStatischLast.aktualisierenLateralLastCell1(EingabeForm)
        ElseIf (axialeVerformung And (lateraleVerformungVerdrehung Or Pfahlkopfverdrehung)) Then
            Me.AxialStatischLast.aktualisierenAxialLastCell1(EingabeForm)
            Me.LateralStatischLast.aktualisierenLateralLastCell1(EingabeForm)
        End If

    End Sub

    ''' <summary>
    ''' Same routing as aktualisierenLastCell1, applied to the second set of cells.
    ''' </summary>
    Sub aktualisierenLastCell2(ByVal EingabeForm As ProjektMaske)

        Dim axialeTragfaehigkeit As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung
        Dim PYKurven As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven

        If (axialeVerformung And Not lateraleVerformungVerdrehung And Not Pfahlkopfverdrehung) Then
            Me.AxialStatischLast.aktualisierenAxialLastCell2(EingabeForm)
        ElseIf (Not axialeVerformung And (lateraleVerformungVerdrehung Or Pfahlkopfverdrehung)) Then
            Me.LateralStatischLast.aktualisierenLateralLastCell2(EingabeForm)
        ElseIf (axialeVerformung And (lateraleVerformungVerdrehung Or Pfahlkopfverdrehung)) Then
            Me.AxialStatischLast.aktualisierenAxialLastCell2(EingabeForm)
            Me.LateralStatischLast.aktualisierenLateralLastCell2(EingabeForm)
        End If

    End Sub

    ''' <summary>
    ''' Adds a load row whenever any deformation option is on. It adds the row to both the axial and
    ''' lateral collections, even if only one is active. This keeps their row counts equal, so
    ''' switching options later still finds matching rows.
    ''' </summary>
    Sub addLastZeile(ByVal EingabeForm As ProjektMaske)

        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung

        ' Unlike check and save, row edits ignore which kind of deformation is chosen. A single Or
        ' of the three flags decides.
        If (axialeVerformung Or lateraleVerformungVerdrehung Or Pfahlkopfverdrehung) Then
            Me.AxialStatischLast.addAxialLastZeile(EingabeForm)
            Me.LateralStatischLast.addLateralLastZeile(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Inserts a row at the given index into both collections, so a row number refers to the same
    ''' load case in each.
    ''' </summary>
    Sub insertLastZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)

        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung

        If (axialeVerformung Or lateraleVerformungVerdrehung Or Pfahlkopfverdrehung) Then
            Me.AxialStatischLast.insertAxialLastZeile(EingabeForm, Count)
            Me.LateralStatischLast.insertLateralLastZeile(EingabeForm, Count)
        End If
    End Sub

    ''' <summary>
    ''' Removes the last row from both collections, keeping their lengths equal.
    ''' </summary>
    Sub loeschenLastLetzteZeil(ByVal EingabeForm As ProjektMaske)

        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung

        If (axialeVerformung Or lateraleVerformungVerdrehung Or Pfahlkopfverdrehung) Then
            Me.AxialStatischLast.loeschenAxialLastLetzteZeil(EingabeForm)
            Me.LateralStatischLast.loeschenLateralLastLetzteZeil(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Removes the row at the given index from both collections, so later rows shift up by one in
    ''' each.
    ''' </summary>
    Sub loeschenLastZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)

        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung

        If (axialeVerformung Or lateraleVerformungVerdrehung Or Pfahlkopfverdrehung) Then
            Me.AxialStatischLast.loeschenAxialLastZeil(EingabeForm, Count)
            Me.LateralStatischLast.loeschenLateralLastZeil(EingabeForm, Count)
        End If
    End Sub

    ''' <summary>
    ''' Clears both load collections together, but only when a deformation option is on. Otherwise
    ''' both are left untouched.
    ''' </summary>
    Sub loeschenLast(ByVal EingabeForm As ProjektMaske)

        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung

        If (axialeVerformung Or lateraleVerformungVerdrehung Or Pfahlkopfverdrehung) Then
            Me.AxialStatischLast.loeschenAxialLast(EingabeForm)
            Me.LateralStatischLast.loeschenLateralLast(EingabeForm)
        End If
    End Sub


End Class
''' <summary>
''' Ultimate-limit-state load cases with the same axial/lateral split as FaelleBelastung. Routing
''' here depends only on the two GEO2 verification flags of the global project.
''' </summary>
<Serializable()>
Public Class FaelleGrenzzustand
    Public GrenzzustandAxialStatischLast As GrenzzustandAxialStatischLast
    Public GrenzzustandLateralStatischLast As GrenzzustandLateralStatischLast

    Public Sub New()
        Me.GrenzzustandAxialStatischLast = New GrenzzustandAxialStatischLast
        Me.GrenzzustandLateralStatischLast = New GrenzzustandLateralStatischLast
    End Sub

    Public Sub New(ByVal GrenzzustandAxialStatischLastNew As GrenzzustandAxialStatischLast, ByVal GrenzzustandLateralStatischLastNew As GrenzzustandLateralStatischLast)
        Me.GrenzzustandAxialStatischLast = GrenzzustandAxialStatischLastNew
        Me.GrenzzustandLateralStatischLast = GrenzzustandLateralStatischLastNew
    End Sub

    ''' <summary>
    ''' Checks the axial, the lateral or both limit-state collections, according to the GEO2 flags.
    ''' With neither flag set, nothing is checked.
    ''' </summary>
    Sub ueberpruefenGrenzzustandLast(ByVal EingabeForm As ProjektMaske)

        Dim axialNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2

        If (axialNachweisGEO2 And Not lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.ueberpruefenGrenzzustandAxialLast(EingabeForm)
        ElseIf (Not axialNachweisGEO2 And lateralNachweisGEO2) Then
            Me.GrenzzustandLateralStatischLast.ueberpruefenGrenzzustandLateralLast(EingabeForm)
        ElseIf (axialNachweisGEO2 And lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.ueberpruefenGrenzzustandAxialLast(EingabeForm)
            Me.GrenzzustandLateralStatischLast.ueberpruefenGrenzzustandLateralLast(EingabeForm)
        End If

    End Sub

    ''' <summary>
    ''' Returns the combined check result for the active limit-state collections. With neither GEO2
    ''' flag set, the result is True. Example: axial only, with a passing axial check, returns True
    ''' without touching the lateral loads.
    ''' </summary>
    Function ueberpruefenGrenzzustandLastBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean

        Dim axialNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2

        If (axialNachweisGEO2 And Not lateralNachweisGEO2) Then
            Return Me.GrenzzustandAxialStatischLast.ueberpruefenGrenzzustandAxialLastBerechnung(EingabeForm)
        ElseIf (Not axialNachweisGEO2 And lateralNachweisGEO2) Then
            Return Me.GrenzzustandLateralStatischLast.ueberpruefenGrenzzustandLateralLastBerechnung(EingabeForm)
        ElseIf (axialNachweisGEO2 And lateralNachweisGEO2) Then
            ' Short-circuit: if the axial check fails, the lateral check does not run.
            If Me.GrenzzustandAxialStatischLast.ueberpruefenGrenzzustandAxialLastBerechnung(EingabeForm) AndAlso Me.GrenzzustandLateralStatischLast.ueberpruefenGrenzzustandLateralLastBerechnung(EingabeForm) Then
                Return True
            Else
                Return False
            End If
        Else
            ' Neither verification is requested, so no limit-state input is required.
            Return True
        End If

    End Function

    ''' <summary>
    ''' Saves only the limit-state collections whose verification flag is set.
    ''' </summary>
    Sub speichernGrenzzustandLast(ByVal EingabeForm As ProjektMaske)

        Dim axialNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2

        If (axialNachweisGEO2 And Not lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.speichernGrenzzustandAxialLast(EingabeForm)
        ElseIf (Not axialNachweisGEO2 And lateralNachweisGEO2) Then
            Me.GrenzzustandLateralStatischLast.speichernGrenzzustandLateralLast(EingabeForm)
        ElseIf (axialNachweisGEO2 And lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.speichernGrenzzustandAxialLast(EingabeForm)
            Me.GrenzzustandLateralStatischLast.speichernGrenzzustandLateralLast(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the first set of limit-state grid cells for the active verifications only.
    ''' </summary>
    Sub aktualisierenGrenzzustandLastCell1(ByVal EingabeForm As ProjektMaske)

        Dim axialNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2

        If (axialNachweisGEO2 And Not lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.aktualisierenGrenzzustandAxialLastCell1(EingabeForm)
        ElseIf (Not axialNachweisGEO2 And lateralNachweisGEO2) Then
            Me.GrenzzustandLateralStatischLast.aktualisierenGrenzzustandLateralLastCell1(EingabeForm)
        ElseIf (axialNachweisGEO2 And lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.aktualisierenGrenzzustandAxialLastCell1(EingabeForm)
            Me.GrenzzustandLateralStatischLast.aktualisierenGrenzzustandLateralLastCell1(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Same routing as aktualisierenGrenzzustandLastCell1, applied to the second set of cells.
    ''' </summary>
    Sub aktualisierenGrenzzustandLastCell2(ByVal EingabeForm As ProjektMaske)

        Dim axialNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2

        If (axialNachweisGEO2 And Not lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.aktualisierenGrenzzustandAxialLastCell2(EingabeForm)
        ElseIf (Not axialNachweisGEO2 And lateralNachweisGEO2) Then
            Me.GrenzzustandLateralStatischLast.aktualisierenGrenzzustandLateralLastCell2(EingabeForm)
        ElseIf (axialNachweisGEO2 And lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.aktualisierenGrenzzustandAxialLastCell2(EingabeForm)
            Me.GrenzzustandLateralStatischLast.aktualisierenGrenzzustandLateralLastCell2(EingabeForm)
        End If

    End Sub

    ''' <summary>
    ''' Adds a row to both limit-state collections whenever either verification is on. This keeps
    ''' axial and lateral row counts equal, independent of which one is active.
    ''' </summary>
    Sub addGrenzzustandLastZeile(ByVal EingabeForm As ProjektMaske)

        Dim axialNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2

        ' One Or of the two flags decides, unlike the per-direction routing of the check and save
        ' methods.
        If (axialNachweisGEO2 Or lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.addGrenzzustandAxialLastZeile(EingabeForm)
            Me.GrenzzustandLateralStatischLast.addGrenzzustandLateralLastZeile(EingabeForm)
        End If

    End Sub

    ''' <summary>
    ''' Inserts a row at the given index into both limit-state collections, so indices stay aligned.
    ''' </summary>
    Sub insertGrenzzustandLastZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)

        Dim axialNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2

        If (axialNachweisGEO2 Or lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.insertGrenzzustandAxialLastZeile(EingabeForm, Count)
            Me.GrenzzustandLateralStatischLast.insertGrenzzustandLateralLastZeile(EingabeForm, Count)
        End If
    End Sub

    ''' <summary>
    ''' Removes the last row from both limit-state collections together.
    ''' </summary>
    Sub loeschenGrenzzustandLastLetzteZeil(ByVal EingabeForm As ProjektMaske)

        Dim axialNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2

        If (axialNachweisGEO2 Or lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.loeschenGrenzzustandAxialLastLetzteZeil(EingabeForm)
            Me.GrenzzustandLateralStatischLast.loeschenGrenzzustandLateralLastLetzteZeil(EingabeForm)
        End If
    End Sub

    ''' <summary>
    ''' Removes the row at the given index from both limit-state collections.
    ''' </summary>
    Sub loeschenGrenzzustandLastZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)

        Dim axialNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2

        If (axialNachweisGEO2 Or lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.loeschenGrenzzustandAxialLastZeil(EingabeForm, Count)
            Me.GrenzzustandLateralStatischLast.loeschenGrenzzustandLateralLastZeil(EingabeForm, Count)
        End If
    End Sub

    ''' <summary>
    ''' Clears both limit-state collections, but only when at least one GEO2 verification is on.
    ''' </summary>
    Sub loeschenGrenzzustandLast(ByVal EingabeForm As ProjektMaske)

        Dim axialNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2

        If (axialNachweisGEO2 Or lateralNachweisGEO2) Then
            Me.GrenzzustandAxialStatischLast.loeschenGrenzzustandAxialLast(EingabeForm)
            Me.GrenzzustandLateralStatischLast.loeschenGrenzzustandLateralLast(EingabeForm)
        End If
    End Sub


End Class
