''' <summary>
''' Runs a displacement-controlled lateral analysis: for each prescribed head value HVerformung(i),
''' with MVerformung(i), it finds the loads that produce those values on a beam model whose
''' stiffness vector kl is updated iteratively, and stores y, beta, fy, element results and soil
''' reaction vectors per load step. Ausfuehrung must run first: it empties the result lists, starts
''' the timer and builds the depth-wise vectors and element properties in the public fields, then
''' calls getLastMoment. getLastMoment repeats a solve built from getFred and getF for each step,
''' updating kl through SteifigkeitVector.getKl, and then hands the final state of the step to
''' getVectorBodenReaktionLateral and getVectorSchnittgrößen. Every per-step list is indexed by the
''' step number, and all input is read from the shared Input.PROJEKTNEW object.
''' </summary>
<Serializable()> Public Class LateralLastMomentBerechnung

#Region "Global Vektor"
    ''' <summary>
    ''' These depth-wise vectors are built once in Ausfuehrung from the project input and are read
    ''' unchanged by every load step.
    ''' </summary>
    Public VerEffStressVector As Vector
    Public KolkFaktorVector As Vector
    Public CukVector As Vector
    Public TiefeZVector As Vector
    Public EsVector As Vector
    Public G0Vector As Vector
    Public PilePuVector As Vector
    ''' <summary>
    ''' PilePuCFVector, PilePRestVector and EphkSwitchList are reset to blank at the start of each
    ''' load step and passed into getKl. getVectorBodenReaktionLateral reads them after the step, so
    ''' once the run ends they hold only the last step's state.
    ''' </summary>
    Public PilePuCFVector As Vector
    Public PilePRestVector As Vector
    Public EphkSwitchList As List(Of String)
    ''' <summary>
    ''' Per-element values indexed by the same element number as leVector; GA is read only when
    ''' Balkenmodell is not 0.
    ''' </summary>
    Public EA As List(Of Double)
    Public EI As List(Of Double)
    Public GA As List(Of Double)

    ''' <summary>
    ''' leVector has one entry per element and drives the element loop in getVectorSchnittgrößen.
    ''' leFederVector sets the length of every load vector, which is twice its count, and divides fy
    ''' in getVectorBodenReaktionLateral.
    ''' </summary>
    Public leVector As Vector
    Public leFederVector As Vector

    'Schnittgrößen berechnen
    'Bodenreaktion berechnen
    Public y As List(Of Vector)
    Public beta As List(Of Vector)
    Public fy As List(Of Vector)
    ''' <summary>
    ''' One inner list per load step, with one vector per element. Each vector is created by
    ''' getElemList4X4 and then overwritten in place by getVectorSchnittgrößen.
    ''' </summary>
    Public elemList As List(Of List(Of Vector))
    ''' <summary>
    ''' Appended once per load step by getVectorBodenReaktionLateral, so index i matches the step;
    ''' each vector has one entry per fy entry.
    ''' </summary>
    Public p_akt As List(Of Vector)
    Public p_ult As List(Of Vector)
    Public p_res As List(Of Vector)
    Public p_mass As List(Of Vector)

    'cyclisch zur Bodenreaktion-berechnung
    Public SFpyBend As List(Of Vector)
    ''' <summary>
    ''' A single vector shared by all steps, recomputed at the start of each step from the depth
    ''' vector and the pile depth vector.
    ''' </summary>
    Public SFpyTip As Vector

    'Voderformung-Bodenreaktion
    Public SFpyTotal As List(Of Vector)

    'Vektor zum Speichern der Iterationsschritte je Laststufe
    Public s As List(Of Double)

#End Region
    Public cal_start As DateTime = New DateTime
    Public cal_ende As DateTime = New DateTime
    Public cal_time As New TimeSpan

    ''' <summary>
    ''' Order matters here: every vector and property list below must exist before getLastMoment
    ''' runs, because the solve reads them only through these fields.
    ''' </summary>
    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)
        Dim anzahlIteration = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration

        Dim kopfeinspannung = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim Berechnung = Input.PROJEKTNEW.Berechnung

        Dim Hload = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload
        Dim Mload = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload

        Dim GenauigkeitDis = Input.PROJEKTNEW.Berechnung.GenauigkeitDis

        ' The result lists are recreated empty because getLastMoment appends one entry per load
        ' step and then indexes by the step number. Entries left from an earlier run would
        ' misalign those indices.
        y = New List(Of Vector)
        beta = New List(Of Vector)
        fy = New List(Of Vector)

        elemList = New List(Of List(Of Vector))

        p_akt = New List(Of Vector)
        p_ult = New List(Of Vector)
        p_res = New List(Of Vector)
        p_mass = New List(Of Vector)

        SFpyBend = New List(Of Vector)
        SFpyTotal = New List(Of Vector)

        s = New List(Of Double)

        cal_start = DateTime.Now

        'Ux vorbereitung
        Berechnung.SigmaVertikalKolkung = SigmaVertikalKolkung.getSigmaVertikalKolkungVerformung

        ' The scour-adjusted vertical stress is stored in Berechnung first, because the stress and
        ' scour-factor vectors are derived from it. The stress vector must then exist before the
        ' Es, G0 and Pu vectors, which take it as input.
        VerEffStressVector = SigmaVertikalKolkung.getSigmavVector(Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        KolkFaktorVector = SigmaVertikalKolkung.getKolkFaktorVector(Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        TiefeZVector = DiscretizationVerformung.getTiefeZVector()
        CukVector = DiscretizationVerformung.getCukVector()
        EsVector = DiscretizationVerformung.getEsVector(VerEffStressVector)
        G0Vector = DiscretizationVerformung.getG0Vector(VerEffStressVector)
        PilePuVector = DiscretizationVerformung.getPilePuVector(VerEffStressVector, CukVector)

        'vorbereitung
        EA = FiniteElemente.getEA()
        EI = FiniteElemente.getEI()
        GA = FiniteElemente.getGA()

        leVector = DiscretizationVerformung.getleVector

        ' The lengths in leFederVector are derived from leVector, so this call must follow
        ' getleVector.
        leFederVector = FiniteElemente.getleFeder(leVector)

        'berechnung

        '#######################################
        '"      Das Erhalten der Rohlinge      "
        '#######################################
        getLastMoment(EingabeForm)

    End Sub
    ''' <summary>
    ''' For each load step, starts from getKl0 and repeats the same pass: build and invert the
    ''' reduced matrix, find the loads matching the prescribed values, recompute y, beta and fy,
    ''' then update kl through getKl. Ausfuehrung must have filled the fields and emptied the lists
    ''' first.
    ''' </summary>
    Public Sub getLastMoment(ByVal EingabeForm As ProjektMaske)


        Dim VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim VerformungBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim Berechnung = Input.PROJEKTNEW.Berechnung
        Dim kopfeinspannung = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim Balkenmodell = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim Thieken = Input.PROJEKTNEW.Berechnung.ThiekenExist
        Dim HVerformung = Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.HVerformung
        Dim MVerformung = Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.MVerformung
        Dim anzahlIteration = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim tolerance = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance
        Dim Sprache = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Index 4 of the pile property list serves as the pile depth vector passed to getSFpyTip.
        Dim PfahlTiefeZ As Vector = VerformungPfahlKennwerte(4)


        '##################################################################################
        '     main Rechnung Schritt "1": Vorbereitung der Vektoren und Inizialisierung
        '##################################################################################


        'Schleife über die Laststufen
        For i = 0 To HVerformung.Count - 1

            ' One pass of this loop per entry of HVerformung; MVerformung is read with the same
            ' index, so it needs at least as many entries. The three resets keep the getKl state
            ' from carrying over to the next step.
            PilePuCFVector = DiscretizationVerformung.get_Blank
            PilePRestVector = DiscretizationVerformung.get_Blank

            EphkSwitchList = DiscretizationVerformung.getEphkSwitch_Blank

            ' Zero vectors are appended so that y(i), beta(i) and fy(i) already exist when the
            ' loop assigns them. If the loop never runs, they stay zero.
            y.Add(New Vector(VerformungBodenKennwerte(0).Count()))
            beta.Add(New Vector(VerformungBodenKennwerte(0).Count()))
            fy.Add(New Vector(VerformungBodenKennwerte(0).Count()))
            elemList.Add(FiniteElemente.getElemList4X4(leVector))

            '##################################################################################
            '           Einfluss Funktion der Kraftgröße
            '##################################################################################

            '-------------------------------------------------------------------------
            'Defenition Variablen
            Dim F1 As Vector = getF1(i)
            ' getF1 to getF3 give unit load vectors, and multiplying them by the inverted matrix
            ' below turns each one into a column of responses.
            Dim F2 As Vector = getF2(i)
            Dim F3 As Vector = getF3(i)
            Dim Fpart1 As Vector
            Dim Fpart2 As Vector
            Dim Fpart3 As Vector
            Dim Fp1 As Matrix
            Dim erg_all_elem As Vector
            Dim kl As Vector

            '-------------------------------------------------------------------------
            'Vorbreitung und Defenition
            erg_all_elem = New Vector(leFederVector.Count())
            ' Both flags start True, so with anzahlIteration of at least 1 the first pass always
            ' runs.
            Berechnung.changeKl = True
            Berechnung.changeNummeric = True
            kl = SteifigkeitVector.getKl0(VerformungBodenKennwerte,
                                          VerformungPfahlKennwerte,
                                          KolkFaktorVector,
                                          VerEffStressVector,
                                          TiefeZVector,
                                          EsVector,
                                          G0Vector,
                                          PilePuVector,
                                          leFederVector)

            ' s(i) counts the finished passes of this step. SFpyBend and SFpyTotal start as
            ' all-one vectors, so the first getKl call receives an all-one factor.
            s.Add(0)
            SFpyBend.Add(DiscretizationVerformung.get_One)
            SFpyTip = FaktorThieken.getSFpyTip(TiefeZVector, PfahlTiefeZ)
            SFpyTotal.Add(DiscretizationVerformung.get_One)

            ' Both values are set equal, so their difference starts at zero and at first only
            ' changeKl keeps the loop going. The difference term counts only if a called routine
            ' changes DrehenTiefe1ZY0 after it is copied at the end of a pass.
            FaktorThieken.DrehenTiefe1ZY0In = TiefeZVector.getElement(TiefeZVector.Count() - 1)
            FaktorThieken.DrehenTiefe1ZY0 = TiefeZVector.getElement(TiefeZVector.Count() - 1)

            'Iteration für die nummerische Lösung
            'Do While Toleranz beim Boden funktioniert
            While (Berechnung.changeKl Or Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > tolerance) _
                    And Berechnung.changeNummeric And s(i) <= anzahlIteration - 1

                ' The loop stops in three cases: changeKl is cleared while the DrehenTiefe change
                ' is within tolerance, a non-finite result clears changeNummeric, or the pass cap
                ' is reached. With anzahlIteration = 50, s(i) runs 0 to 49 and the loop stops at
                ' 50. Balkenmodell 0 selects getKred4X4; any other value selects the variant that
                ' also takes GA.
                If Balkenmodell = 0 Then
                    Fp1 = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, 0, kopfeinspannung)
                Else
                    Fp1 = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, 0, kopfeinspannung)
                End If

                'Invert (modifizieren bevor der Inversion)
                Fp1.invert()

                ' Fp1 has just been inverted. Each product gives the response of every entry to
                ' one unit load, and getFred then picks the entries at the head and tip indices.
                Fpart1 = Fp1.multVector(F1)
                Fpart2 = Fp1.multVector(F2)
                Fpart3 = Fp1.multVector(F3)

                'Invert ( Nachher der Inversion )
                Dim Fred As Matrix = getFred(Fpart1, Fpart2, Fpart3)
                ' Inverting the small matrix turns responses per unit load into loads per unit
                ' response. getF multiplies it by the prescribed values to get the loads, and Fp1
                ' times those loads gives the full vector erg_all_elem.
                Fred.invert()
                'Vektor (Belastung)
                Dim Fglobal As Vector = getF(Fred, i)
                'In jedem Schritt der Iteration wird ergalle Kraft-Kräfte aktuallisiert
                erg_all_elem = Fp1.multVector(Fglobal)

                '---------------------------------------------------------------------------------------------
                'Lösung der Verformungen bekommen

                y(i) = FiniteElemente.getY4X4(erg_all_elem)

                '---------------------------------------------------------------------------------------------
                'Neu Steifigkeiten in jeder Iteration-schritten

                beta(i) = FiniteElemente.getBeta4X4(erg_all_elem)
                ' fy is taken from y(i) and the kl of this pass, before getKl replaces kl below.
                fy(i) = FiniteElemente.getFy4X4(y(i), kl)

                'Nach der Absenkung - nummerische Stabilität
                If Double.IsNaN(y(i).getElement(0)) Or Double.IsInfinity(y(i).getElement(0)) Then
                    ' Only the first entry of y and beta is tested. Leaving here skips getKl and
                    ' the s(i) increment, and erg_all_elem still holds the non-finite result that
                    ' is then post-processed.
                    Berechnung.changeNummeric = False
                    Exit While
                End If

                If Double.IsNaN(beta(i).getElement(0)) Or Double.IsInfinity(beta(i).getElement(0)) Then
                    Berechnung.changeNummeric = False
                    Exit While
                End If

                ' Berechnung.changeKl, PilePuCFVector, PilePRestVector and EphkSwitchList are
                ' passed in. The loop test reads changeKl afterwards, and
                ' getVectorBodenReaktionLateral reads the other three, so any change getKl makes
                ' to them takes effect there.
                kl = SteifigkeitVector.getKl(VerformungBodenKennwerte,
                                             VerformungPfahlKennwerte,
                                             y(i),
                                             kl, fy(i),
                                             Berechnung.changeKl,
                                             KolkFaktorVector,
                                             VerEffStressVector,
                                             CukVector,
                                             EsVector,
                                             G0Vector,
                                             PilePuVector,
                                             PilePuCFVector,
                                             PilePRestVector,
                                             EphkSwitchList,
                                             leFederVector,
                                             SFpyTotal(i),
                                             tolerance)

                s(i) += 1

                'Faktor Thieken
                FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0

                ' The bending and total factors are recomputed from y(i) only when Thieken is set.
                ' Otherwise SFpyTotal(i) stays all ones for the whole step.
                If Thieken Then
                    SFpyBend(i) = FaktorThieken.getSFpyBend(y(i), TiefeZVector)
                    SFpyTotal(i) = FaktorThieken.getSFpyTotal(SFpyTip, SFpyBend(i))
                End If

            End While 'Iteration

            ' cal_start is set only in Ausfuehrung, so this is the time elapsed since the whole
            ' run began, not the time of this step alone.
            cal_ende = DateTime.Now
            cal_time = cal_ende - cal_start

            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "----------------------------------------------------------------" + vbCrLf)
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "uê = " + HVerformung(i).ToString + " [m]" + vbCrLf)
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Θê = " + MVerformung(i).ToString + " [Rad]" + vbCrLf)

            ' Sprache True selects German text, False selects English.
            If Sprache Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Iterationen =  " + s(i).ToString + " --> Rechenzeit = " + Math.Round(cal_time.TotalSeconds, 2).ToString + " [s]" + vbCrLf)
            Else
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Iterations =  " + s(i).ToString + " --> Calculating time = " + Math.Round(cal_time.TotalSeconds, 2).ToString + " [s]" + vbCrLf)
            End If

            ' Reaching the pass cap is reported the same way as a numerical break-off, whatever
            ' getKl signalled on the last pass.
            If s(i) >= anzahlIteration Or Berechnung.changeNummeric = False Then
                If Sprache Then
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Das Gleichgewichtssystem ist nicht gefunden!" + vbCrLf)
                Else
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The equilibrium system is not found!" + vbCrLf)
                End If
            End If

            '################################################################################################################

            getVectorBodenReaktionLateral(fy(i), i) 'Rechnung bei jedem laststufe

            'Ableiten der Schnittgrößen aus Vektor ERG_ALL_ELEM
            Call getVectorSchnittgrößen(erg_all_elem, kl, i)
        Next 'Last stufe

    End Sub
#Region "Lateral Verformung"
    ''' <summary>
    ''' Returns a zero vector twice as long as leFederVector with a 1 at index 0, which getFred
    ''' labels as the upper lateral entry.
    ''' </summary>
    Public Function getF1(ByVal j As Integer) As Vector

        Dim F0 As New Vector(leFederVector.Count() * 2)

        F0.setElement(1, 0)

        Return F0
    End Function
    ''' <summary>
    ''' Same as getF1, but the 1 goes to index 1, the entry getFred labels Moment.
    ''' </summary>
    Public Function getF2(ByVal j As Integer) As Vector

        Dim F0 As New Vector(leFederVector.Count() * 2)

        F0.setElement(1, 1)

        Return F0
    End Function
    ''' <summary>
    ''' The 1 goes to index length−2: with 10 entries in leFederVector the vector has 20 entries and
    ''' index 18 is set.
    ''' </summary>
    Public Function getF3(ByVal j As Integer) As Vector

        Dim F0 As New Vector(leFederVector.Count() * 2)

        F0.setElement(1, F0.length - 2)

        Return F0
    End Function
    ''' <summary>
    ''' Builds a square matrix whose row r is the response to unit load r and whose column c is the
    ''' entry read at index 0, 1 or length−2. Its size depends on the flags: Pfahlspitzen and
    ''' Kopfeinspannung both set gives 3×3, either one alone gives 2×2, and neither gives 1×1. The
    ''' flags come from the displacement case settings, not from the kopfeinspannung value that
    ''' getLastMoment passes to the reduced matrix.
    ''' </summary>
    Public Function getFred(ByVal LateraleLastOben As Vector,
                            ByVal Moment As Vector,
                            ByVal LateraleLastUnten As Vector) As Matrix

        If Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Pfahlspitzen _
        And Not Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Kopfeinspannung Then


            Dim Fred0 As New Matrix(2)

            Fred0.setElement(LateraleLastOben.getElement(0), 0, 0)
            Fred0.setElement(LateraleLastOben.getElement(LateraleLastOben.length - 2), 0, 1)

            Fred0.setElement(LateraleLastUnten.getElement(0), 1, 0)
            Fred0.setElement(LateraleLastUnten.getElement(LateraleLastUnten.length - 2), 1, 1)

            Return Fred0
        ElseIf Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Pfahlspitzen _
        And Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Kopfeinspannung Then


            Dim Fred0 As New Matrix(3)

            Fred0.setElement(LateraleLastOben.getElement(0), 0, 0)
            Fred0.setElement(LateraleLastOben.getElement(1), 0, 1)
            Fred0.setElement(LateraleLastOben.getElement(LateraleLastOben.length - 2), 0, 2)

            Fred0.setElement(Moment.getElement(0), 1, 0)
            Fred0.setElement(Moment.getElement(1), 1, 1)
            Fred0.setElement(Moment.getElement(Moment.length - 2), 1, 2)

            Fred0.setElement(LateraleLastUnten.getElement(0), 2, 0)
            Fred0.setElement(LateraleLastUnten.getElement(1), 2, 1)
            Fred0.setElement(LateraleLastUnten.getElement(LateraleLastUnten.length - 2), 2, 2)

            Return Fred0
        ElseIf Not Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Pfahlspitzen _
        And Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Kopfeinspannung Then


            Dim Fred0 As New Matrix(2)

            Fred0.setElement(LateraleLastOben.getElement(0), 0, 0)
            Fred0.setElement(LateraleLastOben.getElement(1), 0, 1)


            Fred0.setElement(Moment.getElement(0), 1, 0)
            Fred0.setElement(Moment.getElement(1), 1, 1)


            Return Fred0
        ElseIf Not Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Pfahlspitzen _
        And Not Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Kopfeinspannung Then


            ' Only index 0 is prescribed, so after inversion the matrix is one over the response
            ' at index 0 to a unit load there.
            Dim Fred0 As New Matrix(1)

            Fred0.setElement(LateraleLastOben.getElement(0), 0, 0)


            Return Fred0
        Else
            Dim Fred0 As New Matrix(1)

            Return Fred0
        End If

    End Function
    ''' <summary>
    ''' Multiplies the inverted getFred matrix by the prescribed values of step j and writes the
    ''' resulting loads into a zero vector at the same indices getFred used. Its branch must match
    ''' getFred's, so the sizes agree. Example for the 1×1 case: a response of 0.002 per unit load
    ''' inverts to 500, and HVerformung(j) = 0.01 gives a load of 5 at index 0; Fp1 times this
    ''' vector reproduces 0.01 there.
    ''' </summary>
    Public Function getF(ByVal Matrix As Matrix, ByVal j As Integer) As Vector

        Dim F As New Vector(leFederVector.Count() * 2)

        Dim HVerformung = Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.HVerformung(j)
        Dim MVerformung = Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.MVerformung(j)


        If Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Pfahlspitzen _
        And Not Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Kopfeinspannung Then

            Dim lastenVector0 As New Vector(2)
            Dim krafteVector0 As New Vector(2)

            ' Both prescribed entries, the one at index 0 and the one at index length−2, receive
            ' HVerformung.
            lastenVector0.setElement(HVerformung, 0)
            lastenVector0.setElement(HVerformung, 1)

            krafteVector0 = Matrix.multVector(lastenVector0)


            F.setElement(krafteVector0.getElement(0), 0)
            F.setElement(krafteVector0.getElement(1), F.length - 2)


            Return F
        ElseIf Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Pfahlspitzen _
        And Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Kopfeinspannung Then

            Dim lastenVector0 As New Vector(3)
            Dim krafteVector0 As New Vector(3)

            lastenVector0.setElement(HVerformung, 0)
            lastenVector0.setElement(MVerformung, 1)
            lastenVector0.setElement(HVerformung, 2)

            krafteVector0 = Matrix.multVector(lastenVector0)


            F.setElement(krafteVector0.getElement(0), 0)
            F.setElement(krafteVector0.getElement(1), 1)
            F.setElement(krafteVector0.getElement(2), F.length - 2)


            Return F
        ElseIf Not Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Pfahlspitzen _
        And Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Kopfeinspannung Then

            Dim lastenVector0 As New Vector(2)
            Dim krafteVector0 As New Vector(2)

            lastenVector0.setElement(HVerformung, 0)
            lastenVector0.setElement(MVerformung, 1)

            krafteVector0 = Matrix.multVector(lastenVector0)


            F.setElement(krafteVector0.getElement(0), 0)
            F.setElement(krafteVector0.getElement(1), 1)

            Return F
        ElseIf Not Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Pfahlspitzen _
        And Not Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.Kopfeinspannung Then

            Dim lastenVektor0 As New Vector(1)
            Dim krafteVector0 As New Vector(1)

            lastenVektor0.setElement(HVerformung, 0)

            krafteVector0 = Matrix.multVector(lastenVektor0)


            F.setElement(krafteVector0.getElement(0), 0)

            Return F
        Else
            Return F
        End If


    End Function
