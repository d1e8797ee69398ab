' Sets up the soil-layer grid and the axial-load list of the pile input form. In the first part,
' the chosen soil type of a row in DataGridView3 decides which parameter columns are locked,
' grayed and cleared, and which stay editable in light gray. In the second part, AxialStatischLast
' keeps the axial loads in Vload, where entry i belongs to row i of DataGridView5 and NaN marks a
' load not yet entered. Its validate, save and refresh methods walk Vload by index and pass each
' grid cell to shared format helpers. Its add, insert and delete methods change the grid rows only
' while axialeVerformung is set, but they always change Vload, so the flag must not switch while
' rows are being edited or the two fall out of step.
Partial Public Class AxialeTragfaehigkeit

#Region "Bodenschichten Axial"

    ''' <summary>
    ''' Each soil index from 0 to 13 has its own set of locked columns, and any other index changes
    ''' nothing. The method only locks cells and never unlocks them, so columns locked for an
    ''' earlier soil type stay locked unless markirungBodenAxialEnable has reset columns 5 to 18
    ''' first. For example, index 1 locks columns 5 and 10 to 16 and leaves 6 to 9, 17 and 18 open,
    ''' while index 0 locks 6 to 9 and 12 to 16 and leaves 5, 10, 11, 17 and 18 open.
    ''' </summary>
    Public Sub markierungBodenAxialDisenable(ByVal EingabeForm As ProjektMaske, ByVal SelectedIndex As Integer, ByVal Row As Integer)

        '--Feinkornboden
        If SelectedIndex = 0 Then

            ' Every branch marks column 2 as editable light gray, so that column is never cleared
            ' by a soil change.
            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 9, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)

            'Sand
        ElseIf SelectedIndex = 1 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)

        ElseIf SelectedIndex = 2 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            ' Indices 2 to 6 handle the same columns: 6 to 9 stay editable with the light gray
            ' mark, which keeps their values, while 5 and 10 to 16 are locked and cleared.
            markierungBodenAxialDisenableZeile2(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 9, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)

            '---Anlandung
        ElseIf SelectedIndex = 3 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile2(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 9, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)

            '---Ton
        ElseIf SelectedIndex = 4 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile2(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 9, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)

            '--Hochplastischer Boden
        ElseIf SelectedIndex = 5 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile2(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 9, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)

            '--- NICHT BINDIGER BODEN
        ElseIf SelectedIndex = 6 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile2(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile2(EingabeForm, 9, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)

            '--Korallensand
        ElseIf SelectedIndex = 7 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            ' Indices 7, 8 and 9 lock columns 5 to 9 and 13 to 18, so only columns 10 to 12 stay
            ' open besides column 2.
            markierungBodenAxialDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 9, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 17, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 18, Row)

            '--Kies
        ElseIf SelectedIndex = 8 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 9, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 17, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 18, Row)

            '--Fels
        ElseIf SelectedIndex = 9 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 9, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 17, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 18, Row)

            '****Mergel******
        ElseIf SelectedIndex = 10 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 9, Row)

            ' Indices 10 and 11 differ from 7 to 9 only in also locking column 12, which leaves
            ' just 10 and 11 open.
            markierungBodenAxialDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 17, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 18, Row)

            '****Tertiärer Ton******
        ElseIf SelectedIndex = 11 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 9, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 17, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 18, Row)

            '****Sandstein******
        ElseIf SelectedIndex = 12 Then

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 9, Row)

            ' Index 12 locks 10 to 12 and 15 to 16 and leaves 13, 14, 17 and 18 open for input.
            markierungBodenAxialDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 12, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 16, Row)

        ElseIf SelectedIndex = 13 Then

            '**** Feinsand/Schluff *****

            markierungBodenAxialDisenableZeile2(EingabeForm, 2, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 5, Row)

            markierungBodenAxialDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 9, Row)

            ' Index 13 locks 13, 14, 17 and 18 but leaves 10 to 12 and 15 to 16 open.
            markierungBodenAxialDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 17, Row)
            markierungBodenAxialDisenableZeile1(EingabeForm, 18, Row)


        End If

    End Sub

    ''' <summary>
    ''' Unlocks columns 5 to 18 and sets them white, but only in the row of the grid's current cell,
    ''' not in a row passed in. If there is no current cell, reading RowIndex raises a
    ''' NullReferenceException. Column 2 is not reset here.
    ''' </summary>
    Public Sub markirungBodenAxialEnable(ByVal EingabeForm As ProjektMaske)

        For i As Integer = 5 To 18 Step 1
            EingabeForm.DataGridView3.Item(i, EingabeForm.DataGridView3.CurrentCell.RowIndex).ReadOnly = False
            EingabeForm.DataGridView3.Item(i, EingabeForm.DataGridView3.CurrentCell.RowIndex).Style.BackColor = Color.White
        Next

    End Sub

    ''' <summary>
    ''' Locks the cell, paints it gray and blanks its value, so a number typed for an earlier soil
    ''' type is not kept in a column the new type does not use.
    ''' </summary>
    Public Sub markierungBodenAxialDisenableZeile1(ByVal EingabeForm As ProjektMaske, ByVal column As Integer, ByVal Row As Integer)

        EingabeForm.DataGridView3.Item(column, Row).ReadOnly = True
        EingabeForm.DataGridView3.Item(column, Row).Style.BackColor = Color.Gray
        EingabeForm.DataGridView3.Item(column, Row).Value = ""


    End Sub

    ''' <summary>
    ''' Keeps the cell editable and its value intact; the light gray only marks it apart from the
    ''' white cells that markirungBodenAxialEnable restores.
    ''' </summary>
    Public Sub markierungBodenAxialDisenableZeile2(ByVal EingabeForm As ProjektMaske, ByVal column As Integer, ByVal Row As Integer)

        EingabeForm.DataGridView3.Item(column, Row).ReadOnly = False
        EingabeForm.DataGridView3.Item(column, Row).Style.BackColor = Color.LightGray

    End Sub

