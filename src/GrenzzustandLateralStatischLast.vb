''' <summary>
''' Keeps a table of lateral loads and moments in four parallel lists (HGload, MGload, HQload,
''' MQload), one entry per table row, tied to columns 1 to 4 of DataGridView8 while column 0 shows
''' the row number. Grid text is format-checked cell by cell, copied into the lists by the save
''' methods, copied back by the refresh methods, and checked for missing or negative values before a
''' calculation. The row methods add, insert and remove the same index in all four lists, and touch
''' the grid only when lateralNachweisGEO2 is set. Every loop takes its bound from HGload.Count, so
''' the four lists must stay the same length. Messages go through Output.AnalyseBeschreibung in
''' German or English, chosen by the Sprache flag.
''' </summary>
<Serializable()> _
Public Class GrenzzustandLateralStatischLast
    ''' <summary>
    ''' Horizontal load per row, matched to grid column 1; the same index in MGload, HQload and
    ''' MQload belongs to the same row.
    ''' </summary>
    Public HGload As New List(Of Double)
    Public MGload As New List(Of Double)
    Public HQload As New List(Of Double)
    Public MQload As New List(Of Double)

    ''' <summary>
    ''' A new object starts with one row in which every value is NaN, the marker that the row-level
    ''' calculation check reports as "not entered".
    ''' </summary>
    Public Sub New()
        HGload.Add(Double.NaN)
        MGload.Add(Double.NaN)
        HQload.Add(Double.NaN)
        MQload.Add(Double.NaN)
    End Sub

    ''' <summary>
    ''' The given lists are stored by reference, so later edits through this object change the
    ''' caller's lists too; the caller must pass lists of equal length.
    ''' </summary>
    Public Sub New(ByVal HGloadNew As List(Of Double), ByVal MGloadNew As List(Of Double), ByVal HQloadNew As List(Of Double), ByVal MQloadNew As List(Of Double))

        HGload = HGloadNew
        MGload = MGloadNew
        HQload = HQloadNew
        MQload = MQloadNew

    End Sub


    ''' <summary>
    ''' Checks every row, and so every column of each; a row is taken for each entry in HGload, so
    ''' the grid must have at least that many rows.
    ''' </summary>
    Public Sub ueberpruefenGrenzzustandLateralLast(ByVal EingabeForm As ProjektMaske)
        For LateraleLastNummer As Integer = 0 To HGload.Count - 1
            ueberpruefenGrenzzustandLateralLastZeile(EingabeForm, LateraleLastNummer)
        Next
    End Sub

    ''' <summary>
    ''' Reads EditedFormattedValue, so text still being edited in a cell is checked too. The method
    ''' returns nothing and does not stop at a bad cell: all four columns are handled, and one row
    ''' can raise up to four messages.
    ''' </summary>
    Public Sub ueberpruefenGrenzzustandLateralLastZeile(ByVal EingabeForm As ProjektMaske, ByVal LateraleLastNummer As Integer)

        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim ueberpruefen As Boolean


        ' When the text passes, the cell value is replaced by what ueberpruefenFormat2 makes of
        ' the same text; when it fails, a message is shown and the cell is emptied.
        ueberpruefen = Input.ueberpruefenFormat1(EingabeForm.DataGridView8.Item(1, LateraleLastNummer).EditedFormattedValue)
        If ueberpruefen Then
            EingabeForm.DataGridView8.Item(1, LateraleLastNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView8.Item(1, LateraleLastNummer).EditedFormattedValue)
        Else
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die laterale Belastung (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "Check the lateral load (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            End If
            EingabeForm.DataGridView8.Item(1, LateraleLastNummer).Value = ""
        End If


        ' Column 2 is treated like column 1 but with the moment message; column 3 repeats the load
        ' message and column 4 the moment message.
        ueberpruefen = Input.ueberpruefenFormat1(EingabeForm.DataGridView8.Item(2, LateraleLastNummer).EditedFormattedValue)
        If ueberpruefen Then
            EingabeForm.DataGridView8.Item(2, LateraleLastNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView8.Item(2, LateraleLastNummer).EditedFormattedValue)
        Else
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie das Moment (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "Check the moment (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            End If
            EingabeForm.DataGridView8.Item(2, LateraleLastNummer).Value = ""
        End If


        ueberpruefen = Input.ueberpruefenFormat1(EingabeForm.DataGridView8.Item(3, LateraleLastNummer).EditedFormattedValue)
        If ueberpruefen Then
            EingabeForm.DataGridView8.Item(3, LateraleLastNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView8.Item(3, LateraleLastNummer).EditedFormattedValue)
        Else
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die laterale Belastung (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "Check the lateral load (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            End If
            EingabeForm.DataGridView8.Item(3, LateraleLastNummer).Value = ""
        End If

        ueberpruefen = Input.ueberpruefenFormat1(EingabeForm.DataGridView8.Item(4, LateraleLastNummer).EditedFormattedValue)
        If ueberpruefen Then
            EingabeForm.DataGridView8.Item(4, LateraleLastNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView8.Item(4, LateraleLastNummer).EditedFormattedValue)
        Else
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie das Moment (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "Check the moment (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            End If
            EingabeForm.DataGridView8.Item(4, LateraleLastNummer).Value = ""
        End If
    End Sub



    ''' <summary>
    ''' Stops at the first row that fails, so at most one message is shown per call; True means
    ''' every row passed, and an empty list also gives True.
    ''' </summary>
    Public Function ueberpruefenGrenzzustandLateralLastBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean

        For LateraleLastNummer As Integer = 0 To HGload.Count - 1
            If ueberpruefenGrenzzustandLateralLastZeileBerechnung(EingabeForm, LateraleLastNummer) = False Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Checks the stored values, not the grid, in a fixed order: HGload, MGload, HQload, MQload,
    ''' each first for NaN and then for a negative value. The first failure shows its message and
    ''' returns False. Example: HG = 5 and MG = NaN gives the "enter the moment" message, and HQ and
    ''' MQ are not looked at.
    ''' </summary>
    Public Function ueberpruefenGrenzzustandLateralLastZeileBerechnung(ByVal EingabeForm As ProjektMaske, ByVal LateraleLastNummer As Integer) As Boolean
        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache


        ' NaN is the value set by the constructor and by the add and insert methods, so a row that
        ' was never filled in is caught here.
        If Double.IsNaN(HGload(LateraleLastNummer)) Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die laterale Belastung (ULS-DIN 1054) ein!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "Enter the laterale load (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            End If
            Return False
        End If

        ' Only values below zero are rejected, so 0 passes and is accepted as a valid load.
        If HGload(LateraleLastNummer) < 0 Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Die laterale Belastung (UlS-DIN 1054) muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The lateral load must (UlS-DIN 1054) be greater or equal than 0!", MsgBoxStyle.Critical)

            End If
            Return False
        End If




        If Double.IsNaN(MGload(LateraleLastNummer)) Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Geben Sie das Moment (ULS-DIN 1054) ein!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "Enter the Moment (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            End If
            Return False
        End If

        If MGload(LateraleLastNummer) < 0 Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Das Moment (UlS-DIN 1054) muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "Das Moment (UlS-DIN 1054) be greater or equal than 0!", MsgBoxStyle.Critical)

            End If
            Return False
        End If



        ' HQload and MQload get the same two checks as HGload and MGload, with the same messages.
        If Double.IsNaN(HQload(LateraleLastNummer)) Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die laterale Belastung (ULS-DIN 1054) ein!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "Enter the laterale load (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            End If
            Return False
        End If

        If HQload(LateraleLastNummer) < 0 Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Die laterale Belastung (UlS-DIN 1054) muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The lateral load must (UlS-DIN 1054) be greater or equal than 0!", MsgBoxStyle.Critical)

            End If
            Return False
        End If

        If Double.IsNaN(MQload(LateraleLastNummer)) Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Geben Sie das Moment (ULS-DIN 1054) ein!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "Enter the moment (ULS-DIN 1054)!", MsgBoxStyle.Critical)

            End If
            Return False
        End If

        If MQload(LateraleLastNummer) < 0 Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Das Moment (UlS-DIN 1054) muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The moment must (UlS-DIN 1054) be greater or equal than 0!", MsgBoxStyle.Critical)

            End If
            Return False
        End If
        Return True
    End Function



    ''' <summary>
    ''' Copies every grid row into the lists; the lists must already hold an entry at each index,
    ''' because the loop count comes from HGload.
    ''' </summary>
    Public Sub speichernGrenzzustandLateralLast(ByVal EingabeForm As ProjektMaske)

        For LateraleLastNummer As Integer = 0 To HGload.Count - 1
            speichernGrenzzustandLateralLastZeile(EingabeForm, LateraleLastNummer)
        Next
    End Sub
    ''' <summary>
    ''' Each column is handed to Input.speichernFormat1 with its list and the row index: column 1 to
    ''' HGload, 2 to MGload, 3 to HQload, 4 to MQload. A False result only produces a message; the
    ''' other columns are still saved.
    ''' </summary>
    Public Sub speichernGrenzzustandLateralLastZeile(ByVal EingabeForm As ProjektMaske, ByVal LateraleLastNummer As Integer)
        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim speichern As Boolean



        ' The same row index names both the grid row and the list entry, so grid rows and list
        ' entries must stay in the same order.
        speichern = Input.speichernFormat1(HGload, EingabeForm.DataGridView8.Item(1, LateraleLastNummer), LateraleLastNummer)
        If speichern = False Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Die laterale Belastung (ULS-DIN 1054) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The lateral load (ULS-DIN 1054) was not correctly saved!", MsgBoxStyle.Critical)

            End If
        End If

        speichern = Input.speichernFormat1(MGload, EingabeForm.DataGridView8.Item(2, LateraleLastNummer), LateraleLastNummer)
        If speichern = False Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Das Moment (ULS-DIN 1054) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The moment (ULS-DIN 1054) was not correctly saved!", MsgBoxStyle.Critical)

            End If
        End If

        speichern = Input.speichernFormat1(HQload, EingabeForm.DataGridView8.Item(3, LateraleLastNummer), LateraleLastNummer)
        If speichern = False Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Die laterale Belastung (ULS-DIN 1054) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The lateral load (ULS-DIN 1054) was not correctly saved!", MsgBoxStyle.Critical)

            End If
        End If

        speichern = Input.speichernFormat1(MQload, EingabeForm.DataGridView8.Item(4, LateraleLastNummer), LateraleLastNummer)
        If speichern = False Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Das Moment (ULS-DIN 1054) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The moment (ULS-DIN 1054) was not correctly saved!", MsgBoxStyle.Critical)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the grid from the lists: the initialisation call runs first, then one grid row is
    ''' added per stored entry, then every row is filled.
    ''' </summary>
    Public Sub aktualisierenGrenzzustandLateralLastCell1(ByVal EingabeForm As ProjektMaske)
        statischLastVerformungInINI.GrenzzustandLateralLastInitialisierungKomponente(EingabeForm)
        ' The row count is added only when it is at least one, because Rows.Add with a count below
        ' one throws.
        If HGload.Count - 1 >= 0 Then EingabeForm.DataGridView8.Rows.Add(HGload.Count)

        For LateraleLastNummer As Integer = 0 To HGload.Count - 1
            aktualisierenGrenzzustandLateralLastCellZeile(EingabeForm, LateraleLastNummer)
        Next
    End Sub

    ''' <summary>
    ''' Refreshes the rows only and adds none, so the grid must already hold at least HGload.Count
    ''' rows.
    ''' </summary>
    Public Sub aktualisierenGrenzzustandLateralLastCell2(ByVal EingabeForm As ProjektMaske)
        For LateraleLastNummer As Integer = 0 To HGload.Count - 1
            aktualisierenGrenzzustandLateralLastCellZeile(EingabeForm, LateraleLastNummer)
        Next
    End Sub

    ''' <summary>
    ''' Column 0 gets the 1-based row number, and columns 1 to 4 are filled from the lists through
    ''' Input.aktualisierenFormat1. A failed column only produces a message.
    ''' </summary>
    Public Sub aktualisierenGrenzzustandLateralLastCellZeile(ByVal EingabeForm As ProjektMaske, ByVal LateraleLastNummer As Integer)
        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim aktualisieren As Boolean

        ' Index 0 is shown as 1, index 1 as 2, and so on.
        EingabeForm.DataGridView8.Rows(LateraleLastNummer).Cells(0).Value = LateraleLastNummer + 1

        aktualisieren = Input.aktualisierenFormat1(HGload, EingabeForm.DataGridView8.Item(1, LateraleLastNummer), LateraleLastNummer)
        If aktualisieren = False Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Die laterale Belastung (ULS-DIN 1054) wurde nicht richtig geladen!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The lateral load (ULS-DIN 1054) was not correctly loaded!", MsgBoxStyle.Critical)

            End If
        End If

        aktualisieren = Input.aktualisierenFormat1(MGload, EingabeForm.DataGridView8.Item(2, LateraleLastNummer), LateraleLastNummer)
        If aktualisieren = False Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Das Moment (ULS-DIN 1054) wurde nicht richtig geladen!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The moment (ULS-DIN 1054) was not correctly loaded!", MsgBoxStyle.Critical)

            End If
        End If

        aktualisieren = Input.aktualisierenFormat1(HQload, EingabeForm.DataGridView8.Item(3, LateraleLastNummer), LateraleLastNummer)
        If aktualisieren = False Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Die laterale Belastung (ULS-DIN 1054) wurde nicht richtig geladen!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The lateral load (ULS-DIN 1054) was not correctly loaded!", MsgBoxStyle.Critical)

            End If
        End If

        aktualisieren = Input.aktualisierenFormat1(MQload, EingabeForm.DataGridView8.Item(4, LateraleLastNummer), LateraleLastNummer)
        If aktualisieren = False Then
            If Sprache Then
                Output.AnalyseBeschreibung(EingabeForm, "Das Moment (ULS-DIN 1054) wurde nicht richtig geladen!", MsgBoxStyle.Critical)

            Else
                Output.AnalyseBeschreibung(EingabeForm, "The moment (ULS-DIN 1054) was not correctly loaded!", MsgBoxStyle.Critical)

            End If
        End If
    End Sub

    ''' <summary>
    ''' The lists always grow by one NaN entry, but the grid gets a row only when
    ''' lateralNachweisGEO2 is set. With the flag off, the lists can hold more rows than the grid
    ''' until it is rebuilt from the list count.
    ''' </summary>
    Public Sub addGrenzzustandLateralLastZeile(ByVal EingabeForm As ProjektMaske)
        If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 Then EingabeForm.DataGridView8.Rows.Add()
        HGload.Add(Double.NaN)
        MGload.Add(Double.NaN)
        HQload.Add(Double.NaN)
        MQload.Add(Double.NaN)
    End Sub

    ''' <summary>
    ''' Inserts at position Count in the grid (when the flag is set) and in all four lists;
    ''' List.Insert accepts 0 up to the current list length.
    ''' </summary>
    Public Sub insertGrenzzustandLateralLastZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 Then EingabeForm.DataGridView8.Rows.Insert(Count)
        HGload.Insert(Count, Double.NaN)
        MGload.Insert(Count, Double.NaN)
        HQload.Insert(Count, Double.NaN)
        MQload.Insert(Count, Double.NaN)
    End Sub
    ''' <summary>
    ''' The grid index is taken from HGload.Count before the lists shrink, so the grid row and the
    ''' list entry that are removed are the same last row. The lists must not be empty here.
    ''' </summary>
    Public Sub loeschenGrenzzustandLateralLastLetzteZeil(ByVal EingabeForm As ProjektMaske)
        If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 Then EingabeForm.DataGridView8.Rows.RemoveAt(HGload.Count - 1)
        HGload.RemoveAt(HGload.Count - 1)
        MGload.RemoveAt(MGload.Count - 1)
        HQload.RemoveAt(HQload.Count - 1)
        MQload.RemoveAt(MQload.Count - 1)
    End Sub
    ''' <summary>
    ''' Removes the same index from the grid (when the flag is set) and from all four lists, which
    ''' keeps grid rows and list entries aligned.
    ''' </summary>
    Public Sub loeschenGrenzzustandLateralLastZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 Then EingabeForm.DataGridView8.Rows.RemoveAt(Count)
        HGload.RemoveAt(Count)
        MGload.RemoveAt(Count)
        HQload.RemoveAt(Count)
        MQload.RemoveAt(Count)
    End Sub
    ''' <summary>
    ''' Empties all four lists and, when the flag is set, the grid. Afterwards the loops above run
    ''' zero times and the calculation check returns True.
    ''' </summary>
    Public Sub loeschenGrenzzustandLateralLast(ByVal EingabeForm As ProjektMaske)
        If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 Then EingabeForm.DataGridView8.Rows.Clear()
        HGload.Clear()
        MGload.Clear()
        HQload.Clear()
        MQload.Clear()
    End Sub
End Class
