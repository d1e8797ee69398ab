''' <summary>
''' Marked Serializable so that the runtime formatters can store an instance field by field.
''' </summary>
<Serializable()> _
Public Class Berechnungsverfahren

#Region "Initialisieren periodisch (Anzeigen)"
    Public axialeTragfaehigkeit As Boolean = False
    ''' <summary>
    ''' When True, ueberpruefenBerechnungsverfahrenBerechnung refuses to run unless
    ''' FaelleBelastung.AxialStatischLast.Vload holds at least one load case.
    ''' aktualisierenBerechnungsverfahren mirrors it onto CheckBoxAP4.
    ''' </summary>
    Public axialeVerformung As Boolean = False
    Public axialeLast As Boolean = False

    ''' <summary>
    ''' TZKurven and QZKurven are shown on CheckBoxAP5 and CheckBoxAP6. Their values come in only
    ''' through the parameterised constructor or direct assignment.
    ''' </summary>
    Public TZKurven As Boolean = False
    Public QZKurven As Boolean = False
    ''' <summary>
    ''' This flag is shown on CheckBoxABT3, which sits between the AP boxes used for the
    ''' neighbouring axial flags.
    ''' </summary>
    Public spitzendruckAbminderung As Boolean = False 'fuer bessere Tragfaehigkeitsverformung
    Public Tragfaehigkeitsabminderung As Boolean = False ' fuer schlankere Pfaehle
    ''' <summary>
    ''' When True, the calculation check requires at least one entry in
    ''' GrenzzustandAxialStatischLast.VGload.
    ''' </summary>
    Public axialNachweisGEO2 As Boolean = False

    ''' <summary>
    ''' When True, the calculation check requires at least one entry in LateralStatischLast.Hload.
    ''' The flag is shown on CheckBoxLP1.
    ''' </summary>
    Public lateraleVerformungVerdrehung As Boolean = False
    ''' <summary>
    ''' When True, the calculation check looks at the displacement list
    ''' FaelleVerformung.LateralStatischVerformung.HVerformung, not at a load list, and requires at
    ''' least one entry there.
    ''' </summary>
    Public lateraleLastMoment As Boolean = False

    Public PYKurven As Boolean = False
    Public Pfahlkopfverdrehung As Boolean = False
    ''' <summary>
    ''' When True, the calculation check requires at least one entry in
    ''' GrenzzustandLateralStatischLast.HGload.
    ''' </summary>
    Public lateralNachweisGEO2 As Boolean = False

    ''' <summary>
    ''' These three flags are shown on CheckBoxLP6 to CheckBoxLP8, in the order they are declared.
    ''' </summary>
    Public lateralGrenzlast As Boolean = False
    Public lateralSteifigkeitsmatrixSingle As Boolean = False
    Public lateralSteifigkeitsmatrixFeld As Boolean = False

    ''' <summary>
    ''' Only the value 1 is tested in this class, and it turns on the pile-against-soil depth check.
    ''' Because 1 is also the default, that check runs unless a caller picks another option.
    ''' </summary>
    Public PYKurvenOption As Integer = 1
    Public Kolkeffekt As Boolean = False

    ''' <summary>
    ''' Edited in TextBoxALP2. It must end up above 0, otherwise
    ''' ueberpruefenBerechnungsverfahrenBerechnung stops with the iterations message.
    ''' </summary>
    Public anzahlIteration As Integer = 200
    ''' <summary>
    ''' Edited in TextBoxALP3. getDecimalStellenDiscretisierung uses it as the divisor of the last
    ''' pfahlUT value; with the default 100 and a last value of 10, each element is 0.1 long.
    ''' </summary>
    Public anzahlInkremente As Integer = 100
    ''' <summary>
    ''' Edited in TextBoxALP4. It is the only one of the four numeric settings saved through
    ''' speichernFormat3 rather than speichernFormat2.
    ''' </summary>
    Public tolerance As Double = 0.0001
    ''' <summary>
    ''' The flag is shown on CheckBoxALP2. The numeric Kopfverschiebung is checked for NaN and for
    ''' values of 0 or less whether or not this flag is set.
    ''' </summary>
    Public MaxKopfverschiebung As Boolean = False
    ''' <summary>
    ''' Edited in TextBoxALP1. The calculation check rejects NaN first and then any value of 0 or
    ''' less, so the default 1.0 passes.
    ''' </summary>
    Public Kopfverschiebung As Double = 1.0
    ''' <summary>
    ''' Free text that aktualisierenBerechnungsverfahren puts into TextBoxALP6 as it is, without any
    ''' format check.
    ''' </summary>
    Public Berechnungsbeschreibung As String = ""
    ''' <summary>
    ''' When True, the checks below show German messages.
    ''' </summary>
    Public Sprache As Boolean = False
    Public Version As String = "3.01"

    ''' <summary>
    ''' It has no initialiser, so it stays Nothing until speichernBerechnungsverfahren copies
    ''' My.Settings.ActiveCode into it.
    ''' </summary>
    Public BenutzerActiveCode As String

    ''' <summary>
    ''' Leaves every field at its declared initialiser: 200 iterations, 100 increments, tolerance
    ''' 0.0001, Kopfverschiebung 1.0 and PYKurvenOption 1.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The two counts arrive as Double and are converted with CType. It rounds to the nearest whole
    ''' number with ties to even, so 2.5 gives 2 and 3.5 gives 4, and it throws OverflowException
    ''' outside the Integer range.
    ''' </summary>
    Public Sub New(ByVal axialeTragfaehigkeitNew As Boolean, ByVal axialeVerformungNew As Boolean, ByVal axialeLastNew As Boolean, ByVal TZKurvenNew As Boolean, _
                ByVal QZKurvenNew As Boolean, ByVal spitzendruckAbminderungNew As Boolean, ByVal TragfaehigkeitsabminderungNew As Boolean, ByVal axialNachweisGEO2New As Boolean, _
                ByVal lateraleVerformungVerdrehungNew As Boolean, ByVal lateraleLastMomentNew As Boolean, ByVal PYKurvenNew As Boolean, ByVal PfahlkopfverdrehungNew As Boolean, ByVal lateralNachweisGEO2New As Boolean, _
                ByVal lateralGrenzlastNew As Boolean, ByVal lateralSteifigkeitsmatrixSingleNew As Boolean, ByVal lateralSteifigkeitsmatrixFeldNew As Boolean, ByVal PYKurvenOptionNew As Integer, ByVal KolkeffektNew As Boolean, ByVal anzahlIterationNew As Double, ByVal anzahlInkrementeNew As Double, _
                ByVal toleranceNew As Double, ByVal MaxKopfverschiebungNew As Boolean, ByVal KopfverschiebungNew As Double, ByVal BerechnungsbeschreibungNew As String, ByVal SpracheNew As Boolean, ByVal VersionNew As String)
        ' Each argument is copied without validation. Bad values, such as a tolerance of 0, are
        ' reported only later, when ueberpruefenBerechnungsverfahrenBerechnung runs.
        axialeTragfaehigkeit = axialeTragfaehigkeitNew
        axialeVerformung = axialeVerformungNew
        axialeLast = axialeLastNew
        TZKurven = TZKurvenNew
        QZKurven = QZKurvenNew
        spitzendruckAbminderung = spitzendruckAbminderungNew
        Tragfaehigkeitsabminderung = TragfaehigkeitsabminderungNew
        axialNachweisGEO2 = axialNachweisGEO2New
        lateraleVerformungVerdrehung = lateraleVerformungVerdrehungNew
        lateraleLastMoment = lateraleLastMomentNew
        PYKurven = PYKurvenNew
        Pfahlkopfverdrehung = PfahlkopfverdrehungNew
        lateralNachweisGEO2 = lateralNachweisGEO2New
        lateralGrenzlast = lateralGrenzlastNew
        lateralSteifigkeitsmatrixSingle = lateralSteifigkeitsmatrixSingleNew
        lateralSteifigkeitsmatrixFeld = lateralSteifigkeitsmatrixFeldNew
        PYKurvenOption = PYKurvenOptionNew
        Kolkeffekt = KolkeffektNew
        ' Because of the rounding, an input of 99.6 is stored as 100 before
        ' getDecimalStellenDiscretisierung divides by it, and an input of 0.4 becomes 0.
        anzahlInkremente = CType(anzahlInkrementeNew, Integer)
        anzahlIteration = CType(anzahlIterationNew, Integer)
        tolerance = toleranceNew
        MaxKopfverschiebung = MaxKopfverschiebungNew
        Kopfverschiebung = KopfverschiebungNew
        Berechnungsbeschreibung = BerechnungsbeschreibungNew
        ' This per-instance flag chooses the language in
        ' ueberpruefenBerechnungsverfahrenBerechnung and aktualisierenBerechnungsverfahren. The
        ' other two methods take the language from the global settings or from the menu.
        Sprache = SpracheNew
        Version = VersionNew
    End Sub

#End Region

#Region "Methoden"

    ''' <summary>
    ''' Checks the four text boxes independently, so one call can show several messages. Any box
    ''' whose text ueberpruefenFormat1 rejects is emptied. When Sprache is True, the German text is
    ''' shown.
    ''' </summary>
    Public Sub ueberpruefenBerechnungsverfahren(ByVal EingabeForm As ProjektMaske)
        ' The language comes from the global project settings, not from this instance.
        Dim superAdmin As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' The text is kept only when ueberpruefenFormat1 accepts it, and even then it is replaced
        ' by the result of ueberpruefenFormat2, so a valid entry can be rewritten in place.
        If ueberpruefenFormat1(EingabeForm.TextBoxALP1.Text) = True Then
            EingabeForm.TextBoxALP1.Text = ueberpruefenFormat2(EingabeForm.TextBoxALP1.Text)
        Else
            ' superAdmin holds the global Sprache value here, so True selects the German message.
            If superAdmin = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die maximale Kopfverschiebung!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the maximum deflection!", MsgBoxStyle.Critical)
            End If
            ' Emptying the box after the message means the rejected text is never passed to
            ' ueberpruefenFormat2 and the user has to enter the value again.
            EingabeForm.TextBoxALP1.Text = ""
        End If

        ' TextBoxALP2 is the same box that speichernBerechnungsverfahren reads into
        ' anzahlIteration.
        If ueberpruefenFormat1(EingabeForm.TextBoxALP2.Text) = True Then
            EingabeForm.TextBoxALP2.Text = ueberpruefenFormat2(EingabeForm.TextBoxALP2.Text)
        Else
            If superAdmin = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die maximale Iterationen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the maximum iterations!", MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxALP2.Text = ""
        End If

        ' TextBoxALP3 is the same box that is saved into anzahlInkremente.
        If ueberpruefenFormat1(EingabeForm.TextBoxALP3.Text) = True Then
            EingabeForm.TextBoxALP3.Text = ueberpruefenFormat2(EingabeForm.TextBoxALP3.Text)
        Else
            If superAdmin = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Anzahl der Elemente!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the number of increments!", MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxALP3.Text = ""
        End If

        ' TextBoxALP4 is the same box that is saved into tolerance through speichernFormat3.
        If ueberpruefenFormat1(EingabeForm.TextBoxALP4.Text) = True Then
            EingabeForm.TextBoxALP4.Text = ueberpruefenFormat2(EingabeForm.TextBoxALP4.Text)
        Else
            If superAdmin = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Toleranz!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the tolerance!", MsgBoxStyle.Critical)
            End If
            EingabeForm.TextBoxALP4.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. The ElseIf chain stops at the first failure, so
    ''' one call shows only one message even when several settings are wrong.
    ''' </summary>
    Public Function ueberpruefenBerechnungsverfahrenBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean

        ' This runs first, so a discretisation that does not fit the project accuracy is reported
        ' before any load or value check.
        If getDecimalStellenDiscretisierung() = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Anzahl der Elemente (Diskretisierung)!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the number of increments (discretization)!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf PYKurvenOption = 1 AndAlso PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT.Item(PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT.Count - 1) >= PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT.Item(PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT.Count - 1) Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe des Bodenprofils!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the depth of soil profile!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf axialeVerformung = True AndAlso PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload.Count < 1 Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die axiale Belastung!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the axial load!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf lateraleVerformungVerdrehung = True AndAlso PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload.Count < 1 Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die laterale Belastung!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the lateral load!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf lateraleLastMoment = True AndAlso PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.HVerformung.Count < 1 Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die laterale Verschiebung!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the lateral displacement!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf axialNachweisGEO2 = True AndAlso PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.VGload.Count < 1 Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die axiale Belastung (ULS-DIN 1054)!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the axial load (ULS-DIN 1054)!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf lateralNachweisGEO2 = True AndAlso PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HGload.Count < 1 Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die laterale Belastung (ULS-DIN 1054)!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the lateral load (ULS-DIN 1054)!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf Double.IsNaN(Kopfverschiebung) Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die maximale Kopfverschiebung ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the maximum deflection!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf Kopfverschiebung <= 0 Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die maximale Kopfverschiebung muss größer als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The maximum deflection must be greater als 0!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf Double.IsNaN(anzahlIteration) Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die maximale Iterationen ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the maximum iterations!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf anzahlIteration <= 0 Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die maximale Iterationen muss größer als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The maximum iterations must be greater als 0!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf Double.IsNaN(anzahlInkremente) Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben die Anzahl der Elemente ein", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the number of increments", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf anzahlInkremente <= 0 Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Anzahl der Elemente muss größer als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The number of increments must be greater als 0!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf Double.IsNaN(tolerance) Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Geben Sie die Toleranz ein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Enter the tolerance!", MsgBoxStyle.Critical)
            End If
            Return False
        ElseIf tolerance <= 0 Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Toleranz muss größer als 0 sein!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The tolerance must be greater als 0!", MsgBoxStyle.Critical)
            End If
            Return False
        Else
            ' This line is reached only when every condition above is False, and only this path
            ' lets the calculation go ahead.
            Return True
        End If

    End Function


    ''' <summary>
    ''' Reads the four numeric settings from the form. A failure is reported, but the remaining
    ''' fields are still processed.
    ''' </summary>
    Public Sub speichernBerechnungsverfahren(ByVal EingabeForm As ProjektMaske)
        Dim superAdmin As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' The message language follows the German menu item at the moment of saving and replaces
        ' the value read just above.
        If EingabeForm.DeutschMenuItem.Checked = True Then
            superAdmin = True
        Else
            superAdmin = False
        End If

        ' A False result from speichernFormat2 only produces a message. The method does not stop,
        ' so the later fields and the active code are still stored.
        If speichernFormat2(Kopfverschiebung, EingabeForm.TextBoxALP1) = False Then
            If superAdmin = True Then
                AnalyseBeschreibung(EingabeForm, "Die maximale Kopfverschiebung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The maximum deflection was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

        If speichernFormat2(anzahlIteration, EingabeForm.TextBoxALP2) = False Then
            If superAdmin = True Then
                AnalyseBeschreibung(EingabeForm, "Die maximale Iterationen wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The maximum iterations was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

        If speichernFormat2(anzahlInkremente, EingabeForm.TextBoxALP3) = False Then
            If superAdmin = True Then
                AnalyseBeschreibung(EingabeForm, "Die Anzahl der Elemente wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The number of increments was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

        ' The tolerance goes through speichernFormat3, while the three fields above use
        ' speichernFormat2.
        If speichernFormat3(tolerance, EingabeForm.TextBoxALP4) = False Then
            If superAdmin = True Then
                AnalyseBeschreibung(EingabeForm, "Die Toleranz wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The tolerance was not correctly saved!", MsgBoxStyle.Critical)
            End If
        End If

        ' Each save also stores the active code from the application settings with these settings.
        BenutzerActiveCode = My.Settings.ActiveCode
    End Sub

    ''' <summary>
    ''' Pushes the stored settings back into the form: flags go to check boxes, numeric values go to
    ''' text boxes, and the description comes last.
    ''' </summary>
    Public Sub aktualisierenBerechnungsverfahren(ByVal EingabeForm As ProjektMaske)
        ' Every flag sets its check box in both directions, so a tick left over from earlier form
        ' contents is cleared when the stored flag is False.
        If axialeTragfaehigkeit = True Then
            EingabeForm.CheckBoxAP1.Checked = True
        Else
            EingabeForm.CheckBoxAP1.Checked = False
        End If
        If spitzendruckAbminderung = True Then
            EingabeForm.CheckBoxABT3.Checked = True
        Else
            EingabeForm.CheckBoxABT3.Checked = False
        End If
        If Tragfaehigkeitsabminderung = True Then
            EingabeForm.CheckBoxAP2.Checked = True
        Else
            EingabeForm.CheckBoxAP2.Checked = False
        End If
        If axialNachweisGEO2 = True Then
            EingabeForm.CheckBoxAP3.Checked = True
        Else
            EingabeForm.CheckBoxAP3.Checked = False
        End If
        If axialeVerformung = True Then
            EingabeForm.CheckBoxAP4.Checked = True
        Else
            EingabeForm.CheckBoxAP4.Checked = False
        End If
        If TZKurven = True Then
            EingabeForm.CheckBoxAP5.Checked = True
        Else
            EingabeForm.CheckBoxAP5.Checked = False
        End If
        If QZKurven = True Then
            EingabeForm.CheckBoxAP6.Checked = True
        Else
            EingabeForm.CheckBoxAP6.Checked = False
        End If

        ' The lateral flags go to CheckBoxLP1 through CheckBoxLP8 in the order they are declared,
        ' except that PYKurven goes to LP3 and Pfahlkopfverdrehung to LP5.
        If lateraleVerformungVerdrehung = True Then
            EingabeForm.CheckBoxLP1.Checked = True
        Else
            EingabeForm.CheckBoxLP1.Checked = False
        End If
        If lateraleLastMoment = True Then
            EingabeForm.CheckBoxLP2.Checked = True
        Else
            EingabeForm.CheckBoxLP2.Checked = False
        End If
        If PYKurven = True Then
            EingabeForm.CheckBoxLP3.Checked = True
        Else
            EingabeForm.CheckBoxLP3.Checked = False
        End If
        If lateralNachweisGEO2 = True Then
            EingabeForm.CheckBoxLP4.Checked = True
        Else
            EingabeForm.CheckBoxLP4.Checked = False
        End If
        If Pfahlkopfverdrehung = True Then
            EingabeForm.CheckBoxLP5.Checked = True
        Else
            EingabeForm.CheckBoxLP5.Checked = False
        End If
        If lateralGrenzlast = True Then
            EingabeForm.CheckBoxLP6.Checked = True
        Else
            EingabeForm.CheckBoxLP6.Checked = False
        End If
        If lateralSteifigkeitsmatrixSingle = True Then
            EingabeForm.CheckBoxLP7.Checked = True
        Else
            EingabeForm.CheckBoxLP7.Checked = False
        End If
        If lateralSteifigkeitsmatrixFeld = True Then
            EingabeForm.CheckBoxLP8.Checked = True
        Else
            EingabeForm.CheckBoxLP8.Checked = False
        End If
        If Kolkeffekt = True Then
            ' Kolkeffekt and MaxKopfverschiebung are shown on the CheckBoxALP boxes, not on the LP
            ' ones.
            EingabeForm.CheckBoxALP1.Checked = True
        Else
            EingabeForm.CheckBoxALP1.Checked = False
        End If
        If MaxKopfverschiebung = True Then
            EingabeForm.CheckBoxALP2.Checked = True
        Else
            EingabeForm.CheckBoxALP2.Checked = False
        End If

        ' A load failure is reported for each field separately, and later fields are still filled.
        If aktualisierenFormat3(Kopfverschiebung, EingabeForm.TextBoxALP1) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die maximale Kopfverschiebung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The maximum deflection was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat3(anzahlIteration, EingabeForm.TextBoxALP2) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die maximale Iterationen wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The maximum iterations was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat3(anzahlInkremente, EingabeForm.TextBoxALP3) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Anzahl der Elemente wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The number of increments was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If
        If aktualisierenFormat3(tolerance, EingabeForm.TextBoxALP4) = False Then
            If Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Die Toleranz wurde nicht richtig geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "The tolerance was not correctly loaded!", MsgBoxStyle.Critical)
            End If
        End If

        ' The description is written after the numeric fields, so a failed numeric load does not
        ' stop it from being shown.
        EingabeForm.TextBoxALP6.Text = Berechnungsbeschreibung
        ' Puts the caret at the end and scrolls there, so the last lines of a long description
        ' stay visible.
        EingabeForm.TextBoxALP6.Select(EingabeForm.TextBoxALP6.Text.Length, 0)
        EingabeForm.TextBoxALP6.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Checks that dividing the last pfahlUT entry by anzahlInkremente gives an element length with
    ''' no more decimal places than PROJEKTNEW.Berechnung.GenauigkeitDis allows. pfahlUT must hold
    ''' at least one entry.
    ''' </summary>
    Public Function getDecimalStellenDiscretisierung() As Boolean
        ' correleationOk is never changed after this line, so both True exits return this initial
        ' value.
        Dim correleationOk As Boolean = True
        ' GenauigkeitDis is the largest number of decimal digits allowed in the element length,
        ' and the digit count below is compared against it.
        Dim projectAccuracy As Integer = PROJEKTNEW.Berechnung.GenauigkeitDis
        ' Zero increments give no element length; the increment check of the calculation reports
        ' them.
        If anzahlInkremente = 0 Then
            Return correleationOk
        End If

        With PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT
            ' With the defaults, a last pfahlUT of 10 divided by 100 gives 0.1. Its remainder text
            ' "0.1" has 1 decimal digit, so it passes for an accuracy of 1 or more.
            Dim incrementDifference As Double = .Item(.Count - 1) / anzahlInkremente
            ' CType rounds to the nearest Integer with ties to even, so 2.75 gives 3 and 2.5 gives
            ' 2. Math.Abs on the next line keeps the remainder positive either way, giving 0.25
            ' and 0.5.
            Dim check As Integer = CType(incrementDifference, Integer)
            Dim decimalValue As String = Math.Abs(incrementDifference - check).ToString
            ' Subtracting 2 drops the leading zero and the separator, which leaves the count of
            ' decimal digits. For example, 10 / 8 = 1.25 leaves "0.25", which is 2 digits. 10 / 3
            ' leaves a remainder with 15 digits and fails any smaller accuracy. A whole quotient
            ' leaves "0", which counts as -1 and passes for any accuracy of zero or more.
            If decimalValue.Length - 2 > projectAccuracy Then
                ' A False here makes ueberpruefenBerechnungsverfahrenBerechnung report the
                ' discretisation message before any other check is made.
                Return False
            Else
                Return correleationOk
            End If
        End With
    End Function

#End Region

End Class