#End Region

End Class

#Region "Axiale Last"
''' <summary>
''' Because of the Serializable mark, the Vload list is part of the state that .NET serialization
''' writes and reads back for this object.
''' </summary>
<Serializable()> _
Public Class AxialStatischLast

    ''' <summary>
    ''' One value per load case, in the same order as the rows of DataGridView5; Double.NaN means
    ''' the load was not entered yet.
    ''' </summary>
    Public Vload As New List(Of Double)

#Region "Konstruktor"
    ''' <summary>
    ''' Starts with a single unset load, so a new project shows one load row that must still be
    ''' filled.
    ''' </summary>
    Public Sub New()
        Vload.Add(Double.NaN)
    End Sub
    ''' <summary>
    ''' Keeps a reference to the given list rather than a copy, so later adds and removals here are
    ''' seen by whoever holds VloadNew.
    ''' </summary>
    Public Sub New(ByVal VloadNew As List(Of Double))
        Vload = VloadNew
    End Sub
#End Region

#Region "Überprüfen"

    ''' <summary>
    ''' The row count comes from Vload, so DataGridView5 must have at least Vload.Count rows or the
    ''' cell lookup fails.
    ''' </summary>
    Public Sub ueberpruefenAxialLast(ByVal EingabeForm As ProjektMaske)
        For i As Integer = 0 To Vload.Count - 1
            ueberpruefenAxialLastZeile(EingabeForm, i)
        Next
    End Sub

    Public Sub ueberpruefenAxialLastZeile(ByVal EingabeForm As ProjektMaske, ByVal AxialeLastNummer As Integer)
        ' Sprache set to True selects the German message text; otherwise the English text is
        ' shown.
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' EditedFormattedValue includes text still being typed in the cell. Text that passes
        ' ueberpruefenFormat1 is written back as the result of ueberpruefenFormat2; any other text
        ' raises a message and empties the cell.
        If ueberpruefenFormat1(CStr(EingabeForm.DataGridView5.Item(1, AxialeLastNummer).EditedFormattedValue)) = True Then
            EingabeForm.DataGridView5.Item(1, AxialeLastNummer).Value = ueberpruefenFormat2(CStr(EingabeForm.DataGridView5.Item(1, AxialeLastNummer).EditedFormattedValue))
        Else
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die axiale Belastung!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the axial load!", MsgBoxStyle.Critical)
            End If
            EingabeForm.DataGridView5.Item(1, AxialeLastNummer).Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Reads Vload rather than the grid, so it only sees what the last save stored. It stops at the
    ''' first unset load, so at most one message appears per check.
    ''' </summary>
    Public Function ueberpruefenAxialLastBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean
        For i As Integer = 0 To Vload.Count - 1
            If ueberpruefenAxialLastZeileBerechnung(EingabeForm, i) = False Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Function ueberpruefenAxialLastZeileBerechnung(ByVal EingabeForm As ProjektMaske, ByVal AxialeLastNummer As Integer) As Boolean
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' NaN is tested with IsNaN, since NaN compared with NaN by = is never true.
        If Double.IsNaN(Vload.Item(AxialeLastNummer)) Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die axiale Belastung ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the axial load!", MsgBoxStyle.Critical)
            End If
            Return False
        Else
            Return True
        End If
    End Function

#End Region