#End Region
    ''' <summary>
    ''' For each element j, forms Kelem times that element's slice of erg_all_elem, using the kl
    ''' left from the step's final pass, and writes the product into elemList(i)(j). Balkenmodell
    ''' picks the same two element variants as the solve. Entries 2 and 3 are then negated, so every
    ''' reader of elemList gets that sign.
    ''' </summary>
    Public Sub getVectorSchnittgrößen(ByVal erg_all_elem As Vector, ByVal kl As Vector, ByVal i As Integer)

        Dim Balkenmodell = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle

        For j = 0 To leVector.Count() - 1
            Dim Kelem As Matrix
            Dim erg_elem As Vector
            If Balkenmodell = 0 Then
                Kelem = Balkenmodelle.getKelem4X4(EA(j), EI(j), leVector.getElement(j), kl, j)
            Else
                Kelem = Balkenmodelle.getKelemT4X4(EA(j), EI(j), GA(j), leVector.getElement(j), kl, j)
            End If

            erg_elem = FiniteElemente.getErgElem4X4(j, erg_all_elem)

            elemList(i)(j).replaceVector(Kelem.multVector(erg_elem))

            elemList(i)(j).setElement(elemList(i)(j).getElement(2) * -1, 2)
            elemList(i)(j).setElement(elemList(i)(j).getElement(3) * -1, 3)

        Next


    End Sub
    ''' <summary>
    ''' Appends four vectors for step j and then indexes them with j, so it must be called once per
    ''' step with j = 0, 1, 2 in order. The Pu factor, rest and switch values are read exactly as
    ''' the last getKl call of the step left them.
    ''' </summary>
    Public Sub getVectorBodenReaktionLateral(ByVal fy As Vector, ByVal j As Integer)

        p_akt.Add(New Vector(fy.length))
        p_ult.Add(New Vector(fy.length))
        p_res.Add(New Vector(fy.length))
        p_mass.Add(New Vector(fy.length))

        For i = 0 To p_akt(j).length - 1
            ' Example: an fy entry of −12 with a leFederVector entry of 0.5 gives a p_akt entry of
            ' 24.
            p_akt(j).setElement(-fy.getElement(i) / leFederVector.getElement(i), i)
            p_ult(j).setElement(PilePuVector.getElement(i) * PilePuCFVector.getElement(i), i)
            p_res(j).setElement(PilePRestVector.getElement(i), i)

            ' Where the switch entry is "pu", p_mass takes p_ult; any other text takes the current
            ' p_akt.
            If EphkSwitchList(i) = "pu" Then
                p_mass(j).setElement(p_ult(j).getElement(i), i)
            Else
                p_mass(j).setElement(p_akt(j).getElement(i), i)
            End If
        Next

    End Sub

End Class
