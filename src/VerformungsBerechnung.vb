''' <summary>
''' Computes the static deformation of a single pile under a series of load cases. It uses a
''' finite-element beam with axial, lateral and rotational springs that are refined iteratively.
''' Ausfuehrung clears every result list, builds the depth, soil and load vectors through shared
''' helper classes, and then hands over to getVerschiebung. For each load case j, getVerschiebung
''' assembles and solves the system K·e = F, updates the spring stiffnesses, and repeats until the
''' change flags clear or the iteration limit is reached. It then calls the getVector methods, which
''' append case j's results so that every result list stays indexed by load case. The shared input
''' and the intermediate results live in Input.PROJEKTNEW.
''' </summary>
<Serializable()> Public Class VerformungsBerechnung


    '********************************************************
    '**'# Verformung*
    '********************************************************

    'Verfomung
    Public VerEffStressVector As Vector 'Vertikale effektive Spannung in j = 0 bis j.Count-1
    ''' <summary>
    ''' Passed to the stiffness builders SteifigkeitVector.getKa0, getKa, getKl0 and getKl at every
    ''' pass.
    ''' </summary>
    Public KolkFaktorVector As Vector 'Kolkungsfaktor 

    'Pfahllänge
    Public TiefeZVector As Vector 'Tiefe Z in j = 0 bis j.Count-1
    ''' <summary>
    ''' Computed once in Ausfuehrung and used by getPilePuVector and by the lateral stiffness update
    ''' in getVerschiebung.
    ''' </summary>
    Public CukVector As Vector 'undrainScherfestigkeit's Vector j

    'ESVektor axial
    Public EsVector As Vector 'Modul Esi

    'ShubModul Vektor 
    Public G0Vector As Vector

    'PMVektor lateral
    Public PilePuVector As Vector 'Bodenwwiderstand Pu (0.0 - 1.0)
    ''' <summary>
    ''' Multiplied node by node with PilePuVector to give p_ult; it is reset to
    ''' DiscretizationVerformung.get_Blank at the start of each load case and passed to
    ''' SteifigkeitVector.getKl during the iteration.
    ''' </summary>
    Public PilePuCFVector As Vector 'Bodenwwiderstand Pu (0.0 - 1.0)
    ''' <summary>
    ''' Reset at the start of each load case, passed to getKl, and copied unchanged into p_res by
    ''' getVectorBodenReaktionLateral.
    ''' </summary>
    Public PilePRestVector As Vector 'Bodenwwiderstand P Neu

    'FlaecheUmfang0Vector
    Public FlaecheUmfang0Vector As Vector 'MantelUmfang0
    ''' <summary>
    ''' Divisor used when getVectorBodenReaktionAxial converts spring forces on unplugged nodes into
    ''' a split between outer and inner friction.
    ''' </summary>
    Public FlaecheUmfangiVector As Vector 'MantelUmfangi
    ''' <summary>
    ''' Reset per load case, passed to getKa, and turned into f_res by dividing it by the shaft
    ''' areas.
    ''' </summary>
    Public PileShaftRestVector As Vector 'Bodenwwiderstand Fu Neu

    'AbminderungFaktorVector
    Public AbminderungFaktorInOutVector As Vector

    'FuswitchList 
    Public FuSwitchList As List(Of String)

    'EphkswitchList
    Public EphkSwitchList As List(Of String)

    'Berechnung Pfahllänge

    Public PileDeadLoadVector As Vector 'PileDeadLoad Vektor
    ''' <summary>
    ''' Added to the axial load at each node by getF, but only when the head load Vload(j) is
    ''' negative.
    ''' </summary>
    Public PilePlugDeadLoadVector As Vector 'PileDeadLoad Vektor
    Public PileDeadLoadAkkuVector As Vector 'PileDeadLoad Vektor akkumuliert
    ''' <summary>
    ''' Only its last entry is used, as an argument for the shaft resistance and the tip bearing.
    ''' </summary>
    Public PilePlugDeadLoadAkkuVector As Vector 'PileDeadLoad Vektor akkumuliert

    'le
    Public EA, EI, GA As List(Of Double)
    'Gleichgewichteingang
    Public leVector As Vector
    ''' <summary>
    ''' Derived from leVector by FiniteElemente.getleFeder; used to divide lateral spring forces
    ''' into p_akt and as the basis for the shaft areas and the dead loads.
    ''' </summary>
    Public leFederVector As Vector

    ''' <summary>
    ''' One vector per load case, each with one entry per node; entry 0 of u and y is the head value
    ''' checked against Kopfverschiebung.
    ''' </summary>
    Public y, u, beta As List(Of Vector)
    Public fu, fy, fqb As List(Of Vector)
    ''' <summary>
    ''' For each load case, one vector per element; created by getElemList6X6 and overwritten by
    ''' getVectorSchnittgrößen with K·e, with entries 0, 4 and 5 negated.
    ''' </summary>
    Public elemList As List(Of List(Of Vector))
    ''' <summary>
    ''' Each list gains one entry per load case, and only when the matching TZKurven or QZKurven
    ''' flag is set.
    ''' </summary>
    Public uDTZKurven, uDQZKurven As List(Of Vector)

    ''' <summary>
    ''' Axial results per load case, each with one entry per node; filled by
    ''' getVectorBodenReaktionAxial only when axialeVerformung is set.
    ''' </summary>
    Public f_akt, f_ult, f_res, f_mass As List(Of Vector)
    ''' <summary>
    ''' Lateral results per load case; filled by getVectorBodenReaktionLateral only when
    ''' lateraleVerformungVerdrehung is set.
    ''' </summary>
    Public p_akt, p_ult, p_res, p_mass As List(Of Vector)

    ''' <summary>
    ''' SFpyBend(j) and SFpyTotal(j) start as get_One and are replaced after each pass only when
    ''' ThiekenExist is True; SFpyTotal(j) feeds getKl.
    ''' </summary>
    Public SFpyBend As List(Of Vector)
    ''' <summary>
    ''' A single vector, rebuilt at the start of every load case from TiefeZVector and pfki(4).
    ''' </summary>
    Public SFpyTip As Vector
    Public SFpyTotal As List(Of Vector)

    ''' <summary>
    ''' Counts completed passes per load case; it is compared with anzahlIteration in both the loop
    ''' condition and the final message.
    ''' </summary>
    Public s As List(Of Double) '(Iteration)
    Public cal_start As Date
    Public cal_ende As Date
    ''' <summary>
    ''' Start, end and duration are overwritten for each load case, so after the run they describe
    ''' only the last case.
    ''' </summary>
    Public cal_time As TimeSpan

    ''' <summary>
    ''' Setup order matters: the scour stress is stored before it is read back, and the dead-load
    ''' vectors exist before the axial resistances are computed from them.
    ''' </summary>
    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)
        Dim blk = Input.PROJEKTNEW.Berechnung, blo As Berechnungsverfahren = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren, UTList = Input.PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT

        ' Recreating every result list here restarts the load-case index at zero; getVerschiebung
        ' and the getVector methods use Add followed by (j), so they rely on running from this
        ' point.
        y = New List(Of Vector)
        u = New List(Of Vector)
        beta = New List(Of Vector)
        fu = New List(Of Vector)
        fy = New List(Of Vector)
        fqb = New List(Of Vector)
        elemList = New List(Of List(Of Vector))
        uDTZKurven = New List(Of Vector)
        uDQZKurven = New List(Of Vector)

        f_akt = New List(Of Vector)
        f_ult = New List(Of Vector)
        f_res = New List(Of Vector)
        f_mass = New List(Of Vector)
        p_akt = New List(Of Vector)
        p_ult = New List(Of Vector)
        p_res = New List(Of Vector)
        p_mass = New List(Of Vector)

        SFpyBend = New List(Of Vector)
        SFpyTotal = New List(Of Vector)

        s = New List(Of Double)


        ' Stored into the shared Berechnung object first, because the next two lines read it back
        ' through Input.PROJEKTNEW.Berechnung.
        blk.SigmaVertikalKolkung = SigmaVertikalKolkung.getSigmaVertikalKolkungVerformung

        VerEffStressVector = SigmaVertikalKolkung.getSigmavVector(Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        KolkFaktorVector = SigmaVertikalKolkung.getKolkFaktorVector(Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        TiefeZVector = DiscretizationVerformung.getTiefeZVector()
        CukVector = DiscretizationVerformung.getCukVector()

        ' Section stiffness lists with one value per element; getVectorSchnittgrößen indexes them
        ' by element.
        EA = FiniteElemente.getEA()
        EI = FiniteElemente.getEI()
        GA = FiniteElemente.getGA()

        leVector = DiscretizationVerformung.getleVector()
        ' Depends on leVector, so the element lengths have to be built first.
        leFederVector = FiniteElemente.getleFeder(leVector)

        If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Then
            ' The lateral soil vectors are built only when lateral deformation is requested; each
            ' needs VerEffStressVector, which is built above.
            PilePuVector = DiscretizationVerformung.getPilePuVector(VerEffStressVector, CukVector)
            EsVector = DiscretizationVerformung.getEsVector(VerEffStressVector)
            G0Vector = DiscretizationVerformung.getG0Vector(VerEffStressVector)
        End If

        If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True Then
            ' Both shaft areas, the dead loads and the reduction factors are sized by
            ' leFederVector, one entry per node.
            AbminderungFaktorInOutVector = DiscretizationVerformung.getAbminderungFaktorInOutVector
            FlaecheUmfang0Vector = DiscretizationVerformung.getFlaecheUmfang0Vector(leFederVector)
            FlaecheUmfangiVector = DiscretizationVerformung.getFlaecheUmfangiVector(leFederVector)

            PileDeadLoadVector = DiscretizationVerformung.getPileDeadLoadVector(leFederVector)
            PilePlugDeadLoadVector = DiscretizationVerformung.getPilePlugDeadLoadVector(leFederVector)
            PileDeadLoadAkkuVector = DiscretizationVerformung.getPileDeadLoadAkkuVector(PileDeadLoadVector)
            PilePlugDeadLoadAkkuVector = DiscretizationVerformung.getPilePlugDeadLoadAkkuVector(PilePlugDeadLoadVector)
            ' The last entry of each accumulated dead-load vector is passed on. The resulting list
            ' is read per load case as PileShaftResistance(j).
            Input.PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.PileShaftResistance = Input.PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.getPileShaftResistanceListVector(PileDeadLoadAkkuVector.getElement(PileDeadLoadAkkuVector.Count - 1), PilePlugDeadLoadAkkuVector.getElement(PilePlugDeadLoadAkkuVector.Count - 1))

            ' Per-node method codes. Later they are compared with 8–11 to choose the friction
            ' split and with 12–13 to choose which t-z values are normalised.
            Input.PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.MethodeAxialVector = Other.getMethodeAxialVector(blk.TragfaehigkeitBodenKennwerte(1))
            Input.PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.PileTipBearing = Input.PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.getPileTipBearing(PileDeadLoadAkkuVector.getElement(PileDeadLoadAkkuVector.Count - 1), PilePlugDeadLoadAkkuVector.getElement(PilePlugDeadLoadAkkuVector.Count - 1))

        End If

        ' The solve runs only after every vector above exists, because getF and the stiffness
        ' builders read them.
        getVerschiebung(EingabeForm)

    End Sub

    ''' <summary>
    ''' Runs the nonlinear spring iteration once per load case and records per-case results. Index j
    ''' has to equal the current Count of the result lists, which Ausfuehrung guarantees by clearing
    ''' them.
    ''' </summary>
    Public Sub getVerschiebung(ByVal EingabeForm As ProjektMaske)

        Dim blk = Input.PROJEKTNEW.Berechnung, blo As Berechnungsverfahren = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren
        Dim Hload As List(Of Double)
        Dim kopfverschiebung As Double
        Dim MaxKopfverschiebung As Boolean
        Dim verdrehungM As List(Of Double)
        Dim pyThiek As Vector
        Dim Sprache As Boolean
        Dim tolerance As Double

        Dim pfki, BodKofi As List(Of Vector)
        Dim Balken_modelle, Iteration As Integer
        Dim Kopf_einspann As Double
        Dim Vload As List(Of Double)

        Dim thiek As Boolean

        pfki = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        BodKofi = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Iteration = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Kopf_einspann = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Balken_modelle = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        thiek = Input.PROJEKTNEW.Berechnung.ThiekenExist
        Vload = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload
        Hload = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload
        verdrehungM = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload
        tolerance = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance
        MaxKopfverschiebung = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.MaxKopfverschiebung
        kopfverschiebung = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kopfverschiebung
        Sprache = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' The same pfki(4) vector is the divisor in getVectorUDTZKurven and getVectorUDQZKurven.
        pyThiek = pfki(4)

        Dim ZustandE, ZustandF As Vector
        Dim ZustandA, ZustandG, ZustandB As Vector

        ' The number of load cases is set by Hload; Vload(j) and Mload(j) are read with the same
        ' index, so those lists must be at least as long.
        For j = 0 To Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload.Count - 1

            cal_start = Date.Now

            'Initialisierung
            PileShaftRestVector = DiscretizationVerformung.get_Blank
            PilePuCFVector = DiscretizationVerformung.get_Blank
            PilePRestVector = DiscretizationVerformung.get_Blank
            FuSwitchList = DiscretizationVerformung.getFuSwitch_Blank
            EphkSwitchList = DiscretizationVerformung.getEphkSwitch_Blank

            ' All flags are set True so the loop is entered. changeNummeric is cleared only when a
            ' NaN or infinite head value ends the iteration.
            blk.changeKa = True
            blk.changeQb = True
            blk.changeKl = True
            blk.changeNummeric = True

            ' The starting spring stiffnesses for case j; the loop refines them after each solve.
            ZustandA = SteifigkeitVector.getKa0(KolkFaktorVector, j)
            ZustandB = SteifigkeitVector.getQb0(j)
            ZustandG = SteifigkeitVector.getKl0(BodKofi, pfki, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            ZustandF = getF(j)

            ' Three degrees of freedom per node. getF fills index 3i with the axial term and
            ' indices 1 and 2 with the head lateral force and moment.
            ZustandE = New Vector(BodKofi(0).Count * 3)
            u.Add(New Vector(BodKofi(0).Count))
            y.Add(New Vector(BodKofi(0).Count))
            beta.Add(New Vector(BodKofi(0).Count))
            fqb.Add(New Vector(BodKofi(0).Count))
            fu.Add(New Vector(BodKofi(0).Count))
            fy.Add(New Vector(BodKofi(0).Count))
            ' One vector per element for this case; getVectorSchnittgrößen later overwrites these
            ' vectors in place.
            elemList.Add(FiniteElemente.getElemList6X6(leVector))
            s.Add(0)
            SFpyBend.Add(DiscretizationVerformung.get_One)
            SFpyTip = FaktorThieken.getSFpyTip(TiefeZVector, pyThiek)
            SFpyTotal.Add(DiscretizationVerformung.get_One)
            ' Both values start at the toe depth, so their difference is zero and the first entry
            ' into the loop depends on the change flags alone.
            FaktorThieken.DrehenTiefe1ZY0In = TiefeZVector.getElement(TiefeZVector.Count - 1)
            FaktorThieken.DrehenTiefe1ZY0 = TiefeZVector.getElement(TiefeZVector.Count - 1)

            ' Continues while a spring changed or the thick-pile depth moved more than the
            ' tolerance, as long as no NaN appeared and the pass limit holds. With anzahlIteration
            ' = 50, passes run at s = 0 to 49, and s ends at 50 at most.
            Do While (blk.changeKa = True Or blk.changeQb = True Or blk.changeKl = True Or Math.Abs((FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0)) > tolerance) And blk.changeNummeric = True And s(j) <= (Iteration - 1)

                Dim Systemmatrix As Matrix

                ' Model 0 builds the reduced matrix from EA and EI only. Any other value also
                ' passes GA, giving the shear-deformation variant.
                If Balken_modelle = 0 Then
                    'Rotationssteifigkeit
                    Systemmatrix = Balkenmodelle.getKred6X6(EA, EI, leVector, ZustandG, ZustandA, ZustandB, Kopf_einspann)

                Else
                    Systemmatrix = Balkenmodelle.getKredT6X6(EA, EI, GA, leVector, ZustandG, ZustandA, ZustandB, Kopf_einspann)

                End If

                ' Inverting and then multiplying by F solves K·e = F, which yields the nodal
                ' displacements of all degrees of freedom.
                Systemmatrix.invert()

                ZustandE = Systemmatrix.multVector(ZustandF)

                u(j) = FiniteElemente.getU6X6(ZustandE)
                y(j) = FiniteElemente.getY6X6(ZustandE)
                beta(j) = FiniteElemente.getBeta6X6(ZustandE)
                ' The tip force fqb is computed before fu, because getFu6X6 takes fqb as an input.
                fqb(j) = FiniteElemente.getFqb6X6(u(j), ZustandB)
                fu(j) = FiniteElemente.getFu6X6(u(j), ZustandA, fqb(j))
                fy(j) = FiniteElemente.getFy6X6(y(j), ZustandG)

                ' Only the head entry (index 0) of each vector is tested. Only the rotation case
                ' writes its message here; the other two are reported by the check after the loop.
                If (Double.IsNaN(u(j).getElement(0)) = True) Or (Double.IsInfinity(u(j).getElement(0)) = True) Then
                    blk.changeNummeric = False
                    Exit Do
                ElseIf (Double.IsNaN(y(j).getElement(0)) = True) Or (Double.IsInfinity(y(j).getElement(0)) = True) Then
                    blk.changeNummeric = False
                    Exit Do
                ElseIf (Double.IsNaN(beta(j).getElement(0)) = True) Or (Double.IsInfinity(beta(j).getElement(0)) = True) Then
                    blk.changeNummeric = False
                    If Sprache = True Then
                        Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Das Gleichgewichtssystem ist nicht gefunden!" & vbNewLine)
                    Else
                        Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The equilibrium system is not found!" & vbNewLine)
                    End If
                    Exit Do
                End If

                ' The stiffnesses are updated from this pass's displacements and forces. The loop
                ' relies on these calls to clear blk.changeKa, changeQb and changeKl once nothing
                ' changes.
                ZustandA = SteifigkeitVector.getKa(u(j), ZustandA, fu(j), blk.changeKa, KolkFaktorVector, PileShaftRestVector, FuSwitchList, j)
                ZustandB = SteifigkeitVector.getQb(u(j), ZustandB, fqb(j), blk.changeQb, j)
                ZustandG = SteifigkeitVector.getKl(BodKofi, pfki, y(j), ZustandG, fy(j), blk.changeKl, KolkFaktorVector, VerEffStressVector, CukVector, EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector, EphkSwitchList, leFederVector, SFpyTotal(j), tolerance)

                s(j) += 1

                ' The previous value is captured before the thick-pile factors are recomputed. Any
                ' change to DrehenTiefe1ZY0 during that recompute keeps the loop condition true.
                FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0
                If thiek = True Then
                    SFpyBend(j) = FaktorThieken.getSFpyBend(y(j), TiefeZVector)
                    SFpyTotal(j) = FaktorThieken.getSFpyTotal(SFpyTip, SFpyBend(j))
                End If

            Loop

            cal_ende = Date.Now
            cal_time = cal_ende - cal_start

            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "----------------------------------------------------------------" & vbNewLine)
            If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "V" & Chr(198) & " = " & Vload(j).ToString & " [kN]" & vbNewLine)
            End If
            If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" & Chr(198) & " = " & Hload(j).ToString & " [kN]" & vbNewLine)
            End If
            If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "M" & Chr(198) & " = " & verdrehungM(j).ToString & " [kNm]" & vbNewLine)
            End If
            If Sprache = True Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Iterationen =  " & s(j).ToString & " --> Rechenzeit = " & Math.Round(cal_time.TotalSeconds, 2).ToString & " [s]" & vbNewLine)
            Else
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Iterations =  " & s(j).ToString & " --> Calculating time = " & Math.Round(cal_time.TotalSeconds, 2).ToString & " [s]" & vbNewLine)

            End If

            ' The head displacement limit is tested first, so when it is exceeded the
            ' non-convergence message is not written. A NaN head value never passes this test,
            ' because comparisons with NaN are False.
            If MaxKopfverschiebung = True AndAlso (Math.Abs(u(j).getElement(0)) > kopfverschiebung Or Math.Abs(y(j).getElement(0)) > kopfverschiebung) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Die maximale Kopfverschiebung ist überschritten!" & vbNewLine)
                Else
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The maximum deflection is exceeded!" & vbNewLine)
                End If
            ElseIf s(j) >= Iteration Or blk.changeNummeric = False Then
                If Sprache = True Then
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Das Gleichgewichtssystem ist nicht gefunden!" & vbNewLine)
                Else
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The equilibrium system is not found!" & vbNewLine)
                End If
            End If

            ' Each getVector call appends exactly one entry for case j, so the lists stay aligned
            ' only because the flags tested here do not change between load cases.
            If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True Then
                getVectorBodenReaktionAxial(fu(j), j)
            End If

            If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.TZKurven = True Then
                getVectorUDTZKurven(u(j), j)
            End If

            If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.QZKurven = True Then
                getVectorUDQZKurven(u(j), j)
            End If

            If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Then
                getVectorBodenReaktionLateral(fy(j), j)
            End If


            ' Receives the displacements from the last solve, but the spring vectors from the
            ' stiffness update that followed it. If no pass ran, ZustandE is still the zero
            ' vector.
            getVectorSchnittgrößen(ZustandE, ZustandG, ZustandA, ZustandB, j)


        Next


    End Sub


    ''' <summary>
    ''' Builds the global load vector for case j, with three entries per node. The head carries V, H
    ''' and M at indices 0, 1 and 2. When axial deformation is active, each node's axial entry 3i
    ''' also gets its pile dead load, plus the plug dead load when V is negative. For example, with
    ''' V = −500 at the head, F(0) = −500 + dead(0) + plug(0), and F(3) = dead(1) + plug(1). If
    ''' neither axial nor lateral deformation is set, all entries are left as created.
    ''' </summary>
    Public Function getF(ByVal j As Integer) As Vector
        Dim BodKofi = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim F As New Vector(BodKofi(0).Count * 3)

        Dim Axil As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateral As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung

        If Axil = True And lateral = False Then
            Dim VLast As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(j)
            F.setElement(VLast, 0)
            F.setElement(0, 1)
            F.setElement(0, 2)

            ' The sign of the head load alone decides whether the plug weight is added at every
            ' node.
            If Axil = True AndAlso VLast < 0 Then
                For i = 0 To BodKofi(0).Count - 1
                    F.setElement(PileDeadLoadVector.getElement(i) + PilePlugDeadLoadVector.getElement(i) + F.getElement(i * 3), i * 3)
                Next
            ElseIf Axil = True Then
                For i = 0 To BodKofi(0).Count - 1
                    F.setElement(PileDeadLoadVector.getElement(i) + F.getElement(i * 3), i * 3)
                Next
            End If

        ElseIf lateral = True And Axil = False Then
            Dim HLast As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload(j)
            Dim mLast As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload(j)

            ' Pure lateral case: no dead loads are added, and only the head lateral force and
            ' moment are set.
            F.setElement(0, 0)
            F.setElement(HLast, 1)
            F.setElement(mLast, 2)

        ElseIf Axil = True And lateral = True Then
            Dim VLast As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(j)
            Dim HLast As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload(j)
            Dim mLast As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload(j)

            F.setElement(VLast, 0)
            F.setElement(HLast, 1)
            F.setElement(mLast, 2)

            If Axil = True AndAlso VLast < 0 Then
                For i = 0 To BodKofi(0).Count - 1
                    F.setElement(PileDeadLoadVector.getElement(i) + PilePlugDeadLoadVector.getElement(i) + F.getElement(i * 3), i * 3)
                Next
            ElseIf Axil = True Then
                For i = 0 To BodKofi(0).Count - 1
                    F.setElement(PileDeadLoadVector.getElement(i) + F.getElement(i * 3), i * 3)
                Next
            End If

        End If

        Return F

    End Function

    ''' <summary>
    ''' Converts axial spring forces into friction per shaft area for case j, negating the sign.
    ''' Plugged piles, methods 8–11, and unplugged piles with inner friction under V ≥ 0 use the
    ''' outer area only. Other unplugged nodes split the force between the outer and inner areas. If
    ''' axialesTragverhalten is neither "Plugged" nor "Unplugged", the f vectors stay as created.
    ''' </summary>
    Public Sub getVectorBodenReaktionAxial(ByVal fu As Vector, ByVal j As Integer)
        f_akt.Add(New Vector(fu.length))
        f_ult.Add(New Vector(fu.length))
        f_res.Add(New Vector(fu.length))
        f_mass.Add(New Vector(fu.length))

        Dim ART = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit
        Dim blo As Berechnung = Input.PROJEKTNEW.Berechnung
        Dim MethodeVector = Input.PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.MethodeAxialVector
        ' The ultimate shaft resistance list is indexed by load case, so it must hold at least j +
        ' 1 entries.
        Dim pfk = Input.PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.PileShaftResistance(j)

        Dim factorPlug, factorUnplug As Double

        For i = 0 To f_akt(j).length - 1

            ' The two weights sum to 1, with k = AbminderungFaktorInOut. For A0 = 2, Ai = 1.5, k =
            ' 0.5 and fu = 100, the weights are 2/2.75 and 0.75/2.75. The split result is
            ' −(0.727·50 + 0.273·66.7) ≈ −54.5, which equals −fu·(1 + k)/(A0 + k·Ai).
            factorUnplug = (FlaecheUmfang0Vector.getElement(i) / (FlaecheUmfang0Vector.getElement(i) + AbminderungFaktorInOutVector.getElement(i) * FlaecheUmfangiVector.getElement(i)))
            factorPlug = (AbminderungFaktorInOutVector.getElement(i) * FlaecheUmfangiVector.getElement(i) / (FlaecheUmfang0Vector.getElement(i) + AbminderungFaktorInOutVector.getElement(i) * FlaecheUmfangiVector.getElement(i)))

            ' The branches under "Plugged" compute identical outer-area values, whatever the inner
            ' friction and the load sign.
            If ART.axialesTragverhalten = "Plugged" Then 'Plugged
                If ART.innereMantelreibung = True Then 'Plugged
                    If Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(j) >= 0 Then  'Plugged
                        f_akt(j).setElement(-fu.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                        f_ult(j).setElement(-pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                        f_res(j).setElement(-PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                    Else
                        f_akt(j).setElement(-fu.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                        f_ult(j).setElement(-pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                        f_res(j).setElement(-PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                    End If 'Plugged

                ElseIf ART.innereMantelreibung = False Then 'Plugged
                    If Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(j) >= 0 Then  'Plugged
                        f_akt(j).setElement(-fu.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                        f_ult(j).setElement(-pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                        f_res(j).setElement(-PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                    Else
                        f_akt(j).setElement(-fu.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                        f_ult(j).setElement(-pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                        f_res(j).setElement(-PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                    End If 'Plugged
                End If

            ElseIf ART.axialesTragverhalten = "Unplugged" Then 'Unplugged
                If ART.innereMantelreibung = True Then 'Unplugged
                    If Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(j) >= 0 Then  'Unplugged
                        f_akt(j).setElement(-fu.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                        f_ult(j).setElement(-pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                        f_res(j).setElement(-PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                    Else

                        ' Methods 8–11 always use the outer area. For other methods with inner
                        ' friction, only a negative V triggers the split.
                        If MethodeVector.getElement(i) = 8 Or MethodeVector.getElement(i) = 9 Or MethodeVector.getElement(i) = 10 Or MethodeVector.getElement(i) = 11 Then
                            f_akt(j).setElement(-fu.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                            f_ult(j).setElement(-pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                            f_res(j).setElement(-PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)

                        Else
                            f_akt(j).setElement(-factorUnplug * fu.getElement(i) / FlaecheUmfang0Vector.getElement(i) - factorPlug * fu.getElement(i) / FlaecheUmfangiVector.getElement(i), i)
                            f_ult(j).setElement(-factorUnplug * pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i) - factorPlug * pfk.getElement(i) / FlaecheUmfangiVector.getElement(i), i)
                            f_res(j).setElement(-factorUnplug * PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i) - factorPlug * PileShaftRestVector.getElement(i) / FlaecheUmfangiVector.getElement(i), i)

                        End If

                    End If

                ElseIf ART.innereMantelreibung = False Then 'Unplugged

                    ' Without inner friction, the load sign makes no difference: the choice
                    ' depends only on the method code.
                    If Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(j) >= 0 Then  'Unplugged
                        If MethodeVector.getElement(i) = 8 Or MethodeVector.getElement(i) = 9 Or MethodeVector.getElement(i) = 10 Or MethodeVector.getElement(i) = 11 Then
                            f_akt(j).setElement(-fu.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                            f_ult(j).setElement(-pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                            f_res(j).setElement(-PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)

                        Else
                            f_akt(j).setElement(-factorUnplug * fu.getElement(i) / FlaecheUmfang0Vector.getElement(i) - factorPlug * fu.getElement(i) / FlaecheUmfangiVector.getElement(i), i)
                            f_ult(j).setElement(-factorUnplug * pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i) - factorPlug * pfk.getElement(i) / FlaecheUmfangiVector.getElement(i), i)
                            f_res(j).setElement(-factorUnplug * PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i) - factorPlug * PileShaftRestVector.getElement(i) / FlaecheUmfangiVector.getElement(i), i)
                        End If

                    Else
                        If MethodeVector.getElement(i) = 8 Or MethodeVector.getElement(i) = 9 Or MethodeVector.getElement(i) = 10 Or MethodeVector.getElement(i) = 11 Then
                            f_akt(j).setElement(-fu.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                            f_ult(j).setElement(-pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)
                            f_res(j).setElement(-PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i), i)

                        Else
                            f_akt(j).setElement(-factorUnplug * fu.getElement(i) / FlaecheUmfang0Vector.getElement(i) - factorPlug * fu.getElement(i) / FlaecheUmfangiVector.getElement(i), i)
                            f_ult(j).setElement(-factorUnplug * pfk.getElement(i) / FlaecheUmfang0Vector.getElement(i) - factorPlug * pfk.getElement(i) / FlaecheUmfangiVector.getElement(i), i)
                            f_res(j).setElement(-factorUnplug * PileShaftRestVector.getElement(i) / FlaecheUmfang0Vector.getElement(i) - factorPlug * PileShaftRestVector.getElement(i) / FlaecheUmfangiVector.getElement(i), i)
                        End If

                    End If

                End If
            End If 'Unplugged

            ' Nodes flagged "fu" report the ultimate value, and all others report the current
            ' mobilised value.
            If FuSwitchList(i) = "fu" Then
                f_mass(j).setElement(f_ult(j).getElement(i), i)
            Else
                f_mass(j).setElement(f_akt(j).getElement(i), i)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Starts from a copy of u. Only nodes with method code 12 or 13 are divided by pfki(4); the
    ''' rest keep the raw displacement, because the Then branch is empty.
    ''' </summary>
    Public Sub getVectorUDTZKurven(ByVal u As Vector, ByVal j As Integer)
        Dim pfki = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim MethodeVector = Input.PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.MethodeAxialVector
        Dim UD = pfki(4)

        uDTZKurven.Add(New Vector(u.length))
        uDTZKurven(j).replaceVector(u)

        For i = 0 To uDTZKurven(j).length - 1
            If Not MethodeVector.getElement(i) = 12 And Not MethodeVector.getElement(i) = 13 Then
            Else
                uDTZKurven(j).setElement(u.getElement(i) / UD.getElement(i), i)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Every node's displacement is divided by the matching entry of pfki(4), with no test of the
    ''' method code.
    ''' </summary>
    Public Sub getVectorUDQZKurven(ByVal u As Vector, ByVal j As Integer)
        Dim pfki = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim blk = Input.PROJEKTNEW.Berechnung
        Dim UD = pfki(4)

        uDQZKurven.Add(New Vector(u.length))
        uDQZKurven(j).replaceVector(u)

        For i = 0 To uDQZKurven(j).length - 1

            uDQZKurven(j).setElement(u.getElement(i) / UD.getElement(i), i)

        Next
    End Sub

    ''' <summary>
    ''' The lateral spring force is turned into a reaction per length by dividing by the spring
    ''' length and negating. For example, fy = −30 over leFeder = 0.5 gives p_akt = 60. Nodes
    ''' flagged "pu" in EphkSwitchList report Pu·CF instead.
    ''' </summary>
    Public Sub getVectorBodenReaktionLateral(ByVal fy As Vector, ByVal j As Integer)
        p_akt.Add(New Vector(fy.length))
        p_ult.Add(New Vector(fy.length))
        p_res.Add(New Vector(fy.length))
        p_mass.Add(New Vector(fy.length))

        For i = 0 To p_akt(j).length - 1

            p_akt(j).setElement(-fy.getElement(i) / leFederVector.getElement(i), i)
            p_ult(j).setElement(PilePuVector.getElement(i) * PilePuCFVector.getElement(i), i)
            p_res(j).setElement(PilePRestVector.getElement(i), i)

            If EphkSwitchList(i) = "pu" Then
                p_mass(j).setElement(p_ult(j).getElement(i), i)
            Else
                p_mass(j).setElement(p_akt(j).getElement(i), i)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Parameter i is the load case and loop variable j is the element, the reverse of their roles
    ''' elsewhere. Each element's stiffness, springs included, multiplies its six local
    ''' displacements to give the element end-force vector.
    ''' </summary>
    Public Sub getVectorSchnittgrößen(ByVal erg_all_elem As Vector, ByVal kl As Vector, ByVal ka As Vector, ByVal qb As Vector, ByVal i As Integer)
        Dim Balken_modelle As Integer = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim axial As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim erg_elem As Vector
        Dim K_0 As Matrix

        Dim VLast As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(i)

        ' Loops over the element lengths; EA, EI and GA must hold at least as many entries as
        ' leVector.
        For j = 0 To leVector.Count - 1

            If Balken_modelle = 0 Then
                'Rotationssteifigkeit
                K_0 = Balkenmodelle.getKelem6X6(EA(j), EI(j), leVector.getElement(j), kl, ka, qb, j)

            Else
                'Scherverformung
                K_0 = Balkenmodelle.getKelemT6X6(EA(j), EI(j), GA(j), leVector.getElement(j), kl, ka, qb, j)

            End If

            erg_elem = FiniteElemente.getErgElem6X6(j, erg_all_elem)
            ' Writes into the vector created by getElemList6X6 for this case, so getVerschiebung
            ' must have appended elemList(i) first.
            elemList(i)(j).replaceVector(K_0.multVector(erg_elem))
            ' Negating entries 0, 4 and 5 flips the sign of those three components of the element
            ' result.
            elemList(i)(j).setElement(elemList(i)(j).getElement(0) * -1, 0)
            elemList(i)(j).setElement(elemList(i)(j).getElement(4) * -1, 4)
            elemList(i)(j).setElement(elemList(i)(j).getElement(5) * -1, 5)
        Next


    End Sub

End Class
