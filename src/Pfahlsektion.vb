''' <summary>
''' Holds a pile's sections as parallel lists of doubles, one entry per section and index, and moves
''' them between those lists and the rows of the form's DataGridView1. Input columns 1, 3, 4 and 5
''' are first format-checked in the grid, then stored into the material, bottom depth, diameter and
''' wall thickness lists, then checked for plausibility before a calculation.
''' ErgaenzungPfahlSektionCell then derives top depth, annular area, section weight, circle area and
''' moment of inertia, and aktualisierenPfahlSektionCellErgaenzung writes them to columns 2 and 6 to
''' 9. Grid rows and every list must change together, so adding, inserting and deleting always touch
''' the grid and all nine lists in one call. anzahlPfahlabschnitte is the index of the last section,
''' so every loop runs from 0 to it inclusive.
''' </summary>
<Serializable()> _
Public Class Pfahlsektion

    ''' <summary>
    ''' Index of the last section, not the count: each list holds anzahlPfahlabschnitte + 1 entries.
    ''' 0 means one section, and -1, set by loeschenPfahlSektion, means none, so every 0 To loop
    ''' then runs zero times.
    ''' </summary>
    Public anzahlPfahlabschnitte As Integer

    ''' <summary>
    ''' Nine parallel lists indexed by section number; entry i of each list and grid row i describe
    ''' the same section. pfahlMN comes from column 1, pfahlUT from 3, pfahlD from 4 and pfahlt from
    ''' 5. pfahlOT, pfahlSG, pfahlRF, pfahlKF and pfahlI are derived and shown in columns 2, 6, 7, 8
    ''' and 9.
    ''' </summary>
    Public pfahlMN As New List(Of Double)
    Public pfahlOT As New List(Of Double)
    Public pfahlUT As New List(Of Double)
    Public pfahlD As New List(Of Double)
    Public pfahlt As New List(Of Double)
    Public pfahlSG As New List(Of Double)
    Public pfahlRF As New List(Of Double)
    Public pfahlKF As New List(Of Double)
    Public pfahlI As New List(Of Double)

    ''' <summary>
    '''     Konstruktor der Pfahlsektion ohne Variablen
    ''' </summary>
    Sub New()
        ' Starts with one section at index 0, to match the count of 0. The material number is 1
        ' and every other value is NaN, which marks it as not entered yet.
        anzahlPfahlabschnitte = 0
        pfahlMN.Add(1)
        pfahlOT.Add(Double.NaN)
        pfahlUT.Add(Double.NaN)
        pfahlD.Add(Double.NaN)
        pfahlt.Add(Double.NaN)
        pfahlSG.Add(Double.NaN)
        pfahlRF.Add(Double.NaN)
        pfahlKF.Add(Double.NaN)
        pfahlI.Add(Double.NaN)
    End Sub

    ''' <summary>
    '''     Konstruktor der Pfahlsektion mit vorhandenen Variablen
    ''' </summary>
    Sub New(ByVal anzahlPfahlabschnitteNew As Integer, ByVal pfahlMNNew As List(Of Double), ByVal pfahlOTNew As List(Of Double), ByVal pfahlUTNew As List(Of Double), ByVal pfahlDNew As List(Of Double), ByVal pfahltNew As List(Of Double), ByVal pfahlSGNew As List(Of Double), ByVal pfahlRFNew As List(Of Double), ByVal pfahlKFNew As List(Of Double), ByVal pfahlINew As List(Of Double))

        ' The lists are reference types, so the instance uses the caller's lists themselves rather
        ' than copies. The caller must pass lists that all hold anzahlPfahlabschnitteNew + 1
        ' entries, or the row loops will index past their end.
        anzahlPfahlabschnitte = anzahlPfahlabschnitteNew
        pfahlMN = pfahlMNNew
        pfahlOT = pfahlOTNew
        pfahlUT = pfahlUTNew
        pfahlD = pfahlDNew
        pfahlt = pfahltNew
        pfahlSG = pfahlSGNew
        pfahlRF = pfahlRFNew
        pfahlKF = pfahlKFNew
        pfahlI = pfahlINew
    End Sub
    ''' <summary>
    '''     Überprüfen die Pfahlabschnitte
    ''' </summary>
    Sub ueberpruefenPfahlSektion(ByVal EingabeForm As ProjektMaske)

        Dim PfahlNummer As Integer

        ' Runs the format check on every grid row from 0 to the last section index. It does not
        ' stop when a row fails, because each row's check only reports the problem and clears the
        ' cell.
        For PfahlNummer = 0 To anzahlPfahlabschnitte Step 1
            ueberpruefenPfahlSektionZeile(EingabeForm, PfahlNummer)

        Next PfahlNummer
    End Sub
    ''' <summary>
    '''     Überprüfen die Pfahlabschnitte
    ''' </summary>
    Sub ueberpruefenPfahlSektionZeile(ByVal EingabeForm As ProjektMaske, ByVal PfahlNummer As Integer)

        ' True selects the German message text and False the English text, here and in every other
        ' method that reports to the form.
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' The result of ueberpruefenFormat2 is written back into the cell only when
        ' ueberpruefenFormat1 accepts the edited text. Otherwise the cell is emptied after the
        ' message, so an invalid entry never stays in the grid.
        If ueberpruefenFormat1(EingabeForm.DataGridView1.Item(1, PfahlNummer).EditedFormattedValue) = True Then
            EingabeForm.DataGridView1.Item(1, PfahlNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView1.Item(1, PfahlNummer).EditedFormattedValue)
            ' A non-empty material number of zero or below is also rejected and cleared. The upper
            ' bound against the material count is only checked later, in
            ' ueberpruefenPfahlSektionZeileBerechnung.
            If EingabeForm.DataGridView1.Item(1, PfahlNummer).EditedFormattedValue <> "" AndAlso EingabeForm.DataGridView1.Item(1, PfahlNummer).EditedFormattedValue <= 0 Then
                If Sprache = True Then
                    AnalyseBeschreibung(EingabeForm, "Wählen Sie eine richtige Materialnummer aus!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Select a correct material number!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView1.Item(1, PfahlNummer).Value = ""
            End If
        Else
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Materialnummer!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the material number!", MsgBoxStyle.Critical)
            End If

            EingabeForm.DataGridView1.Item(1, PfahlNummer).Value = ""
        End If

        ' Columns 3, 4 and 5 get the same format check as column 1, but with no range test here.
        ' Positivity, ordering and the wall-to-diameter limit are checked only before a
        ' calculation.
        If ueberpruefenFormat1(EingabeForm.DataGridView1.Item(3, PfahlNummer).EditedFormattedValue) = True Then
            EingabeForm.DataGridView1.Item(3, PfahlNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView1.Item(3, PfahlNummer).EditedFormattedValue)
        Else
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe U.K. (Pfahllänge)!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the bottom depth (pile length)!", MsgBoxStyle.Critical)
            End If

            EingabeForm.DataGridView1.Item(3, PfahlNummer).Value = ""
        End If
        If ueberpruefenFormat1(EingabeForm.DataGridView1.Item(4, PfahlNummer).EditedFormattedValue) = True Then
            EingabeForm.DataGridView1.Item(4, PfahlNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView1.Item(4, PfahlNummer).EditedFormattedValue)
        Else
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Durchmesser!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the diameter!", MsgBoxStyle.Critical)
            End If

            EingabeForm.DataGridView1.Item(4, PfahlNummer).Value = ""
        End If
        If ueberpruefenFormat1(EingabeForm.DataGridView1.Item(5, PfahlNummer).EditedFormattedValue) = True Then
            EingabeForm.DataGridView1.Item(5, PfahlNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView1.Item(5, PfahlNummer).EditedFormattedValue)
        Else
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Wanddicke!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the wall thickness!", MsgBoxStyle.Critical)
            End If

            EingabeForm.DataGridView1.Item(5, PfahlNummer).Value = ""
        End If
    End Sub
    ''' <summary>
    '''     Überprüft die Pfahlabschnitte
    ''' </summary>
    Function ueberpruefenPfahlSektionBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean

        Dim PfahlNummer As Integer

        ' Checks rows in order and returns False at the first failing row, so only the first error
        ' in the table is reported. True means every row from 0 to the last index passed.
        For PfahlNummer = 0 To anzahlPfahlabschnitte Step 1
            If ueberpruefenPfahlSektionZeileBerechnung(EingabeForm, PfahlNummer) = False Then
                Return False
            End If
        Next PfahlNummer

        Return True
    End Function
    ''' <summary>
    '''     Überprüft die Pfahlabschnitte
    ''' </summary>
    ''' <remarks>Return "False" gibt ein Fehler aus. Return "True" hat alle Daten richtig überpüft</remarks>
    Function ueberpruefenPfahlSektionZeileBerechnung(ByVal EingabeForm As ProjektMaske, ByVal PfahlNummer As Integer) As Boolean

        ' Works on the stored lists, not the grid, so speichernPfahlSektion must run first for
        ' edits to count. The ElseIf chain tests in a fixed order and reports only the first
        ' failed rule for the row.
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache


        ' NaN is the marker for a value that was never stored. NaN must be tested before the range
        ' checks, because any comparison with NaN is False and would let a missing value pass.
        If Double.IsNaN(pfahlMN.Item(PfahlNummer)) = True Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die Materialnummer ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the material number!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf pfahlMN.Item(PfahlNummer) > PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.anzahlPfahlMaterial + 1 Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Wählen Sie eine richtige Materialnummer aus!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Select a correct material number!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf Double.IsNaN(pfahlUT.Item(PfahlNummer)) = True Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe U.K. (Pfahllänge) ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the bottom depth (pile length)!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf pfahlUT.Item(PfahlNummer) <= 0 Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Tiefe U.K. (Pfahllänge) muss größer als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The bottom depth (pile length) must be greater than 0!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf PfahlNummer > 0 AndAlso pfahlUT.Item(PfahlNummer) < pfahlUT.Item(PfahlNummer - 1) Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe U.K. (Pfahllänge)!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the bottom depth (pile length)!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf Double.IsNaN(pfahlD.Item(PfahlNummer)) = True Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie den Durchmesser ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the diameter!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf pfahlD.Item(PfahlNummer) <= 0 Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Der Durchmesser muss größer als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The diameter must be greater than 0!", MsgBoxStyle.Critical)
            End If

            Return False

        ElseIf Double.IsNaN(pfahlt.Item(PfahlNummer)) = True Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die Wanddicke ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the wall thickness!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf pfahlt.Item(PfahlNummer) <= 0 Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Wanddicke muss größer als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The wall thickness must be greater than 0!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf 2 * pfahlt.Item(PfahlNummer) > pfahlD.Item(PfahlNummer) Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Wanddicke muss kleiner oder gleich als Radius des Pfahls  sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The wall thickness must be smaller or equal than the radios of the pile!", MsgBoxStyle.Critical)
            End If

            Return False

        Else
            Return True

        End If
    End Function
    ''' <summary>
    '''     Speichern die Pfahlabschnitte in die dazugehörige Liste
    ''' </summary>
    Sub speichernPfahlSektion(ByVal EingabeForm As ProjektMaske)

        Dim PfahlNummer As Integer

        ' Copies every grid row into the lists. The grid must have at least anzahlPfahlabschnitte
        ' + 1 rows, or the cell lookups fail.
        For PfahlNummer = 0 To anzahlPfahlabschnitte Step 1
            speichernPfahlSektionZeile(EingabeForm, PfahlNummer)
        Next PfahlNummer
    End Sub
    ''' <summary>
    '''     Speichern die Pfahlabschnitte in die dazugehörige Liste
    ''' </summary>
    Sub speichernPfahlSektionZeile(ByVal EingabeForm As ProjektMaske, ByVal pfahlNummer As Integer)

        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Each of the four input columns is stored independently. A failed save only adds a
        ' message and does not stop the remaining fields or rows, and no result is returned to the
        ' caller.
        If speichernFormat1(pfahlMN, EingabeForm.DataGridView1.Item(1, pfahlNummer), pfahlNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Materialnummer wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The material number was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
        If speichernFormat1(pfahlUT, EingabeForm.DataGridView1.Item(3, pfahlNummer), pfahlNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Tiefe U.K. (Pfahllänge) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The bottom depth (pile length) was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
        If speichernFormat1(pfahlD, EingabeForm.DataGridView1.Item(4, pfahlNummer), pfahlNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Der Durchmesser wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The diameter was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
        If speichernFormat1(pfahlt, EingabeForm.DataGridView1.Item(5, pfahlNummer), pfahlNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Wanddicke wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The wall thickness was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    '''     Ladet die Änderungen von den Pfahlabschnitte auf das Formular in Zelle 1
    ''' </summary>
    Sub aktualisierenPfahlSektionCell1(ByVal EingabeForm As ProjektMaske)

        Dim PfahlNummer As Integer

        ' The initialisation call comes first so the grid is set up before rows are added. All
        ' anzahlPfahlabschnitte + 1 rows are then added in one call, and the guard skips the add
        ' when the section list is empty (count -1).
        PfahlsektionInINI.PfahlabschnitteInitialisierungKomponente(EingabeForm)

        If anzahlPfahlabschnitte >= 0 Then
            EingabeForm.DataGridView1.Rows.Add(anzahlPfahlabschnitte + 1)
        End If

        For PfahlNummer = 0 To anzahlPfahlabschnitte Step 1
            aktualisierenPfahlSektionCellZeile(EingabeForm, PfahlNummer)
        Next PfahlNummer
    End Sub
    ''' <summary>
    '''     Ladet die Änderungen von den Pfahlabschnitte auf das Formular in Zelle 2
    ''' </summary>
    Sub aktualisierenPfahlSektionCell2(ByVal EingabeForm As ProjektMaske)

        Dim PfahlNummer As Integer

        ' Unlike aktualisierenPfahlSektionCell1, no rows are added here, so the grid must already
        ' hold one row per section.
        For PfahlNummer = 0 To anzahlPfahlabschnitte Step 1

            aktualisierenPfahlSektionCellZeile(EingabeForm, PfahlNummer)

        Next PfahlNummer
    End Sub
    ''' <summary>
    '''     Ladet die Änderungen von den Pfahlabschnitte auf das Formular
    ''' </summary>
    Sub aktualisierenPfahlSektionCellZeile(ByVal EingabeForm As ProjektMaske, ByVal pfahlNummer As Integer)

        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Column 0 shows a 1-based section number, so list index 0 appears as section 1.
        EingabeForm.DataGridView1.Rows.Item(pfahlNummer).Cells(0).Value = pfahlNummer + 1

        ' Only the input columns are written here. The derived columns are filled by
        ' aktualisierenPfahlSektionCellZeileErgaenzung after the derivation has run.
        If aktualisierenFormat1(pfahlMN, EingabeForm.DataGridView1.Item(1, pfahlNummer), pfahlNummer) = False Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Materialnummer wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The material number was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat1(pfahlUT, EingabeForm.DataGridView1.Item(3, pfahlNummer), pfahlNummer) = False Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Tiefe U.K. (Pfahllänge) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The bottom depth (pile length) was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat1(pfahlD, EingabeForm.DataGridView1.Item(4, pfahlNummer), pfahlNummer) = False Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Der Durchmesser wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The diameter was not correctly loaded!", MsgBoxStyle.Critical)
            End If

        End If
        If aktualisierenFormat1(pfahlt, EingabeForm.DataGridView1.Item(5, pfahlNummer), pfahlNummer) = False Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Wanddicke wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The wall tickness was not correctly loaded!", MsgBoxStyle.Critical)
            End If

        End If
    End Sub
    ''' <summary>
    '''     Ergänzung von Pfahlabschnitten durch die Pfahlabschnittsberechnung
    ''' </summary>
    Sub ErgaenzungPfahlSektionCell()

        Dim PfahlNummer As Integer

        ' Derives the calculated values for every section from the stored inputs.
        ' speichernPfahlSektion should run first, because this loop reads only the lists.
        For PfahlNummer = 0 To anzahlPfahlabschnitte Step 1

            ErgaenzungPfahlSektionCellZeile(PfahlNummer)

        Next PfahlNummer
    End Sub
    ''' <summary>
    '''     Ergänzung von Pfahlabschnitten durch die Pfahlabschnittsberechnung
    ''' </summary>
    Sub ErgaenzungPfahlSektionCellZeile(ByVal pfahlNummer As Integer)

        ' The material table is read for the weight factor pfahlW, indexed by material number
        ' minus 1.
        Dim PROJEKTNEWpfahlMaterial As PfahlMaterial = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial

        ' Sections stack without gaps: section 0 starts at depth 0, and each later section starts
        ' where the previous one ends. For example, bottom depths 5 and 12 give top depths 0 and
        ' 5. Only the input list pfahlUT is read, so rows can be derived in any order.
        If pfahlNummer = 0 Then
            pfahlOT.Item(0) = 0
        ElseIf pfahlNummer > 0 Then
            pfahlOT.Item(pfahlNummer) = pfahlUT.Item(pfahlNummer - 1)
        Else
            pfahlOT.Item(pfahlNummer) = (Double.NaN)
        End If

        ' Annular area π/4·(D² − (D − 2t)²). For example, D = 0.5 and t = 0.02 give π/4·(0.25 −
        ' 0.2116) ≈ 0.03016. If D or t is NaN, every comparison is False and the result is NaN, so
        ' unentered rows stay NaN.
        If 2 * pfahlt.Item(pfahlNummer) <= pfahlD.Item(pfahlNummer) And pfahlD.Item(pfahlNummer) >= 0 And pfahlt.Item(pfahlNummer) >= 0 Then
            pfahlRF.Item(pfahlNummer) = Math.PI / 4 * (pfahlD.Item(pfahlNummer) ^ 2 - (pfahlD.Item(pfahlNummer) - 2 * pfahlt.Item(pfahlNummer)) ^ 2)
        Else
            pfahlRF.Item(pfahlNummer) = (Double.NaN)
        End If
        ' Must run after pfahlRF is set above, because the weight uses it. The weight is section
        ' length × area × pfahlW of the material: (12 − 5) × 0.03016 × 78.5 ≈ 16.57. Because
        ' AndAlso short-circuits, pfahlW is only read once the earlier tests pass, so a NaN
        ' material number never reaches CInt.
        If pfahlMN.Item(pfahlNummer) <= PROJEKTNEWpfahlMaterial.anzahlPfahlMaterial + 1 And pfahlUT.Item(pfahlNummer) >= 0 And pfahlRF.Item(pfahlNummer) >= 0 AndAlso PROJEKTNEWpfahlMaterial.pfahlW.Item(CInt(pfahlMN.Item(pfahlNummer) - 1)) >= 0 Then
            pfahlSG.Item(pfahlNummer) = (pfahlUT.Item(pfahlNummer) - pfahlOT.Item(pfahlNummer)) * pfahlRF.Item(pfahlNummer) * PROJEKTNEWpfahlMaterial.pfahlW.Item(CInt(pfahlMN.Item(pfahlNummer) - 1))
        Else
            pfahlSG.Item(pfahlNummer) = (Double.NaN)
        End If
        ' Full circle area π/4·D², about 0.19635 for D = 0.5. Only the diameter is tested, so this
        ' value exists even when the wall thickness is missing.
        If pfahlD.Item(pfahlNummer) >= 0 Then
            pfahlKF.Item(pfahlNummer) = Math.PI / 4 * (pfahlD.Item(pfahlNummer) ^ 2)
        Else
            pfahlKF.Item(pfahlNummer) = (Double.NaN)
        End If
        ' Moment of inertia of a ring about its centre, π/4·(R⁴ − (R − t)⁴) with R = D/2. For
        ' example, R = 0.25 and t = 0.02 give π/4·(0.00390625 − 0.00279841) ≈ 0.000870. It uses
        ' the same validity test as the annular area.
        If 2 * pfahlt.Item(pfahlNummer) <= pfahlD.Item(pfahlNummer) And pfahlD.Item(pfahlNummer) >= 0 And pfahlt.Item(pfahlNummer) >= 0 Then
            pfahlI.Item(pfahlNummer) = Math.PI / 4 * ((pfahlD.Item(pfahlNummer) / 2) ^ 4 - ((pfahlD.Item(pfahlNummer) / 2) - pfahlt.Item(pfahlNummer)) ^ 4)
        Else
            pfahlI.Item(pfahlNummer) = (Double.NaN)
        End If
    End Sub
    ''' <summary>
    '''     Ladet die Änderungen von den Pfahlabschnitte auf das Formular
    ''' </summary>
    Sub aktualisierenPfahlSektionCellErgaenzung(ByVal EingabeForm As ProjektMaske)

        Dim PfahlNummer As Integer

        ' Writes the derived lists to columns 2 and 6 to 9 for every row. Call it after
        ' ErgaenzungPfahlSektionCell, or the grid shows the values from before the derivation.
        For PfahlNummer = 0 To anzahlPfahlabschnitte Step 1

            aktualisierenPfahlSektionCellZeileErgaenzung(EingabeForm, PfahlNummer)

        Next PfahlNummer
    End Sub
    ''' <summary>
    '''     Ladet die Änderungen von den Pfahlabschnitte auf das Formular
    ''' </summary>
    Sub aktualisierenPfahlSektionCellZeileErgaenzung(ByVal EingabeForm As ProjektMaske, ByVal pfahlNummer As Integer)

        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Top depth is written to column 2, between the material number in column 1 and the bottom
        ' depth in column 3.
        If aktualisierenFormat1(pfahlOT, EingabeForm.DataGridView1.Item(2, pfahlNummer), pfahlNummer) = False Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Tiefe O.K. wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The top detph was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat1(pfahlSG, EingabeForm.DataGridView1.Item(6, pfahlNummer), pfahlNummer) = False Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Das Abschnittsgewicht wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The section weight was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat1(pfahlRF, EingabeForm.DataGridView1.Item(7, pfahlNummer), pfahlNummer) = False Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Ringfläche wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The annular area was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat1(pfahlKF, EingabeForm.DataGridView1.Item(8, pfahlNummer), pfahlNummer) = False Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Kreisfläche wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The circle area was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat1(pfahlI, EingabeForm.DataGridView1.Item(9, pfahlNummer), pfahlNummer) = False Then

            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Das Trägheitsmoment wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The Moment of Inertia was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If

    End Sub
    ''' <summary>
    '''     Ergänzung von Pfahlabschnitten durch addPfahlSektionButton
    ''' </summary>
    Sub addPfahlSektionZeile(ByVal EingabeForm As ProjektMaske)

        ' Appends a grid row and one entry to each list, and raises the last index by one, so the
        ' grid, the lists and the count stay aligned. The new section starts like the
        ' constructor's default: material 1 and NaN elsewhere.
        EingabeForm.DataGridView1.Rows.Add()
        anzahlPfahlabschnitte = anzahlPfahlabschnitte + 1
        pfahlMN.Add(1)
        pfahlOT.Add(Double.NaN)
        pfahlUT.Add(Double.NaN)
        pfahlD.Add(Double.NaN)
        pfahlt.Add(Double.NaN)
        pfahlSG.Add(Double.NaN)
        pfahlRF.Add(Double.NaN)
        pfahlKF.Add(Double.NaN)
        pfahlI.Add(Double.NaN)
    End Sub
    ''' <summary>
    '''     Ergänzung von Pfahlabschnitten durch einfügenPfahlSektionButton
    ''' </summary>
    Sub insertPfahlSektionZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)

        ' Inserts a blank section at position Count in the grid and in every list, shifting later
        ' sections down by one. List.Insert accepts 0 up to the current entry count, so Count may
        ' equal anzahlPfahlabschnitte + 1 to append.
        EingabeForm.DataGridView1.Rows.Insert(Count)
        anzahlPfahlabschnitte = anzahlPfahlabschnitte + 1
        pfahlMN.Insert(Count, 1)
        pfahlOT.Insert(Count, Double.NaN)
        pfahlUT.Insert(Count, Double.NaN)
        pfahlD.Insert(Count, Double.NaN)
        pfahlt.Insert(Count, Double.NaN)
        pfahlSG.Insert(Count, Double.NaN)
        pfahlRF.Insert(Count, Double.NaN)
        pfahlKF.Insert(Count, Double.NaN)
        pfahlI.Insert(Count, Double.NaN)
    End Sub
    ''' <summary>
    '''     Löschen von Pfahlabschnitten durch loeschenPfahlSektionButton die letzte Zeil
    ''' </summary>
    Sub loeschenPfahlSektionLetzteZeil(ByVal EingabeForm As ProjektMaske)

        ' anzahlPfahlabschnitte is the last index, so it is used for every removal before being
        ' lowered at the end. Lowering it first would remove the wrong row.
        EingabeForm.DataGridView1.Rows.RemoveAt(anzahlPfahlabschnitte)
        pfahlMN.RemoveAt(anzahlPfahlabschnitte)
        pfahlOT.RemoveAt(anzahlPfahlabschnitte)
        pfahlUT.RemoveAt(anzahlPfahlabschnitte)
        pfahlD.RemoveAt(anzahlPfahlabschnitte)
        pfahlt.RemoveAt(anzahlPfahlabschnitte)
        pfahlSG.RemoveAt(anzahlPfahlabschnitte)
        pfahlRF.RemoveAt(anzahlPfahlabschnitte)
        pfahlKF.RemoveAt(anzahlPfahlabschnitte)
        pfahlI.RemoveAt(anzahlPfahlabschnitte)
        anzahlPfahlabschnitte = anzahlPfahlabschnitte - 1
    End Sub
    ''' <summary>
    '''     Löschen von Pfahlabschnitten durch loeschenPfahlSektionButton die geklikte Zeil
    ''' </summary>
    Sub loeschenPfahlSektionZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)

        ' Removes section Count from the grid and all lists. Later sections move up one index, and
        ' their top depths are only corrected when ErgaenzungPfahlSektionCell runs again.
        EingabeForm.DataGridView1.Rows.RemoveAt(Count)
        pfahlMN.RemoveAt(Count)
        pfahlOT.RemoveAt(Count)
        pfahlUT.RemoveAt(Count)
        pfahlD.RemoveAt(Count)
        pfahlt.RemoveAt(Count)
        pfahlSG.RemoveAt(Count)
        pfahlRF.RemoveAt(Count)
        pfahlKF.RemoveAt(Count)
        pfahlI.RemoveAt(Count)
        anzahlPfahlabschnitte = anzahlPfahlabschnitte - 1
    End Sub
    ''' <summary>
    '''     Löschen von Pfahlabschnitten durch neuerstellungsToolStripMenuItem
    ''' </summary>
    Sub loeschenPfahlSektion(ByVal EingabeForm As ProjektMaske)

        ' Empties the grid and every list. Setting the last index to -1 marks an empty table, so
        ' the loops do nothing and the next addPfahlSektionZeile creates index 0.
        EingabeForm.DataGridView1.Rows.Clear()
        pfahlMN.Clear()
        pfahlOT.Clear()
        pfahlUT.Clear()
        pfahlD.Clear()
        pfahlt.Clear()
        pfahlSG.Clear()
        pfahlRF.Clear()
        pfahlKF.Clear()
        pfahlI.Clear()

        anzahlPfahlabschnitte = -1
    End Sub

End Class