#Region "Speichern"

    ''' <summary>
    ''' A failed row only raises a message; the loop goes on with the remaining rows.
    ''' </summary>
    Public Sub speichernAxialLast(ByVal EingabeForm As ProjektMaske)
        For i As Integer = 0 To Vload.Count - 1
            speichernAxialLastZeile(EingabeForm, i)
        Next
    End Sub

    Public Sub speichernAxialLastZeile(ByVal EingabeForm As ProjektMaske, ByVal AxialeLastNummer As Integer)
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' speichernFormat1 gets the whole list, the load cell of column 1 and the row index, and a
        ' False result means that row was not stored. The DirectCast fails if column 1 does not
        ' hold text box cells.
        If speichernFormat1(Vload, DirectCast(EingabeForm.DataGridView5.Item(1, AxialeLastNummer), DataGridViewTextBoxCell), AxialeLastNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die axiale Belastung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The axial load was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

#End Region

#Region "Aktualisieren Axiale Last"

    ''' <summary>
    ''' Rebuilds the grid from Vload: AxialLastInitialisierungKomponente runs first, then one grid
    ''' row is added per load, and then the rows are filled. Rows.Add(count) throws for a count
    ''' below 1, so an empty list skips the add and leaves the grid without rows.
    ''' </summary>
    Public Sub aktualisierenAxialLastCell1(ByVal EingabeForm As ProjektMaske)

        AxialLastInitialisierungKomponente(EingabeForm)

        If Vload.Count - 1 >= 0 Then
            EingabeForm.DataGridView5.Rows.Add(Vload.Count)
        End If

        For i As Integer = 0 To Vload.Count - 1
            aktualisierenAxialLastCellZeile(EingabeForm, i)
        Next
    End Sub

    ''' <summary>
    ''' Refills only rows that already exist and adds none, so the grid must already have a row for
    ''' every Vload entry.
    ''' </summary>
    Public Sub aktualisierenAxialLastCell2(ByVal EingabeForm As ProjektMaske)
        For i As Integer = 0 To Vload.Count - 1
            aktualisierenAxialLastCellZeile(EingabeForm, i)
        Next
    End Sub

    Public Sub aktualisierenAxialLastCellZeile(ByVal EingabeForm As ProjektMaske, ByVal AxialeLastNummer As Integer)
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Column 0 shows a one-based number, so Vload index 0 appears as load 1.
        EingabeForm.DataGridView5.Rows(AxialeLastNummer).Cells(0).Value = AxialeLastNummer + 1
        ' aktualisierenFormat1 writes entry AxialeLastNummer of Vload into the load cell; a False
        ' result reports a load failure but leaves the row number in place.
        If aktualisierenFormat1(Vload, DirectCast(EingabeForm.DataGridView5.Item(1, AxialeLastNummer), DataGridViewTextBoxCell), AxialeLastNummer) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die axiale Belastung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The axial load was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

#End Region

#Region "Hinzufügen"

    ''' <summary>
    ''' The unset NaN entry makes ueberpruefenAxialLastBerechnung reject the new row until a value
    ''' has been saved for it.
    ''' </summary>
    Public Sub addAxialLastZeile(ByVal EingabeForm As ProjektMaske)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True Then
            EingabeForm.DataGridView5.Rows.Add()
        End If
        Vload.Add(Double.NaN)
    End Sub

    ''' <summary>
    ''' Count is the position of the new row and must lie between 0 and Vload.Count, for both the
    ''' grid and the list.
    ''' </summary>
    Public Sub insertAxialLastZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True Then
            EingabeForm.DataGridView5.Rows.Insert(Count)
        End If
        Vload.Insert(Count, Double.NaN)
    End Sub

#End Region

#Region "Löschen"

    ''' <summary>
    ''' The grid row is removed using Vload.Count - 1 before the list shrinks, so this order keeps
    ''' both indices the same. An empty Vload makes RemoveAt(-1) throw.
    ''' </summary>
    Public Sub loeschenAxialLastLetzteZeil(ByVal EingabeForm As ProjektMaske)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True Then
            EingabeForm.DataGridView5.Rows.RemoveAt(Vload.Count - 1)
        End If
        Vload.RemoveAt(Vload.Count - 1)
    End Sub

    ''' <summary>
    ''' Count must be an existing index; removing it shifts every later load and grid row up by one,
    ''' so the numbers in column 0 are out of date until aktualisierenAxialLastCell2 runs again.
    ''' </summary>
    Public Sub loeschenAxialLastZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True Then
            EingabeForm.DataGridView5.Rows.RemoveAt(Count)
        End If
        Vload.RemoveAt(Count)
    End Sub

    ''' <summary>
    ''' Leaves Vload empty, so ueberpruefenAxialLastBerechnung then returns True without checking
    ''' anything, and aktualisierenAxialLastCell1 adds no rows.
    ''' </summary>
    Public Sub loeschenAxialLast(ByVal EingabeForm As ProjektMaske)
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True Then
            EingabeForm.DataGridView5.Rows.Clear()
        End If
        Vload.Clear()
    End Sub

#End Region

End Class

#End Region
