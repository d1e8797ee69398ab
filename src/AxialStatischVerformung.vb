''' <summary>
''' Keeps the axial displacement values, one per row of DataGridView9 on the project form, and moves
''' them between that grid and a list of doubles. A value of NaN stands for a row whose value is
''' still missing. The check routines test the cell text of column 1 and report problems through
''' AnalyseBeschreibung, in German or English as the Sprache setting selects. The save routines copy
''' each cell into the list, and the refresh routines write the list back into the grid. The add,
''' insert and delete routines always change the list, but they change the grid rows only when axial
''' load or the GEO2 axial check is switched on.
''' </summary>
<Serializable()> _
Public Class AxialStatischVerformung
    ''' <summary>
    ''' Entry i belongs to grid row i, and NaN means no value has been entered for that row.
    ''' </summary>
    Public VVerformung As List(Of Double)
    Sub New()
        VVerformung = New List(Of Double)
        ' A new object starts with one empty row, so its count is 1, not 0.
        VVerformung.Add(Double.NaN)
    End Sub
    Sub New(ByVal VVerformungNew As List(Of Double))
        VVerformung = New List(Of Double)
        ' The caller's list object itself is kept, so later changes through either reference show
        ' up in both.
        VVerformung = VVerformungNew
    End Sub
    Sub ueberpruefenAxialVerformung(ByVal EingabeForm As ProjektMaske)
        Dim i As Integer
        ' The loop runs over the list count, so the grid needs at least that many rows or the cell
        ' access fails.
        For i = 0 To VVerformung.Count - 1
            ueberpruefenAxialVerformungZeile(EingabeForm, i)
        Next i
    End Sub
    Sub ueberpruefenAxialVerformungZeile(ByVal EingabeForm As ProjektMaske, ByVal AxialeVerformungNummer As Integer)
        Dim Sprache As Boolean = INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' If the text passes ueberpruefenFormat1, the cell gets the value returned by
        ' ueberpruefenFormat2. Otherwise a message is shown and the cell is emptied.
        If ueberpruefenFormat1(EingabeForm.DataGridView9.Item(1, AxialeVerformungNummer).EditedFormattedValue) = True Then
            EingabeForm.DataGridView9.Item(1, AxialeVerformungNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView9.Item(1, AxialeVerformungNummer).EditedFormattedValue)
        Else
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die axiale Verformung!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the axial displacement!", MsgBoxStyle.Critical)
            End If
            EingabeForm.DataGridView9.Item(1, AxialeVerformungNummer).Value = ""
        End If
    End Sub
    Function ueberpruefenAxialVerformungBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean
        Dim i As Integer
        ' Stops at the first missing value, so only one message appears. For example, {1.5, NaN,
        ' NaN} returns False at index 1.
        For i = 0 To VVerformung.Count - 1
            If ueberpruefenAxialVerformungZeileBerechnung(EingabeForm, i) = False Then
                Return False
            End If
        Next i
        Return True
    End Function
    Function ueberpruefenAxialVerformungZeileBerechnung(ByVal EingabeForm As ProjektMaske, ByVal AxialeVerformungNummer As Integer) As Boolean
        Dim Sprache As Boolean = INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        If Double.IsNaN(VVerformung(AxialeVerformungNummer)) Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die axiale Verformung ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the axial displacement!", MsgBoxStyle.Critical)
            End If
            Return False
        End If
        Return True
    End Function
    Sub speichernAxialVerformung(ByVal EingabeForm As ProjektMaske)
        Dim i As Integer
        For i = 0 To VVerformung.Count - 1
            speichernAxialVerformungZeile(EingabeForm, i)
        Next i
    End Sub
    Sub speichernAxialVerformungZeile(ByVal EingabeForm As ProjektMaske, ByVal AxialeVerformungNummer As Integer)
        Dim Sprache As Boolean = INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' A False result only produces a message, and the calling loop still saves the remaining
        ' rows.
        If speichernFormat1(VVerformung, EingabeForm.DataGridView9.Item(1, AxialeVerformungNummer), AxialeVerformungNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die axiale Verformung wurden nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The axial displacement was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    Sub aktualisierenAxialVerformungCell1(ByVal EingabeForm As ProjektMaske)
        ' Cell1 prepares the grid and adds the rows itself, while Cell2 assumes the rows already
        ' exist.
        statischLastVerformungInINI.AxialVerformungInitialisierungKomponente(EingabeForm)
        ' The grid rejects Rows.Add with a count below one, which is why an empty list skips this
        ' call.
        If VVerformung.Count - 1 >= 0 Then EingabeForm.DataGridView9.Rows.Add(VVerformung.Count)
        Dim i As Integer
        For i = 0 To VVerformung.Count - 1
            aktualisierenAxialVerformungCellZeile(EingabeForm, i)
        Next i
    End Sub
    Sub aktualisierenAxialVerformungCell2(ByVal EingabeForm As ProjektMaske)
        Dim i As Integer
        For i = 0 To VVerformung.Count - 1
            aktualisierenAxialVerformungCellZeile(EingabeForm, i)
        Next i
    End Sub
    Sub aktualisierenAxialVerformungCellZeile(ByVal EingabeForm As ProjektMaske, ByVal AxialeVerformungNummer As Integer)
        Dim Sprache As Boolean = INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Column 0 shows a 1-based row number, so index 0 is shown as 1.
        EingabeForm.DataGridView9.Rows(AxialeVerformungNummer).Cells(0).Value = AxialeVerformungNummer + 1
        If aktualisierenFormat1(VVerformung, EingabeForm.DataGridView9.Item(1, AxialeVerformungNummer), AxialeVerformungNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die axiale Verformung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The axial displacement was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    Sub addAxialVerformungZeile(ByVal EingabeForm As ProjektMaske)
        ' With both flags off, only the list grows, so the list count can differ from the grid's
        ' row count.
        If INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True Then EingabeForm.DataGridView9.Rows.Add()
        VVerformung.Add(Double.NaN)
    End Sub
    Sub insertAxialVerformungZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True Then EingabeForm.DataGridView9.Rows.Insert(Count)
        ' Count is the insert position and is used for both the grid and the list.
        VVerformung.Insert(Count, Double.NaN)
    End Sub
    Sub loeschenAxialVerformungLetzteZeil(ByVal EingabeForm As ProjektMaske)
        ' The grid index comes from the list count before the list shrinks, so the grid row has to
        ' be removed first.
        If INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True Then EingabeForm.DataGridView9.Rows.RemoveAt(VVerformung.Count - 1)
        VVerformung.RemoveAt(VVerformung.Count - 1)
    End Sub
    Sub loeschenAxialVerformungZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True Then EingabeForm.DataGridView9.Rows.RemoveAt(Count)
        VVerformung.RemoveAt(Count)
    End Sub
    Sub loeschenAxialVerformung(ByVal EingabeForm As ProjektMaske)
        If INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True Or INPUT.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True Then EingabeForm.DataGridView9.Rows.Clear()
        ' After clearing, the list has zero entries, unlike a new object, which starts with one.
        VVerformung.Clear()
    End Sub
End Class
