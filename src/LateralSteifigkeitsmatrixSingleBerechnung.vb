<Serializable()> _
Public Class LateralSteifigkeitsmatrixSingleBerechnung

    '--EingangBetrag
    Public VerEffStressVector As Vector '$beide
    Public KolkFaktorVector As Vector   '$beide
    Public TiefeZVector As Vector   '$beide
    Public CukVector As Vector  '$beide
    Public EsVector As Vector   '$beide
    Public G0Vector As Vector   '$beide
    Public PilePuVector As Vector   '$beide
    Public PilePuCFVector As Vector '$beide
    Public PilePRestVector As Vector    '$beide
    Public EphkSwitchList As List(Of String)    '$beide
    Public EA As List(Of Double)    '$beide
    Public EI As List(Of Double)    '$beide
    Public GA As List(Of Double)    '$beide
    Public leVector As Vector   '$beide
    Public leFederVector As Vector  '$beide
    Public y As Vector  '$beide
    Public beta As Vector   '$beide
    Public fy As Vector '$beide
    ''' <summary>
    ''' Per-step histories, one entry per pass of the step loop, so index i always belongs to step
    ''' i. H lists hold head force at index 0 and moment at index 1; Uy lists hold head deflection
    ''' at index 0 and rotation at index 1.
    ''' </summary>
    Public H1M1 As List(Of Vector)
    Public Uy1θ1 As List(Of Vector)
    Public H2M2 As List(Of Vector)
    Public Uy2θ2 As List(Of Vector)
    Public ΔHM21 As List(Of Vector)
    Public ΔUyθ21 As List(Of Vector)
    Public H1M1Korr As List(Of Vector)
    Public H3M3 As List(Of Vector)
    Public H4M4 As List(Of Vector)
    Public H3M3Korr As List(Of Vector)
    Public H4M4Korr As List(Of Vector)
    ''' <summary>
    ''' Finite-difference head stiffness for each step, built from H1M1Korr, H3M3, H4M4 and their
    ''' Korr counterparts divided by ΔUyθ21.
    ''' </summary>
    Public KMatrix As List(Of Matrix)
    Public H5M5 As List(Of Vector)
    Public Uy5θ5 As List(Of Vector)
    ''' <summary>
    ''' Step-to-step change in midpoint displacement, the force change predicted from it with the
    ''' previous step's KMatrix, and running sums of both; entries at index 0 are never filled.
    ''' </summary>
    Public ΔUy5θ5Dis As List(Of Vector)
    Public ΔHM51Be As List(Of Vector)
    Public SumΔUyθ55Dis As List(Of Vector)
    Public SumΔHM51Be As List(Of Vector)
    ''' <summary>
    ''' Current head load vector; the displacement-controlled solvers overwrite it on every pass,
    ''' and getSteifigkeitsmatrix reads it straight after each of those calls to get the head forces
    ''' they found.
    ''' </summary>
    Public f As Vector
    ''' <summary>
    ''' Shared by all solvers and reset at the start of each solver that uses them, so they only
    ''' hold the most recent run's values.
    ''' </summary>
    Public SFpyBend As Vector
    ''' <summary>
    ''' One correction vector per solver. SFpyTotal1 and SFpyTotal2 must still hold the results of
    ''' the two load runs when the displacement runs seed their own vectors from them.
    ''' </summary>
    Public SFpyTip As Vector
    Public SFpyTotal1 As Vector
    Public SFpyTotal2 As Vector
    Public SFpyTotal1Korr As Vector
    Public SFpyTotal3 As Vector
    Public SFpyTotal4 As Vector
    Public SFpyTotal3Korr As Vector
    Public SFpyTotal4Korr As Vector
    Public SFpyTotal5 As Vector
    ''' <summary>
    ''' s1 to s8 hold the pass counts returned by the eight solves of the current step; a value
    ''' equal to anzahlIteration means that solve hit the cap.
    ''' </summary>
    Public s1, s2, s3, s4, s5, s6, s7, s8, Count As Integer
    Public Tolerance As Double
    ''' <summary>
    ''' Timing of a single step, covering all eight solves; reset at the top of each pass.
    ''' </summary>
    Public cal_start As DateTime = Nothing
    Public cal_ende As DateTime = Nothing
    Public cal_time As TimeSpan = Nothing


    ''' <summary>
    ''' Resets every history list and Count before the input vectors are loaded, so a second call on
    ''' the same instance starts with an empty history.
    ''' </summary>
    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)
        Dim aktBerechnung As Berechnung
        aktBerechnung = PROJEKTNEW.Berechnung

        ' 1e-10 is passed to getKl and also bounds the change in FaktorThieken.DrehenTiefe1ZY0
        ' inside the load-controlled loops.
        Tolerance = 0.0000000001

        H1M1 = New List(Of Vector)
        Uy1θ1 = New List(Of Vector)
        H2M2 = New List(Of Vector)
        Uy2θ2 = New List(Of Vector)
        ΔHM21 = New List(Of Vector)
        ΔUyθ21 = New List(Of Vector)
        H1M1Korr = New List(Of Vector)
        H3M3 = New List(Of Vector)
        H4M4 = New List(Of Vector)
        H3M3Korr = New List(Of Vector)
        H4M4Korr = New List(Of Vector)
        KMatrix = New List(Of Matrix)
        H5M5 = New List(Of Vector)
        Uy5θ5 = New List(Of Vector)
        ΔUy5θ5Dis = New List(Of Vector)
        ΔHM51Be = New List(Of Vector)
        SumΔUyθ55Dis = New List(Of Vector)
        SumΔHM51Be = New List(Of Vector)

        ' aktBerechnung is the same object as PROJEKTNEW.Berechnung, so the next two lines read
        ' the value stored here and must stay after this assignment.
        aktBerechnung.SigmaVertikalKolkung = SigmaVertikalKolkung.getSigmaVertikalKolkungVerformung
        VerEffStressVector = SigmaVertikalKolkung.getSigmavVector(PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        KolkFaktorVector = SigmaVertikalKolkung.getKolkFaktorVector(PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        TiefeZVector = DiscretizationVerformung.getTiefeZVector
        CukVector = DiscretizationVerformung.getCukVector
        ' Es, G0 and Pu are derived from the effective vertical stress, so VerEffStressVector has
        ' to be filled before these calls.
        EsVector = DiscretizationVerformung.getEsVector(VerEffStressVector)
        G0Vector = DiscretizationVerformung.getG0Vector(VerEffStressVector)
        PilePuVector = DiscretizationVerformung.getPilePuVector(VerEffStressVector, CukVector)
        PilePuCFVector = DiscretizationVerformung.get_Blank
        PilePRestVector = DiscretizationVerformung.get_Blank
        EphkSwitchList = DiscretizationVerformung.getEphkSwitch_Blank
        EA = FiniteElemente.getEA
        EI = FiniteElemente.getEI
        GA = FiniteElemente.getGA
        leVector = DiscretizationVerformung.getleVector
        leFederVector = FiniteElemente.getleFeder(leVector)
        ' Count must start at 0 because each list is indexed by Count right after its Add; list
        ' length and Count + 1 stay equal during a pass.
        Count = 0

        getSteifigkeitsmatrix(EingabeForm)

    End Sub

    ''' <summary>
    ''' Runs one load step per pass and stops at the first step that fails, then trims the lists so
    ''' only completed steps remain and Count points to the last of them.
    ''' </summary>
    Sub getSteifigkeitsmatrix(ByVal EingabeForm As ProjektMaske)
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        ' The solver loops cap their pass count at anzahlIteration; a returned count of exactly
        ' that value is treated below as failure to converge.
        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim aktBerechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim MaxKopfverschiebung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.MaxKopfverschiebung
        Dim Kopfverschiebung As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kopfverschiebung
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' The bound is far above the Integer range of Count, so in practice the loop ends only
        ' through the Exit While below.
        While Count <= 100000000000

            cal_start = DateTime.Now
            ' Reset each step. A solver that meets a non-finite deflection or rotation sets it
            ' False, and so does the first-run head-deflection check below. Every later solver
            ' loop then fails its entry test at once and returns its starting count of 0.
            aktBerechnung.changeNummeric = True

            H1M1.Add(New Vector(2))
            Uy1θ1.Add(New Vector(2))
            ' changeKl is raised before every solve so that solve's loop is entered. Kl0 is
            ' rebuilt from the inputs each time, so each solve starts from the initial spring
            ' stiffnesses and not from the previous solve's final kl.
            aktBerechnung.changeKl = True
            f = getFOption1(Count)
            Dim Kl0 As Vector = SteifigkeitVector.getKl0(BodenKennWerte, PfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            ' s1 is the pass count; as a side effect y, beta and SFpyTotal1 now hold the converged
            ' state for load f.
            s1 = LastgesteurteBerechnungMitFaktor1(f, Kl0)
            ' Only applies when the limit is switched on; clearing changeNummeric here makes the
            ' rest of this step skip its iterations and ends the step loop after output.
            If MaxKopfverschiebung AndAlso Math.Abs(y.getElement(0)) > Kopfverschiebung Then
                aktBerechnung.changeNummeric = False
            End If
            ' Stores the applied head load together with the resulting head deflection y(0) and
            ' head rotation beta(0).
            H1M1(Count).setElement(f.getElement(0), 0)
            H1M1(Count).setElement(f.getElement(1), 1)
            Uy1θ1(Count).setElement(y.getElement(0), 0)
            Uy1θ1(Count).setElement(beta.getElement(0), 1)

            H2M2.Add(New Vector(2))
            Uy2θ2.Add(New Vector(2))
            aktBerechnung.changeKl = True
            ' Same load as step Count plus Inkrement / 1000000, so the two runs differ by a tiny
            ' load step whose response gives the displacement perturbation below.
            f = getFOption1Delta(Count)
            Kl0 = SteifigkeitVector.getKl0(BodenKennWerte, PfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            ' Runs with its own SFpyTotal2, which the two displacement runs seeded from the nudged
            ' state read later in this pass.
            s2 = LastgesteurteBerechnungMitFaktor2(f, Kl0)
            H2M2(Count).setElement(f.getElement(0), 0)
            H2M2(Count).setElement(f.getElement(1), 1)
            Uy2θ2(Count).setElement(y.getElement(0), 0)
            Uy2θ2(Count).setElement(beta.getElement(0), 1)

            ΔHM21.Add(New Vector(2))
            ΔHM21(Count).setElement(H2M2(Count).getElement(0) - H1M1(Count).getElement(0), 0)
            ΔHM21(Count).setElement(H2M2(Count).getElement(1) - H1M1(Count).getElement(1), 1)
            ΔUyθ21.Add(New Vector(2))
            ΔUyθ21(Count).setElement(Uy2θ2(Count).getElement(0) - Uy1θ1(Count).getElement(0), 0)
            ΔUyθ21(Count).setElement(Uy2θ2(Count).getElement(1) - Uy1θ1(Count).getElement(1), 1)

            ' The preceding block stores in ΔUyθ21 the deflection and rotation changes caused by
            ' the load nudge; these are the divisors of every KMatrix entry, and a zero change
            ' gives an infinite or NaN entry because Double division does not throw.
            H1M1Korr.Add(New Vector(2))
            aktBerechnung.changeKl = True
            Kl0 = SteifigkeitVector.getKl0(BodenKennWerte, PfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            ' Displacement-controlled solve at exactly (Uy1, θ1). Its head forces, read from the
            ' field f, form the reference that all four KMatrix entries are differenced against.
            s3 = VerschiebungsgesteurteBerechnungMitFaktor1(Uy1θ1(Count).getElement(0), Uy1θ1(Count).getElement(1), Kl0)
            ' f is the field written inside the displacement-controlled solver, not the load
            ' vector from getFOption1Delta.
            H1M1Korr(Count).setElement(f.getElement(0), 0)
            H1M1Korr(Count).setElement(f.getElement(1), 1)

            H3M3.Add(New Vector(2))
            aktBerechnung.changeKl = True
            Kl0 = SteifigkeitVector.getKl0(BodenKennWerte, PfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            ' Deflection taken from the nudged run, rotation from the base run, so only deflection
            ' differs from the reference; it is seeded with SFpyTotal2.
            s4 = VerschiebungsgesteurteBerechnungFaktor3(Uy2θ2(Count).getElement(0), Uy1θ1(Count).getElement(1), Kl0)
            H3M3(Count).setElement(f.getElement(0), 0)
            H3M3(Count).setElement(f.getElement(1), 1)

            H4M4.Add(New Vector(2))
            aktBerechnung.changeKl = True
            Kl0 = SteifigkeitVector.getKl0(BodenKennWerte, PfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            ' Deflection from the base run, rotation from the nudged run, so only rotation
            ' differs; it is seeded with SFpyTotal1.
            s5 = VerschiebungsgesteurteBerechnungFaktor4(Uy1θ1(Count).getElement(0), Uy2θ2(Count).getElement(1), Kl0)
            H4M4(Count).setElement(f.getElement(0), 0)
            H4M4(Count).setElement(f.getElement(1), 1)

            H3M3Korr.Add(New Vector(2))
            aktBerechnung.changeKl = True
            Kl0 = SteifigkeitVector.getKl0(BodenKennWerte, PfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            ' Same displacements as the Faktor3 call but seeded with SFpyTotal1; only its moment
            ' component is used in KMatrix.
            s6 = VerschiebungsgesteurteBerechnungFaktor3Korr(Uy2θ2(Count).getElement(0), Uy1θ1(Count).getElement(1), Kl0)
            H3M3Korr(Count).setElement(f.getElement(0), 0)
            H3M3Korr(Count).setElement(f.getElement(1), 1)

            H4M4Korr.Add(New Vector(2))
            aktBerechnung.changeKl = True
            Kl0 = SteifigkeitVector.getKl0(BodenKennWerte, PfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            ' Same displacements as the Faktor4 call but seeded with SFpyTotal2; only its moment
            ' component is used in KMatrix.
            s7 = VerschiebungsgesteurteBerechnungFaktor4Korr(Uy1θ1(Count).getElement(0), Uy2θ2(Count).getElement(1), Kl0)
            H4M4Korr(Count).setElement(f.getElement(0), 0)
            H4M4Korr(Count).setElement(f.getElement(1), 1)

            KMatrix.Add(New Matrix(2))
            ' Secant entries: force change over displacement change. Example: H3M3 force 100.5,
            ' H1M1Korr force 100.0 and deflection change 0.001 give 500 at (0,0).
            KMatrix(Count).setElement((H3M3(Count).getElement(0) - H1M1Korr(Count).getElement(0)) / ΔUyθ21(Count).getElement(0), 0, 0)
            KMatrix(Count).setElement((H4M4(Count).getElement(0) - H1M1Korr(Count).getElement(0)) / ΔUyθ21(Count).getElement(1), 1, 0)
            KMatrix(Count).setElement((H3M3Korr(Count).getElement(1) - H1M1Korr(Count).getElement(1)) / ΔUyθ21(Count).getElement(0), 0, 1)
            KMatrix(Count).setElement((H4M4Korr(Count).getElement(1) - H1M1Korr(Count).getElement(1)) / ΔUyθ21(Count).getElement(1), 1, 1)


            H5M5.Add(New Vector(2))
            Uy5θ5.Add(New Vector(2))
            aktBerechnung.changeKl = True
            ' Midpoint between the previous and current step loads; with Anfangskraft 10 and
            ' Inkrement 5, step 3 loads 27.5, between 25 and 30.
            f = getFOption2(Count)
            Kl0 = SteifigkeitVector.getKl0(BodenKennWerte, PfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)
            s8 = LastgesteurteBerechnungMitFaktor5(f, Kl0)
            H5M5(Count).setElement(f.getElement(0), 0)
            H5M5(Count).setElement(f.getElement(1), 1)
            Uy5θ5(Count).setElement(y.getElement(0), 0)
            Uy5θ5(Count).setElement(beta.getElement(0), 1)

            ΔHM51Be.Add(New Vector(2))
            ΔUy5θ5Dis.Add(New Vector(2))
            SumΔHM51Be.Add(New Vector(2))
            SumΔUyθ55Dis.Add(New Vector(2))

            ' Step 0 has no previous midpoint run, so its difference and sum vectors stay as
            ' created.
            If Count <> 0 Then
                ΔUy5θ5Dis(Count).setElement(Uy5θ5(Count).getElement(0) - Uy5θ5(Count - 1).getElement(0), 0)
                ΔUy5θ5Dis(Count).setElement(Uy5θ5(Count).getElement(1) - Uy5θ5(Count - 1).getElement(1), 1)
                ΔHM51Be(Count) = KMatrix(Count - 1).multVector(ΔUy5θ5Dis(Count))
                ' Step 1 starts the running sums because step 0 holds no difference values.
                If Count = 1 Then
                    SumΔHM51Be(Count).setElement(ΔHM51Be(Count).getElement(0), 0)
                    SumΔHM51Be(Count).setElement(ΔHM51Be(Count).getElement(1), 1)
                    SumΔUyθ55Dis(Count).setElement(ΔUy5θ5Dis(Count).getElement(0), 0)
                    SumΔUyθ55Dis(Count).setElement(ΔUy5θ5Dis(Count).getElement(1), 1)
                Else
                    ' Later steps add the new increment to the previous sum, so SumΔHM51Be(n) is
                    ' the total predicted force change from step 1 through step n.
                    SumΔHM51Be(Count).setElement(SumΔHM51Be(Count - 1).getElement(0) + ΔHM51Be(Count).getElement(0), 0)
                    SumΔHM51Be(Count).setElement(SumΔHM51Be(Count - 1).getElement(1) + ΔHM51Be(Count).getElement(1), 1)
                    SumΔUyθ55Dis(Count).setElement(SumΔUyθ55Dis(Count - 1).getElement(0) + ΔUy5θ5Dis(Count).getElement(0), 0)
                    SumΔUyθ55Dis(Count).setElement(SumΔUyθ55Dis(Count - 1).getElement(1) + ΔUy5θ5Dis(Count).getElement(1), 1)
                End If
            End If

            cal_ende = DateTime.Now
            cal_time = cal_ende - cal_start

            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "----------------------------------------------------------------" & vbNewLine)
            ' Steps are shown starting at 1.
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "No. " & (Count + 1).ToString & vbNewLine)
            ' Sprache True selects German text, False English; both branches print the same
            ' values.
            If Sprache Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" & Chr(198) & " = " & H1M1(Count).getElement(0).ToString & " [kN]; M" & Chr(198) & " = " & H1M1(Count).getElement(1).ToString & " [kNm] --> Iterationen =  " & s1.ToString & vbNewLine)
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" & Chr(198) & "+ΔH" & Chr(198) & " = " & H2M2(Count).getElement(0).ToString & " [kN]; M" & Chr(198) & "+ΔM" & Chr(198) & " = " & H2M2(Count).getElement(1).ToString & " [kNm] --> Iterationen =  " & s2.ToString & vbNewLine)
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Rechenzeit = " & Math.Round(cal_time.TotalSeconds, 2).ToString & " [s]" & vbNewLine)
            Else
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" & Chr(198) & " = " & H1M1(Count).getElement(0).ToString & " [kN]; M" & Chr(198) & " = " & H1M1(Count).getElement(1).ToString & " [kNm] --> Iterations =  " & s1.ToString & vbNewLine)
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" & Chr(198) & "+ΔH" & Chr(198) & " = " & H2M2(Count).getElement(0).ToString & " [kN]; M" & Chr(198) & "+ΔM" & Chr(198) & " = " & H2M2(Count).getElement(1).ToString & " [kNm] --> Iterations =  " & s2.ToString & vbNewLine)
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Calculating time = " & Math.Round(cal_time.TotalSeconds, 2).ToString & " [s]" & vbNewLine)
            End If

            ' The last list entries are this step's values, since Count has not been increased
            ' yet.
            If MaxKopfverschiebung AndAlso (Math.Abs(Uy1θ1(Uy1θ1.Count - 1).getElement(0)) > Kopfverschiebung Or Math.Abs(Uy2θ2(Uy2θ2.Count - 1).getElement(0)) > Kopfverschiebung) Then
                If Sprache Then
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Die maximale Kopfverschiebung ist überschritten!" & vbNewLine)
                Else
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The maximum deflection is exceeded!" & vbNewLine)
                End If
            ElseIf s1 > anzahlIteration - 1 Or s2 > anzahlIteration - 1 Or s3 > anzahlIteration - 1 Or s4 > anzahlIteration - 1 Or s5 > anzahlIteration - 1 Or s6 > anzahlIteration - 1 Or s7 > anzahlIteration - 1 Or s8 > anzahlIteration - 1 Or aktBerechnung.changeNummeric = False Then
                If Sprache Then
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Das Gleichgewichtssystem ist nicht gefunden!" & vbNewLine)
                Else
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The equilibrium system is not found!" & vbNewLine)
                End If
            End If

            ' Count is increased before the exit test, so on exit it is one past the failing step
            ' until the correction after the loop.
            Count = Count + 1

            ' The continue test is the exact negation of the non-convergence test above; the empty
            ' Then branch just falls through to the next step.
            If aktBerechnung.changeNummeric = True And s1 <= anzahlIteration - 1 And s2 <= anzahlIteration - 1 And s3 <= anzahlIteration - 1 And s4 <= anzahlIteration - 1 And s5 <= anzahlIteration - 1 And s6 <= anzahlIteration - 1 And s7 <= anzahlIteration - 1 And s8 <= anzahlIteration - 1 Then

            Else
                Exit While
            End If

        End While

        ' Removes the failing step from every list and steps Count back to it. If the very first
        ' step fails, all lists end up empty and Count ends at -1.
        H1M1.RemoveAt(H1M1.Count - 1)
        Uy1θ1.RemoveAt(Uy1θ1.Count - 1)
        H2M2.RemoveAt(H2M2.Count - 1)
        Uy2θ2.RemoveAt(Uy2θ2.Count - 1)
        ΔHM21.RemoveAt(ΔHM21.Count - 1)
        ΔUyθ21.RemoveAt(ΔUyθ21.Count - 1)
        H1M1Korr.RemoveAt(H1M1Korr.Count - 1)
        H3M3.RemoveAt(H3M3.Count - 1)
        H4M4.RemoveAt(H4M4.Count - 1)
        H3M3Korr.RemoveAt(H3M3Korr.Count - 1)
        H4M4Korr.RemoveAt(H4M4Korr.Count - 1)
        KMatrix.RemoveAt(KMatrix.Count - 1)
        H5M5.RemoveAt(H5M5.Count - 1)
        Uy5θ5.RemoveAt(Uy5θ5.Count - 1)
        ΔUy5θ5Dis.RemoveAt(ΔUy5θ5Dis.Count - 1)
        ΔHM51Be.RemoveAt(ΔHM51Be.Count - 1)
        SumΔUyθ55Dis.RemoveAt(SumΔUyθ55Dis.Count - 1)
        SumΔHM51Be.RemoveAt(SumΔHM51Be.Count - 1)
        Count = Count - 1
    End Sub

    ''' <summary>
    ''' Solves for head deflection and rotation under a fixed head load f, updating kl on every
    ''' pass. It returns the number of finished passes; because kl is ByRef, the caller's vector
    ''' ends up holding the last stiffnesses.
    ''' </summary>
    Public Function LastgesteurteBerechnungMitFaktor1(ByRef f As Vector, ByRef kl As Vector, Optional ByVal s As Integer = 0) As Integer
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim aktBerechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim BalkenModellTyp As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim ThiekenExist As Boolean = PROJEKTNEW.Berechnung.ThiekenExist
        ' Element 4 of the pile data serves as the diameter vector for the tip factor.
        Dim Diametervektorp As Vector = PfahlKennwerte(4)

        ' SFpyTotal1 starts from get_One and changes only when ThiekenExist is set; its final
        ' value seeds the Faktor4 and Faktor3Korr runs.
        SFpyBend = DiscretizationVerformung.get_One
        SFpyTip = FaktorThieken.getSFpyTip(Me.TiefeZVector, Diametervektorp)
        SFpyTotal1 = DiscretizationVerformung.get_One

        ' Both are set to the deepest node depth, so the difference term is zero on entry and loop
        ' entry depends on the flags alone.
        FaktorThieken.DrehenTiefe1ZY0In = Me.TiefeZVector.getElement(Me.TiefeZVector.Count - 1)
        FaktorThieken.DrehenTiefe1ZY0 = Me.TiefeZVector.getElement(Me.TiefeZVector.Count - 1)

        ' Repeats while any change flag is set or the depth value moved, provided no numeric
        ' failure occurred and fewer than anzahlIteration passes ran; changeKl is passed into
        ' getKl each pass.
        Do While (aktBerechnung.changeKa Or aktBerechnung.changeQb Or aktBerechnung.changeKl Or Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > Tolerance) And aktBerechnung.changeNummeric = True And s <= anzahlIteration - 1
            Dim Kred4X4 As Matrix

            If BalkenModellTyp = 0 Then
                ' Model type 0 uses getKred4X4; every other value uses getKredT4X4, which also
                ' takes the shear stiffness GA.
                Kred4X4 = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, 0, Kopfeinspannung)
            Else
                Kred4X4 = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, 0, Kopfeinspannung)
            End If

            ' The matrix is inverted in place, so the product on the next line is the reduced
            ' displacement vector for load f.
            Kred4X4.invert()
            Dim Vred4X4 As Vector = Kred4X4.multVector(f)
            y = FiniteElemente.getY4X4(Vred4X4)
            beta = FiniteElemente.getBeta4X4(Vred4X4)
            Me.fy = FiniteElemente.getFy4X4(y, kl)

            ' Only the head values (index 0) are checked. A failure exits without incrementing s,
            ' so the returned count excludes the failed pass.
            If Double.IsNaN(y.getElement(0)) Or Double.IsInfinity(y.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            ElseIf Double.IsNaN(beta.getElement(0)) Or Double.IsInfinity(beta.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            Else
                ' New spring stiffnesses come from the current deflections and spring forces,
                ' scaled by this run's correction vector SFpyTotal1.
                kl = SteifigkeitVector.getKl(BodenKennWerte, PfahlKennwerte, y, kl, fy, aktBerechnung.changeKl, Me.KolkFaktorVector, Me.VerEffStressVector, Me.CukVector, Me.EsVector, Me.G0Vector, Me.PilePuVector, Me.PilePuCFVector, Me.PilePRestVector, Me.EphkSwitchList, Me.leFederVector, SFpyTotal1, Tolerance)

                ' Copies the current depth value before the Thieken update so the next loop test
                ' measures the change made in this pass only.
                FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0
                If ThiekenExist Then
                    Me.SFpyBend = FaktorThieken.getSFpyBend(y, Me.TiefeZVector)
                    Me.SFpyTotal1 = FaktorThieken.getSFpyTotal(Me.SFpyTip, Me.SFpyBend)
                End If
            End If
            s = s + 1
        Loop

        Return s

    End Function

    ''' <summary>
    ''' Same procedure as LastgesteurteBerechnungMitFaktor1 but with its own SFpyTotal2, used for
    ''' the nudged load; SFpyTotal2 later seeds the Faktor3 and Faktor4Korr runs.
    ''' </summary>
    Public Function LastgesteurteBerechnungMitFaktor2(ByRef f As Vector, ByRef kl As Vector, Optional ByVal s As Integer = 0) As Integer
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim aktBerechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim BalkenModellTyp As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim ThiekenExist As Boolean = PROJEKTNEW.Berechnung.ThiekenExist
        Dim Diametervektorp As Vector = PfahlKennwerte(4)

        SFpyBend = DiscretizationVerformung.get_One
        SFpyTip = FaktorThieken.getSFpyTip(Me.TiefeZVector, Diametervektorp)
        SFpyTotal2 = DiscretizationVerformung.get_One

        FaktorThieken.DrehenTiefe1ZY0In = Me.TiefeZVector.getElement(Me.TiefeZVector.Count - 1)
        FaktorThieken.DrehenTiefe1ZY0 = Me.TiefeZVector.getElement(Me.TiefeZVector.Count - 1)

        Do While (aktBerechnung.changeKa Or aktBerechnung.changeQb Or aktBerechnung.changeKl Or Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > Tolerance) And aktBerechnung.changeNummeric = True And s <= anzahlIteration - 1
            Dim Kred4X4 As Matrix

            If BalkenModellTyp = 0 Then
                Kred4X4 = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, 0, Kopfeinspannung)
            Else
                Kred4X4 = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, 0, Kopfeinspannung)
            End If

            Kred4X4.invert()
            Dim Vred4X4 As Vector = Kred4X4.multVector(f)
            y = FiniteElemente.getY4X4(Vred4X4)
            beta = FiniteElemente.getBeta4X4(Vred4X4)
            Me.fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) Or Double.IsInfinity(y.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            ElseIf Double.IsNaN(beta.getElement(0)) Or Double.IsInfinity(beta.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            Else
                kl = SteifigkeitVector.getKl(BodenKennWerte, PfahlKennwerte, y, kl, fy, aktBerechnung.changeKl, Me.KolkFaktorVector, Me.VerEffStressVector, Me.CukVector, Me.EsVector, Me.G0Vector, Me.PilePuVector, Me.PilePuCFVector, Me.PilePRestVector, Me.EphkSwitchList, Me.leFederVector, SFpyTotal2, Tolerance)

                FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0
                If ThiekenExist Then
                    Me.SFpyBend = FaktorThieken.getSFpyBend(y, Me.TiefeZVector)
                    Me.SFpyTotal2 = FaktorThieken.getSFpyTotal(Me.SFpyTip, Me.SFpyBend)
                End If
            End If

            s = s + 1
        Loop

        Return s

    End Function

    ''' <summary>
    ''' Finds the head load that produces a given head deflection (HVerformung) and rotation
    ''' (MVerformung), redoing this for the current kl on each pass, and leaves that load in the
    ''' field f.
    ''' </summary>
    Public Function VerschiebungsgesteurteBerechnungMitFaktor1(ByVal HVerformung As Double, ByVal MVerformung As Double, ByRef kl As Vector, Optional ByVal s As Integer = 0) As Integer
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim aktBerechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim BalkenModellTyp As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle

        Dim ThiekenExist As Boolean = PROJEKTNEW.Berechnung.ThiekenExist
        Dim Diametervektorp As Vector = PfahlKennwerte(4)

        ' Unit head force and unit head moment; solving with each gives the flexibility columns
        ' for the current kl.
        Dim F1 As Vector = getF1()
        Dim F2 As Vector = getF2()
        Dim KredInv4X4 As Matrix
        Dim Ared4X4, Bred4X4 As Vector
        Dim Vred4X4 As Vector

        SFpyBend = DiscretizationVerformung.get_One
        SFpyTip = FaktorThieken.getSFpyTip(Me.TiefeZVector, Diametervektorp)
        SFpyTotal1Korr = DiscretizationVerformung.get_One

        FaktorThieken.DrehenTiefe1ZY0In = Me.TiefeZVector.getElement(Me.TiefeZVector.Count - 1)
        FaktorThieken.DrehenTiefe1ZY0 = Me.TiefeZVector.getElement(Me.TiefeZVector.Count - 1)

        Do While (aktBerechnung.changeKa Or aktBerechnung.changeQb Or aktBerechnung.changeKl Or Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > Tolerance) And aktBerechnung.changeNummeric = True And s <= anzahlIteration - 1

            If BalkenModellTyp = 0 Then
                KredInv4X4 = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, 0, Kopfeinspannung)
            Else
                KredInv4X4 = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, 0, Kopfeinspannung)
            End If

            KredInv4X4.invert()
            ' After the in-place inversion, Ared4X4 and Bred4X4 are the displacement responses to
            ' a unit force and a unit moment.
            Ared4X4 = KredInv4X4.multVector(F1)
            Bred4X4 = KredInv4X4.multVector(F2)
            ' getFred packs the two head components of each response into a 2×2 flexibility
            ' matrix; inverting it gives the head stiffness used to turn the target displacements
            ' into head forces.
            Dim Kred4X4 As Matrix = getFred(Ared4X4, Bred4X4)
            Kred4X4.invert()
            Me.f = getF(Kred4X4, HVerformung, MVerformung)
            ' KredInv4X4 already holds the inverse, so this recovers the full displacement vector
            ' for the head load just found.
            Vred4X4 = KredInv4X4.multVector(f)
            y = FiniteElemente.getY4X4(Vred4X4)
            beta = FiniteElemente.getBeta4X4(Vred4X4)
            Me.fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) Or Double.IsInfinity(y.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            ElseIf Double.IsNaN(beta.getElement(0)) Or Double.IsInfinity(beta.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            Else
                ' Uses SFpyTotal1Korr, which starts from get_One, so this reference run is not
                ' seeded from either load run.
                kl = SteifigkeitVector.getKl(BodenKennWerte, PfahlKennwerte, y, kl, fy, aktBerechnung.changeKl, Me.KolkFaktorVector, Me.VerEffStressVector, Me.CukVector, Me.EsVector, Me.G0Vector, Me.PilePuVector, Me.PilePuCFVector, Me.PilePRestVector, Me.EphkSwitchList, Me.leFederVector, SFpyTotal1Korr, Tolerance)
                FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0
                If ThiekenExist Then
                    Me.SFpyBend = FaktorThieken.getSFpyBend(y, Me.TiefeZVector)
                    Me.SFpyTotal1Korr = FaktorThieken.getSFpyTotal(Me.SFpyTip, Me.SFpyBend)
                End If
            End If

            s = s + 1
        Loop

        Return s

    End Function

    ''' <summary>
    ''' Displacement-controlled like VerschiebungsgesteurteBerechnungMitFaktor1, but the correction
    ''' vector is never updated and the loop depends on changeKl alone.
    ''' </summary>
    Public Function VerschiebungsgesteurteBerechnungFaktor3(ByVal HVerformung As Double, ByVal MVerformung As Double, ByRef kl As Vector, Optional ByVal s As Integer = 0) As Integer
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim aktBerechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim BalkenModellTyp As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle

        Dim Diametervektorp As Vector = PfahlKennwerte(4)

        Dim F1 As Vector = getF1()
        Dim F2 As Vector = getF2()
        Dim KredInv4X4 As Matrix
        Dim Ared4X4, Bred4X4 As Vector
        Dim Vred4X4 As Vector

        SFpyTotal3 = DiscretizationVerformung.get_One
        ' Starts from the values of SFpyTotal2, the nudged load run's correction, and keeps them
        ' for the whole run.
        SFpyTotal3.replaceVector(Me.SFpyTotal2)

        ' Unlike the load-controlled solvers, changeKa, changeQb and the depth value play no part
        ' in this test.
        Do While aktBerechnung.changeKl And aktBerechnung.changeNummeric = True And s <= anzahlIteration - 1

            If BalkenModellTyp = 0 Then
                KredInv4X4 = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, 0, Kopfeinspannung)
            Else
                KredInv4X4 = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, 0, Kopfeinspannung)
            End If

            KredInv4X4.invert()
            Ared4X4 = KredInv4X4.multVector(F1)
            Bred4X4 = KredInv4X4.multVector(F2)
            Dim Kred4X4 As Matrix = getFred(Ared4X4, Bred4X4)
            Kred4X4.invert()
            Me.f = getF(Kred4X4, HVerformung, MVerformung)
            Vred4X4 = KredInv4X4.multVector(f)
            y = FiniteElemente.getY4X4(Vred4X4)
            beta = FiniteElemente.getBeta4X4(Vred4X4)
            Me.fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) Or Double.IsInfinity(y.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            ElseIf Double.IsNaN(beta.getElement(0)) Or Double.IsInfinity(beta.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            Else
                kl = SteifigkeitVector.getKl(BodenKennWerte, PfahlKennwerte, y, kl, fy, aktBerechnung.changeKl, Me.KolkFaktorVector, Me.VerEffStressVector, Me.CukVector, Me.EsVector, Me.G0Vector, Me.PilePuVector, Me.PilePuCFVector, Me.PilePRestVector, Me.EphkSwitchList, Me.leFederVector, SFpyTotal3, Tolerance)
                ' s grows only on a successful pass, so a non-finite exit returns the count of
                ' passes before it.
                s = s + 1
            End If

        Loop

        Return s

    End Function

    ''' <summary>
    ''' Same as VerschiebungsgesteurteBerechnungFaktor3 except that the correction vector is taken
    ''' from SFpyTotal1, the base load run.
    ''' </summary>
    Public Function VerschiebungsgesteurteBerechnungFaktor4(ByVal HVerformung As Double, ByVal MVerformung As Double, ByRef kl As Vector, Optional ByVal s As Integer = 0) As Integer
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim aktBerechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim BalkenModellTyp As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle

        Dim Diametervektorp As Vector = PfahlKennwerte(4)

        Dim F1 As Vector = getF1()
        Dim F2 As Vector = getF2()
        Dim KredInv4X4 As Matrix
        Dim Ared4X4, Bred4X4 As Vector
        Dim Vred4X4 As Vector

        SFpyTotal4 = DiscretizationVerformung.get_One
        ' Seeded from the base load run because the target deflection comes from that run.
        SFpyTotal4.replaceVector(Me.SFpyTotal1)

        Do While aktBerechnung.changeKl And aktBerechnung.changeNummeric = True And s <= anzahlIteration - 1

            If BalkenModellTyp = 0 Then
                KredInv4X4 = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, 0, Kopfeinspannung)
            Else
                KredInv4X4 = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, 0, Kopfeinspannung)
            End If

            KredInv4X4.invert()
            Ared4X4 = KredInv4X4.multVector(F1)
            Bred4X4 = KredInv4X4.multVector(F2)
            Dim Kred4X4 As Matrix = getFred(Ared4X4, Bred4X4)
            Kred4X4.invert()
            Me.f = getF(Kred4X4, HVerformung, MVerformung)
            Vred4X4 = KredInv4X4.multVector(f)
            y = FiniteElemente.getY4X4(Vred4X4)
            beta = FiniteElemente.getBeta4X4(Vred4X4)
            Me.fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) Or Double.IsInfinity(y.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            ElseIf Double.IsNaN(beta.getElement(0)) Or Double.IsInfinity(beta.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            Else
                kl = SteifigkeitVector.getKl(BodenKennWerte, PfahlKennwerte, y, kl, fy, aktBerechnung.changeKl, Me.KolkFaktorVector, Me.VerEffStressVector, Me.CukVector, Me.EsVector, Me.G0Vector, Me.PilePuVector, Me.PilePuCFVector, Me.PilePRestVector, Me.EphkSwitchList, Me.leFederVector, SFpyTotal4, Tolerance)
                s = s + 1
            End If

        Loop

        Return s

    End Function

    ''' <summary>
    ''' Same as VerschiebungsgesteurteBerechnungFaktor3 but seeded from SFpyTotal1; the caller uses
    ''' only the moment of its result.
    ''' </summary>
    Public Function VerschiebungsgesteurteBerechnungFaktor3Korr(ByVal HVerformung As Double, ByVal MVerformung As Double, ByRef kl As Vector, Optional ByVal s As Integer = 0) As Integer
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim aktBerechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim BalkenModellTyp As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle

        Dim Diametervektorp As Vector = PfahlKennwerte(4)

        Dim F1 As Vector = getF1()
        Dim F2 As Vector = getF2()
        Dim KredInv4X4 As Matrix
        Dim Ared4X4, Bred4X4 As Vector
        Dim Vred4X4 As Vector

        SFpyTotal3Korr = DiscretizationVerformung.get_One
        SFpyTotal3Korr.replaceVector(Me.SFpyTotal1)

        Do While aktBerechnung.changeKl And aktBerechnung.changeNummeric = True And s <= anzahlIteration - 1

            If BalkenModellTyp = 0 Then
                KredInv4X4 = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, 0, Kopfeinspannung)
            Else
                KredInv4X4 = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, 0, Kopfeinspannung)
            End If

            KredInv4X4.invert()
            Ared4X4 = KredInv4X4.multVector(F1)
            Bred4X4 = KredInv4X4.multVector(F2)
            Dim Kred4X4 As Matrix = getFred(Ared4X4, Bred4X4)
            Kred4X4.invert()
            Me.f = getF(Kred4X4, HVerformung, MVerformung)
            Vred4X4 = KredInv4X4.multVector(f)
            y = FiniteElemente.getY4X4(Vred4X4)
            beta = FiniteElemente.getBeta4X4(Vred4X4)
            Me.fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) Or Double.IsInfinity(y.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            ElseIf Double.IsNaN(beta.getElement(0)) Or Double.IsInfinity(beta.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            Else
                kl = SteifigkeitVector.getKl(BodenKennWerte, PfahlKennwerte, y, kl, fy, aktBerechnung.changeKl, Me.KolkFaktorVector, Me.VerEffStressVector, Me.CukVector, Me.EsVector, Me.G0Vector, Me.PilePuVector, Me.PilePuCFVector, Me.PilePRestVector, Me.EphkSwitchList, Me.leFederVector, SFpyTotal3Korr, Tolerance)
                s = s + 1
            End If

        Loop

        Return s

    End Function

    ''' <summary>
    ''' Same as VerschiebungsgesteurteBerechnungFaktor4 but seeded from SFpyTotal2; the caller uses
    ''' only the moment of its result.
    ''' </summary>
    Public Function VerschiebungsgesteurteBerechnungFaktor4Korr(ByVal HVerformung As Double, ByVal MVerformung As Double, ByRef kl As Vector, Optional ByVal s As Integer = 0) As Integer
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim aktBerechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim BalkenModellTyp As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle

        Dim Diametervektorp As Vector = PfahlKennwerte(4)

        Dim F1 As Vector = getF1()
        Dim F2 As Vector = getF2()
        Dim KredInv4X4 As Matrix
        Dim Ared4X4, Bred4X4 As Vector
        Dim Vred4X4 As Vector

        SFpyTotal4Korr = DiscretizationVerformung.get_One
        SFpyTotal4Korr.replaceVector(Me.SFpyTotal2)

        Do While aktBerechnung.changeKl And aktBerechnung.changeNummeric = True And s <= anzahlIteration - 1

            If BalkenModellTyp = 0 Then
                KredInv4X4 = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, 0, Kopfeinspannung)
            Else
                KredInv4X4 = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, 0, Kopfeinspannung)
            End If

            KredInv4X4.invert()
            Ared4X4 = KredInv4X4.multVector(F1)
            Bred4X4 = KredInv4X4.multVector(F2)
            Dim Kred4X4 As Matrix = getFred(Ared4X4, Bred4X4)
            Kred4X4.invert()
            Me.f = getF(Kred4X4, HVerformung, MVerformung)
            Vred4X4 = KredInv4X4.multVector(f)
            y = FiniteElemente.getY4X4(Vred4X4)
            beta = FiniteElemente.getBeta4X4(Vred4X4)
            Me.fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) Or Double.IsInfinity(y.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            ElseIf Double.IsNaN(beta.getElement(0)) Or Double.IsInfinity(beta.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            Else
                kl = SteifigkeitVector.getKl(BodenKennWerte, PfahlKennwerte, y, kl, fy, aktBerechnung.changeKl, Me.KolkFaktorVector, Me.VerEffStressVector, Me.CukVector, Me.EsVector, Me.G0Vector, Me.PilePuVector, Me.PilePuCFVector, Me.PilePRestVector, Me.EphkSwitchList, Me.leFederVector, SFpyTotal4Korr, Tolerance)
                s = s + 1
            End If

        Loop

        Return s

    End Function

    ''' <summary>
    ''' Same as LastgesteurteBerechnungMitFaktor1 but used for the midpoint load, with its own
    ''' SFpyTotal5, so the base run's SFpyTotal1 is left as it was.
    ''' </summary>
    Public Function LastgesteurteBerechnungMitFaktor5(ByRef f As Vector, ByRef kl As Vector, Optional ByVal s As Integer = 0) As Integer
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim anzahlIteration As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim Kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim aktBerechnung As Berechnung = PROJEKTNEW.Berechnung
        Dim BalkenModellTyp As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim ThiekenExist As Boolean = PROJEKTNEW.Berechnung.ThiekenExist
        Dim Diametervektorp As Vector = PfahlKennwerte(4)

        SFpyBend = DiscretizationVerformung.get_One
        SFpyTip = FaktorThieken.getSFpyTip(Me.TiefeZVector, Diametervektorp)
        SFpyTotal5 = DiscretizationVerformung.get_One

        FaktorThieken.DrehenTiefe1ZY0In = Me.TiefeZVector.getElement(Me.TiefeZVector.Count - 1)
        FaktorThieken.DrehenTiefe1ZY0 = Me.TiefeZVector.getElement(Me.TiefeZVector.Count - 1)

        Do While (aktBerechnung.changeKa Or aktBerechnung.changeQb Or aktBerechnung.changeKl Or Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > Tolerance) And aktBerechnung.changeNummeric = True And s <= anzahlIteration - 1
            Dim Kred4X4 As Matrix

            If BalkenModellTyp = 0 Then
                Kred4X4 = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, 0, Kopfeinspannung)
            Else
                Kred4X4 = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, 0, Kopfeinspannung)
            End If

            Kred4X4.invert()
            Dim Vred4X4 As Vector = Kred4X4.multVector(f)
            y = FiniteElemente.getY4X4(Vred4X4)
            beta = FiniteElemente.getBeta4X4(Vred4X4)
            Me.fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) Or Double.IsInfinity(y.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            ElseIf Double.IsNaN(beta.getElement(0)) Or Double.IsInfinity(beta.getElement(0)) Then
                aktBerechnung.changeNummeric = False
                Exit Do
            Else
                kl = SteifigkeitVector.getKl(BodenKennWerte, PfahlKennwerte, y, kl, fy, aktBerechnung.changeKl, Me.KolkFaktorVector, Me.VerEffStressVector, Me.CukVector, Me.EsVector, Me.G0Vector, Me.PilePuVector, Me.PilePuCFVector, Me.PilePRestVector, Me.EphkSwitchList, Me.leFederVector, SFpyTotal5, Tolerance)
                FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0
                If ThiekenExist Then
                    Me.SFpyBend = FaktorThieken.getSFpyBend(y, Me.TiefeZVector)
                    Me.SFpyTotal5 = FaktorThieken.getSFpyTotal(Me.SFpyTip, Me.SFpyBend)
                End If
            End If

            s = s + 1
        Loop

        Return s

    End Function

    ''' <summary>
    ''' Has length twice the spring count, with 1 at index 0 and every other entry as created: the
    ''' unit head force load case.
    ''' </summary>
    Public Function getF1() As Vector
        Dim F1_Vektor As New Vector(leFederVector.Count * 2)
        F1_Vektor.setElement(1, 0)
        Return F1_Vektor
    End Function

    ''' <summary>
    ''' Same size as getF1, with 1 at index 1: the unit head moment load case.
    ''' </summary>
    Public Function getF2() As Vector
        Dim F2_Vektor As New Vector(leFederVector.Count * 2)
        F2_Vektor.setElement(1, 1)
        Return F2_Vektor
    End Function

    ''' <summary>
    ''' Example: responses A = (2, 3, …) and B = (4, 5, …) give first row 2, 3 and second row 4, 5;
    ''' elements past index 1 are ignored.
    ''' </summary>
    Public Function getFred(ByVal LateraleLastOben As Vector, ByVal Moment As Vector) As Matrix
        Dim Fred As New Matrix(2)
        Fred.setElement(LateraleLastOben.getElement(0), 0, 0)
        Fred.setElement(LateraleLastOben.getElement(1), 0, 1)
        Fred.setElement(Moment.getElement(0), 1, 0)
        Fred.setElement(Moment.getElement(1), 1, 1)
        Return Fred
    End Function

    ''' <summary>
    ''' Multiplies the 2×2 head stiffness by the target deflection and rotation; only the first two
    ''' entries of the full-length load vector are set.
    ''' </summary>
    Public Function getF(ByVal Matrix As Matrix, ByVal HVerformung As Double, ByVal MVerformung As Double) As Vector
        Dim F_Vektor As New Vector(leFederVector.Count * 2)
        Dim HM_Vektor As New Vector(2)
        Dim ForceLateral As New Vector(2)
        HM_Vektor.setElement(HVerformung, 0)
        HM_Vektor.setElement(MVerformung, 1)
        ForceLateral = Matrix.multVector(HM_Vektor)
        F_Vektor.setElement(ForceLateral.getElement(0), 0)
        F_Vektor.setElement(ForceLateral.getElement(1), 1)
        Return F_Vektor
    End Function

    ''' <summary>
    ''' Load for step count is Anfangskraft + Inkrement × (count + 1), with moment equal to that
    ''' force times Hebelarm. Example: 10, 5 and 2 at count 3 give H = 30 and M = 60.
    ''' </summary>
    Public Function getFOption1(ByVal count As Integer) As Vector
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim fvektor As Vector = New Vector(BodenKennWerte(0).Count * 2)
        Dim Anfangskraft As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Anfangskraft
        Dim Inkrement As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Inkrement
        Dim Hebelarm As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Hebelarm
        fvektor.setElement(Anfangskraft + Inkrement * (count + 1), 0)
        fvektor.setElement((Anfangskraft + Inkrement * (count + 1)) * Hebelarm, 1)

        Return fvektor
    End Function

    ''' <summary>
    ''' Adds Inkrement / 1000000 to the step load; with Inkrement 5 at count 0 and Anfangskraft 10
    ''' this gives H = 15.000005.
    ''' </summary>
    Public Function getFOption1Delta(ByVal count As Integer) As Vector
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim fvektor As Vector = New Vector(BodenKennWerte(0).Count * 2)
        Dim Anfangskraft As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Anfangskraft
        Dim Inkrement As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Inkrement
        Dim Hebelarm As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Hebelarm
        fvektor.setElement(Anfangskraft + Inkrement * (count + 1) + Inkrement / 1000000, 0)
        fvektor.setElement((Anfangskraft + Inkrement * (count + 1) + Inkrement / 1000000) * Hebelarm, 1)

        Return fvektor
    End Function

    ''' <summary>
    ''' Equals Anfangskraft + Inkrement × (count + 0.5). Example: 10 and 5 at count 0 give 12.5,
    ''' halfway between the starting force 10 and the first step's 15.
    ''' </summary>
    Public Function getFOption2(ByVal count As Integer) As Vector
        Dim BodenKennWerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim fvektor As Vector = New Vector(BodenKennWerte(0).Count * 2)
        Dim Anfangskraft As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Anfangskraft
        Dim Inkrement As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Inkrement
        Dim Hebelarm As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Hebelarm
        fvektor.setElement((2 * Anfangskraft + Inkrement * (2 * count + 1)) / 2, 0)
        fvektor.setElement(((2 * Anfangskraft + Inkrement * (2 * count + 1)) / 2) * Hebelarm, 1)

        Return fvektor
    End Function

End Class
