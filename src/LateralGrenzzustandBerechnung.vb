''' <summary>
''' Computes a lateral ultimate-limit-state check for a pile from two nonlinear spring analyses.
''' Ausfuehrung first fills the shared soil, depth and beam fields. It then runs the spring
''' iteration for every case under permanent plus variable head loads, which fills BhGQk and Ephk,
''' and again under variable loads alone, which fills BhQk. LateralGrenzzustand then subtracts,
''' factors and accumulates these force vectors down to a cut node, and gives a design action, a
''' design resistance and a utilisation ratio per case. The order is required because each stage
''' reads fields the previous one left, and the Q-only run overwrites y, beta, fy, s, SFpyBend and
''' SFpyTotal.
''' </summary>
<Serializable()>
Public Class LateralGrenzzustandBerechnung
    '##############################################################################################################
    Public VerEffStressVector, KolkFaktorVector As Vector 'Verformung
    ''' <summary>
    ''' Per-node soil vectors are set once in Ausfuehrung and shared by both runs. PilePuVector is
    ''' also read again in getVectorBodenReaktionLateral.
    ''' </summary>
    Public CukVector, TiefeZVector, EsVector, G0Vector, PilePuVector As Vector 'Verformung
    ''' <summary>
    ''' Both are reset to blank at the start of every case and passed to getKl on each pass.
    ''' PilePuCFVector scales the limit pressure in getVectorBodenReaktionLateral, so it must still
    ''' hold the state left by that case's last G+Q pass when Ephk is built.
    ''' </summary>
    Public PilePuCFVector, PilePRestVector As Vector
    ''' <summary>
    ''' Entries equal to "pu" mark nodes whose reaction is taken from the limit pressure instead of
    ''' from the spring force.
    ''' </summary>
    Public EphkSwitchList As List(Of String)
    '##############################################################################################################
    Public EA, EI, GA As List(Of Double)
    ''' <summary>
    ''' leFederVector is derived from leVector. It turns pu into a force in
    ''' getVectorBodenReaktionLateral, and at the end of LateralGrenzzustand it divides the stored
    ''' forces back into per-length values.
    ''' </summary>
    Public leVector, leFederVector As Vector
    '##############################################################################################################
    Public y, beta, fy, SFpyBend As List(Of Vector)
    ''' <summary>
    ''' A single vector is recomputed for every case from the node depths and the pile parameters,
    ''' and then combined with that case's SFpyBend into SFpyTotal.
    ''' </summary>
    Public SFpyTip As Vector
    ''' <summary>
    ''' The per-case factor vector passed to getKl. It stays all ones unless ThiekenExist is set.
    ''' </summary>
    Public SFpyTotal As List(Of Vector)
    ''' <summary>
    ''' Completed passes per case, kept as Double and compared against anzahlIteration for both the
    ''' loop limit and the no-equilibrium message.
    ''' </summary>
    Public s As List(Of Double)
    ''' <summary>
    ''' cal_start is set only in Ausfuehrung, and both runs measure their reported times from it.
    ''' </summary>
    Public cal_start As DateTime = New DateTime
    Public cal_ende As DateTime = New DateTime
    Public cal_time As TimeSpan = New TimeSpan
    '##############################################################################################################
    Public BhGQk, BhGk, BhQk, Ephk As List(Of Vector)
    ''' <summary>
    ''' LateralGrenzzustand rebuilds all of these on each call. The Akku lists hold per-case running
    ''' sums that run only down to the cut node.
    ''' </summary>
    Public BhGd, BhQd, Ephd, AkkuBhGd, AkkuBhQd, AkkuEphd As List(Of Vector)
    ''' <summary>
    ''' Per case: the depth of the cut node, the design action, and the ratio of that action to the
    ''' accumulated design resistance.
    ''' </summary>
    Public ZGeo2, BhGQd, Ausnutzugsgrad As List(Of Double)

    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)
        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Berechnung As Berechnung
        Dim kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Berechnung = PROJEKTNEW.Berechnung
        Dim Hload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload
        Dim Mload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload
        Dim GenauigkeitDis As Integer = PROJEKTNEW.Berechnung.GenauigkeitDis
        ' Because the Q-only run measures from this same start, its reported times also include
        ' the whole G+Q run.
        cal_start = DateTime.Now
        '--------------------------------------------------------------------------------------------------------------------------------
        Berechnung.SigmaVertikalKolkung = SigmaVertikalKolkung.getSigmaVertikalKolkungVerformung()
        VerEffStressVector = SigmaVertikalKolkung.getSigmavVector(PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        KolkFaktorVector = SigmaVertikalKolkung.getKolkFaktorVector(PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        ' Node depths. The last element seeds both convergence values at the start of every case.
        TiefeZVector = DiscretizationVerformung.getTiefeZVector()
        CukVector = DiscretizationVerformung.getCukVector()
        ' Es, G0 and pu all depend on the effective vertical stress, so that stress is computed
        ' first.
        EsVector = DiscretizationVerformung.getEsVector(VerEffStressVector)
        G0Vector = DiscretizationVerformung.getG0Vector(VerEffStressVector)
        PilePuVector = DiscretizationVerformung.getPilePuVector(VerEffStressVector, CukVector)
        '---------------------------------------------------------------------------------------------------------------------------------
        EA = FiniteElemente.getEA()
        EI = FiniteElemente.getEI()
        GA = FiniteElemente.getGA()
        leVector = DiscretizationVerformung.getleVector()
        ' Spring lengths are derived from the element lengths, so this must follow getleVector.
        leFederVector = FiniteElemente.getleFeder(leVector)
        '---------------------------------------------------------------------------------------------------------------------------------
        getStaendigVeraenderlichBettungswiderstand(EingabeForm)
        getVeraenderlichBettungswiderstand(EingabeForm)
        LateralGrenzzustand()

    End Sub


    ''' <summary>
    ''' Runs the nonlinear spring iteration for each case under G + Q head loads and stores the
    ''' spring forces and the soil resistance.
    ''' </summary>
    Public Sub getStaendigVeraenderlichBettungswiderstand(ByVal EingabeForm As ProjektMaske)
        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Berechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim VerformungPfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim VerformungBodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        ' A value of 0 selects the beam matrix without GA. Any other value selects the variant
        ' that takes GA.
        Dim balken As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim ThiekenExist As Boolean = PROJEKTNEW.Berechnung.ThiekenExist
        '---------------------------------------------------------------------------------------------
        Dim MaxKopfverschiebung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.MaxKopfverschiebung
        Dim KopfverschiebungMax As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kopfverschiebung
        Dim HGload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HGload
        Dim MGload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.MGload
        Dim HQload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HQload
        Dim MQload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.MQload
        Dim tolerance As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Item 4 of the pile parameters is used here only to compute SFpyTip.
        Dim DrehenTiefe1Zy0 As Vector = VerformungPfahlKennwerte.Item(4)

        '###############################################################################################################################################
        'Grenzzustand der Tragfähigkeit
        y = New List(Of Vector) 'y = c0x4
        beta = New List(Of Vector)
        fy = New List(Of Vector)
        BhGQk = New List(Of Vector)
        Ephk = New List(Of Vector)
        SFpyBend = New List(Of Vector)
        SFpyTotal = New List(Of Vector)
        s = New List(Of Double)

        ' The case count comes from HGload. getFGQ indexes MGload, HQload and MQload with the same
        ' i, so those lists need at least as many entries.
        For i = 0 To PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HGload.Count - 1
            '-----------------------------------------------------------------------------------------------------------------------------------------
            PilePuCFVector = DiscretizationVerformung.get_Blank()
            PilePRestVector = DiscretizationVerformung.get_Blank()
            EphkSwitchList = DiscretizationVerformung.getEphkSwitch_Blank()
            ' changeKl = True guarantees a first pass. changeNummeric is cleared only by a
            ' non-finite result.
            Berechnung.changeKl = True
            Berechnung.changeNummeric = True
            '-----------------------------------------------------------------------------------------------------------------------------------------
            Dim Kl, FQ As Vector
            Dim Kred As Matrix
            '-----------------------------------------------------------------------------------------------------------------------------------------
            'Anfangssteifigkeitsvektor Boden
            Kl = SteifigkeitVector.getKl0(VerformungBodenKennwerte, VerformungPfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            ' FQ stays fixed for the whole iteration; only the spring stiffness changes between
            ' passes.
            FQ = getFGQ(i)
            'Bodenverfomungen-------------------------------------------------------------------------------------------------------------------------
            y.Add(New Vector(VerformungBodenKennwerte.Item(0).Count)) 'y = c0x4
            beta.Add(New Vector(VerformungBodenKennwerte.Item(0).Count))
            fy.Add(New Vector(VerformungBodenKennwerte.Item(0).Count))
            BhGQk.Add(New Vector(VerformungBodenKennwerte(0).Count))
            s.Add(0)
            ' Both factor vectors start as all ones, so the first stiffness update is unscaled.
            SFpyBend.Add(DiscretizationVerformung.get_One)
            SFpyTip = FaktorThieken.getSFpyTip(TiefeZVector, DrehenTiefe1Zy0)
            SFpyTotal.Add(DiscretizationVerformung.get_One)
            '-----------------------------------------------------------------------------------------------------------------------------------------
            FaktorThieken.DrehenTiefe1ZY0In = TiefeZVector.getElement(TiefeZVector.Count - 1)
            FaktorThieken.DrehenTiefe1ZY0 = TiefeZVector.getElement(TiefeZVector.Count - 1)
            '-----------------------------------------------------------------------------------------------------------------------------------------
            Do While (Berechnung.changeKl = True Or Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > tolerance) And Berechnung.changeNummeric And s(i) <= (anzahlIteration - 1)
                '-----------------------------------------------------------------------------------------------------------------------------------------
                If balken = 0 Then
                    ' Balkenmodelle 0 uses the beam matrix without GA; any other value uses the
                    ' variant that also takes GA.
                    Kred = Balkenmodelle.getKred4X4(EA, EI, leVector, Kl, 0, kopfeinspannung)
                Else
                    Kred = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, Kl, 0, kopfeinspannung)
                End If
                '-----------------------------------------------------------------------------------------------------------------------------------------
                Kred.invert()
                Dim Ydf As Vector = Kred.multVector(FQ)
                y(i) = FiniteElemente.getY4X4(Ydf)
                beta(i) = FiniteElemente.getBeta4X4(Ydf)
                ' The spring forces use the same Kl that produced y, before the update below, so
                ' forces and displacements are consistent for this pass.
                fy(i) = FiniteElemente.getFy4X4(y(i), Kl)
                ' Only the head values are checked. A non-finite head displacement or rotation
                ' ends this case, and the case is later reported as having no equilibrium.
                If Double.IsNaN(y(i).getElement(0)) = True Or Double.IsInfinity(y(i).getElement(0)) Then
                    Berechnung.changeNummeric = False
                    Exit Do
                End If
                If Double.IsNaN(beta(i).getElement(0)) = True Or Double.IsInfinity(beta(i).getElement(0)) Then
                    Berechnung.changeNummeric = False
                    Exit Do
                End If
                '-----------------------------------------------------------------------------------------------------------------------------------------
                Kl = SteifigkeitVector.getKl(VerformungBodenKennwerte, VerformungPfahlKennwerte, y(i), Kl, fy(i), Berechnung.changeKl, KolkFaktorVector, VerEffStressVector, CukVector, EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector, EphkSwitchList, leFederVector, SFpyTotal(i), tolerance)
                ' s counts completed passes. A run stopped by the limit ends with s(i) =
                ' anzahlIteration, which is what triggers the no-equilibrium message below.
                s(i) = s(i) + 1
                '------------------------------------------------------------------------------------------------------------------------------------------
                FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0
                ' Without this branch SFpyTotal stays all ones for the whole case.
                If ThiekenExist = True Then
                    SFpyBend(i) = FaktorThieken.getSFpyBend(y(i), TiefeZVector)
                    SFpyTotal(i) = FaktorThieken.getSFpyTotal(SFpyTip, SFpyBend(i))
                End If
                '------------------------------------------------------------------------------------------------------------------------------------------
            Loop
            ' The soil resistance is taken only from the G+Q run, using the switch list as the
            ' last pass left it.
            Ephk.Add(getVectorBodenReaktionLateral(fy(i), i))
            '-----------------------------------------------------------------------------------------------------------------------------------------
            cal_ende = DateTime.Now
            ' cal_start is set only once, in Ausfuehrung, so the reported time is cumulative since
            ' the start and not per case.
            cal_time = cal_ende - cal_start
            ' Each case writes a separator, the summed head loads, the iteration count with
            ' elapsed time and, if needed, one warning.
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "----------------------------------------------------------------" + Chr(13) + Chr(10))
            ' The header line shows the sum HG + HQ, which is the horizontal load actually applied
            ' through getFGQ.
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" + Chr(222) + Chr(219) + Chr(198) + "+ H" + Chr(206) + Chr(219) + Chr(198) + " = " + (HGload(i) + HQload(i)).ToString + " [kN]" + Chr(13) + Chr(10))
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "M" + Chr(222) + Chr(219) + Chr(198) + "+ M" + Chr(206) + Chr(219) + Chr(198) + " =  " + (MGload(i) + MQload(i)).ToString + " [kNm]" + Chr(13) + Chr(10))
            ' Sprache = True selects the German texts; otherwise English is written.
            If Sprache = True Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Iterationen =  " + s(i).ToString + " --> Rechenzeit = " + Math.Round(cal_time.TotalSeconds, 2).ToString + " [s]" + Chr(13) + Chr(10))
            Else
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Iterations =  " + s(i).ToString + " --> Calculating time = " + Math.Round(cal_time.TotalSeconds, 2).ToString + " [s]" + Chr(13) + Chr(10))
            End If
            ' Because of the ElseIf, an exceeded deflection limit suppresses the no-equilibrium
            ' message, even if the iteration also failed.
            If MaxKopfverschiebung = True AndAlso Math.Abs(y(i).getElement(0)) > KopfverschiebungMax Then
                If Sprache = True Then
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Die maximale Kopfverschiebung ist überschritten!" + Chr(13) + Chr(10))
                Else
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The maximum deflection is exceeded!" + Chr(13) + Chr(10))
                End If
            ElseIf s(i) >= anzahlIteration Or Berechnung.changeNummeric = False Then
                If Sprache = True Then
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Das Gleichgewichtssystem ist nicht gefunden!" + Chr(13) + Chr(10))
                Else
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The equilibrium system is not found!" + Chr(13) + Chr(10))
                End If
            End If
            '-----------------------------------------------------------------------------------------------------------------------------------------
            BhGQk(i).replaceVector(fy(i))
            '###########################################################################################################################################################
        Next

    End Sub


    ''' <summary>
    ''' Runs the same iteration under Q alone and stores only the spring forces, in BhQk.
    ''' </summary>
    Public Sub getVeraenderlichBettungswiderstand(ByVal EingabeForm As ProjektMaske)
        ' After this run, y, beta, fy, s, SFpyBend and SFpyTotal hold Q-only results. BhGQk and
        ' Ephk from the G+Q run are left as they were.
        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Berechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim VerformungPfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim VerformungBodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim balken As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim ThiekenExist As Boolean = PROJEKTNEW.Berechnung.ThiekenExist
        '---------------------------------------------------------------------------------------------
        Dim HVerformung As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.HVerformung
        Dim MVerformung As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.MVerformung
        Dim MaxKopfverschiebung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.MaxKopfverschiebung
        Dim KopfverschiebungMax As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kopfverschiebung
        ' The variable loads come from the same ultimate-limit-state case lists as in the G+Q run,
        ' so case i refers to the same load case in both runs.
        Dim HQload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HQload
        Dim MQload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.MQload
        Dim tolerance As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim DrehenTiefe1Zy0 As Vector = VerformungPfahlKennwerte.Item(4)

        '###############################################################################################################################################
        'Grenzzustand der Tragfähigkeit
        y = New List(Of Vector) 'y = c0x4
        beta = New List(Of Vector)
        fy = New List(Of Vector)
        BhQk = New List(Of Vector)
        SFpyBend = New List(Of Vector)
        SFpyTotal = New List(Of Vector)
        s = New List(Of Double)

        ' The case count comes from HQload, while LateralGrenzzustand loops over the HGload count
        ' and indexes BhQk(i). HQload therefore needs at least as many entries as HGload.
        For i = 0 To PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HQload.Count - 1
            '-----------------------------------------------------------------------------------------------------------------------------------------
            PilePuCFVector = DiscretizationVerformung.get_Blank()
            PilePRestVector = DiscretizationVerformung.get_Blank()
            EphkSwitchList = DiscretizationVerformung.getEphkSwitch_Blank()
            Berechnung.changeKl = True
            Berechnung.changeNummeric = True
            '-----------------------------------------------------------------------------------------------------------------------------------------
            Dim Kl_h, FQ_h As Vector
            Dim Kred_H As Matrix
            '-----------------------------------------------------------------------------------------------------------------------------------------
            'Anfangssteifigkeitsvektor Boden
            Kl_h = SteifigkeitVector.getKl0(VerformungBodenKennwerte, VerformungPfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            ' Only the variable head loads are applied; the permanent loads are left out.
            FQ_h = getFQ(i)
            'Bodenverfomungen-------------------------------------------------------------------------------------------------------------------------
            y.Add(New Vector(VerformungBodenKennwerte.Item(0).Count)) 'y = c0x4
            beta.Add(New Vector(VerformungBodenKennwerte.Item(0).Count))
            fy.Add(New Vector(VerformungBodenKennwerte.Item(0).Count))
            BhQk.Add(New Vector(VerformungBodenKennwerte(0).Count))
            s.Add(0)
            SFpyBend.Add(DiscretizationVerformung.get_One)
            SFpyTip = FaktorThieken.getSFpyTip(TiefeZVector, DrehenTiefe1Zy0)
            SFpyTotal.Add(DiscretizationVerformung.get_One)
            '-----------------------------------------------------------------------------------------------------------------------------------------
            FaktorThieken.DrehenTiefe1ZY0In = TiefeZVector.getElement(TiefeZVector.Count - 1)
            FaktorThieken.DrehenTiefe1ZY0 = TiefeZVector.getElement(TiefeZVector.Count - 1)
            '-----------------------------------------------------------------------------------------------------------------------------------------
            Do While (Berechnung.changeKl = True Or (Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > tolerance)) And Berechnung.changeNummeric And s(i) <= (anzahlIteration - 1)
                '-----------------------------------------------------------------------------------------------------------------------------------------
                If balken = 0 Then
                    Kred_H = Balkenmodelle.getKred4X4(EA, EI, leVector, Kl_h, 0, kopfeinspannung)
                Else
                    Kred_H = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, Kl_h, 0, kopfeinspannung)
                End If
                '-----------------------------------------------------------------------------------------------------------------------------------------
                Kred_H.invert()
                Dim Ydf_h As Vector = Kred_H.multVector(FQ_h)
                y(i) = FiniteElemente.getY4X4(Ydf_h)
                beta(i) = FiniteElemente.getBeta4X4(Ydf_h)
                fy(i) = FiniteElemente.getFy4X4(y(i), Kl_h)
                ' As in the G+Q run, only the head displacement and rotation are checked for
                ' non-finite values.
                If Double.IsNaN(y(i).getElement(0)) = True Or Double.IsInfinity(y(i).getElement(0)) Then
                    Berechnung.changeNummeric = False
                    Exit Do
                End If
                If Double.IsNaN(beta(i).getElement(0)) = True Or Double.IsInfinity(beta(i).getElement(0)) Then
                    Berechnung.changeNummeric = False
                    Exit Do
                End If
                '-----------------------------------------------------------------------------------------------------------------------------------------
                Kl_h = SteifigkeitVector.getKl(VerformungBodenKennwerte, VerformungPfahlKennwerte, y(i), Kl_h, fy(i), Berechnung.changeKl, KolkFaktorVector, VerEffStressVector, CukVector, EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector, EphkSwitchList, leFederVector, SFpyTotal(i), tolerance)
                s(i) = s(i) + 1
                '------------------------------------------------------------------------------------------------------------------------------------------
                FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0
                If ThiekenExist = True Then
                    SFpyBend(i) = FaktorThieken.getSFpyBend(y(i), TiefeZVector)
                    SFpyTotal(i) = FaktorThieken.getSFpyTotal(SFpyTip, SFpyBend(i))
                End If
                '------------------------------------------------------------------------------------------------------------------------------------------
            Loop
            '-----------------------------------------------------------------------------------------------------------------------------------------
            cal_ende = DateTime.Now
            cal_time = cal_ende - cal_start
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "----------------------------------------------------------------" + Chr(13) + Chr(10))
            ' The header shows only the variable loads, matching getFQ.
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" + Chr(206) + Chr(219) + Chr(198) + " = " + (HQload(i)).ToString + " [kN]" + Chr(13) + Chr(10))
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "M" + Chr(206) + Chr(219) + Chr(198) + " = " + (MQload(i)).ToString + " [kNm]" + Chr(13) + Chr(10))
            If Sprache = True Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Iterationen =  " + s(i).ToString + " --> Rechenzeit = " + Math.Round(cal_time.TotalSeconds, 2).ToString + " [s]" + Chr(13) + Chr(10))
            Else
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Iteration =  " + s(i).ToString + " --> Calculating time = " + Math.Round(cal_time.TotalSeconds, 2).ToString + " [s]" + Chr(13) + Chr(10))
            End If
            ' The deflection warning again takes precedence over the no-equilibrium message.
            If MaxKopfverschiebung = True AndAlso Math.Abs(y(i).getElement(0)) > KopfverschiebungMax Then
                If Sprache = True Then
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Die maximale Kopfverschiebung ist überschritten!" + Chr(13) + Chr(10))
                Else
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The maximum deflection is exceeded!" + Chr(13) + Chr(10))
                End If
            ElseIf s(i) >= anzahlIteration Or Berechnung.changeNummeric = False Then
                If Sprache = True Then
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Das Gleichgewichtssystem ist nicht gefunden!" + Chr(13) + Chr(10))
                Else
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The equilibrium system is not found!" + Chr(13) + Chr(10))
                End If
            End If
            '-----------------------------------------------------------------------------------------------------------------------------------------
            BhQk(i).replaceVector(fy(i))
            '###########################################################################################################################################################
        Next

    End Sub

    ''' <summary>
    ''' The load vector is twice the node count long. Only index 0 (horizontal head load) and index
    ''' 1 (head moment) are set, and every other entry stays 0. e.g. HG 100 + HQ 50 gives 150 at
    ''' index 0.
    ''' </summary>
    Public Function getFGQ(ByVal j As Integer) As Vector
        Dim VerformungBodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim BhGload, BmGload As Double
        Dim BhQload, BmQload As Double
        '----------------------------------------------------------------------------------------------'
        Dim FQ As New Vector(VerformungBodenKennwerte(0).Count * 2)
        '----------------------------------------------------------------------------------------------'
        BhGload = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HGload(j)
        BmGload = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.MGload(j)
        BhQload = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HQload(j)
        BmQload = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.MQload(j)
        '-----------------------------------------------------------------------------------------------'
        FQ.setElement(BhGload + BhQload, 0)
        FQ.setElement(BmGload + BmQload, 1)
        '-----------------------------------------------------------------------------------------------'
        Return FQ
    End Function


    ''' <summary>
    ''' Builds the same load vector as getFGQ but only from the variable loads. For example, HQ 50
    ''' and MQ 20 give 50 at index 0, 20 at index 1 and zeros elsewhere.
    ''' </summary>
    Public Function getFQ(ByVal j As Integer) As Vector
        Dim VerformungBodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim BhQload, BmQload As Double
        '----------------------------------------------------------------------------------------------'
        Dim FQ As New Vector(VerformungBodenKennwerte(0).Count * 2)
        '----------------------------------------------------------------------------------------------'
        BhQload = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HQload(j)
        BmQload = PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.MQload(j)
        '-----------------------------------------------------------------------------------------------'
        FQ.setElement(BhQload, 0)
        FQ.setElement(BmQload, 1)
        '-----------------------------------------------------------------------------------------------'
        Return FQ
    End Function

    ''' <summary>
    ''' At nodes marked "pu", the reaction is the limit value pu x CF x spring length, e.g. 50 x 1 x
    ''' 0.5 = 25. Elsewhere it is the magnitude of the spring force. The result is never negative.
    ''' </summary>
    Public Function getVectorBodenReaktionLateral(ByVal fy As Vector, ByVal j As Integer) As Vector
        ' This local y hides the field y. The result has the length of fy, so EphkSwitchList,
        ' PilePuVector, PilePuCFVector and leFederVector need at least that many entries.
        Dim y As New Vector(fy.length)
        For i = 0 To fy.length - 1
            ' The marks are read as the last getKl call of the current case left them, so this
            ' must run before the next case resets the list.
            If EphkSwitchList(i) = "pu" Then
                y.setElement(Math.Abs(PilePuVector.getElement(i) * PilePuCFVector.getElement(i) * leFederVector.getElement(i)), i)
            Else
                y.setElement(Math.Abs(fy.getElement(i)), i)
            End If
        Next
        Return y
    End Function
    '###################################################################################################
    Public Sub LateralGrenzzustand()
        ' Combines the stored results per case into factored force vectors, sums them down to a
        ' cut node, and divides the design action by the design resistance. It expects BhGQk, BhQk
        ' and Ephk to hold spring forces, as the two runs leave them. Its last steps turn those
        ' three into per-length values in place.
        Dim GEO2, StaendEinwirkung, unguenVeraendEinwirkung As Double
        '---------------------------------------------------------------------------------------------------
        GEO2 = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.lateralGEO2Erdwiderstand
        StaendEinwirkung = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.lateralGEO2StaendEinwirkung
        unguenVeraendEinwirkung = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.lateralGEO2unguenVeraendEinwirkung
        '---------------------------------------------------------------------------------------------------
        BhGk = New List(Of Vector)
        BhGd = New List(Of Vector)
        BhQd = New List(Of Vector)
        Ephd = New List(Of Vector)
        AkkuBhGd = New List(Of Vector)
        AkkuBhQd = New List(Of Vector)
        AkkuEphd = New List(Of Vector)
        ZGeo2 = New List(Of Double)
        BhGQd = New List(Of Double)
        Ausnutzugsgrad = New List(Of Double)
        '-----------------------------------------------------------------------------------------------------
        For i = 0 To PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.HGload.Count - 1
            '-----------------------------------------------------------------------------------------------------
            BhGk.Add(New Vector(BhGQk(i).length))
            ' Working on a copy keeps BhGQk unchanged by the subtraction that follows.
            BhGk(i).replaceVector(BhGQk(i))
            ' The permanent share comes from superposing the two nonlinear runs: spring forces
            ' under G+Q minus those under Q alone, e.g. 12 - 4 = 8 at a node. Both runs must use
            ' the same nodes and the same case index.
            BhGk(i).subtractVector(BhQk(i))
            '----------------------------------------------------------------------------------------------------------------------
            BhGd.Add(New Vector(BhGk(i).length))
            BhGd(i).replaceVector(BhGk(i))
            ' Permanent forces are scaled by the factor for permanent actions, e.g. 8 x 1.35 =
            ' 10.8.
            BhGd(i).multiplicationConstante(StaendEinwirkung)
            '----------------------------------------------------------------------------------------------------------------------
            BhQd.Add(New Vector(BhQk(i).length))
            BhQd(i).replaceVector(BhQk(i))
            ' Variable forces are scaled by the factor for unfavourable variable actions, e.g. 4 x
            ' 1.5 = 6.0.
            BhQd(i).multiplicationConstante(unguenVeraendEinwirkung)
            '----------------------------------------------------------------------------------------------------------------------
            Ephd.Add(New Vector(Ephk(i).length))
            Ephd(i).replaceVector(Ephk(i))
            ' The resistance is divided by the GEO2 factor, so GEO2 must not be zero; e.g. with
            ' 1.4 a reaction of 28 becomes 20.
            Ephd(i).multiplicationConstante(1 / GEO2)
            '----------------------------------------------------------------------------------------------------------------------
            AkkuBhGd.Add(New Vector(BhGQk(i).changeSign(1, TiefeZVector) + 1))
            AkkuBhGd(i).replaceVector(BhGd(i), BhGQk(i).changeSign(1, TiefeZVector))
            AkkuBhGd(i).absVector()
            ' After absVector, the running sum leaves the total down to the cut node in the last
            ' element, e.g. 3, 5, 2 becomes 3, 8, 10.
            AkkuBhGd(i).accumulationVector()
            '----------------------------------------------------------------------------------------------------------------------
            AkkuBhQd.Add(New Vector(BhGQk(i).changeSign(1, TiefeZVector) + 1))
            AkkuBhQd(i).replaceVector(BhQd(i), BhGQk(i).changeSign(1, TiefeZVector))
            AkkuBhQd(i).absVector()
            AkkuBhQd(i).accumulationVector()
            '----------------------------------------------------------------------------------------------------------------------
            AkkuEphd.Add(New Vector(BhGQk(i).changeSign(1, TiefeZVector) + 1))
            AkkuEphd(i).replaceVector(Ephd(i), BhGQk(i).changeSign(1, TiefeZVector))
            AkkuEphd(i).absVector()
            AkkuEphd(i).accumulationVector()
            '----------------------------------------------------------------------------------------------------------------------
            ZGeo2.Add(TiefeZVector.getElement(BhGQk(i).changeSign(1, TiefeZVector)))
            ' The design action is the sum of both accumulated totals, e.g. 10.8 + 6.0 = 16.8.
            BhGQd.Add(AkkuBhGd(i).getElement(AkkuBhGd(i).length - 1) + AkkuBhQd(i).getElement(AkkuBhQd(i).length - 1))
            '----------------------------------------------------------------------------------------------------------------------
            Ausnutzugsgrad.Add(BhGQd(i) / AkkuEphd(i).getElement(AkkuEphd(i).length - 1))
            '----------------------------------------------------------------------------------------------------------------------
            BhGQk(i).divideVector(leFederVector)
            BhGQk(i).absVector()
            BhQk(i).divideVector(leFederVector)
            BhQk(i).absVector()
            Ephk(i).divideVector(leFederVector)
            Ephk(i).absVector()
            '----------------------------------------------------------------------------------------------------------------------
        Next
    End Sub

End Class
