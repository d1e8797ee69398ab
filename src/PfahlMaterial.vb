''' <summary>
''' Keeps the pile materials as four parallel lists (E-modulus, Poisson's ratio, unit weight, shear
''' modulus) that share one row index. anzahlPfahlMaterial holds the highest valid index, not the
''' count, so -1 means empty and every loop runs 0 To anzahlPfahlMaterial. List row i mirrors row i
''' of DataGridView2 on the ProjektMaske: column 0 holds the row number, and columns 1 to 4 hold E,
''' unit weight, Poisson's ratio and shear modulus. The beam model selected in Input.PROJEKTNEW
''' decides which columns are handled: Titze uses E and weight, while Timoshenko adds Poisson's
''' ratio and the shear modulus derived in ErgaenzungPfahlMaterialCellZeile. Grid text is checked
''' and normalized, stored into the lists, validated for calculation and written back, with messages
''' in German or English depending on Sprache.
''' </summary>
<Serializable()> Public Class PfahlMaterial

    ''' <summary>
    ''' Highest used index in the lists, not their count: 0 means one material, -1 means none.
    ''' </summary>
    Public anzahlPfahlMaterial As Integer
    Public pfahlE As New List(Of Double)              ' [kN/cm²]
    Public pfahlV As New List(Of Double)              ' [-]
    Public pfahlW As New List(Of Double)              ' [kN/m³]
    ''' <summary>
    ''' Derived from pfahlE and pfahlV by ErgaenzungPfahlMaterialCellZeile and kept in step with the
    ''' other lists, but never stored from the grid.
    ''' </summary>
    Public pfahlG As New List(Of Double)              ' [kN/cm²]

#Region "Constructor"

    ''' <summary>
    ''' Starts with one material at index 0, which matches anzahlPfahlMaterial = 0. The default
    ''' shear modulus equals 210000000 / (2 * (1 + 0.27)) = 82677165.35..., the value the shear
    ''' formula gives for these defaults.
    ''' </summary>
    Sub New()
        ' Default Werte laden, keine gespeicherten Funktionen werden geladen

        anzahlPfahlMaterial = 0
        pfahlE.Add(210000000)
        pfahlW.Add(68)
        pfahlV.Add(0.27)
        pfahlG.Add(82677165.3543307)

    End Sub

    ''' <summary>
    ''' Stores the passed lists themselves, so the caller and this object share them.
    ''' anzahlPfahlMaterial must equal the lists' last index for the loops to stay in range.
    ''' </summary>
    Sub New(ByVal anzahlPfahlMaterialNew As Integer, _
            ByVal pfahlENew As List(Of Double), _
            ByVal pfahlVNew As List(Of Double), _
            ByVal pfahlWNew As List(Of Double), _
            ByVal pfahlGNew As List(Of Double))

        anzahlPfahlMaterial = anzahlPfahlMaterialNew
        pfahlE = pfahlENew
        pfahlV = pfahlVNew
        pfahlW = pfahlWNew
        pfahlG = pfahlGNew

    End Sub

#End Region

#Region "Überprüfen, Speichern, Aktualisieren und Ordnen in der Prozedur überprüfen"

    ''' <summary>
    ''' Checks the grid text of every row up to and including index anzahlPfahlMaterial, so the grid
    ''' must hold at least anzahlPfahlMaterial + 1 rows.
    ''' </summary>
    Public Sub ueberpruefenPfahlMaterial(ByVal EingabeForm As ProjektMaske)

        For i As Integer = 0 To Me.anzahlPfahlMaterial
            Me.ueberpruefenPfahlMaterialZeile(EingabeForm, i)
        Next

    End Sub

    ' Überprüfung der Eingabedaten der Bodenanzahl
    ' Für die Eingabe zu 3 Format der Benutzern
    ' 1. 10;20;30 --> 10
    ' 2. 10,20,30
    ' 3. 100.0      --> 100
    ' 4. 100.00001  --> 100.00001 
    Public Sub ueberpruefenPfahlMaterialZeile(ByVal EingabeForm As ProjektMaske, ByVal pfahlNummer As Integer)

        ' True selects the German messages, False the English ones.
        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Only the Titze and Timoshenko models are handled; under any other model no cell is
        ' checked.
        If Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = Balkendodell.Titze Then
            ' E-Modul
            If ueberpruefenFormat1(EingabeForm.DataGridView2.Item(1, pfahlNummer).EditedFormattedValue) Then
                EingabeForm.DataGridView2.Item(1, pfahlNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView2.Item(1, pfahlNummer).EditedFormattedValue)
            Else
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den E-Modul!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Check the E-modulus!", MsgBoxStyle.Critical)
                End If
                ' Rejected input is blanked after the message, so the wrong text does not stay in
                ' the cell.
                EingabeForm.DataGridView2.Item(1, pfahlNummer).Value = ""
            End If

            ' Einheitsgewicht
            If ueberpruefenFormat1(EingabeForm.DataGridView2.Item(2, pfahlNummer).EditedFormattedValue) Then
                EingabeForm.DataGridView2.Item(2, pfahlNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView2.Item(2, pfahlNummer).EditedFormattedValue)
            Else
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie das Stahlgewicht!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Check the steel weight!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView2.Item(2, pfahlNummer).Value = ""
            End If

        ElseIf Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = Balkendodell.Timoshenko Then

            ' E-Modul
            If ueberpruefenFormat1(EingabeForm.DataGridView2.Item(1, pfahlNummer).EditedFormattedValue) Then
                ' The E and weight checks are the same as under Titze; only this branch goes on to
                ' check Poisson's ratio in column 3.
                EingabeForm.DataGridView2.Item(1, pfahlNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView2.Item(1, pfahlNummer).EditedFormattedValue)
            Else
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den E-Modul!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Check the E-modulus!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView2.Item(1, pfahlNummer).Value = ""
            End If

            ' Einheitsgewicht
            If ueberpruefenFormat1(EingabeForm.DataGridView2.Item(2, pfahlNummer).EditedFormattedValue) Then
                EingabeForm.DataGridView2.Item(2, pfahlNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView2.Item(2, pfahlNummer).EditedFormattedValue)
            Else
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie das Stahlgewicht!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Check the steel weight!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView2.Item(2, pfahlNummer).Value = ""
            End If

            ' Poissonsche Zahl
            If ueberpruefenFormat1(EingabeForm.DataGridView2.Item(3, pfahlNummer).EditedFormattedValue) Then
                EingabeForm.DataGridView2.Item(3, pfahlNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView2.Item(3, pfahlNummer).EditedFormattedValue)
            Else
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Poissonzahl!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Check the poisson's ratio!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView2.Item(3, pfahlNummer).Value = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns False at the first row that fails, so one run shows at most one message. Returns
    ''' True only when every row passes or the list is empty (-1).
    ''' </summary>
    Public Function ueberpruefenPfahlMaterialBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean

        For i As Integer = 0 To Me.anzahlPfahlMaterial
            If Not Me.ueberpruefenPfahlMaterialZeileBerechnung(EingabeForm, i) Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Checks the stored list values, not the grid, so speichernPfahlMaterial has to run first for
    ''' fresh input to count. NaN counts as a missing entry. Limits: E must be above 0, unit weight
    ''' may be 0, Poisson's ratio must be above 0. Under a model other than Titze or Timoshenko
    ''' nothing is checked and True is returned.
    ''' </summary>
    Public Function ueberpruefenPfahlMaterialZeileBerechnung(ByVal EingabeForm As ProjektMaske, ByVal PfahlNummer As Integer) As Boolean


        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        If Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = Balkendodell.Titze Then

            ' Example: E = 0 passes the NaN test, then fails E <= 0, so the greater-than-0 message
            ' is shown and False is returned.
            If Double.IsNaN(pfahlE(PfahlNummer)) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Geben Sie den E-Modul ein!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Enter the E-modulus!", MsgBoxStyle.Critical)
                End If
                Return False

            ElseIf pfahlE(PfahlNummer) <= 0 Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Der E-Modul muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The E-modulus must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If Double.IsNaN(pfahlW(PfahlNummer)) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Geben Sie das Stahlgewicht ein!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Enter the steel weight!", MsgBoxStyle.Critical)
                End If
                Return False

            ElseIf pfahlW(PfahlNummer) < 0 Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Das Stahlgewicht muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The steel weight must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If


        ElseIf Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = Balkendodell.Timoshenko Then

            If Double.IsNaN(pfahlE(PfahlNummer)) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Geben Sie den E-Modul ein!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Enter the E-modulus!", MsgBoxStyle.Critical)
                End If
                Return False

            ElseIf pfahlE(PfahlNummer) <= 0 Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Der E-Modul muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The E-modulus must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            If Double.IsNaN(pfahlW(PfahlNummer)) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Geben Sie das Stahlgewicht ein!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Enter the steel weight!", MsgBoxStyle.Critical)
                End If
                Return False

            ElseIf pfahlW(PfahlNummer) < 0 Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Das Stahlgewicht muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The steel weight must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Poisson's ratio is checked only under Timoshenko. A value of 0 is rejected, but no
            ' upper limit is applied here.
            If Double.IsNaN(pfahlV(PfahlNummer)) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Geben Sie die Poissonzahl ein!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Enter the poisson's ratio!", MsgBoxStyle.Critical)
                End If
                Return False

            ElseIf pfahlV(PfahlNummer) <= 0 Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Die Poissonzahl muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The poisson's ratio must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If


        End If

        Return True

    End Function

    ''' <summary>
    ''' Copies every grid row into the lists; each row index must already exist in every list the
    ''' active model uses.
    ''' </summary>
    Public Sub speichernPfahlMaterial(ByVal EingabeForm As ProjektMaske)

        For i As Integer = 0 To Me.anzahlPfahlMaterial
            Me.speichernPfahlMaterialZeile(EingabeForm, i)
        Next

    End Sub

    ''' <summary>
    ''' Each field is passed to speichernFormat1 as list, grid cell and row index. A False result
    ''' only shows a message, and the remaining fields are still processed. pfahlG is not taken from
    ''' the grid.
    ''' </summary>
    Public Sub speichernPfahlMaterialZeile(ByVal EingabeForm As ProjektMaske, ByVal pfahlNummer As Integer)

        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        If Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = Balkendodell.Titze Then

            ' E-Modul
            If Not speichernFormat1(pfahlE, _
                                    EingabeForm.DataGridView2.Item(1, pfahlNummer), _
                                    pfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Der E-Modul wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The E-modulus was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If

            ' Einheitsgewicht
            If Not speichernFormat1(pfahlW, _
                                    EingabeForm.DataGridView2.Item(2, pfahlNummer), _
                                    pfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Das Stahlgewicht wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The steel weight was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If


        ElseIf Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = Balkendodell.Timoshenko Then

            ' E-Modul
            If Not speichernFormat1(pfahlE, _
                                    EingabeForm.DataGridView2.Item(1, pfahlNummer), _
                                    pfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Der E-Modul wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The E-modulus was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If

            ' Einheitsgewicht
            If Not speichernFormat1(pfahlW, _
                                    EingabeForm.DataGridView2.Item(2, pfahlNummer), _
                                    pfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Das Stahlgewicht wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The steel weight was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If


            ' Poissons Zahl
            If Not speichernFormat1(pfahlV, _
                                    EingabeForm.DataGridView2.Item(3, pfahlNummer), _
                                    pfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Die Poissonzahl wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The poisson's ratio was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Builds the grid from scratch: the component initialization runs first, then one row per
    ''' material is added and filled.
    ''' </summary>
    Public Sub aktualisierenPfahlMaterialCell1(ByVal EingabeForm As ProjektMaske)

        ' Tabellenkomponent INITIALISIERUNG
        PfahlMaterialInINI.PfahlMaterialInitialisierungKomponente(EingabeForm)

        ' With an empty list (-1) no rows are added, and the loop below runs zero times.
        If Me.anzahlPfahlMaterial >= 0 Then
            EingabeForm.DataGridView2.Rows.Add(Me.anzahlPfahlMaterial + 1)
        End If

        For i As Integer = 0 To Me.anzahlPfahlMaterial
            aktualisierenPfahlMaterialCellZeile(EingabeForm, i)
        Next

    End Sub

    ''' <summary>
    ''' Refills rows that already exist. Unlike aktualisierenPfahlMaterialCell1 it adds no rows, so
    ''' the grid must already have anzahlPfahlMaterial + 1 rows.
    ''' </summary>
    Public Sub aktualisierenPfahlMaterialCell2(ByVal EingabeForm As ProjektMaske)

        ' DATEN IN DIE CELLE SCHREIBEN
        For i As Integer = 0 To Me.anzahlPfahlMaterial
            aktualisierenPfahlMaterialCellZeile(EingabeForm, i)
        Next

    End Sub

    ''' <summary>
    ''' Writes the list values into the row's cells through aktualisierenFormat1, and column 0 shows
    ''' the 1-based number, so index 0 appears as 1. The shear modulus column is written separately
    ''' by aktualisierenPfahlMaterialCellZeileErgaenzung.
    ''' </summary>
    Public Sub aktualisierenPfahlMaterialCellZeile(ByVal EingabeForm As ProjektMaske, ByVal PfahlNummer As Integer)

        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Zahlennummer
        EingabeForm.DataGridView2.Rows(PfahlNummer).Cells(0).Value = PfahlNummer + 1

        If Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = Balkendodell.Titze Then

            ' Spezifischer E-Modul
            If Not aktualisierenFormat1(pfahlE, EingabeForm.DataGridView2.Item(1, PfahlNummer), PfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Der E-Modul wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The E-modulus was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

            ' Einheitsgewicht
            If Not aktualisierenFormat1(pfahlW, EingabeForm.DataGridView2.Item(2, PfahlNummer), PfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Das Stahlgewicht wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The steel weight was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

        ElseIf Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = Balkendodell.Timoshenko Then

            ' Spezifischer E-Modul
            If Not aktualisierenFormat1(pfahlE, EingabeForm.DataGridView2.Item(1, PfahlNummer), PfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Der E-Modul wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The E-modulus was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

            ' Einheitsgewicht
            If Not aktualisierenFormat1(pfahlW, EingabeForm.DataGridView2.Item(2, PfahlNummer), PfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Das Stahlgewicht wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The steel weight was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If


            ' Poissonsche Zahl
            If Not aktualisierenFormat1(pfahlV, EingabeForm.DataGridView2.Item(3, PfahlNummer), PfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Die Poissonzahl wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The poisson's ratio was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the shear modulus for every material. pfahlG keeps old values after E or
    ''' Poisson's ratio change until this runs.
    ''' </summary>
    Public Sub ErgaenzungPfahlMaterialCell()
        For i As Integer = 0 To Me.anzahlPfahlMaterial

            ErgaenzungPfahlMaterialCellZeile(i)

        Next
    End Sub

    Public Sub ErgaenzungPfahlMaterialCellZeile(ByVal PfahlNummer As Integer)

        ' And evaluates both comparisons. A NaN in either list makes its comparison False, so a
        ' missing value also yields NaN for G.
        If pfahlE(PfahlNummer) >= 0 And _
           pfahlV(PfahlNummer) >= 0 Then

            ' Example with the defaults: 210000000 / (2 * 1.27) = 82677165.35. With V = 0 the
            ' result is E / 2.
            pfahlG(PfahlNummer) = pfahlE(PfahlNummer) / (2 * (1 + pfahlV(PfahlNummer)))

        Else
            ' A negative E or Poisson's ratio marks G as NaN instead of computing a value.
            pfahlG(PfahlNummer) = Double.NaN
        End If

    End Sub

    Public Sub aktualisierenPfahlMaterialCellErgaenzung(ByVal EingabeForm As ProjektMaske)

        ' DATEN IN DIE CELLE SCHREIBEN
        For i As Integer = 0 To Me.anzahlPfahlMaterial
            aktualisierenPfahlMaterialCellZeileErgaenzung(EingabeForm, i)
        Next

    End Sub

    ''' <summary>
    ''' Column 4 is written only under Timoshenko; under Titze the row is left untouched.
    ''' </summary>
    Public Sub aktualisierenPfahlMaterialCellZeileErgaenzung(ByVal EingabeForm As ProjektMaske, ByVal PfahlNummer As Integer)

        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Schubmodul
        ' Nur für Timoshenko-Balkendodell
        If Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle = Balkendodell.Timoshenko Then
            If Not aktualisierenFormat1(pfahlG, EingabeForm.DataGridView2.Item(4, PfahlNummer), PfahlNummer) Then
                If Sprache Then
                    AnalyseBeschreibung(EingabeForm, "Der dynamischen Schubmodul wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The dynamic shear modulus was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds a grid row and appends defaults to every list, which keeps all indices aligned. Only
    ''' the shear modulus column is then refreshed, for all rows.
    ''' </summary>
    Public Sub addPfahlMaterialZeile(ByVal EingabeForm As ProjektMaske)

        EingabeForm.DataGridView2.Rows.Add()

        anzahlPfahlMaterial += 1

        pfahlE.Add(210000000)
        pfahlW.Add(68)
        pfahlV.Add(0.27)
        pfahlG.Add(82677165.3543307)

        aktualisierenPfahlMaterialCellErgaenzung(EingabeForm)


    End Sub

    ''' <summary>
    ''' Inserts defaults at position Count in the grid and in each list, so rows from Count onward
    ''' move up one index and stay aligned across the lists.
    ''' </summary>
    Public Sub insertPfahlMaterialZeile(ByVal EingabeForm As ProjektMaske, _
                                        ByVal Count As Integer)

        EingabeForm.DataGridView2.Rows.Insert(Count)

        anzahlPfahlMaterial += 1

        pfahlE.Insert(Count, 210000000)
        pfahlV.Insert(Count, 0.27)
        pfahlW.Insert(Count, 68)
        pfahlG.Insert(Count, 82677165.3543307)

        aktualisierenPfahlMaterialCellErgaenzung(EingabeForm)

     
    End Sub

    ''' <summary>
    ''' anzahlPfahlMaterial is the last index, so the removals must happen before the decrement; at
    ''' least one row has to exist.
    ''' </summary>
    Public Sub loeschenPfahlMaterialLetzteZeil(ByVal EingabeForm As ProjektMaske)

        EingabeForm.DataGridView2.Rows.RemoveAt(anzahlPfahlMaterial)

        pfahlE.RemoveAt(anzahlPfahlMaterial)
        pfahlV.RemoveAt(anzahlPfahlMaterial)
        pfahlW.RemoveAt(anzahlPfahlMaterial)
        pfahlG.RemoveAt(anzahlPfahlMaterial)

        anzahlPfahlMaterial -= 1

    End Sub

    ''' <summary>
    ''' Removes row Count from the grid and from every list, and later rows shift down one index.
    ''' </summary>
    Public Sub loeschenPfahlMaterialZeil(ByVal EingabeForm As ProjektMaske, _
                                          ByVal Count As Integer)


        EingabeForm.DataGridView2.Rows.RemoveAt(Count)

        pfahlE.RemoveAt(Count)
        pfahlV.RemoveAt(Count)
        pfahlW.RemoveAt(Count)
        pfahlG.RemoveAt(Count)

        anzahlPfahlMaterial -= 1


    End Sub

    ''' <summary>
    ''' Empties the grid and all lists. Setting -1 makes every 0 To anzahlPfahlMaterial loop run
    ''' zero times until a row is added again.
    ''' </summary>
    Public Sub loeschenPfahlMaterial(ByVal EingabeForm As ProjektMaske)

        EingabeForm.DataGridView2.Rows.Clear()

        pfahlE.Clear()
        pfahlV.Clear()
        pfahlW.Clear()
        pfahlG.Clear()

        anzahlPfahlMaterial = -1

    End Sub
#End Region

End Class
