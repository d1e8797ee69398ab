' Holds a lateral load table (horizontal force and moment per row, plus a rotation fixity value)
' and a lateral deformation table (displacement and rotation per row, plus two Boolean settings),
' and moves them between lists and two grids on the input form. Both classes follow the same
' cycle. The ueberpruefen methods check the grid text and rewrite accepted cells through
' ueberpruefenFormat2. The speichern methods copy grid cells into the lists, the
' ueberpruefen...Berechnung methods check the stored numbers before a calculation, and the
' aktualisieren methods write the lists back into the grid. Row i of a grid matches index i of
' both lists of its class, with column 1 for the first list and column 2 for the second. NaN marks
' a value not yet entered, and the Sprache setting picks German or English messages.
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Load table for DataGridView6 and TextBoxL1, with one H and one M entry per grid row.
''' </summary>
<Serializable()>
Public Class LateralStatischLast
    ''' <summary>
    ''' Horizontal load per row, grid column 1; NaN means not entered.
    ''' </summary>
    Public Hload As New List(Of Double)
    ''' <summary>
    ''' Moment per row, grid column 2; the add, insert and delete methods of this class change it
    ''' together with Hload so both stay the same length.
    ''' </summary>
    Public Mload As New List(Of Double)
    ''' <summary>
    ''' Rotation fixity shown in TextBoxL1, where Double.PositiveInfinity stands for the text "inf".
    ''' The parameterless constructor leaves it at 0, not NaN.
    ''' </summary>
    Public kopfeinspannung As Double

    ''' <summary>
    ''' Starts with one empty row: a NaN in each list, which the Berechnung check reports as not
    ''' entered until a value is saved.
    ''' </summary>
    Public Sub New()
        Me.Hload.Add(Double.NaN)
        Me.Mload.Add(Double.NaN)
    End Sub

    ''' <summary>
    ''' Keeps the passed lists themselves rather than copies, so changes made through the caller's
    ''' references also change this instance.
    ''' </summary>
    Public Sub New(ByVal HloadNew As List(Of Double), ByVal MloadNew As List(Of Double), ByVal kopfeinspannungNew As Double)
        Me.Hload = HloadNew
        Me.Mload = MloadNew
        Me.kopfeinspannung = kopfeinspannungNew
    End Sub

    ''' <summary>
    ''' Format check of every grid row and then of TextBoxL1, run on the grid text. Invalid entries
    ''' get a message in the form's language and are blanked.
    ''' </summary>
    Public Sub ueberpruefenLateralLast(ByVal EingabeForm As ProjektMaske)
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        For i As Integer = 0 To Hload.Count - 1
            ueberpruefenLateralLastZeile(EingabeForm, i)
        Next

        ' The literal "inf" is accepted as is, without a format check; speichernLateralLast later
        ' turns it into positive infinity.
        If EingabeForm.TextBoxL1.Text = "inf" Then

        ElseIf ueberpruefenFormat1(EingabeForm.TextBoxL1.Text) Then
            EingabeForm.TextBoxL1.Text = ueberpruefenFormat2(EingabeForm.TextBoxL1.Text)

        Else
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Kopfeinspannung!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the rotation fixity!", MsgBoxStyle.Critical)
            End If

            EingabeForm.TextBoxL1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Checks column 1 (load) and column 2 (moment) of one row independently, so a single call can
    ''' raise two messages. EditedFormattedValue is read so a value still being edited in the
    ''' current cell is checked too.
    ''' </summary>
    Public Sub ueberpruefenLateralLastZeile(ByVal EingabeForm As ProjektMaske, ByVal LateraleLastNummer As Integer)
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        'Überprufen der eingegeben Werte


        If ueberpruefenFormat1(EingabeForm.DataGridView6.Item(1, LateraleLastNummer).EditedFormattedValue) Then

            EingabeForm.DataGridView6.Item(1, LateraleLastNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView6.Item(1, LateraleLastNummer).EditedFormattedValue)

        Else
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die laterale Belastung!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the lateral load!", MsgBoxStyle.Critical)
            End If

            ' A rejected cell is set to an empty string rather than keeping the bad text.
            EingabeForm.DataGridView6.Item(1, LateraleLastNummer).Value = ""
        End If


        If ueberpruefenFormat1(EingabeForm.DataGridView6.Item(2, LateraleLastNummer).EditedFormattedValue) Then

            EingabeForm.DataGridView6.Item(2, LateraleLastNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView6.Item(2, LateraleLastNummer).EditedFormattedValue)

        Else
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie das Moment!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the moment!", MsgBoxStyle.Critical)
            End If

            EingabeForm.DataGridView6.Item(2, LateraleLastNummer).Value = ""
        End If

    End Sub

    ''' <summary>
    ''' Final check before calculation, done on the stored numbers rather than the grid. It stops at
    ''' the first bad row, so only one message appears at a time, and only after all rows pass is
    ''' the fixity tested. Negative fixity is not refused here.
    ''' </summary>
    Public Function ueberpruefenLateralLastBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        For i As Integer = 0 To Hload.Count - 1
            If ueberpruefenLateralLastZeileBerechnung(EingabeForm, i) = False Then
                Return False
            End If
        Next

        ' Positive infinity from "inf" passes, because only NaN is refused.
        If Double.IsNaN(kopfeinspannung) Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die Kopfeinspannung ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the rotation fixity!", MsgBoxStyle.Critical)
            End If

            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The order of tests matters: NaN has to be caught before the &lt; 0 test, because any
    ''' comparison with NaN is false, so a NaN entry would otherwise pass. For example, Hload(i) =
    ''' NaN gives the "enter" message, -5 gives the "greater or equal" message, and 0 passes.
    ''' </summary>
    Public Function ueberpruefenLateralLastZeileBerechnung(ByVal EingabeForm As ProjektMaske, ByVal LateraleLastNummer As Integer) As Boolean
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        'Überprufen der eingegeben Werte

        If Double.IsNaN(Hload(LateraleLastNummer)) Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die laterale Belastung ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the lateral load!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf Hload(LateraleLastNummer) < 0 Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Die laterale Belastung muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The lateral load must be greater or equal than 0!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf Double.IsNaN(Mload(LateraleLastNummer)) Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie das Moment ein", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the Moment!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf Mload(LateraleLastNummer) < 0 Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Das Moment muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The Moment must be greater or equal than 0!", MsgBoxStyle.Critical)
            End If

            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Copies the grid and the text box into the object. Rows are read for indexes 0 to Hload.Count
    ''' - 1, so the grid needs at least that many rows.
    ''' </summary>
    Public Sub speichernLateralLast(ByVal EingabeForm As ProjektMaske)
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        For i As Integer = 0 To Hload.Count - 1
            speichernLateralLastZeile(EingabeForm, i)
        Next

        ' The text "inf" becomes Double.PositiveInfinity, and any other text goes through
        ' speichernFormat2 together with the field.
        If EingabeForm.TextBoxL1.Text = "inf" Then
            kopfeinspannung = Double.PositiveInfinity

        ElseIf Not speichernFormat2(Me.kopfeinspannung, EingabeForm.TextBoxL1) Then

            If DeutscheSprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Kopfeinspannung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The rotation fixity was not correctly saved!", MsgBoxStyle.Critical)
            End If

            ' On failure the text box is reset to "0"; the field is not assigned here.
            EingabeForm.TextBoxL1.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' Saves column 1 into Hload and column 2 into Mload at the same index. A failure in one column
    ''' shows a message but does not stop the other column from being saved.
    ''' </summary>
    Public Sub speichernLateralLastZeile(ByVal EingabeForm As ProjektMaske, ByVal LateraleLastNummer As Integer)
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        If Not speichernFormat1(Me.Hload, EingabeForm.DataGridView6.Item(1, LateraleLastNummer), LateraleLastNummer) Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Die laterale Belastung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The lateral load was not correctly saved!", MsgBoxStyle.Critical)
            End If

        End If

        If Not speichernFormat1(Me.Mload, EingabeForm.DataGridView6.Item(2, LateraleLastNummer), LateraleLastNummer) Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Das Moment wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The moment was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the grid rows from the lists. The initialisation call runs first, then one row is
    ''' added per list entry and each row is filled. aktualisierenLateralLastCell2 only refills rows
    ''' that already exist.
    ''' </summary>
    Public Sub aktualisierenLateralLastCell1(ByVal EingabeForm As ProjektMaske)
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        statischLastVerformungInINI.LateralLastInitialisierungKomponente(EingabeForm)

        ' Skips Rows.Add when the list is empty, because the grid's Add(count) does not accept a
        ' count below one.
        If Hload.Count - 1 >= 0 Then
            EingabeForm.DataGridView6.Rows.Add(Hload.Count)
        End If

        For i As Integer = 0 To Hload.Count - 1
            aktualisierenLateralLastCellZeile(EingabeForm, i)
        Next

        ' Positive infinity is shown as "inf", the same text the check and save methods treat
        ' specially, so the value survives a load and save round trip.
        If kopfeinspannung = Double.PositiveInfinity Then
            EingabeForm.TextBoxL1.Text = "inf"
        ElseIf Not aktualisierenFormat2(Me.kopfeinspannung, EingabeForm.TextBoxL1) Then
            If DeutscheSprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Kopfeinspannung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The rotation fixity was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refills existing rows without initialising or adding any; the grid must already have
    ''' Hload.Count rows or the row access fails.
    ''' </summary>
    Public Sub aktualisierenLateralLastCell2(ByVal EingabeForm As ProjektMaske)
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        For i As Integer = 0 To Hload.Count - 1
            aktualisierenLateralLastCellZeile(EingabeForm, i)
        Next

        If kopfeinspannung = Double.PositiveInfinity Then
            EingabeForm.TextBoxL1.Text = "inf"
        ElseIf Not aktualisierenFormat2(Me.kopfeinspannung, EingabeForm.TextBoxL1) Then
            If DeutscheSprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Kopfeinspannung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The rotation fixity was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Column 0 shows a 1-based row number, so index 0 appears as 1. Columns 1 and 2 are filled
    ''' from Hload and Mload at the same index.
    ''' </summary>
    Public Sub aktualisierenLateralLastCellZeile(ByVal EingabeForm As ProjektMaske, ByVal LateraleLastNummer As Integer)
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        EingabeForm.DataGridView6.Rows.Item(LateraleLastNummer).Cells(0).Value = LateraleLastNummer + 1

        If Not aktualisierenFormat1(Me.Hload, EingabeForm.DataGridView6.Item(1, LateraleLastNummer), LateraleLastNummer) Then
            If DeutscheSprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die laterale Belastung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The lateral load was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If

        If Not aktualisierenFormat1(Me.Mload, EingabeForm.DataGridView6.Item(2, LateraleLastNummer), LateraleLastNummer) Then
            If DeutscheSprache = True Then
                AnalyseBeschreibung(EingabeForm, "Das Moment wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The moment was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    Public Sub addLateralLastZeile(ByVal EingabeForm As ProjektMaske)
        ' Not binds more loosely than =, so this reads Not (flag = False). Grid rows change only
        ' when lateraleVerformungVerdrehung or Pfahlkopfverdrehung is True, while the lists change
        ' either way.
        If Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = False _
                        Or Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False Then
            EingabeForm.DataGridView6.Rows.Add()
        End If
        ' A new row starts as NaN in both lists, meaning not entered.
        Hload.Add(Double.NaN)
        Mload.Add(Double.NaN)
    End Sub

    ''' <summary>
    ''' Count is the index of the new row, not a number of rows. Both lists get NaN at that index so
    ''' the later rows shift down together.
    ''' </summary>
    Public Sub insertLateralLastZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = False _
                        Or Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False Then
            EingabeForm.DataGridView6.Rows.Insert(Count)
        End If

        Hload.Insert(Count, Double.NaN)
        Mload.Insert(Count, Double.NaN)
    End Sub

    Public Sub loeschenLateralLastLetzteZeil(ByVal EingabeForm As ProjektMaske)
        If Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = False _
                       Or Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False Then
            ' The index is taken before the lists shrink, so it points at the last row. For
            ' example, with 3 entries grid row 2 is removed, then index 2 of both lists. With
            ' empty lists the index is -1 and RemoveAt throws.
            EingabeForm.DataGridView6.Rows.RemoveAt(Hload.Count - 1)
        End If
        Hload.RemoveAt(Hload.Count - 1)
        Mload.RemoveAt(Mload.Count - 1)
    End Sub

    ''' <summary>
    ''' Removes index Count from the grid (when the flags allow) and from both lists, so H and M
    ''' stay at matching indexes.
    ''' </summary>
    Public Sub loeschenLateralLastZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = False _
                        Or Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False Then
            EingabeForm.DataGridView6.Rows.RemoveAt(Count)
        End If

        Hload.RemoveAt(Count)
        Mload.RemoveAt(Count)
    End Sub

    ''' <summary>
    ''' Empties both lists and, under the same flag test, the grid; unlike the parameterless
    ''' constructor this leaves no placeholder row.
    ''' </summary>
    Public Sub loeschenLateralLast(ByVal EingabeForm As ProjektMaske)
        If Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = False _
                          Or Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False Then
            EingabeForm.DataGridView6.Rows.Clear()
        End If
        Hload.Clear()
        Mload.Clear()
    End Sub

End Class

''' <summary>
''' Deformation table for DataGridView10: lateral displacement and rotation per row, plus two
''' Boolean settings shown as CheckBoxV1 and CheckBoxV2. It has no numeric fixity value and checks
''' no text box.
''' </summary>
<Serializable()>
Public Class LateralStatischVerformung
    ''' <summary>
    ''' Displacement per row, grid column 1; NaN means not entered.
    ''' </summary>
    Public HVerformung As New List(Of Double)
    ''' <summary>
    ''' Rotation per row, grid column 2; the add, insert and delete methods change it together with
    ''' HVerformung.
    ''' </summary>
    Public MVerformung As New List(Of Double)
    ''' <summary>
    ''' Shown in CheckBoxV1; false by default.
    ''' </summary>
    Public Pfahlspitzen As Boolean = False
    ''' <summary>
    ''' Shown in CheckBoxV2; true by default, unlike Pfahlspitzen.
    ''' </summary>
    Public Kopfeinspannung As Boolean = True

    ''' <summary>
    ''' One empty NaN row to start, as in the load table.
    ''' </summary>
    Public Sub New()
        Me.HVerformung.Add(Double.NaN)
        Me.MVerformung.Add(Double.NaN)
    End Sub

    ''' <summary>
    ''' Uses the given lists directly, not copies.
    ''' </summary>
    Public Sub New(ByVal HVerformungNew As List(Of Double), ByVal MVerformungNew As List(Of Double), ByVal PfahlspitzenNew As Boolean, ByVal KopfeinspannungNew As Boolean)
        Me.HVerformung = HVerformungNew
        Me.MVerformung = MVerformungNew
        Me.Pfahlspitzen = PfahlspitzenNew
        Me.Kopfeinspannung = KopfeinspannungNew
    End Sub

    ''' <summary>
    ''' Runs the format check on every row; this table has no separate text box to check.
    ''' </summary>
    Public Sub ueberpruefenLateralVerformung(ByVal EingabeForm As ProjektMaske)
        For i As Integer = 0 To HVerformung.Count - 1
            ueberpruefenLateralVerformungZeile(EingabeForm, i)
        Next
    End Sub

    ''' <summary>
    ''' Same per-cell rule as the load table: accepted text is rewritten through
    ''' ueberpruefenFormat2, and rejected text gives a message and an empty cell. Both columns are
    ''' checked even if the first one fails.
    ''' </summary>
    Public Sub ueberpruefenLateralVerformungZeile(ByVal EingabeForm As ProjektMaske, ByVal LateraleVerformungNummer As Integer)
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        'Überprufen der eingegeben Werte
        If ueberpruefenFormat1(EingabeForm.DataGridView10.Item(1, LateraleVerformungNummer).EditedFormattedValue) Then

            EingabeForm.DataGridView10.Item(1, LateraleVerformungNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView10.Item(1, LateraleVerformungNummer).EditedFormattedValue)

        Else
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die laterale Verschiebung!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the lateral displacement!", MsgBoxStyle.Critical)
            End If

            EingabeForm.DataGridView10.Item(1, LateraleVerformungNummer).Value = ""
        End If


        If ueberpruefenFormat1(EingabeForm.DataGridView10.Item(2, LateraleVerformungNummer).EditedFormattedValue) Then

            EingabeForm.DataGridView10.Item(2, LateraleVerformungNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView10.Item(2, LateraleVerformungNummer).EditedFormattedValue)

        Else
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Verdrehung!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the rotation!", MsgBoxStyle.Critical)
            End If

            EingabeForm.DataGridView10.Item(2, LateraleVerformungNummer).Value = ""
        End If


    End Sub

    ''' <summary>
    ''' Returns False at the first row that fails. An empty list returns True because the loop does
    ''' not run.
    ''' </summary>
    Public Function ueberpruefenLateralVerformungBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean
        For i As Integer = 0 To HVerformung.Count - 1
            If Not ueberpruefenLateralVerformungZeileBerechnung(EingabeForm, i) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same test order as the load rows: NaN is tested before the negative check, so an unset value
    ''' is reported as missing instead of slipping past the &lt; 0 test.
    ''' </summary>
    Public Function ueberpruefenLateralVerformungZeileBerechnung(ByVal EingabeForm As ProjektMaske, ByVal LateraleVerformungNummer As Integer) As Boolean
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        'Überprufen der eingegeben Werte
        If Double.IsNaN(HVerformung(LateraleVerformungNummer)) Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die laterale Verschiebung ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the lateral displacement!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf HVerformung(LateraleVerformungNummer) < 0 Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Die laterale Verschiebung muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The lateral displacement must be greater or equal than 0!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf Double.IsNaN(MVerformung(LateraleVerformungNummer)) Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die Verdrehung ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the rotation!", MsgBoxStyle.Critical)
            End If

            Return False
        ElseIf MVerformung(LateraleVerformungNummer) < 0 Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Die Verdrehung muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The rotation must be greater or equal than 0!", MsgBoxStyle.Critical)
            End If

            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Saves every row from the grid; the two Boolean settings are not read from the checkboxes
    ''' here.
    ''' </summary>
    Public Sub speichernLateralVerformung(ByVal EingabeForm As ProjektMaske)
        For i As Integer = 0 To HVerformung.Count - 1
            speichernLateralVerformungZeile(EingabeForm, i)
        Next
    End Sub

    ''' <summary>
    ''' Each column is saved even if the other one fails; a failure only shows a message.
    ''' </summary>
    Public Sub speichernLateralVerformungZeile(ByVal EingabeForm As ProjektMaske, ByVal LateraleVerformungNummer As Integer)
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        If Not speichernFormat1(Me.HVerformung, EingabeForm.DataGridView10.Item(1, LateraleVerformungNummer), LateraleVerformungNummer) Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Die laterale Verschiebung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The lateral displacement was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If


        If Not speichernFormat1(Me.MVerformung, EingabeForm.DataGridView10.Item(2, LateraleVerformungNummer), LateraleVerformungNummer) Then
            If DeutscheSprache Then
                AnalyseBeschreibung(EingabeForm, "Die Verdrehung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The rotation was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the grid: initialise, add one row per entry (skipped when empty), fill the rows, then
    ''' set both checkboxes from the fields.
    ''' </summary>
    Public Sub aktualisierenLateralVerformungCell1(ByVal EingabeForm As ProjektMaske)
        statischLastVerformungInINI.LateralVerformungInitialisierungKomponente(EingabeForm)
        If HVerformung.Count - 1 >= 0 Then
            EingabeForm.DataGridView10.Rows.Add(HVerformung.Count)
        End If

        For i As Integer = 0 To HVerformung.Count - 1
            aktualisierenLateralVerformungCellZeile(EingabeForm, i)
        Next

        ' Checked is set in both directions, so a tick left over from earlier data is cleared.
        If Pfahlspitzen Then
            EingabeForm.CheckBoxV1.Checked = True
        Else
            EingabeForm.CheckBoxV1.Checked = False
        End If

        If Kopfeinspannung Then
            EingabeForm.CheckBoxV2.Checked = True
        Else
            EingabeForm.CheckBoxV2.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Refills existing rows only; the grid must already have HVerformung.Count rows.
    ''' </summary>
    Public Sub aktualisierenLateralVerformungCell2(ByVal EingabeForm As ProjektMaske)

        For i As Integer = 0 To HVerformung.Count - 1
            aktualisierenLateralVerformungCellZeile(EingabeForm, i)
        Next

        If Pfahlspitzen Then
            EingabeForm.CheckBoxV1.Checked = True
        Else
            EingabeForm.CheckBoxV1.Checked = False
        End If

        If Kopfeinspannung Then
            EingabeForm.CheckBoxV2.Checked = True
        Else
            EingabeForm.CheckBoxV2.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Column 0 gets the 1-based number, and columns 1 and 2 get the displacement and rotation at
    ''' the same index.
    ''' </summary>
    Public Sub aktualisierenLateralVerformungCellZeile(ByVal EingabeForm As ProjektMaske, ByVal LateraleVerformungNummer As Integer)
        Dim DeutscheSprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        EingabeForm.DataGridView10.Rows.Item(LateraleVerformungNummer).Cells(0).Value = LateraleVerformungNummer + 1

        If Not aktualisierenFormat1(Me.HVerformung, EingabeForm.DataGridView10.Item(1, LateraleVerformungNummer), LateraleVerformungNummer) Then
            If DeutscheSprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die laterale Verschiebung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The lateral displacement was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If

        If Not aktualisierenFormat1(Me.MVerformung, EingabeForm.DataGridView10.Item(2, LateraleVerformungNummer), LateraleVerformungNummer) Then
            If DeutscheSprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Verdrehung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The rotation was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    Public Sub addLateralVerformungZeile(ByVal EingabeForm As ProjektMaske)
        ' Grid rows change only when lateraleLastMoment or Pfahlkopfverdrehung is True, because
        ' Not binds more loosely than =. The lists always change. The flag pair differs from the
        ' one the load table tests.
        If Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = False _
                        Or Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False Then
            EingabeForm.DataGridView10.Rows.Add()
        End If

        HVerformung.Add(Double.NaN)
        MVerformung.Add(Double.NaN)
    End Sub

    ''' <summary>
    ''' Count is the insert index used for the grid row and for both lists.
    ''' </summary>
    Public Sub insertLateralVerformungZeile(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = False _
                       Or Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False Then
            EingabeForm.DataGridView10.Rows.Insert(Count)
        End If

        HVerformung.Insert(Count, Double.NaN)
        MVerformung.Insert(Count, Double.NaN)
    End Sub

    Public Sub loeschenLateralVerformungLetzteZeil(ByVal EingabeForm As ProjektMaske)
        If Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = False _
                       Or Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False Then
            ' The index is taken before the lists shrink, so the grid and the lists lose the same
            ' last row. With empty lists RemoveAt(-1) throws.
            EingabeForm.DataGridView10.Rows.RemoveAt(HVerformung.Count - 1)
        End If

        HVerformung.RemoveAt(HVerformung.Count - 1)
        MVerformung.RemoveAt(MVerformung.Count - 1)
    End Sub

    ''' <summary>
    ''' Removes index Count from the grid (under the flag test) and from both lists.
    ''' </summary>
    Public Sub loeschenLateralVerformungZeil(ByVal EingabeForm As ProjektMaske, ByVal Count As Integer)
        If Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = False _
                        Or Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False Then
            EingabeForm.DataGridView10.Rows.RemoveAt(Count)
        End If

        HVerformung.RemoveAt(Count)
        MVerformung.RemoveAt(Count)
    End Sub

    ''' <summary>
    ''' Leaves both lists empty with no placeholder row; the two Boolean settings keep their values.
    ''' </summary>
    Public Sub loeschenLateralVerformung(ByVal EingabeForm As ProjektMaske)
        If Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = False _
                        Or Not PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False Then
            EingabeForm.DataGridView10.Rows.Clear()
        End If
        HVerformung.Clear()
        MVerformung.Clear()
    End Sub
End Class
