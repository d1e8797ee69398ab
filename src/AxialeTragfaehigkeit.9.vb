' Keeps twelve parallel per-layer lists of axial-capacity settings in step with the rows of
' DataGridView3 on the project form. Each add, insert, remove or clear applies the same change at
' the same index to every list, and then mirrors it in the grid only while TabPageINPUT2 is the
' selected tab. aktualisierenBodenAxialCombobox rebuilds the method column of the grid from the
' stored method codes. The combo-box handler does the reverse: it writes a newly chosen code back
' into the list at the current grid row and fills in preset parameters for the codes that have
' them. Both paths pass the code and row index to markierungBodenAxialDisenable, and the handler
' first resets the markings with markirungBodenAxialEnable.
Option Strict Off
Imports System.Math
Imports ZedGraph



Partial Public Class AxialeTragfaehigkeit


    ''bodenAxialeMethode =  Berechnungsverfahren: (0)Q (API 2007); (1)Beta (API 2007); (2) sand Very loose (API 2000); (3) Sand loose (API 2007);
    ''(4) Sand Medium dense (API 2007); (5) Sand Dense (API 2007); (6) Sand Very dense (API 2007); (7) Sand (Jardine2005); (8) Sand (Simplified ICP-05)
    ''(9) Sand(Offshore UWA-05); (10) Sand (Fugro-05); (11) Sand (NGI-05); (12) Clay (API 2007); (13) Clay (Jardine 2005)

    Public Sub addBodenAxialZeile(ByVal Eingabeform As ProjektMaske)

        ''Hinzufügen Berechnungsverfahren Axiale Tragfähigkeit
        bodenAxialeMethode.Add(Double.NaN)
        ' NaN marks a value not yet entered. Every list must get exactly one new entry here, so
        ' that index i refers to the same layer in all of them.
        bodenBeta.Add(Double.NaN)
        bodenfriction_lim.Add(Double.NaN)
        bodenNq.Add(Double.NaN)
        bodenQb_lim.Add(Double.NaN)

        bodenqcOben.Add(Double.NaN)
        bodenqcUnten.Add(Double.NaN)
        bodenDelta.Add(Double.NaN)
        bodenOCR.Add(Double.NaN)
        bodenSen.Add(Double.NaN)
        ' These two lists start at 1 rather than NaN, so a new layer has a usable setting for them
        ' from the start.
        bodenTenCom.Add(1)
        bodenInOut.Add(1)

        ' The lists always grow, but a grid row is added only when the axial input tab is showing.
        ' With another tab selected, only the lists change.
        If Not Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageINPUT2 Then Exit Sub
        Eingabeform.DataGridView3.Rows.Add()
    End Sub


    ''' <summary>
    ''' Count is the position of the new layer and must lie between 0 and the current list count. A
    ''' value equal to the count appends at the end, like addBodenAxialZeile.
    ''' </summary>
    Public Sub insertBodenAxialZeile(ByVal Eingabeform As ProjektMaske, ByVal Count As Integer)

        ''Hinzufügen Berechnungsverfahren Axiale Tragfähigkeit
        bodenAxialeMethode.Insert(Count, Double.NaN)
        bodenBeta.Insert(Count, Double.NaN)
        bodenfriction_lim.Insert(Count, Double.NaN)
        bodenNq.Insert(Count, Double.NaN)
        bodenQb_lim.Insert(Count, Double.NaN)

        bodenqcOben.Insert(Count, Double.NaN)
        bodenqcUnten.Insert(Count, Double.NaN)
        bodenDelta.Insert(Count, Double.NaN)
        bodenOCR.Insert(Count, Double.NaN)
        bodenSen.Insert(Count, Double.NaN)
        bodenTenCom.Insert(Count, 1)
        bodenInOut.Insert(Count, 1)

        ' The grid row is inserted at the same index as the list entries, so row i keeps matching
        ' list entry i.
        If Not Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageINPUT2 Then Exit Sub


        Eingabeform.DataGridView3.Rows.Insert(Count)

    End Sub

    ''' <summary>
    ''' The lists must not be empty. With zero entries the first RemoveAt(-1) throws
    ''' ArgumentOutOfRangeException before any list is changed.
    ''' </summary>
    Public Sub loeschenBodenAxialLetzteZeil(ByVal EingabeForm As ProjektMaske)
        Dim Zeile As Integer

        ''Löschen Berechnungsverfahren Axiale Tragfähigkeit
        bodenAxialeMethode.RemoveAt(bodenAxialeMethode.Count - 1)
        bodenBeta.RemoveAt(bodenBeta.Count - 1)
        bodenfriction_lim.RemoveAt(bodenfriction_lim.Count - 1)
        bodenNq.RemoveAt(bodenNq.Count - 1)
        bodenQb_lim.RemoveAt(bodenQb_lim.Count - 1)

        bodenqcOben.RemoveAt(bodenqcOben.Count - 1)
        bodenqcUnten.RemoveAt(bodenqcUnten.Count - 1)
        bodenDelta.RemoveAt(bodenDelta.Count - 1)
        bodenOCR.RemoveAt(bodenOCR.Count - 1)
        bodenSen.RemoveAt(bodenSen.Count - 1)
        bodenTenCom.RemoveAt(bodenTenCom.Count - 1)
        bodenInOut.RemoveAt(bodenInOut.Count - 1)


        If Not EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then Exit Sub

        ' After the removals, the list count equals the old last index. For example, 5 layers
        ' become 4, and grid row 4 (the old last row) is removed.
        Zeile = bodenAxialeMethode.Count
        EingabeForm.DataGridView3.Rows.RemoveAt(Zeile)



    End Sub

    ''' <summary>
    ''' Count must be a valid index in every list. The same index is then removed from the grid so
    ''' that the remaining rows stay aligned with the lists.
    ''' </summary>
    Public Sub loeschenBodenAxialZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)


        ''Löschen Berechnungsverfahren Axiale Tragfähigkeit

        bodenAxialeMethode.RemoveAt(Count)
        bodenBeta.RemoveAt(Count)
        bodenfriction_lim.RemoveAt(Count)
        bodenNq.RemoveAt(Count)
        bodenQb_lim.RemoveAt(Count)

        bodenqcOben.RemoveAt(Count)
        bodenqcUnten.RemoveAt(Count)
        bodenDelta.RemoveAt(Count)
        bodenOCR.RemoveAt(Count)
        bodenSen.RemoveAt(Count)
        bodenTenCom.RemoveAt(Count)
        bodenInOut.RemoveAt(Count)

        If Not EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then Exit Sub

        EingabeForm.DataGridView3.Rows.RemoveAt(Count)


    End Sub

    ''' <summary>
    ''' Empties all lists. The grid is cleared only if its tab is selected.
    ''' </summary>
    Public Sub loeschenBodenAxial(ByVal EingabeForm As ProjektMaske)

        ''Löschen Berechnungsverfahren Axiale Tragfähigkeit
        bodenAxialeMethode.Clear()
        bodenBeta.Clear()
        bodenfriction_lim.Clear()
        bodenNq.Clear()
        bodenQb_lim.Clear()

        bodenqcOben.Clear()
        bodenqcUnten.Clear()
        bodenDelta.Clear()
        bodenOCR.Clear()
        bodenSen.Clear()
        bodenTenCom.Clear()
        bodenInOut.Clear()

        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then
            EingabeForm.DataGridView3.Rows.Clear()
        End If

    End Sub


    ''' <summary>
    ''' Writes a display label into column 1 of each row and applies the field markings for that
    ''' row's method. The grid must have at least as many rows as bodenAxialeMethode has entries, or
    ''' Rows(i) fails.
    ''' </summary>
    Public Sub aktualisierenBodenAxialCombobox(ByVal EingabeForm As ProjektMaske)
        ''''Aktualisiert die Combobox im Datagreidview
        Dim i As Integer

        For i = 0 To bodenAxialeMethode.Count - 1
            ' A NaN code (a layer with no method chosen yet) equals none of these values, and
            ' neither does a code outside 0 to 13. Such rows keep their current cell text and get
            ' no markings.
            If bodenAxialeMethode.Item(i) = 0.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (Qc) (API 2007)"
                markierungBodenAxialDisenable(EingabeForm, 0, i)
            ElseIf bodenAxialeMethode.Item(i) = 1.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (β) (API 2007)"
                markierungBodenAxialDisenable(EingabeForm, 1, i)
            ElseIf bodenAxialeMethode.Item(i) = 2.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (β = VERY LOOSE) (API 2000)"
                markierungBodenAxialDisenable(EingabeForm, 2, i)
            ElseIf bodenAxialeMethode.Item(i) = 3.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (β = LOOSE) (API 2007)"
                markierungBodenAxialDisenable(EingabeForm, 3, i)
            ElseIf bodenAxialeMethode.Item(i) = 4.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (β = MEDIUM DENSE) (API 2007)"
                markierungBodenAxialDisenable(EingabeForm, 4, i)
            ElseIf bodenAxialeMethode.Item(i) = 5.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (β = DENSE) (API 2007)"
                markierungBodenAxialDisenable(EingabeForm, 5, i)
            ElseIf bodenAxialeMethode.Item(i) = 6.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (β = VERY DENSE) (API 2007)"
                markierungBodenAxialDisenable(EingabeForm, 6, i)
            ElseIf bodenAxialeMethode.Item(i) = 7.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (JARDINE 2005)"
                markierungBodenAxialDisenable(EingabeForm, 7, i)
            ElseIf bodenAxialeMethode.Item(i) = 8.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (SIMPLIFIED ICP-05) (API 2007)"
                markierungBodenAxialDisenable(EingabeForm, 8, i)
            ElseIf bodenAxialeMethode.Item(i) = 9.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (OFFSHORE UWA-05) (API 2007)" & Chr(9)
                markierungBodenAxialDisenable(EingabeForm, 9, i)
            ElseIf bodenAxialeMethode.Item(i) = 10.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (FUGRO-05) (API 2007)"
                markierungBodenAxialDisenable(EingabeForm, 10, i)
            ElseIf bodenAxialeMethode.Item(i) = 11.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "Sand (NGI-05) (API 2007)"
                markierungBodenAxialDisenable(EingabeForm, 11, i)
            ElseIf bodenAxialeMethode.Item(i) = 12.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "CLAY (API 2007)"
                markierungBodenAxialDisenable(EingabeForm, 12, i)
            ElseIf bodenAxialeMethode.Item(i) = 13.0 Then
                EingabeForm.DataGridView3.Rows(i).Cells(1).Value = "CLAY (JARDINE 2005)"
                markierungBodenAxialDisenable(EingabeForm, 13, i)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Handles a method choice in the grid's combo box. It stores the code for the row of the
    ''' current cell, sets presets for codes 2 to 6, and then refreshes dependent cells.
    ''' </summary>
    Public Sub selectedIndexChangedBodenAxialComboBox(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Option Strict Off allows this implicit conversion from Object. A sender that is not a
        ' ComboBox raises InvalidCastException here.
        Dim axialComboBox As ComboBox = sender

        ' Markings from the previous method are cleared first, so only the new method's markings
        ' remain after the branch below.
        markirungBodenAxialEnable(ProjektMaske)

        If axialComboBox.SelectedIndex = 0 Then
            ' The row comes from the current cell of the ProjektMaske default form instance, so a
            ' current cell must exist when the selection changes.
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 0.0
            markierungBodenAxialDisenable(ProjektMaske, 0, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 1 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 1.0
            markierungBodenAxialDisenable(ProjektMaske, 1, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 2 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 2.0
            ' The preset β is 0.8 times the tangent of an angle in degrees, rounded to two places.
            ' For example, 0.8 × tan(15°) = 0.8 × 0.268 ≈ 0.214, which is stored as 0.21.
            bodenBeta.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = System.Math.Round(0.8 * System.Math.Tan(15 * System.Math.PI / 180), 2)
            bodenfriction_lim.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 47.8
            bodenNq.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 8
            bodenQb_lim.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 1900
            markierungBodenAxialDisenable(ProjektMaske, 2, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 3 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 3.0
            ' The same formula with 20° gives 0.8 × 0.364 ≈ 0.291, stored as 0.29. The other three
            ' presets for this code are fixed values.
            bodenBeta.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = System.Math.Round(0.8 * System.Math.Tan(20 * System.Math.PI / 180), 2)
            bodenfriction_lim.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 67
            bodenNq.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 12
            bodenQb_lim.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 3000
            markierungBodenAxialDisenable(ProjektMaske, 3, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 4 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 4.0
            bodenBeta.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = System.Math.Round(0.8 * System.Math.Tan(25 * System.Math.PI / 180), 2)
            bodenfriction_lim.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 81
            bodenNq.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 20
            bodenQb_lim.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 5000
            markierungBodenAxialDisenable(ProjektMaske, 4, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 5 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 5.0
            bodenBeta.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = System.Math.Round(0.8 * System.Math.Tan(30 * System.Math.PI / 180), 2)
            bodenfriction_lim.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 96
            bodenNq.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 40
            bodenQb_lim.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 10000
            markierungBodenAxialDisenable(ProjektMaske, 5, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 6 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 6.0
            bodenBeta.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = System.Math.Round(0.8 * System.Math.Tan(35 * System.Math.PI / 180), 2)
            bodenfriction_lim.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 115
            bodenNq.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 50
            bodenQb_lim.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 12000
            markierungBodenAxialDisenable(ProjektMaske, 6, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 7 Then
            ' Codes 7 to 13, like codes 0 and 1, store only the method code. Any β, friction, Nq
            ' or Qb values left from an earlier choice stay in the lists unchanged.
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 7.0
            markierungBodenAxialDisenable(ProjektMaske, 7, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 8 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 8.0
            markierungBodenAxialDisenable(ProjektMaske, 8, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 9 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 9.0
            markierungBodenAxialDisenable(ProjektMaske, 9, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 10 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 10.0
            markierungBodenAxialDisenable(ProjektMaske, 10, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 11 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 11.0
            markierungBodenAxialDisenable(ProjektMaske, 11, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 12 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 12.0
            markierungBodenAxialDisenable(ProjektMaske, 12, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        ElseIf axialComboBox.SelectedIndex = 13 Then
            bodenAxialeMethode.Item(ProjektMaske.DataGridView3.CurrentCell.RowIndex) = 13.0
            markierungBodenAxialDisenable(ProjektMaske, 13, ProjektMaske.DataGridView3.CurrentCell.RowIndex)
        End If

        ' This is set after every selection change, including an index that matched none of the
        ' branches above.
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1

        ' These calls run after the lists have been updated, so anything they read from the lists
        ' sees the new method code and presets.
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(ProjektMaske)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell2(ProjektMaske)

    End Sub



End Class
