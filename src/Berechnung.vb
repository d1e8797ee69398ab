<Serializable()>
Public Class Berechnung

    'Attributen
    Public TragfaehigkeitPfahlKennwerte As List(Of Vector)
    ''' <summary>
    ''' Soil properties per element from getTragfaehigkeitBodenKennwerte: row 0 holds the getLeTr
    ''' element lengths and rows 1 to 18 hold one soil input each. This and the pile table above are
    ''' rebuilt only when axial bearing capacity or the axial GEO2 check is chosen; otherwise they
    ''' keep the tables of an earlier run.
    ''' </summary>
    Public TragfaehigkeitBodenKennwerte As List(Of Vector)
    ''' <summary>
    ''' Pile section values on the getLeVer grid: row 0 holds node depths and rows 1 to 13 hold
    ''' section and material values. This table is rebuilt on every run.
    ''' </summary>
    Public VerformungPfahlKennwerte As List(Of Vector)
    ''' <summary>
    ''' Soil inputs on the getLeVer grid: row 0 holds element lengths, not depths, and rows 1 to 20
    ''' hold one soil input each.
    ''' </summary>
    Public VerformungBodenKennwerte As List(Of Vector)

    ''' <summary>
    ''' One object per calculation. Ausfuehrung calls most of them through Me, but it takes
    ''' AxialTragfaehigkeits-, Verformungs- and tz_Qz_KurvenBerechnung from PROJEKTNEW.Berechnung.
    ''' </summary>
    Public AxialTragfaehigkeitsBerechnung As AxialTragfaehigkeitsBerechnung
    Public AxialGrenzzustandBerechnung As AxialGrenzzustandBerechnung
    Public TragfaehigkeitsreduktionBerechnung As TragfaehigkeitsreduktionBerechnung
    Public VerformungsBerechnung As VerformungsBerechnung
    Public LateraleLastMomentBerechnung As LateralLastMomentBerechnung
    Public LateralGrenzzustandBerechnung As LateralGrenzzustandBerechnung
    Public tz_QzKurvenBerechnung As tz_Qz_KurvenBerechnung
    Public PY_KurvenBerechnung As PY_KurvenBerechnung
    Public PfahlkopfverdrehungBerechnung As PfahlkopfverdrehungBerechnung
    Public LateralGrenzlastBerechnung As LateralGrenzlastBerechnung
    Public LateralSteifigkeitsmatrixSingleBerechnung As LateralSteifigkeitsmatrixSingleBerechnung
    Public LateralSteifigkeitsmatrixFeldBerechnung As LateralSteifigkeitsmatrixFeldBerechnung


    ''' <summary>
    ''' Ausfuehrung sets a flag to True once the matching calculation has run and never sets one
    ''' back. In this class, only FalseBerechnung clears them.
    ''' </summary>
    Public AxialeTragfaehigkeitExecute As Boolean
    Public InhomogenerBodenExecute As Boolean
    Public EAPTragfaehigkeitsabminderungExecute As Boolean
    Public SATragfaehigkeitsabminderungExecute As Boolean
    Public axialNachweisGEO2Execute As Boolean
    Public AxialeLastExecute As Boolean
    Public tzKurvenExecute As Boolean
    Public QzKurvenExecute As Boolean
    Public LateralLastExecute As Boolean
    Public PYKurvenExecute As Boolean
    Public PfahlkopfverdrehungExecute As Boolean
    Public LateralNachweisGEO2Execute As Boolean
    Public LateralGrenzlastExecute As Boolean
    Public LateralSteifigkeitsmatrixSingleExecute As Boolean
    Public LateralSteifigkeitsmatrixFeldExecute As Boolean
    Public VerschiebungExecute As Boolean

    Public SigmaVertikalKolkung As List(Of Vector)

    ''' <summary>
    ''' The form the running calculation was started from; the notes of the table builders go to it.
    ''' </summary>
    <NonSerialized()> Private EingabeForm As ProjektMaske

    ''' <summary>
    ''' Result of Other.getThiekenExist for the current run. When it is True, the extra boundary
    ''' near the pile tip is added before the tables are built and removed after them.
    ''' </summary>
    Public ThiekenExist As Boolean
    ''' <summary>
    ''' Stays True until getbodenUT01D inserts the extra boundary, and False then tells getbodenUT
    ''' that there is a boundary to remove. It remains True when the depth was already a boundary or
    ''' lay below every layer bottom, so a boundary entered by the user is never removed.
    ''' </summary>
    Public WeiterThieken As Boolean
    ''' <summary>
    ''' Grid spacing: the last pfahlUT divided by anzahlInkremente, rounded to GenauigkeitDis
    ''' places. Every regular grid node lies at a whole multiple of it.
    ''' </summary>
    Public delta As Double
    ''' <summary>
    ''' Number of decimal places to which grid depths are rounded before they are compared with
    ''' layer depths by exact equality. With 5, a node computed as 3.0000000001 counts as lying on a
    ''' boundary at 3.
    ''' </summary>
    Public GenauigkeitDis As Integer = 5

    'Minderungsfaktor für charakteristische Werte
    Public changeKa As Boolean
    Public changeKl As Boolean
    Public changeQb As Boolean
    Public changeNummeric As Boolean

    ''' <summary>
    ''' Creates a fresh object for each of the twelve calculation fields. The tables, flags and
    ''' delta stay unset until Ausfuehrung runs.
    ''' </summary>
    Public Sub New()
        Me.AxialTragfaehigkeitsBerechnung = New AxialTragfaehigkeitsBerechnung
        Me.AxialGrenzzustandBerechnung = New AxialGrenzzustandBerechnung
        Me.TragfaehigkeitsreduktionBerechnung = New TragfaehigkeitsreduktionBerechnung
        Me.VerformungsBerechnung = New VerformungsBerechnung
        LateraleLastMomentBerechnung = New LateralLastMomentBerechnung
        Me.LateralGrenzzustandBerechnung = New LateralGrenzzustandBerechnung
        tz_QzKurvenBerechnung = New tz_Qz_KurvenBerechnung
        Me.PY_KurvenBerechnung = New PY_KurvenBerechnung
        Me.PfahlkopfverdrehungBerechnung = New PfahlkopfverdrehungBerechnung
        Me.LateralGrenzlastBerechnung = New LateralGrenzlastBerechnung
        Me.LateralSteifigkeitsmatrixSingleBerechnung = New LateralSteifigkeitsmatrixSingleBerechnung
        Me.LateralSteifigkeitsmatrixFeldBerechnung = New LateralSteifigkeitsmatrixFeldBerechnung
    End Sub

    ''' <summary>
    ''' Stores the twelve given calculation objects in the same fields the default constructor
    ''' fills, so results those objects already hold are kept.
    ''' </summary>
    Public Sub New(ByVal AxialTragfaehigkeitsBerechnungNew As AxialTragfaehigkeitsBerechnung, _
                   ByVal AxialGrenzzustandBerechnungNew As AxialGrenzzustandBerechnung, _
                   ByVal TragfaehigkeitsreduktionBerechnungNew As TragfaehigkeitsreduktionBerechnung, _
                   ByVal VerformungsBerechnungNew As VerformungsBerechnung, _
                   ByVal LateraleLastMomentBerechnungNew As LateralLastMomentBerechnung, _
                   ByVal LateralGrenzzustandBerechnungNew As LateralGrenzzustandBerechnung, _
                   ByVal tz_QzKurvenBerechnungNew As tz_Qz_KurvenBerechnung, _
                   ByVal PY_KurvenBerechnungNew As PY_KurvenBerechnung, _
                   ByVal PfahlkopfverdrehungBerechnungNew As PfahlkopfverdrehungBerechnung, _
                   ByVal LateralGrenzlastBerechnungNew As LateralGrenzlastBerechnung, _
                   ByVal LateralSteifigkeitsmatrixSingleBerechnungNew As LateralSteifigkeitsmatrixSingleBerechnung, _
                   ByVal LateralSteifigkeitsmatrixFeldBerechnungNew As LateralSteifigkeitsmatrixFeldBerechnung)

        Me.AxialTragfaehigkeitsBerechnung = AxialTragfaehigkeitsBerechnungNew
        Me.AxialGrenzzustandBerechnung = AxialGrenzzustandBerechnungNew
        Me.TragfaehigkeitsreduktionBerechnung = TragfaehigkeitsreduktionBerechnungNew
        Me.VerformungsBerechnung = VerformungsBerechnungNew
        LateraleLastMomentBerechnung = LateraleLastMomentBerechnungNew
        Me.LateralGrenzzustandBerechnung = LateralGrenzzustandBerechnungNew
        tz_QzKurvenBerechnung = tz_QzKurvenBerechnungNew
        Me.PY_KurvenBerechnung = PY_KurvenBerechnungNew
        Me.PfahlkopfverdrehungBerechnung = PfahlkopfverdrehungBerechnungNew
        Me.LateralGrenzlastBerechnung = LateralGrenzlastBerechnungNew
        Me.LateralSteifigkeitsmatrixSingleBerechnung = LateralSteifigkeitsmatrixSingleBerechnungNew
        Me.LateralSteifigkeitsmatrixFeldBerechnung = LateralSteifigkeitsmatrixFeldBerechnungNew
    End Sub

    ''' <summary>
    ''' Entry point of a run. The order is fixed: the extra boundary and thicknesses come first,
    ''' then the tables, then the soil layering is restored, and only then do the calculations run.
    ''' Each calculation only draws output when its tab is active; the Execute flags and graph
    ''' indices record what is available for the other tabs.
    ''' </summary>
    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)
        ' Kept in the field because the table builders and depth lookups write their
        ' discretisation notes to this form.
        Me.EingabeForm = EingabeForm
        Dim Berechnungsverfahren As Berechnungsverfahren = PROJEKTNEW.Eingabedaten.Berechnungsverfahren
        Dim pfahlUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT
        ' These three locals shadow the fields of the same name and come from
        ' PROJEKTNEW.Berechnung, while the other calculations below are called through Me. The two
        ' sources are the same objects only when this instance is PROJEKTNEW.Berechnung.
        Dim VerformungsBerechnung As VerformungsBerechnung = PROJEKTNEW.Berechnung.VerformungsBerechnung
        Dim tz_QzKurvenBerechnung As tz_Qz_KurvenBerechnung = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung
        Dim AxialTragfaehigkeitsBerechnung As AxialTragfaehigkeitsBerechnung = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung
        Dim FaelleBelastung As FaelleBelastung = PROJEKTNEW.Eingabedaten.FaelleBelastung
        Dim FaelleGrenzzustand As FaelleGrenzzustand = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand
        Dim FaelleVerformung As FaelleVerformung = PROJEKTNEW.Eingabedaten.FaelleVerformung
        Dim Verformung As Verformung = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung
        Dim AxialZyklischMethod As Boolean = PROJEKTNEW.Eingabedaten.AxialZyklischLast.AxialZyklischMethod
        Dim Bodenschicht As Bodenschicht = PROJEKTNEW.Eingabedaten.Bodenschicht
        ' Cleared on the form's thread: clearing a scrolled box from the calculation thread hangs
        ' Mono's X11 driver while the window is shown.
        If EingabeForm.InvokeRequired Then
            EingabeForm.Invoke(New MethodInvoker(Sub() EingabeForm.TextBoxALP6.Text = ""))
        Else
            EingabeForm.TextBoxALP6.Text = ""
        End If
        ' Starts the notes of this run from an empty text.
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Berechnungsbeschreibung = ""
        ' Runs before delta is computed and before any table reads pile section data.
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.OrdnungPfahlMaterialCell()

        ' Example: a last pfahlUT of 10 with 4 increments gives delta 2.5, so the regular nodes
        ' lie at 0, 2.5, 5, 7.5 and 10.
        delta = Math.Round(pfahlUT(pfahlUT.Count - 1) / PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente, GenauigkeitDis)
        ThiekenExist = Other.getThiekenExist()

        ' The boundary must be in place, and bodenS recomputed, before getLeTr and getLeVer read
        ' bodenUT and bodenS.
        If ThiekenExist = True Then
            getbodenUT01D()
            getbodenS()
        End If

        ' The bearing capacity tables are built only for these two options. The deformation tables
        ' below are built every time.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 Then
            TragfaehigkeitPfahlKennwerte = getTragfaehigkeitPfahlKennwerte()
            TragfaehigkeitBodenKennwerte = getTragfaehigkeitBodenKennwerte()
        End If
        VerformungPfahlKennwerte = getVerformungPfahlKennwerte()
        VerformungBodenKennwerte = getVerformungBodenKennwerte()

        ' Undoes the extra boundary right after the tables, so the layer lists hold only the
        ' user's layers for the rest of the run while the tables keep the split.
        If ThiekenExist = True Then
            getbodenUT()
            getbodenS()
        End If

        ' This step sits ahead of the spitzendruckAbminderung branch, so it runs whether or not
        ' that option is set.
        If Berechnungsverfahren.axialeTragfaehigkeit = True Then
            AxialTragfaehigkeitsBerechnung.AusfuehrungAxialTragfaehigkeit()
            AxialeTragfaehigkeitExecute = True
            ' A result is drawn only when its tab is the selected one; every calculation below
            ' follows the same pattern.
            If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT1 Then
                AxialTragfaehigkeitOut.AxialeTragfaehigkeitErgebnisDarstellung(EingabeForm)
            End If
        End If

        ' With this option set, every calculation in the Else branch is skipped and
        ' anzahlLoadNachBerechnung is not updated. Only the flag and a note are produced.
        If Berechnungsverfahren.spitzendruckAbminderung Then
            InhomogenerBodenExecute = True
            Output.AnalyseBeschreibung(EingabeForm, "Die erweiterten Funktionen zur Berechnung der Spitzendruckabminderung infolge inhomogener Boden sind noch im Programmierungsprozess!", MsgBoxStyle.Information)

        Else

            If Berechnungsverfahren.Tragfaehigkeitsabminderung Then
                TragfaehigkeitsreduktionBerechnung.Ausfuehrung(EingabeForm)
                ' Selects the last entry of TiefeZVector of the bearing capacity calculation as
                ' the graph to show; with 20 entries this is index 19.
                AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector.length - 1
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT2 Then
                    AxialTragfaehigkeitAbminderungOut.TragAbmindErgebnisDarstellung(EingabeForm)
                End If
            End If

            ' Bearing capacity is computed again here, so the limit state check has results of
            ' this run even when axialeTragfaehigkeit is off. With both options on, it runs twice.
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 Then
                AxialTragfaehigkeitsBerechnung.AusfuehrungAxialTragfaehigkeit()
                Me.AxialGrenzzustandBerechnung.AusfuehrungAxialGrenzzustand()
                Me.axialNachweisGEO2Execute = True
                ' Graph indices are reset to 0 so the display starts at the first graph of the new
                ' results.
                AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand = 0
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT3 Then
                    AxialGrenzzustandOut.AxialeGrenzzustandErgebnisDarstellung(EingabeForm, AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand)
                End If

            End If

            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung Then

                ' One deformation calculation serves both the axial and the lateral deformation
                ' output, so both graph indices are reset after it.
                VerformungsBerechnung.Ausfuehrung(EingabeForm)

                Me.VerschiebungExecute = True
                AxialVerformungOut.NummerGrafikAxialVerformung = 0
                LateralVerformungOut.NummerGrafikLateralVerformung = 0

                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT4 Then
                    AxialVerformungOut.AxialeVerformungErgebnisDarstellung(EingabeForm, AxialVerformungOut.NummerGrafikAxialVerformung)
                End If

                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT1 Then
                    LateralVerformungOut.LateralVerformungErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
                End If

            End If

            If Berechnungsverfahren.lateraleLastMoment Then
                LateraleLastMomentBerechnung.Ausfuehrung(EingabeForm)

                LateralLastExecute = True
                ' The lateral load result shares the graph index of the lateral deformation output
                ' and also tab LATOUTPUT1. When both run while that tab is shown, the lateral load
                ' result is drawn last.
                LateralVerformungOut.NummerGrafikLateralVerformung = 0

                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT1 Then
                    LateralLastOut.LateralLastErgebnisDarstellung(EingabeForm, LateralVerformungOut.NummerGrafikLateralVerformung)
                End If

            End If

            ' The lateral limit state check runs only when PYKurvenOption is below 2. Higher
            ' options skip it even when lateralNachweisGEO2 is set.
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption < 2 And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 Then
                Me.LateralGrenzzustandBerechnung.Ausfuehrung(EingabeForm)
                Me.LateralNachweisGEO2Execute = True
                LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand = 0
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT3 Then
                    LateralGrenzzustandOut.LateralGrenzzustandErgebnisDarstellung(EingabeForm, LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand)
                End If
            End If

            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung Then
                Me.PfahlkopfverdrehungBerechnung.Ausfuehrung(EingabeForm)
                Me.PfahlkopfverdrehungExecute = True
                LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung = 0
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT4 Then
                    LateralPfahlkopfverdrehungOut.PfahlkopfverdrehungErgebnisDarstellung(EingabeForm, LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung)
                End If

            End If

            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast Then
                Me.LateralGrenzlastBerechnung.Ausfuehrung(EingabeForm)
                Me.LateralGrenzlastExecute = True
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT5 Then
                    LateralGrenzLastOut.LateralGrenzlastErgebnisDarstellung(EingabeForm)
                End If
            End If

            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle Then
                ' Runs only when its own option is set; it is independent of the lateral load and
                ' deformation steps above.
                Me.LateralSteifigkeitsmatrixSingleBerechnung.Ausfuehrung(EingabeForm)
                Me.LateralSteifigkeitsmatrixSingleExecute = True
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT6 Then
                    LateralSteifigkeitsmatrixSingleOut.LateralSteifigkeitsmatrixSingleErgebnisDarstellung(EingabeForm)
                End If
            End If

            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld Then
                Me.LateralSteifigkeitsmatrixFeldBerechnung.Ausfuehrung(EingabeForm)
                Me.LateralSteifigkeitsmatrixFeldExecute = True
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT7 Then
                    ' This tab is loaded through Output.MaskeOutputLadenTabPageLATOUTPUT7 rather
                    ' than through a result display method like the other tabs.
                    Output.MaskeOutputLadenTabPageLATOUTPUT7(EingabeForm)
                End If
            End If

            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.TZKurven Then
                ' The t-z and Q-z curves come from the same object and share tab AXIOUTPUT5. With
                ' both on and the tab shown, the Q-z graph is drawn last.
                tz_QzKurvenBerechnung.AusfuehrungTZKurven(EingabeForm)
                Axialtz_Qz_KurvenOut.NummerGrafikTZKurven = 0
                Me.tzKurvenExecute = True
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT5 Then
                    Axialtz_Qz_KurvenOut.TZKurvenErgebnisDarstellung(EingabeForm, Axialtz_Qz_KurvenOut.NummerGrafikTZKurven)
                End If
            End If

            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.QZKurven Then
                tz_QzKurvenBerechnung.AusfuehrungQZKurven(EingabeForm)
                Axialtz_Qz_KurvenOut.NummerGrafikQZKurven = 0
                Me.QzKurvenExecute = True
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageAXIOUTPUT5 Then
                    Axialtz_Qz_KurvenOut.QZKurvenErgebnisDarstellung(EingabeForm, Axialtz_Qz_KurvenOut.NummerGrafikQZKurven)
                End If
            End If

            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven Then
                ' Unlike the other calculations, the p-y curve calculation is called without the
                ' form.
                Me.PY_KurvenBerechnung.AusfuehrungPYKurven()
                LateralPY_KurvenOut.NummerGrafikPYKurven = 0
                Me.PYKurvenExecute = True
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageLATOUTPUT2 Then
                    LateralPY_KurvenOut.PYKurvenErgebnisDarstellung(EingabeForm, LateralPY_KurvenOut.NummerGrafikPYKurven)
                End If
            End If

            ' The three assignments are not exclusive, and each later one overwrites the earlier.
            ' The count from VGload therefore wins over HVerformung, which wins over Vload. The
            ' stored value is the last index, so 3 loads give 2.
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung Then
                PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung = FaelleBelastung.AxialStatischLast.Vload.Count - 1
            End If
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast Then
                PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung = FaelleVerformung.LateralStatischVerformung.HVerformung.Count - 1
            End If
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 Then
                PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung = FaelleGrenzzustand.GrenzzustandAxialStatischLast.VGload.Count - 1
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets all sixteen Execute flags to False. This is the only place in this class that clears
    ''' them.
    ''' </summary>
    Public Sub FalseBerechnung()

        AxialeTragfaehigkeitExecute = False
        InhomogenerBodenExecute = False
        EAPTragfaehigkeitsabminderungExecute = False
        SATragfaehigkeitsabminderungExecute = False
        axialNachweisGEO2Execute = False
        AxialeLastExecute = False
        tzKurvenExecute = False
        QzKurvenExecute = False
        LateralLastExecute = False
        PYKurvenExecute = False
        PfahlkopfverdrehungExecute = False
        LateralNachweisGEO2Execute = False
        LateralGrenzlastExecute = False
        LateralSteifigkeitsmatrixSingleExecute = False
        LateralSteifigkeitsmatrixFeldExecute = False
        VerschiebungExecute = False

    End Sub

    ''' <summary>
    ''' Sets the same sixteen flags to True regardless of what ran, including EAP- and
    ''' SATragfaehigkeitsabminderungExecute and AxialeLastExecute, which Ausfuehrung never sets.
    ''' </summary>
    Public Sub TrueBerechnung()

        AxialeTragfaehigkeitExecute = True
        InhomogenerBodenExecute = True
        EAPTragfaehigkeitsabminderungExecute = True
        SATragfaehigkeitsabminderungExecute = True
        axialNachweisGEO2Execute = True
        AxialeLastExecute = True
        tzKurvenExecute = True
        QzKurvenExecute = True
        LateralLastExecute = True
        PYKurvenExecute = True
        PfahlkopfverdrehungExecute = True
        LateralNachweisGEO2Execute = True
        LateralGrenzlastExecute = True
        LateralSteifigkeitsmatrixSingleExecute = True
        LateralSteifigkeitsmatrixFeldExecute = True
        VerschiebungExecute = True

    End Sub

    ''' <summary>
    ''' Builds element lengths for the bearing capacity tables. It walks grid nodes k times delta
    ''' down the pile and, per soil layer, cuts the element crossing bodenUT(j) at the boundary,
    ''' with a zero entry so the boundary appears as two coincident nodes. Example: delta 2.5, pile
    ''' length 10, bodenUT 4 and 12 and bodenS 4 and 8 give 0, 2.5, 1.5, 0, 1, 2.5, 2.5, whose
    ''' running sums 0, 2.5, 4, 4, 5, 7.5, 10 are the node depths.
    ''' </summary>
    Public Function getLeTr() As List(Of Double)
        Dim Le As New List(Of Double)
        Dim pfahlUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT
        Dim bodenUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT
        Dim bodenS As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenS
        Dim Genauigkeit As Integer = PROJEKTNEW.Berechnung.GenauigkeitDis

        Dim i As Integer = 0
        Dim InsertOk As Boolean
        Dim AnzahlInserts As Integer = 0

        ' One pass per soil layer, top down; the comparisons below assume bodenUT is ascending.
        For j = 0 To bodenUT.Count - 1 Step 1

            InsertOk = False

            ' Ends once the grid passes the pile length or anzahlInkremente + 1 nodes have been
            ' placed. Later layers then add nothing, so layers below the pile tip produce no
            ' entries.
            Do While (Math.Round(AnzahlInserts * (pfahlUT(pfahlUT.Count - 1) / PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente), Genauigkeit) <= pfahlUT(pfahlUT.Count - 1)) And (AnzahlInserts <= PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente)

                If AnzahlInserts = 0 Then

                    ' Head node at depth 0, with no element above it.
                    Le.Add(0)

                    AnzahlInserts += 1

                ElseIf Math.Round(AnzahlInserts * Me.delta, Genauigkeit) < bodenUT(j) Then

                    ' The node still lies above the layer bottom, so it closes a full element of
                    ' length delta.
                    Le.Add(Me.delta)
                    AnzahlInserts += 1

                ElseIf Math.Round(AnzahlInserts * Me.delta, Genauigkeit) = bodenUT(j) Then

                    ' The node lies exactly on the boundary. The length is normally delta but is
                    ' capped at bodenS(j) when the previous node lay above the layer's top.
                    ' Example: with delta 2.5 and bodenUT 4, 4.5 and 12, layer 1 gets min(2, 0.5)
                    ' = 0.5, which gives depths 4, 4, 4.5, 4.5, 5.
                    Le.Add(Math.Min(Math.Round(bodenUT(j) - (AnzahlInserts - 1) * Me.delta, Genauigkeit), bodenS(j)))

                    Le.Add(0.0)

                    InsertOk = True

                    AnzahlInserts += 1

                ElseIf Math.Round(AnzahlInserts * Me.delta, Genauigkeit) >= bodenUT(j + 1) Then

                    ' The node lies beyond the next boundary as well, so only the piece up to
                    ' bodenUT(j) and the zero entry are added. AnzahlInserts is not advanced, so
                    ' the same node is tested again against layer j + 1. This check must stay
                    ' ahead of the plain greater-than case, and the deepest bodenUT must reach the
                    ' last grid node.
                    Le.Add(Math.Min(Math.Round(bodenUT(j) - (AnzahlInserts - 1) * Me.delta, Genauigkeit), bodenS(j)))

                    Le.Add(0.0)
                    InsertOk = True

                ElseIf Math.Round(AnzahlInserts * Me.delta, Genauigkeit) > bodenUT(j) Then

                    Le.Add(Math.Min(Math.Round(bodenUT(j) - (AnzahlInserts - 1) * Me.delta, Genauigkeit), bodenS(j)))

                    Le.Add(0.0)
                    ' The node lies past the boundary, so the crossing element is split into the
                    ' piece above bodenUT(j), a zero entry and the piece below it. Example: node
                    ' 5, boundary 4 and delta 2.5 give 1.5, 0 and 1.
                    Le.Add(Math.Round(AnzahlInserts * Me.delta - bodenUT(j), Genauigkeit))
                    InsertOk = True

                    AnzahlInserts += 1

                End If

                ' Each layer's loop ends at its bottom boundary, and the node counter carries over
                ' to the next layer.
                If InsertOk = True Then
                    Exit Do
                End If

            Loop

        Next

        Return Le
    End Function

    ''' <summary>
    ''' Builds pile section values at each node of the getLeTr grid. Rows 1 to 13 are filled by
    ''' getPfahlEigenschaftKennwerteErgaenzungTr, and row 14 is created but not written here. The
    ''' walk repeats getLeTr branch by branch with ii as the column index, and each branch advances
    ''' ii by exactly as many columns as getLeTr added entries. Any change to one walk must
    ''' therefore be mirrored in the other.
    ''' </summary>
    Public Function getTragfaehigkeitPfahlKennwerte() As List(Of Vector)
        Dim TragfaehigkeitKennwerte As New List(Of Vector)
        Dim bodenUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT
        Dim bodenS As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenS
        Dim pfahlUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT
        Dim Genauigkeit As Integer = PROJEKTNEW.Berechnung.GenauigkeitDis
        Dim Sprache = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        Dim j As Integer = 0
        Dim i As Integer = 0
        Dim ii As Integer = 0
        Dim InsertOk As Boolean


        ' A running sum turns lengths into node depths, so 0, 2.5, 1.5, 0, 1 become 0, 2.5, 4, 4,
        ' 5. Each sum is rounded so that boundary nodes equal bodenUT exactly.
        TragfaehigkeitKennwerte.Add(New Vector(getLeTr))
        For a = 1 To TragfaehigkeitKennwerte(0).length - 1 Step 1
            TragfaehigkeitKennwerte(0).setElement(Math.Round(TragfaehigkeitKennwerte(0).getElement(a) + TragfaehigkeitKennwerte(0).getElement(a - 1), Genauigkeit), a)
        Next

        ' Adds 14 rows next to row 0, 15 rows in all, each with one column per node.
        For k = 1 To 14 Step 1
            TragfaehigkeitKennwerte.Add(New Vector(TragfaehigkeitKennwerte(0).length))
        Next

        For j = 0 To bodenUT.Count - 1 Step 1

            InsertOk = False

            Do While (Math.Round(i * pfahlUT(pfahlUT.Count - 1) / PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente, Genauigkeit) <= pfahlUT(pfahlUT.Count - 1)) And (i <= PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente)
                If i = 0 Then

                    ' Each column gets the section found by getEigenschaftKennwerteVer_i from that
                    ' column's node depth.
                    TragfaehigkeitKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(TragfaehigkeitKennwerte, getEigenschaftKennwerteVer_i(TragfaehigkeitKennwerte(0).getElement(ii)), ii)

                    i += 1
                ElseIf Math.Round(i * Me.delta, Genauigkeit) < bodenUT(j) Then


                    TragfaehigkeitKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(TragfaehigkeitKennwerte, getEigenschaftKennwerteVer_i(TragfaehigkeitKennwerte(0).getElement(ii)), ii)
                    i += 1

                ElseIf Math.Round(i * Me.delta, Genauigkeit) = bodenUT(j) Then


                    TragfaehigkeitKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(TragfaehigkeitKennwerte, getEigenschaftKennwerteVer_i(TragfaehigkeitKennwerte(0).getElement(ii)), ii)
                    ii = ii + 1
                    ' The two coincident boundary nodes have the same depth, so both columns get
                    ' the same section.
                    TragfaehigkeitKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(TragfaehigkeitKennwerte, getEigenschaftKennwerteVer_i(TragfaehigkeitKennwerte(0).getElement(ii)), ii)
                    InsertOk = True

                    i += 1
                ElseIf Math.Round(i * Me.delta, Genauigkeit) >= bodenUT(j + 1) Then


                    ' Writes two columns to match getLeTr's two entries. i is not advanced, so the
                    ' same grid node is compared with the next layer.
                    TragfaehigkeitKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(TragfaehigkeitKennwerte, getEigenschaftKennwerteVer_i(TragfaehigkeitKennwerte(0).getElement(ii)), ii)
                    ii = ii + 1
                    TragfaehigkeitKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(TragfaehigkeitKennwerte, getEigenschaftKennwerteVer_i(TragfaehigkeitKennwerte(0).getElement(ii)), ii)
                    InsertOk = True

                ElseIf Math.Round(i * Me.delta, Genauigkeit) > bodenUT(j) Then

                    ' Writes three columns for the split element: the boundary node twice and then
                    ' the grid node below it.
                    TragfaehigkeitKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(TragfaehigkeitKennwerte, getEigenschaftKennwerteVer_i(TragfaehigkeitKennwerte(0).getElement(ii)), ii)
                    ii = ii + 1
                    TragfaehigkeitKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(TragfaehigkeitKennwerte, getEigenschaftKennwerteVer_i(TragfaehigkeitKennwerte(0).getElement(ii)), ii)
                    ii = ii + 1
                    TragfaehigkeitKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(TragfaehigkeitKennwerte, getEigenschaftKennwerteVer_i(TragfaehigkeitKennwerte(0).getElement(ii)), ii)
                    InsertOk = True

                    i += 1

                End If

                ' Moves past the last column the branch wrote.
                ii = ii + 1

                If InsertOk = True Then
                    Exit Do
                End If

            Loop

        Next
        ' The last node should lie at the pile tip. If the walk ended shallower, a discretisation
        ' note goes to the form and the table is returned as it is.
        If TragfaehigkeitKennwerte(0).getElement(TragfaehigkeitKennwerte(0).length - 1) < pfahlUT(pfahlUT.Count - 1) Then
            If Sprache = True Then
                Output.AnalyseBeschreibung(Me.EingabeForm, "Überprüfen Sie die Anzahl der Elemente (Diskretisierung)!", MsgBoxStyle.Information)
            Else
                Output.AnalyseBeschreibung(Me.EingabeForm, "Check the number of increments (discretization)!", MsgBoxStyle.Information)
            End If
        End If

        Return TragfaehigkeitKennwerte
    End Function

    ''' <summary>
    ''' Writes the values of pile section i into column k of rows 1 to 13: section data in rows 1 to
    ''' 9 and material data in rows 10 to 13. It returns the list it was given. Both pile tables use
    ''' it.
    ''' </summary>
    Public Function getPfahlEigenschaftKennwerteErgaenzungTr(ByVal temp As List(Of Vector), ByVal i As Integer, ByVal k As Integer) As List(Of Vector)

        Dim pfahlsektion As Pfahlsektion = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion
        Dim pfahlEigenschaften As Pfahleigenschaften = PROJEKTNEW.Eingabedaten.Pfahleigenschaften
        temp(1).setElement(pfahlsektion.pfahlMN(i), k)
        temp(2).setElement(pfahlsektion.pfahlOT(i), k)
        temp(3).setElement(pfahlsektion.pfahlUT(i), k)
        temp(4).setElement(pfahlsektion.pfahlD(i), k)
        temp(5).setElement(pfahlsektion.pfahlt(i), k)
        temp(6).setElement(pfahlsektion.pfahlSG(i), k)
        temp(7).setElement(pfahlsektion.pfahlRF(i), k)
        temp(8).setElement(pfahlsektion.pfahlKF(i), k)
        temp(9).setElement(pfahlsektion.pfahlI(i), k)
        temp(10).setElement(pfahlEigenschaften.pfahlE(i), k)
        temp(11).setElement(pfahlEigenschaften.pfahlW(i), k)
        temp(12).setElement(pfahlEigenschaften.pfahlV(i), k)
        temp(13).setElement(pfahlEigenschaften.pfahlG(i), k)

        Return temp
    End Function

    ''' <summary>
    ''' Maps a depth to a pile section: it returns the first i from 0 to anzahlPfahlabschnitte whose
    ''' pfahlUT(i) is not above the depth, so a node exactly on a section bottom belongs to the
    ''' upper section. Example: pfahlUT 5 and 10 give 0 for depth 5 and 1 for 5.5. A depth below the
    ''' last pfahlUT only produces a note, and when no section matches the function reaches its end
    ''' without Return and yields 0.
    ''' </summary>
    Public Function getEigenschaftKennwerteVer_i(ByVal BodenZ As Double) As Integer

        Dim pfahlsektion As Pfahlsektion = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion
        Dim Sprache = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        If BodenZ > pfahlsektion.pfahlUT(pfahlsektion.pfahlUT.Count - 1) Then
            If Sprache = True Then
                Output.AnalyseBeschreibung(Me.EingabeForm, "Überprüfen Sie die Anzahl der Elemente (Diskretisierung)!", MsgBoxStyle.Information)
            Else
                Output.AnalyseBeschreibung(Me.EingabeForm, "Check the number of increments (discretization)!", MsgBoxStyle.Information)
            End If
        End If

        ' The bound is inclusive, so pfahlUT is read at index anzahlPfahlabschnitte when no
        ' earlier section matches.
        For i = 0 To pfahlsektion.anzahlPfahlabschnitte Step 1

            If BodenZ <= pfahlsektion.pfahlUT(i) Then
                Return i
            End If
        Next

    End Function


    ''' <summary>
    ''' Soil counterpart of getTragfaehigkeitPfahlKennwerte: it uses the same walk and the same
    ''' columns, but fills them with a soil layer index instead of a pile section found by depth.
    ''' Row 0 keeps the raw getLeTr lengths without a running sum. At a boundary, the column ending
    ''' there belongs to layer j, while the zero-length column and any remainder below it belong to
    ''' layer j + 1.
    ''' </summary>
    Public Function getTragfaehigkeitBodenKennwerte() As List(Of Vector)
        Dim TragfaehigkeitKennwerte As New List(Of Vector)
        Dim Genauigkeit As Integer = PROJEKTNEW.Berechnung.GenauigkeitDis
        Dim Berechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim bodenUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT
        Dim bodenS As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenS
        Dim pfahlUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT

        Dim j As Integer = 0
        Dim i As Integer = 0
        Dim ii As Integer = 0
        Dim InsertOk As Boolean

        TragfaehigkeitKennwerte.Add(New Vector(getLeTr))
        ' Adds 18 rows next to row 0, 19 rows in all.
        For k = 1 To 18 Step 1
            TragfaehigkeitKennwerte.Add(New Vector(TragfaehigkeitKennwerte(0).length))
        Next

        For j = 0 To bodenUT.Count - 1 Step 1

            InsertOk = False

            Do While (Math.Round(i * (pfahlUT(pfahlUT.Count - 1) / PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente), Genauigkeit) <= pfahlUT(pfahlUT.Count - 1)) And (i <= PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente)
                If i = 0 Then


                    ' The head column takes the first layer's values.
                    TragfaehigkeitKennwerte = getTragfaehigkeitBodenKennwerteElemListErgaenzung(TragfaehigkeitKennwerte, j, ii)

                    i += 1
                ElseIf Math.Round(i * Me.delta, Genauigkeit) < bodenUT(j) Then


                    TragfaehigkeitKennwerte = getTragfaehigkeitBodenKennwerteElemListErgaenzung(TragfaehigkeitKennwerte, j, ii)

                    i += 1
                ElseIf Math.Round(i * Me.delta, Genauigkeit) = bodenUT(j) Then


                    TragfaehigkeitKennwerte = getTragfaehigkeitBodenKennwerteElemListErgaenzung(TragfaehigkeitKennwerte, j, ii)
                    ii = ii + 1
                    ' The zero-length column at the boundary takes the lower layer's values.
                    TragfaehigkeitKennwerte = getTragfaehigkeitBodenKennwerteElemListErgaenzung(TragfaehigkeitKennwerte, j + 1, ii)


                    InsertOk = True

                    i += 1
                ElseIf Math.Round(i * Me.delta, Genauigkeit) >= bodenUT(j + 1) Then


                    TragfaehigkeitKennwerte = getTragfaehigkeitBodenKennwerteElemListErgaenzung(TragfaehigkeitKennwerte, j, ii)
                    ii = ii + 1
                    ' Same two columns as the equal case; i stays, so the node is handled again
                    ' for layer j + 1.
                    TragfaehigkeitKennwerte = getTragfaehigkeitBodenKennwerteElemListErgaenzung(TragfaehigkeitKennwerte, j + 1, ii)
                    InsertOk = True

                ElseIf Math.Round(i * Me.delta, Genauigkeit) > bodenUT(j) Then

                    TragfaehigkeitKennwerte = getTragfaehigkeitBodenKennwerteElemListErgaenzung(TragfaehigkeitKennwerte, j, ii)
                    ii = ii + 1
                    TragfaehigkeitKennwerte = getTragfaehigkeitBodenKennwerteElemListErgaenzung(TragfaehigkeitKennwerte, j + 1, ii)
                    ii = ii + 1
                    ' The remainder below the boundary also belongs to layer j + 1.
                    TragfaehigkeitKennwerte = getTragfaehigkeitBodenKennwerteElemListErgaenzung(TragfaehigkeitKennwerte, j + 1, ii)
                    InsertOk = True

                    i += 1

                End If

                ii = ii + 1

                If InsertOk = True Then
                    Exit Do
                End If

            Loop

        Next

        Return TragfaehigkeitKennwerte

    End Function

    ''' <summary>
    ''' Copies the inputs of soil layer i into column k of rows 1 to 18. Rows 2 and 3 carry that
    ''' layer's bottom depth and thickness, so every column also shows which layer it came from.
    ''' </summary>
    Public Function getTragfaehigkeitBodenKennwerteElemListErgaenzung(ByVal temp As List(Of Vector), ByVal i As Integer, ByVal k As Integer) As List(Of Vector)

        Dim Bodenschicht As Bodenschicht = PROJEKTNEW.Eingabedaten.Bodenschicht

        temp(1).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(i), k)
        temp(2).setElement(Bodenschicht.bodenUT(i), k)
        temp(3).setElement(Bodenschicht.bodenS(i), k)
        temp(4).setElement(Bodenschicht.bodenGamma(i), k)
        temp(5).setElement(Bodenschicht.bodenPhi(i), k)
        temp(6).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenBeta(i), k)
        temp(7).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenfriction_lim(i), k)
        temp(8).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenNq(i), k)
        temp(9).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenQb_lim(i), k)
        temp(10).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenqcOben(i), k)
        temp(11).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenqcUnten(i), k)
        temp(12).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenDelta(i), k)
        temp(13).setElement(Bodenschicht.bodenCukOben(i), k)
        temp(14).setElement(Bodenschicht.bodenCukUnten(i), k)
        temp(15).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenOCR(i), k)
        temp(16).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenSen(i), k)
        temp(17).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenTenCom(i), k)
        temp(18).setElement(Bodenschicht.AxialeTragfaehigkeit.bodenInOut(i), k)

        Return temp
    End Function

    ''' <summary>
    ''' Same walk as getLeTr but without the zero entries, so a layer boundary is a single node.
    ''' With the getLeTr example (delta 2.5, bodenUT 4 and 12) it returns 0, 2.5, 1.5, 1, 2.5, 2.5,
    ''' which are depths 0, 2.5, 4, 5, 7.5, 10. The deformation table builders follow these
    ''' branches, not those of getLeTr.
    ''' </summary>
    Public Function getLeVer() As List(Of Double)
        Dim Genauigkeit As Integer = PROJEKTNEW.Berechnung.GenauigkeitDis
        Dim Berechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim pfahlUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT
        Dim bodenUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT
        Dim bodenS As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenS

        Dim Le As New List(Of Double)
        Dim i As Integer = 0
        Dim InsertOk As Boolean
        Dim AnzahlInserts As Integer = 0

        For j = 0 To bodenUT.Count - 1 Step 1

            InsertOk = False

            Do While (Math.Round(AnzahlInserts * (pfahlUT(pfahlUT.Count - 1) / PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente), Genauigkeit) <= pfahlUT(pfahlUT.Count - 1)) And (AnzahlInserts <= PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente)

                If AnzahlInserts = 0 Then

                    Le.Add(0)

                    AnzahlInserts += 1
                ElseIf Math.Round(AnzahlInserts * Me.delta, Genauigkeit) < bodenUT(j) Then

                    Le.Add(Me.delta)
                    AnzahlInserts += 1

                ElseIf Math.Round(AnzahlInserts * Me.delta, Genauigkeit) = bodenUT(j) Then

                    ' Equal case: one element closes exactly at the boundary, capped at bodenS(j)
                    ' as in getLeTr.
                    Le.Add(Math.Min(Math.Round(bodenUT(j) - (AnzahlInserts - 1) * Me.delta, Genauigkeit), bodenS(j)))
                    InsertOk = True

                    AnzahlInserts += 1

                ElseIf Math.Round(AnzahlInserts * Me.delta, Genauigkeit) >= bodenUT(j + 1) Then


                    ' The node lies beyond the next boundary too, so one entry is added up to
                    ' bodenUT(j). The counter stays, so the node is retried against the next
                    ' layer.
                    Le.Add(Math.Min(Math.Round(bodenUT(j) - (AnzahlInserts - 1) * Me.delta, Genauigkeit), bodenS(j)))
                    InsertOk = True

                ElseIf Math.Round(AnzahlInserts * Me.delta, Genauigkeit) > bodenUT(j) Then

                    Le.Add(Math.Min(Math.Round(bodenUT(j) - (AnzahlInserts - 1) * Me.delta, Genauigkeit), bodenS(j)))
                    ' Split element: the part above the boundary and the part below, for example
                    ' 1.5 and 1 for node 5 and boundary 4.
                    Le.Add(Math.Round(AnzahlInserts * Me.delta - bodenUT(j), Genauigkeit))
                    InsertOk = True

                    AnzahlInserts += 1

                End If

                If InsertOk = True Then
                    Exit Do
                End If

            Loop

        Next

        Return Le
    End Function

    ''' <summary>
    ''' Builds pile section values on the getLeVer grid. Row 0 becomes node depths by running sums,
    ''' rows 1 to 13 get section values per node, and row 14 is created but not written. The
    ''' branches advance ii by one column where getLeVer adds one entry and by two in the split
    ''' case, which keeps the columns aligned with row 0.
    ''' </summary>
    Public Function getVerformungPfahlKennwerte() As List(Of Vector)
        Dim VerformungPfahlKennwerte As New List(Of Vector)
        Dim pfahlUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT
        Dim bodenUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT
        Dim bodenS As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenS
        Dim Genauigkeit As Integer = PROJEKTNEW.Berechnung.GenauigkeitDis
        Dim Sprache = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        Dim j As Integer = 0
        Dim i As Integer = 0
        Dim ii As Integer = 0
        Dim InsertOk As Boolean

        VerformungPfahlKennwerte.Add(New Vector(getLeVer))
        For a = 1 To VerformungPfahlKennwerte(0).Count - 1 Step 1
            VerformungPfahlKennwerte(0).setElement(Math.Round(VerformungPfahlKennwerte(0).getElement(a) + VerformungPfahlKennwerte(0).getElement(a - 1), Genauigkeit), a)
        Next

        For k = 1 To 14 Step 1
            VerformungPfahlKennwerte.Add(New Vector(VerformungPfahlKennwerte(0).length))
        Next

        For j = 0 To bodenUT.Count - 1 Step 1
            InsertOk = False
            Do While (Math.Round(i * pfahlUT(pfahlUT.Count - 1) / PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente, Genauigkeit) <= pfahlUT(pfahlUT.Count - 1)) And (i <= PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente)
                If i = 0 Then

                    ' Looks up the section through getEigenschaftKennwerteTr_i, which works like
                    ' getEigenschaftKennwerteVer_i.
                    VerformungPfahlKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(VerformungPfahlKennwerte, getEigenschaftKennwerteTr_i(VerformungPfahlKennwerte(0).getElement(ii)), ii)

                    i += 1

                ElseIf Math.Round(i * Me.delta, Genauigkeit) < bodenUT(j) Then

                    VerformungPfahlKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(VerformungPfahlKennwerte, getEigenschaftKennwerteTr_i(VerformungPfahlKennwerte(0).getElement(ii)), ii)

                    i += 1

                ElseIf Math.Round(i * Me.delta, Genauigkeit) = bodenUT(j) Then

                    VerformungPfahlKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(VerformungPfahlKennwerte, getEigenschaftKennwerteTr_i(VerformungPfahlKennwerte(0).getElement(ii)), ii)
                    InsertOk = True

                    i += 1

                ElseIf Math.Round(i * Me.delta, Genauigkeit) >= bodenUT(j + 1) Then

                    VerformungPfahlKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(VerformungPfahlKennwerte, getEigenschaftKennwerteTr_i(VerformungPfahlKennwerte(0).getElement(ii)), ii)
                    InsertOk = True

                ElseIf Math.Round(i * Me.delta, Genauigkeit) > bodenUT(j) Then

                    VerformungPfahlKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(VerformungPfahlKennwerte, getEigenschaftKennwerteTr_i(VerformungPfahlKennwerte(0).getElement(ii)), ii)
                    ii = ii + 1
                    ' Split element: the boundary node and the grid node below it each get the
                    ' section for their own depth, for example 4 and 5.
                    VerformungPfahlKennwerte = getPfahlEigenschaftKennwerteErgaenzungTr(VerformungPfahlKennwerte, getEigenschaftKennwerteTr_i(VerformungPfahlKennwerte(0).getElement(ii)), ii)
                    InsertOk = True

                    i += 1
                End If

                ii = ii + 1

                If InsertOk = True Then
                    Exit Do
                End If

            Loop

        Next
        ' Same tip check as in the bearing capacity table. A last depth short of the pile length
        ' only produces a note.
        If VerformungPfahlKennwerte(0).getElement(VerformungPfahlKennwerte(0).length - 1) < pfahlUT(pfahlUT.Count - 1) Then
            If Sprache = True Then
                Output.AnalyseBeschreibung(Me.EingabeForm, "Überprüfen Sie die Anzahl der Elemente (Diskretisierung)!", MsgBoxStyle.Information)
            Else
                Output.AnalyseBeschreibung(Me.EingabeForm, "Check the number of increments (discretization)!", MsgBoxStyle.Information)
            End If
        End If
        Return VerformungPfahlKennwerte
    End Function

    ''' <summary>
    ''' Same depth-to-section lookup as getEigenschaftKennwerteVer_i, including the note for depths
    ''' below the pile tip and the result 0 when no section matches.
    ''' </summary>
    Public Function getEigenschaftKennwerteTr_i(ByVal BodenZ As Double) As Integer

        Dim pfahlsektion As Pfahlsektion = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion
        Dim Sprache = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        If BodenZ > pfahlsektion.pfahlUT(pfahlsektion.pfahlUT.Count - 1) Then
            If Sprache = True Then
                Output.AnalyseBeschreibung(Me.EingabeForm, "Überprüfen Sie die Anzahl der Elemente (Diskretisierung)!", MsgBoxStyle.Information)
            Else
                Output.AnalyseBeschreibung(Me.EingabeForm, "Check the number of increments (discretization)!", MsgBoxStyle.Information)
            End If
        End If

        For i = 0 To pfahlsektion.anzahlPfahlabschnitte Step 1
            If BodenZ <= pfahlsektion.pfahlUT(i) Then
                Return i
            End If
        Next
    End Function


    ''' <summary>
    ''' Soil table on the getLeVer grid: rows 1 to 20 hold the inputs of the layer each element lies
    ''' in. An element ending on a boundary belongs to layer j. In a split element the upper part
    ''' goes to j and the lower part to j + 1, so each column describes the element ending at that
    ''' node.
    ''' </summary>
    Public Function getVerformungBodenKennwerte() As List(Of Vector)
        Dim VerformungBodenKennwerte As New List(Of Vector)
        Dim Genauigkeit As Integer = PROJEKTNEW.Berechnung.GenauigkeitDis
        Dim Berechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim bodenUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT
        Dim pfahlUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT

        Dim j As Integer = 0
        Dim i As Integer = 0
        Dim ii As Integer = 0
        Dim InsertOk As Boolean

        VerformungBodenKennwerte.Add(New Vector(getLeVer))
        ' Starts at index 0 and only rounds each entry; unlike the pile tables, row 0 here keeps
        ' lengths rather than depths.
        For a = 0 To VerformungBodenKennwerte(0).Count - 1 Step 1
            VerformungBodenKennwerte(0).setElement(Math.Round(VerformungBodenKennwerte(0).getElement(a), Genauigkeit), a)
        Next

        ' Adds 20 rows next to row 0, 21 rows in all.
        For k = 1 To 20 Step 1
            VerformungBodenKennwerte.Add(New Vector(VerformungBodenKennwerte(0).length))
        Next

        For j = 0 To bodenUT.Count - 1 Step 1
            InsertOk = False

            Do While (Math.Round(i * (pfahlUT(pfahlUT.Count - 1) / PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente), Genauigkeit) <= pfahlUT(pfahlUT.Count - 1)) And (i <= PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente)
                If i = 0 Then


                    VerformungBodenKennwerte = getVerformungBodenKennwerteElemListErgaenzung(VerformungBodenKennwerte, j, ii)

                    i += 1
                ElseIf Math.Round(i * Me.delta, Genauigkeit) < bodenUT(j) Then

                    VerformungBodenKennwerte = getVerformungBodenKennwerteElemListErgaenzung(VerformungBodenKennwerte, j, ii)

                    i += 1
                ElseIf Math.Round(i * Me.delta, Genauigkeit) = bodenUT(j) Then

                    ' Exactly one column, matching the single getLeVer entry for an element
                    ' closing on the boundary.
                    VerformungBodenKennwerte = getVerformungBodenKennwerteElemListErgaenzung(VerformungBodenKennwerte, j, ii)

                    InsertOk = True

                    i += 1

                ElseIf Math.Round(i * Me.delta, Genauigkeit) >= bodenUT(j + 1) Then


                    ' One column for the part in layer j; the same node is handled again for the
                    ' next layer.
                    VerformungBodenKennwerte = getVerformungBodenKennwerteElemListErgaenzung(VerformungBodenKennwerte, j, ii)
                    InsertOk = True

                ElseIf Math.Round(i * Me.delta, Genauigkeit) > bodenUT(j) Then


                    VerformungBodenKennwerte = getVerformungBodenKennwerteElemListErgaenzung(VerformungBodenKennwerte, j, ii)
                    ii = ii + 1
                    ' The part below the boundary takes the lower layer's inputs.
                    VerformungBodenKennwerte = getVerformungBodenKennwerteElemListErgaenzung(VerformungBodenKennwerte, j + 1, ii)

                    InsertOk = True

                    i += 1

                End If

                ii = ii + 1

                If InsertOk = True Then
                    Exit Do
                End If
            Loop

        Next


        Return VerformungBodenKennwerte

    End Function

    ''' <summary>
    ''' Copies the inputs of soil layer i into column k of rows 1 to 20. Rows 2 to 5, 13 and 14 hold
    ''' the same inputs at the same rows as in the bearing capacity soil table.
    ''' </summary>
    Public Function getVerformungBodenKennwerteElemListErgaenzung(ByVal temp As List(Of Vector), ByVal i As Integer, ByVal k As Integer) As List(Of Vector)

        Dim Bodenschicht As Bodenschicht = PROJEKTNEW.Eingabedaten.Bodenschicht
        temp(1).setElement(Bodenschicht.Verformung.bodenLateralMethode(i), k)
        temp(2).setElement(Bodenschicht.bodenUT(i), k)
        temp(3).setElement(Bodenschicht.bodenS(i), k)
        temp(4).setElement(Bodenschicht.bodenGamma(i), k)
        temp(5).setElement(Bodenschicht.bodenPhi(i), k)
        temp(6).setElement(Bodenschicht.Verformung.bodenApiK(i), k)
        temp(7).setElement(Bodenschicht.Verformung.bodenEsref(i), k)
        temp(8).setElement(Bodenschicht.Verformung.bodenLambEsref(i), k)
        temp(9).setElement(Bodenschicht.Verformung.bodenG0ref(i), k)
        temp(10).setElement(Bodenschicht.Verformung.bodenLambG0ref(i), k)
        temp(11).setElement(Bodenschicht.Verformung.bodenPoisson(i), k)
        temp(12).setElement(Bodenschicht.Verformung.bodenPref(i), k)
        temp(13).setElement(Bodenschicht.bodenCukOben(i), k)
        temp(14).setElement(Bodenschicht.bodenCukUnten(i), k)
        temp(15).setElement(Bodenschicht.Verformung.bodenEpsilon50(i), k)
        temp(16).setElement(Bodenschicht.Verformung.bodenJ(i), k)
        temp(17).setElement(Bodenschicht.Verformung.bodenC1(i), k)
        temp(18).setElement(Bodenschicht.Verformung.bodenC2(i), k)
        temp(19).setElement(Bodenschicht.Verformung.bodenC3(i), k)
        temp(20).setElement(Bodenschicht.Verformung.bodenK0(i), k)

        Return temp
    End Function

    ''' <summary>
    ''' Adds a soil boundary at the pile tip minus 0.1 times the last pfahlD, rounded to
    ''' GenauigkeitDis places; for example, a tip at 10 with diameter 0.8 gives 9.92. Nothing is
    ''' added when that depth is already a boundary or lies below every layer bottom. Otherwise, the
    ''' first layer that reaches deeper is split in two with identical inputs, except that cu and qc
    ''' are interpolated over depth. Every per-layer list gets one insert so the lists stay
    ''' parallel, and bodenS is left for getbodenS to rebuild.
    ''' </summary>
    Public Sub getbodenUT01D()
        Dim pfahlUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT
        Dim pfahlD As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlD
        Dim bodenUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT
        Dim WeiterChek As Double = 0.1 * pfahlD(pfahlD.Count - 1)
        Dim dircretisierungUT_01 As Double = pfahlUT(pfahlUT.Count - 1)

        Dim newbodenUT As Double = dircretisierungUT_01 - WeiterChek
        Dim Le As New List(Of Double)
        Dim NewUT As Boolean = True
        ' Reset at the start of every call. It turns False only when the boundary is inserted,
        ' which also stops the loop from inserting a second time.
        Me.WeiterThieken = True

        ' First pass: an existing boundary at the rounded depth prevents the insert.
        For i = 0 To bodenUT.Count - 1 Step 1

            If bodenUT(i) = Math.Round(newbodenUT, Me.GenauigkeitDis) Then
                NewUT = False
            End If
        Next

        For i = 0 To bodenUT.Count - 1 Step 1

            ' Inserting at i makes the new depth the bottom of the upper part, with bodenUT(i + 1)
            ' as the old bottom. The For bound was fixed before the insert, and WeiterThieken
            ' blocks any later match.
            If NewUT = True AndAlso Me.WeiterThieken = True AndAlso Math.Round(newbodenUT, Me.GenauigkeitDis) < bodenUT(i) Then

                ' Top of the layer being split: 0 for the first layer, otherwise the bottom of the
                ' layer above. The cu and qc interpolation needs it.
                Dim schichtOT As Double = If(i = 0, 0.0, PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT(i - 1))
                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT.Insert(i, Math.Round(newbodenUT, Me.GenauigkeitDis))
                ' Insert(i, list(i)) duplicates the layer's value, because the argument is read
                ' before the insert shifts the entries.
                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenGamma.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.bodenGamma(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenPhi.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.bodenPhi(i))

                ' When both cu values are NaN, the layer has no cu input and the NaN pair is
                ' duplicated unchanged.
                If Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukOben(i)) And Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukUnten(i)) Then
                    PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukOben.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukOben(i))
                    PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukUnten.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukUnten(i))
                Else
                    ' This splits the linear cu of layer i at the new depth. The value m = top +
                    ' (bottom − top) / (bodenUT(i + 1) − schichtOT) × (newbodenUT − schichtOT)
                    ' becomes the bottom of the upper
                    ' part and the top of the lower part, while the original top and bottom stay
                    ' at the outer ends. bodenUT(i + 1) is the original layer bottom because the
                    ' new depth was just inserted at i. Example for a layer starting at the
                    ' surface: top 20, bottom 40, bottom depth 10 and new depth 9.92 give m = 39.84.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukOben.Insert(i + 1, PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukOben(i) + (PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukUnten(i) - PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukOben(i)) / (PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT(i + 1) - schichtOT) * (newbodenUT - schichtOT))
                    PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukUnten.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukOben(i + 1))

                End If

                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenBeta.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenBeta(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenfriction_lim.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenfriction_lim(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenNq.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenNq(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenQb_lim.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenQb_lim(i))

                If Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcOben(i)) And Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcUnten(i)) Then
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcOben.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcOben(i))
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcUnten.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcUnten(i))
                Else
                    ' Same split as for cu above. Example: qc 5 at the top and 15 at the bottom of
                    ' a layer from 2 to 12, split at 11.5, gives 5 + 10 / 10 × 9.5 = 14.5.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcOben.Insert(i + 1, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcOben(i) + (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcUnten(i) - PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcOben(i)) / (PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT(i + 1) - schichtOT) * (newbodenUT - schichtOT))
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcUnten.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcOben(i + 1))
                End If

                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenDelta.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenDelta(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenOCR.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenOCR(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenSen.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenSen(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenTenCom.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenTenCom(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenInOut.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenInOut(i))

                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenApiK.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenApiK(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenEsref.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenEsref(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLambEsref.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLambEsref(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenG0ref.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenG0ref(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLambG0ref.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLambG0ref(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenPoisson.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenPoisson(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenPref.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenPref(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenEpsilon50.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenEpsilon50(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenJ.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenJ(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenC1.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenC1(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenC2.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenC2(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenC3.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenC3(i))
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenK0.Insert(i, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenK0(i))

                Me.WeiterThieken = False

            End If

        Next
    End Sub
    ''' <summary>
    ''' Undoes getbodenUT01D: when WeiterThieken is False, it removes the entry equal to the rounded
    ''' inserted depth from every per-layer list. For cu and qc, the top list drops index i + 1 and
    ''' the bottom list drops index i, which removes the interpolated value from both and restores
    ''' the layer's original ends. It must follow getbodenUT01D of the same run with no other change
    ''' to bodenUT in between, and be followed by getbodenS.
    ''' </summary>
    Public Sub getbodenUT()
        Dim pfahlUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT
        Dim pfahlD As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlD
        Dim bodenUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT
        Dim WeiterChek As Double = 0.1 * pfahlD(pfahlD.Count - 1)

        Dim dircretisierungUT_01 As Double = pfahlUT(pfahlUT.Count - 1)
        Dim newbodenUT As Double = dircretisierungUT_01 - WeiterChek
        Dim Le As New List(Of Double)
        Dim NewUT As Boolean = True

        For i = 0 To bodenUT.Count - 1 Step 1

            ' NewUT limits the removal to one entry. After RemoveAt the list is shorter than the
            ' fixed loop bound, but the AndAlso chain stops at NewUT before bodenUT(i) is read.
            If Me.WeiterThieken = False AndAlso NewUT = True AndAlso Math.Round(newbodenUT, Me.GenauigkeitDis) = bodenUT(i) Then
                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT.RemoveAt(i)

                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenGamma.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenPhi.RemoveAt(i)

                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukOben.RemoveAt(i + 1)
                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenCukUnten.RemoveAt(i)

                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenBeta.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenfriction_lim.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenNq.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenQb_lim.RemoveAt(i)

                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcOben.RemoveAt(i + 1)
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenqcUnten.RemoveAt(i)

                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenDelta.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenOCR.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenSen.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenTenCom.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenInOut.RemoveAt(i)

                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenApiK.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenEsref.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLambEsref.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenG0ref.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLambG0ref.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenPoisson.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenPref.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenEpsilon50.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenJ.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenC1.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenC2.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenC3.RemoveAt(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenK0.RemoveAt(i)
                NewUT = False
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rebuilds bodenS as layer thicknesses from the bottom depths, with the first measured from
    ''' depth 0; bodenUT 4, 9.92 and 12 give 4, 5.92 and 2.08. It replaces the list object, so lists
    ''' fetched earlier from Bodenschicht.bodenS do not change. The table builders fetch bodenS anew
    ''' each time.
    ''' </summary>
    Public Sub getbodenS()
        PROJEKTNEW.Eingabedaten.Bodenschicht.bodenS = New List(Of Double)
        Dim bodenUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT

        For i = 0 To bodenUT.Count - 1 Step 1
            If i = 0 Then
                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenS.Add(bodenUT(i))
            Else
                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenS.Add(bodenUT(i) - bodenUT(i - 1))
            End If
        Next
    End Sub

End Class
