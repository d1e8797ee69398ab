' Holds the two axial load values of each row as two parallel lists, VGload for grid column 1 and
' VQload for column 2, with column 0 showing the row number. NaN marks a value not yet entered.
' The check methods validate the grid text, replace accepted text with the ueberpruefenFormat2
' result and clear rejected cells. The save methods copy grid cells into the lists and the refresh
' methods copy the lists back into the grid, while the Berechnung functions reject any row still
' holding NaN. Row add, insert and delete always change both lists, but they change DataGridView7
' only while axialNachweisGEO2 is set. Every message is shown in German or English depending on
' Sprache.
Imports SytaTia.Output

<Serializable()> Public Class GrenzzustandAxialStatischLast

    ''' <summary>
    ''' Entry i belongs to grid row i; VQload is indexed with VGload's count throughout, so both
    ''' lists must stay the same length.
    ''' </summary>
    Public VGload As List(Of Double)
    Public VQload As List(Of Double)
    ''' <summary>
    ''' A new object starts with one row of NaN values, so it matches a one-row grid and fails
    ''' validation until values are entered.
    ''' </summary>
    Sub New()
        VGload = New List(Of Double)()
        VQload = New List(Of Double)()
        VGload.Add(Double.NaN)
        VQload.Add(Double.NaN)
    End Sub


    ''' <summary>
    ''' The given lists replace the new empty ones and are kept by reference, so later row edits
    ''' also change the caller's lists.
    ''' </summary>
    Sub New(ByVal VGloadNew As List(Of Double), ByVal VQloadNew As List(Of Double))
        VGload = New List(Of Double)()
        VQload = New List(Of Double)()
        VGload = VGloadNew
        VQload = VQloadNew
    End Sub

    ''' <summary>
    ''' Loops over VGload.Count rows, so the grid must have at least that many rows.
    ''' </summary>
    Sub ueberpruefenGrenzzustandAxialLast(ByVal EingabeForm As ProjektMaske)
        For AxialeLastNummer As Integer = 0 To VGload.Count - 1 Step 1
            ueberpruefenGrenzzustandAxialLastZeile(EingabeForm, AxialeLastNummer)
        Next
    End Sub

    ''' <summary>
    ''' Each column is checked separately. A row with both cells bad gives two messages and both
    ''' cells are set to "".
    ''' </summary>
    Sub ueberpruefenGrenzzustandAxialLastZeile(ByVal EingabeForm As ProjektMaske, ByVal AxialeLastNummer As Integer)
        Dim Sprache = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        If ueberpruefenFormat1(EingabeForm.DataGridView7(1, AxialeLastNummer).EditedFormattedValue) Then
            EingabeForm.DataGridView7(1, AxialeLastNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView7(1, AxialeLastNummer).EditedFormattedValue)
        Else
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die axiale Belastung (ULS-DIN 1054)!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Plese check the axial load (ULS-DIN 1054)!", MsgBoxStyle.Critical)
            End If
            EingabeForm.DataGridView7(1, AxialeLastNummer).Value = ""
        End If

        If ueberpruefenFormat1(EingabeForm.DataGridView7(2, AxialeLastNummer).EditedFormattedValue) Then
            EingabeForm.DataGridView7(2, AxialeLastNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView7(2, AxialeLastNummer).EditedFormattedValue)
        Else
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die axiale Belastung (ULS-DIN 1054)!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Plese check the axial load (ULS-DIN 1054)!", MsgBoxStyle.Critical)
            End If
            EingabeForm.DataGridView7(2, AxialeLastNummer).Value = ""
        End If
    End Sub

    Function ueberpruefenGrenzzustandAxialLastBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean

        ' Returns at the first incomplete row, so only one message appears even when several rows
        ' are missing values.
        For AxialeLastNummer As Integer = 0 To VGload.Count - 1 Step 1
            If ueberpruefenGrenzzustandAxialLastZeileBerechnung(EingabeForm, AxialeLastNummer) = False Then Return False
        Next

        Return True
    End Function


    Function ueberpruefenGrenzzustandAxialLastZeileBerechnung(ByVal EingabeForm As ProjektMaske, ByVal AxialeLastNummer As Integer) As Boolean
        Dim Sprache = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' VGload is tested first; when both values of the row are NaN, only one message is shown.
        If Double.IsNaN(VGload(AxialeLastNummer)) Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die axiale Belastung (ULS-DIN 1054) ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the axial load (ULS-DIN 1054)!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf Double.IsNaN(VQload(AxialeLastNummer)) Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die axiale Belastung (ULS-DIN 1054) ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the axial load (ULS-DIN 1054)!", MsgBoxStyle.Critical)
            End If
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Saves every row; a failure in one row is reported but does not stop the remaining rows.
    ''' </summary>
    Sub speichernGrenzzustandAxialLast(ByVal EingabeForm As ProjektMaske)
        For AxialeLastNummer As Integer = 0 To VGload.Count - 1 Step 1
            speichernGrenzzustandAxialLastZeile(EingabeForm, AxialeLastNummer)
        Next

    End Sub

    Sub speichernGrenzzustandAxialLastZeile(ByVal EingabeForm As ProjektMaske, ByVal AxialeLastNummer As Integer)

        Dim Sprache = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        If speichernFormat1(VGload, EingabeForm.DataGridView7(1, AxialeLastNummer), AxialeLastNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die axiale Belastung (ULS-DIN 1054) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The axial load (ULS-DIN 1054) was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
        If speichernFormat1(VQload, EingabeForm.DataGridView7(2, AxialeLastNummer), AxialeLastNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die axiale Belastung (ULS-DIN 1054) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The axial load (ULS-DIN 1054) was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Initialises the grid layout, then adds one row per stored entry before filling them. The
    ''' guard skips Rows.Add when the list is empty, because DataGridView rejects a row count below
    ''' 1. For example, 3 entries add 3 rows, numbered 1 to 3.
    ''' </summary>
    Sub aktualisierenGrenzzustandAxialLastCell1(ByVal EingabeForm As ProjektMaske)
        statischLastVerformungInINI.GrenzzustandAxialLastInitialisierungKomponente(EingabeForm)

        If VGload.Count - 1 >= 0 Then
            EingabeForm.DataGridView7.Rows.Add(VGload.Count)
        End If

        For AxialeLastNummer As Integer = 0 To VGload.Count - 1 Step 1
            aktualisierenGrenzzustandAxialLastCellZeile(EingabeForm, AxialeLastNummer)
        Next
    End Sub

    ''' <summary>
    ''' Fills rows that must already exist, unlike Cell1, which creates them first.
    ''' </summary>
    Sub aktualisierenGrenzzustandAxialLastCell2(ByVal EingabeForm As ProjektMaske)
        For AxialeLastNummer As Integer = 0 To VGload.Count - 1 Step 1
            aktualisierenGrenzzustandAxialLastCellZeile(EingabeForm, AxialeLastNummer)
        Next
    End Sub

    Sub aktualisierenGrenzzustandAxialLastCellZeile(ByVal EingabeForm As ProjektMaske, ByVal AxialeLastNummer As Integer)
        Dim Sprache = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Index 0 shows as row 1, so the displayed number is always the list index plus one.
        EingabeForm.DataGridView7.Rows(AxialeLastNummer).Cells(0).Value = AxialeLastNummer + 1


        If aktualisierenFormat1(VGload, EingabeForm.DataGridView7(1, AxialeLastNummer), AxialeLastNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die axiale Belastung (ULS-DIN 1054) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The axial load (ULS-DIN 1054) was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat1(VQload, EingabeForm.DataGridView7(2, AxialeLastNummer), AxialeLastNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die axiale Belastung (ULS-DIN 1054) wurde  nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The axial load (ULS-DIN 1054) was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The lists grow even when axialNachweisGEO2 is off and the grid is left alone, so list length
    ''' and grid row count then differ.
    ''' </summary>
    Sub addGrenzzustandAxialLastZeile(ByVal EingabeForm As ProjektMaske)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 Then EingabeForm.DataGridView7.Rows.Add()
        VGload.Add(Double.NaN)
        VQload.Add(Double.NaN)
    End Sub

    Sub insertGrenzzustandAxialLastZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 Then EingabeForm.DataGridView7.Rows.Insert(Count)
        VGload.Insert(Count, Double.NaN)
        VQload.Insert(Count, Double.NaN)
    End Sub

    Sub loeschenGrenzzustandAxialLastLetzteZeil(ByVal EingabeForm As ProjektMaske)
        ' The grid row is removed at VGload.Count - 1 before the lists shrink, so both removals
        ' target the same last row. With an empty list, the index is -1 and List.RemoveAt throws
        ' ArgumentOutOfRangeException.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 Then EingabeForm.DataGridView7.Rows.RemoveAt(VGload.Count - 1)
        VGload.RemoveAt(VGload.Count - 1)
        VQload.RemoveAt(VQload.Count - 1)
    End Sub

    ''' <summary>
    ''' Count is an index here, not a number of rows, and it must be valid for both lists.
    ''' </summary>
    Sub loeschenGrenzzustandAxialLastZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 Then EingabeForm.DataGridView7.Rows.RemoveAt(Count)
        VGload.RemoveAt(Count)
        VQload.RemoveAt(Count)
    End Sub

    ''' <summary>
    ''' Leaves both lists empty, so later validation loops run zero times and return True.
    ''' </summary>
    Sub loeschenGrenzzustandAxialLast(ByVal EingabeForm As ProjektMaske)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 Then EingabeForm.DataGridView7.Rows.Clear()
        VGload.Clear()
        VQload.Clear()
    End Sub

End Class
