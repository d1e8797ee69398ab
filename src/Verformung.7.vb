' Keeps fourteen parallel per-layer lists of lateral soil data in step with the rows of
' DataGridView4, and derives coefficients for sand layers from each layer's friction angle. Each
' layer index means the same row in every list, so add, insert and delete always touch all
' fourteen lists together. The grid rows change only while TabPageINPUT3 is the selected tab.
' ErgaenzungBodenLateralCell fills the derived values, and aktualisierenBodenLateralCellErgaenzung
' copies the initial stiffness into grid column 6. The ComboBox handler stores the chosen method
' code per row and switches PYKurvenOption from 0 to 1 or 2 on the first choice.
Option Explicit On

Imports System.Math

Partial Public Class Verformung

    ''' <summary>
    ''' Runs the per-layer calculation for every index of bodenLateralMethode, so the other lists
    ''' must be at least that long.
    ''' </summary>
    Public Sub ErgaenzungBodenLateralCell()
        For j As Integer = 0 To bodenLateralMethode.Count - 1
            ErgaenzungBodenLateralCellZeile(j)
        Next
    End Sub
    ''' <summary>
    ''' Fills bodenApiK, bodenC1, bodenC2, bodenC3 and bodenK0 for one layer from its friction angle
    ''' bodenPhi. Only method codes 1 to 9 are processed; other rows keep their previous values.
    ''' Angles are in degrees and are converted to radians with /180*PI before each Sin, Cos or Tan.
    ''' </summary>
    Public Sub ErgaenzungBodenLateralCellZeile(ByVal SchichtNummer As Integer)
        Dim meinLatMeth = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption
        With PROJEKTNEW.Eingabedaten.Bodenschicht
            Dim phi = .bodenPhi(SchichtNummer)
            ' b is half the friction angle, and theta = 45 + phi/2. For phi = 30 this gives b = 15
            ' and theta = 60.
            Dim b = phi / 2.0
            Dim theta = 45.0 + b
            ' A NaN method code, as placed by addBodenLateralZeile or insertBodenLateralZeile,
            ' fails both comparisons, so rows with no chosen method get no coefficients.
            If bodenLateralMethode(SchichtNummer) >= 1 And bodenLateralMethode(SchichtNummer) <= 9 Then
                ' The stiffness formula is used only for 28 to 45 degrees inclusive; any other
                ' angle sets it to NaN.
                If 28 <= phi And phi <= 45 Then
                    ' Power-law fit scaled by 1000. For phi = 30: 30^2.45 ≈ 4159, times 0.008085 ≈
                    ' 33.62, minus 26.09 ≈ 7.53, so about 7530. At phi = 28 it is only about 2300.
                    Me.bodenApiK(SchichtNummer) = (((0.008085 * phi ^ 2.45) - 26.09)) * 1000
                Else
                    Me.bodenApiK(SchichtNummer) = Double.NaN
                End If
                ' Sum of three terms in phi, theta and b. For phi = 30 they are about 0.359, 1.392
                ' and 0.161, giving C1 ≈ 1.91. Theta - phi = 45 - phi/2 stays positive for phi
                ' below 90, so its tangent in the divisor is not zero in the usual range.
                Me.bodenC1(SchichtNummer) = (0.4 * Tan(phi / 180 * PI) * Sin(theta / 180 * PI)) / (Tan((theta - phi) / 180 * PI) * Cos(b / 180 * PI)) + ((Tan(theta / 180 * PI) ^ 2 * Tan(b / 180 * PI)) / Tan((theta - phi) / 180 * PI)) + (0.4 * Tan(theta / 180 * PI) * (Tan(phi / 180 * PI) * Sin(theta / 180 * PI) - Tan(b / 180 * PI)))
                ' For phi = 30: tan60/tan30 = 3.0 minus tan(30)^2 ≈ 0.333, so C2 ≈ 2.67.
                Me.bodenC2(SchichtNummer) = (Tan(theta / 180 * PI) / Tan((theta - phi) / 180 * PI)) - (Tan(((45 - b) / 180 * PI))) ^ 2
                ' For phi = 30: 0.4·tan30·tan60^4 ≈ 2.08, plus tan(30)^2·(tan60^8 − 1) = (1/3)·80
                ' ≈ 26.67, so C3 ≈ 28.75.
                Me.bodenC3(SchichtNummer) = 0.4 * Tan(phi / 180 * PI) * Tan(theta / 180 * PI) ^ 4 + Tan(((45 - b) / 180 * PI)) ^ 2 * (Tan(theta / 180 * PI) ^ 8 - 1)
                ' At-rest coefficient 1 − sin(phi). For phi = 30 it is 0.5.
                Me.bodenK0(SchichtNummer) = 1 - Sin(phi / 180 * PI)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Refreshes the stiffness display for every layer. Rows of DataGridView4 must exist up to
    ''' bodenLateralMethode.Count − 1, because each row is addressed by the same index.
    ''' </summary>
    Public Sub aktualisierenBodenLateralCellErgaenzung(ByVal EingabeForm As ProjektMaske)
        For j As Integer = 0 To bodenLateralMethode.Count - 1
            aktualisierenBodenLateralCellZeileErgaenzung(EingabeForm, j)
        Next
    End Sub
    ''' <summary>
    ''' Shows bodenApiK in column 6 of the layer's grid row, but only for method codes 2, 3, 4 and
    ''' 7. When aktualisierenFormat1 returns False, a critical message is written through
    ''' Output.AnalyseBeschreibung in German or English, chosen by the Sprache flag.
    ''' </summary>
    Public Sub aktualisierenBodenLateralCellZeileErgaenzung(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer)
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim meinLatMeth = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption

        If bodenLateralMethode(SchichtNummer) = 2 Or bodenLateralMethode(SchichtNummer) = 3 Or bodenLateralMethode(SchichtNummer) = 4 Or bodenLateralMethode(SchichtNummer) = 7 Then
            If Not aktualisierenFormat1(Me.bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                If sprache Then
                    Output.AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                End If

            End If
        End If


    End Sub
    ''' <summary>
    ''' Appends one layer to all fourteen lists so their lengths stay equal. Every value is NaN
    ''' except the reference pressure bodenPref.
    ''' </summary>
    Public Sub addBodenLateralZeile(ByVal EingabeForm As ProjektMaske)
        Me.bodenLateralMethode.Add(Double.NaN)
        Me.bodenApiK.Add(Double.NaN)
        Me.bodenEsref.Add(Double.NaN)
        Me.bodenLambEsref.Add(Double.NaN)
        Me.bodenG0ref.Add(Double.NaN)
        Me.bodenLambG0ref.Add(Double.NaN)
        Me.bodenPoisson.Add(Double.NaN)
        ' The reference pressure starts at 100 rather than NaN, so a new layer has a usable
        ' default for it.
        Me.bodenPref.Add(100)
        Me.bodenEpsilon50.Add(Double.NaN)
        Me.bodenJ.Add(Double.NaN)
        Me.bodenC1.Add(Double.NaN)
        Me.bodenC2.Add(Double.NaN)
        Me.bodenC3.Add(Double.NaN)
        Me.bodenK0.Add(Double.NaN)
        ' The grid gains a row only while the lateral soil tab is shown. On other tabs only the
        ' lists grow.
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            EingabeForm.DataGridView4.Rows.Add()
        End If
    End Sub
    ''' <summary>
    ''' Inserts a default layer at index Count in all fourteen lists, shifting later layers up by
    ''' one. Count may equal the current length, which appends, and must not exceed it. The defaults
    ''' match addBodenLateralZeile.
    ''' </summary>
    Public Sub insertBodenLateralZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        Me.bodenLateralMethode.Insert(Count, Double.NaN)
        Me.bodenApiK.Insert(Count, Double.NaN)
        Me.bodenEsref.Insert(Count, Double.NaN)
        Me.bodenLambEsref.Insert(Count, Double.NaN)
        Me.bodenG0ref.Insert(Count, Double.NaN)
        Me.bodenLambG0ref.Insert(Count, Double.NaN)
        Me.bodenPoisson.Insert(Count, Double.NaN)
        Me.bodenPref.Insert(Count, 100)
        Me.bodenEpsilon50.Insert(Count, Double.NaN)
        Me.bodenJ.Insert(Count, Double.NaN)
        Me.bodenC1.Insert(Count, Double.NaN)
        Me.bodenC2.Insert(Count, Double.NaN)
        Me.bodenC3.Insert(Count, Double.NaN)
        Me.bodenK0.Insert(Count, Double.NaN)
        ' The grid row is inserted at the same index only while TabPageINPUT3 is selected, so list
        ' index and row index stay aligned.
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            EingabeForm.DataGridView4.Rows.Insert(Count)
        End If
    End Sub
    ''' <summary>
    ''' Removes the last layer from every list. The lists must not be empty, because RemoveAt(Count
    ''' − 1) would then receive −1 and throw.
    ''' </summary>
    Public Sub loeschenBodenLateralLetzteZeil(ByVal EingabeForm As ProjektMaske)
        Me.bodenLateralMethode.RemoveAt(Me.bodenLateralMethode.Count - 1)
        Me.bodenApiK.RemoveAt(Me.bodenApiK.Count - 1)
        Me.bodenEsref.RemoveAt(Me.bodenEsref.Count - 1)
        Me.bodenLambEsref.RemoveAt(Me.bodenLambEsref.Count - 1)
        Me.bodenG0ref.RemoveAt(Me.bodenG0ref.Count - 1)
        Me.bodenLambG0ref.RemoveAt(Me.bodenLambG0ref.Count - 1)
        Me.bodenPoisson.RemoveAt(Me.bodenPoisson.Count - 1)
        Me.bodenPref.RemoveAt(Me.bodenPref.Count - 1)
        Me.bodenEpsilon50.RemoveAt(Me.bodenEpsilon50.Count - 1)
        Me.bodenJ.RemoveAt(Me.bodenJ.Count - 1)
        Me.bodenC1.RemoveAt(Me.bodenC1.Count - 1)
        Me.bodenC2.RemoveAt(Me.bodenC2.Count - 1)
        Me.bodenC3.RemoveAt(Me.bodenC3.Count - 1)
        Me.bodenK0.RemoveAt(Me.bodenK0.Count - 1)

        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            ' After the removals, bodenLateralMethode.Count equals the old last index. For
            ' example, with 5 layers Count becomes 4, so grid row 4, the former last row, is
            ' removed.
            EingabeForm.DataGridView4.Rows.RemoveAt(Me.bodenLateralMethode.Count)
        End If
    End Sub
    ''' <summary>
    ''' Removes the layer at index Count from every list, shifting later layers down by one. Count
    ''' must lie between 0 and the current length − 1. The grid row at the same index is removed
    ''' only while the lateral tab is selected.
    ''' </summary>
    Public Sub loeschenBodenLateralZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        Me.bodenLateralMethode.RemoveAt(Count)
        Me.bodenApiK.RemoveAt(Count)
        Me.bodenEsref.RemoveAt(Count)
        Me.bodenLambEsref.RemoveAt(Count)
        Me.bodenG0ref.RemoveAt(Count)
        Me.bodenLambG0ref.RemoveAt(Count)
        Me.bodenPoisson.RemoveAt(Count)
        Me.bodenPref.RemoveAt(Count)
        Me.bodenEpsilon50.RemoveAt(Count)
        Me.bodenJ.RemoveAt(Count)
        Me.bodenC1.RemoveAt(Count)
        Me.bodenC2.RemoveAt(Count)
        Me.bodenC3.RemoveAt(Count)
        Me.bodenK0.RemoveAt(Count)
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            EingabeForm.DataGridView4.Rows.RemoveAt(Count)
        End If

    End Sub
    ''' <summary>
    ''' Empties all fourteen lists. The grid rows are cleared only when TabPageINPUT3 is selected.
    ''' </summary>
    Public Sub loeschenBodenLateral(ByVal EingabeForm As ProjektMaske)
        Me.bodenLateralMethode.Clear()
        Me.bodenApiK.Clear()
        Me.bodenEsref.Clear()
        Me.bodenLambEsref.Clear()
        Me.bodenG0ref.Clear()
        Me.bodenLambG0ref.Clear()
        Me.bodenPoisson.Clear()
        Me.bodenPref.Clear()
        Me.bodenEpsilon50.Clear()
        Me.bodenJ.Clear()
        Me.bodenC1.Clear()
        Me.bodenC2.Clear()
        Me.bodenC3.Clear()
        Me.bodenK0.Clear()
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            EingabeForm.DataGridView4.Rows.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Writes the display label for each row's method code into grid column 1 and calls
    ''' markierungBodenLateralDisenable with that code. Codes 0 to 11 each have a label; a NaN or
    ''' any other code leaves the row's cell and marking unchanged.
    ''' </summary>
    Public Sub aktualisierenBodenLateralCombobox(ByVal EingabeForm As ProjektMaske)
        For j As Integer = 0 To bodenLateralMethode.Count - 1
            If bodenLateralMethode(j) = 0 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "LINEAR ELASTIC SYSTEM"
                markierungBodenLateralDisenable(EingabeForm, 0, j)
            ElseIf bodenLateralMethode(j) = 1 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "SAND (DIN 1054 2010-12)"
                markierungBodenLateralDisenable(EingabeForm, 1, j)
            ElseIf bodenLateralMethode(j) = 2 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "SAND (REESE ET AL. 1974)"
                markierungBodenLateralDisenable(EingabeForm, 2, j)
            ElseIf bodenLateralMethode(j) = 3 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "SAND (O'NEILL & MURCHINSON 1983)"
                markierungBodenLateralDisenable(EingabeForm, 3, j)
            ElseIf bodenLateralMethode(j) = 4 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "SAND (WIEMANN ET AL. 2004)"
                markierungBodenLateralDisenable(EingabeForm, 4, j)
            ElseIf bodenLateralMethode(j) = 5 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "SAND (SÖRENSEN ET AL. 2010)"
                markierungBodenLateralDisenable(EingabeForm, 5, j)
            ElseIf bodenLateralMethode(j) = 6 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "SAND (SÖRENSEN 2012)"
                markierungBodenLateralDisenable(EingabeForm, 6, j)
            ElseIf bodenLateralMethode(j) = 7 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "SAND (KALLEHAVE ET AL. 2012)"
                markierungBodenLateralDisenable(EingabeForm, 7, j)
            ElseIf bodenLateralMethode(j) = 8 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "SAND (KIRSCH ET AL. 2014)"
                markierungBodenLateralDisenable(EingabeForm, 8, j)
            ElseIf bodenLateralMethode(j) = 9 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "SAND (THIEKEN ET AL. 2015)"
                markierungBodenLateralDisenable(EingabeForm, 9, j)
            ElseIf bodenLateralMethode(j) = 10 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "SOFT CLAY (MATLOCK 1970)"
                markierungBodenLateralDisenable(EingabeForm, 10, j)
            ElseIf bodenLateralMethode(j) = 11 Then
                EingabeForm.DataGridView4.Rows(j).Cells(1).Value = "STIFF CLAY (REESE & COX 1975)"
                markierungBodenLateralDisenable(EingabeForm, 11, j)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Handles a change of the method ComboBox in the grid's current row, using the ProjektMaske
    ''' form instance rather than the sender's form. The mode is read once into meinLatMeth at the
    ''' start, so assigning PYKurvenOption below does not change which branches run later in this
    ''' call.
    ''' </summary>
    Public Sub selectedIndexChangedBodenLateralComboBox(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim meinLatMeth = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption
        Dim cb As ComboBox = CType(sender, ComboBox)
        markierungBodenLateralEnable(ProjektMaske)
        ' Mode 0 means no method has been chosen yet. For indices 0 to 11, the first choice
        ' switches PYKurvenOption to 1, stores the code in the current row and rebuilds the method
        ' column.
        If meinLatMeth = 0 Then
            If cb.SelectedIndex = 0 Then
                ' The same four steps repeat for each index from 0 to 11; only the stored code
                ' changes.
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 0
                ' The method column at position 1 is removed and replaced by one from
                ' AddComboBoxColumnsBodenLateral2. aktualisierenBodenLateralCombobox then rewrites
                ' every row's label from bodenLateralMethode, so the other rows' choices reappear
                ' in the new column.
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 1 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 1
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)

            ElseIf cb.SelectedIndex = 2 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 2
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 3 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 3
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 4 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 4
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 5 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 5
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 6 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 6
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 7 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 7
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 8 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 8
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 9 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 9
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 10 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 10
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 11 Then
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 1
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 11
                ProjektMaske.DataGridView4.Columns.RemoveAt(1)
                AddComboBoxColumnsBodenLateral2(ProjektMaske, "bodenLateralM", "Method", 220)
                aktualisierenBodenLateralCombobox(ProjektMaske)
            ElseIf cb.SelectedIndex = 12 Then
                ' Index 12 switches to mode 2 and starts a p-y curve import through
                ' IconIn.MenuPYKurvenImportieren instead of rebuilding the column.
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = 2
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 12
                Call IconIn.MenuPYKurvenImportieren(ProjektMaske)
            End If

        ElseIf meinLatMeth = 1 Then
            If cb.SelectedIndex = 0 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 0
                markierungBodenLateralDisenable(ProjektMaske, 0, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 1 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 1
                markierungBodenLateralDisenable(ProjektMaske, 1, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 2 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 2
                markierungBodenLateralDisenable(ProjektMaske, 2, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 3 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 3
                markierungBodenLateralDisenable(ProjektMaske, 3, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 4 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 4
                markierungBodenLateralDisenable(ProjektMaske, 4, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 5 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 5
                markierungBodenLateralDisenable(ProjektMaske, 5, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 6 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 6
                markierungBodenLateralDisenable(ProjektMaske, 6, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 7 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 7
                markierungBodenLateralDisenable(ProjektMaske, 7, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 8 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 8
                markierungBodenLateralDisenable(ProjektMaske, 8, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 9 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 9
                markierungBodenLateralDisenable(ProjektMaske, 9, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 10 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 10
                markierungBodenLateralDisenable(ProjektMaske, 10, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            ElseIf cb.SelectedIndex = 11 Then
                bodenLateralMethode.Item(ProjektMaske.DataGridView4.CurrentCell.RowIndex) = 11
                markierungBodenLateralDisenable(ProjektMaske, 11, ProjektMaske.DataGridView4.CurrentCell.RowIndex)
            End If
        End If
        ' Runs only when the mode was already 1 at entry. After a switch from 0 to 1, these two
        ' cell refreshes wait until the next selection change.
        If meinLatMeth = 1 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(ProjektMaske)
            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell2(ProjektMaske)
        End If
    End Sub
End Class
