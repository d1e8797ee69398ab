''' <summary>
''' Builds four grids of lateral pile-head stiffness terms (K22, K23, K32, K33) over a range of head
''' horizontal loads H and moments M. Each cell comes from finite differences between nonlinear
''' solutions of a beam on springs with spring stiffnesses kl. Ausfuehrung prepares the soil and
''' pile vectors from the shared project state and calls getKFeld to lay out NaN-filled grids, with
''' H headers in column 0 and M headers in row 0. It then calls getSteifigkeitsmatrix once per cell,
''' which runs two load-controlled solves and five displacement-controlled solves and divides force
''' changes by displacement changes. Every solve passes its results through the fields f, y and beta
''' and through flags on the shared Berechnung object, so the solves must run in the fixed order
''' shown. getPrintTabelle and HeaderColor turn a finished grid into a styled table.
''' </summary>
<Serializable()>
Public Class LateralSteifigkeitsmatrixFeldBerechnung


#Region "Inital field"

    ''' <summary>
    ''' Effective vertical stress per node, taken from the SigmaVertikalKolkung result; it is the
    ''' input for EsVector, G0Vector and PilePuVector, so it must be set before them.
    ''' </summary>
    Public VerEffStressVector As Vector

    ''' <summary>
    ''' Per-node factor from the same SigmaVertikalKolkung result, passed to every getKl0 and getKl
    ''' call.
    ''' </summary>
    Public KolkFaktorVector As Vector

    ''' <summary>
    ''' Per-node value passed to getPilePuVector and to every getKl call.
    ''' </summary>
    Public CukVector As Vector

    ''' <summary>
    ''' Per-node depth; its last element seeds the DrehenTiefe1ZY0 values and it feeds getSFpyTip
    ''' and getSFpyBend.
    ''' </summary>
    Public TiefeZVector As Vector

    ''' <summary>
    ''' Derived from VerEffStressVector in Ausfuehrung and handed unchanged to every
    ''' spring-stiffness call.
    ''' </summary>
    Public EsVector As Vector

    ''' <summary>
    ''' Derived from VerEffStressVector in Ausfuehrung and handed unchanged to every
    ''' spring-stiffness call.
    ''' </summary>
    Public G0Vector As Vector

    ''' <summary>
    ''' Derived from VerEffStressVector and CukVector, then passed to getKl0 and getKl.
    ''' </summary>
    Public PilePuVector As Vector

    ''' <summary>
    ''' Starts from get_Blank for each Ausfuehrung run and is passed to getKl on every pass.
    ''' </summary>
    Public PilePuCFVector As Vector

    ''' <summary>
    ''' Starts from get_Blank for each Ausfuehrung run and is passed to getKl on every pass.
    ''' </summary>
    Public PilePRestVector As Vector

    ''' <summary>
    ''' Starts from getEphkSwitch_Blank and is passed to getKl on every pass.
    ''' </summary>
    Public EphkSwitchList As List(Of String)

    ''' <summary>
    ''' Per-element value used by both beam-matrix builders.
    ''' </summary>
    Public EA As List(Of Double)

    ''' <summary>
    ''' Per-element value used by both beam-matrix builders.
    ''' </summary>
    Public EI As List(Of Double)

    ''' <summary>
    ''' Per-element value read only when Balkenmodelle is not 0, where getKredT4X4 is chosen.
    ''' </summary>
    Public GA As List(Of Double)

    ''' <summary>
    ''' Element lengths passed to the beam-matrix builders and to getleFeder.
    ''' </summary>
    Public leVector As Vector

    ''' <summary>
    ''' Its Count times two sets the length of the load vectors built by getF1, getF2 and getF.
    ''' </summary>
    Public leFederVector As Vector

#End Region

#Region "Beans"

    ''' <summary>
    ''' Node deflections of the latest pass of whichever solve ran last; element 0 is read as the
    ''' head deflection.
    ''' </summary>
    Public y As Vector

    ''' <summary>
    ''' Node rotations of the latest pass; element 0 is read as the head rotation.
    ''' </summary>
    Public beta As Vector

    ''' <summary>
    ''' Result of getFy4X4 from y and kl, fed back into getKl on the next update.
    ''' </summary>
    Public fy As Vector

    ''' <summary>
    ''' Head load (H, M) applied in the first load-controlled solve of the current cell.
    ''' </summary>
    Public H1M1 As Vector

    ''' <summary>
    ''' Head deflection and rotation reached under H1M1; these become the targets of the
    ''' displacement-controlled solves.
    ''' </summary>
    Public Uy1θ1 As Vector

    ''' <summary>
    ''' Slightly raised head load from getFOption1Delta used in the second load-controlled solve.
    ''' </summary>
    Public H2M2 As Vector

    ''' <summary>
    ''' Head deflection and rotation reached under H2M2.
    ''' </summary>
    Public Uy2θ2 As Vector

    ''' <summary>
    ''' Load step between the two load-controlled solves, element-wise H2M2 minus H1M1.
    ''' </summary>
    Public ΔHM21 As Vector

    ''' <summary>
    ''' Displacement step Uy2θ2 minus Uy1θ1; element 0 divides K22 and K32, element 1 divides K23
    ''' and K33.
    ''' </summary>
    Public ΔUyθ21 As Vector

    ''' <summary>
    ''' Head forces that the displacement-controlled solve needs to reproduce Uy1θ1; the reference
    ''' for all four stiffness terms.
    ''' </summary>
    Public H1M1Korr As Vector

    ''' <summary>
    ''' Head forces needed for deflection Uy2 with rotation held at θ1, starting from SFpyTotal2.
    ''' </summary>
    Public H3M3 As Vector

    ''' <summary>
    ''' Head forces needed for rotation θ2 with deflection held at Uy1, starting from SFpyTotal1.
    ''' </summary>
    Public H4M4 As Vector

    ''' <summary>
    ''' Same targets as H3M3 but solved starting from SFpyTotal1; only its moment feeds K32.
    ''' </summary>
    Public H3M3Korr As Vector

    ''' <summary>
    ''' Same targets as H4M4 but solved starting from SFpyTotal2; only its moment feeds K33.
    ''' </summary>
    Public H4M4Korr As Vector

    ''' <summary>
    ''' Full load vector with H in element 0 and M in element 1. Load-controlled solves receive it
    ''' ByRef, while displacement-controlled solves overwrite it through getF, so after each solve
    ''' it holds the head load last applied.
    ''' </summary>
    Public f As Vector

    ''' <summary>
    ''' Scaling vector from getSFpyBend based on the current deflection; reset by get_One at the
    ''' start of each load-controlled solve.
    ''' </summary>
    Public SFpyBend As Vector

    ''' <summary>
    ''' Scaling vector from the depths and DFactor, computed once per solve and combined with
    ''' SFpyBend.
    ''' </summary>
    Public SFpyTip As Vector

    ''' <summary>
    ''' Scaling vector passed to getKl in the first load-controlled solve; its final value seeds the
    ''' Faktor4 and Faktor3Korr solves.
    ''' </summary>
    Public SFpyTotal1 As Vector

    ''' <summary>
    ''' Scaling vector of the second load-controlled solve; its final value seeds the Faktor3 and
    ''' Faktor4Korr solves.
    ''' </summary>
    Public SFpyTotal2 As Vector

    ''' <summary>
    ''' Scaling vector of the displacement-controlled solve for Uy1θ1, updated like SFpyTotal1.
    ''' </summary>
    Public SFpyTotal1Korr As Vector

    ''' <summary>
    ''' Fixed scaling vector of the Faktor3 solve, filled from SFpyTotal2.
    ''' </summary>
    Public SFpyTotal3 As Vector

    ''' <summary>
    ''' Fixed scaling vector of the Faktor4 solve, filled from SFpyTotal1.
    ''' </summary>
    Public SFpyTotal4 As Vector

    ''' <summary>
    ''' Fixed scaling vector of the Faktor3Korr solve, filled from SFpyTotal1.
    ''' </summary>
    Public SFpyTotal3Korr As Vector

    ''' <summary>
    ''' Fixed scaling vector of the Faktor4Korr solve, filled from SFpyTotal2.
    ''' </summary>
    Public SFpyTotal4Korr As Vector

#End Region

#Region "Anzahl Rechenschritte"
    ''' <summary>
    ''' Pass counts returned by the seven solves of the current cell, s1 through s7 in call order; a
    ''' count of anzahlIteration minus 1 or more marks that solve as not converged.
    ''' </summary>
    Public s1 As Integer

    Public s2 As Integer

    Public s3 As Integer

    Public s4 As Integer

    Public s5 As Integer

    Public s6 As Integer

    Public s7 As Integer

    ''' <summary>
    ''' Convergence threshold handed to getKl and used for the DrehenTiefe1ZY0 change test;
    ''' Ausfuehrung sets it before any solve runs.
    ''' </summary>
    Public Tolerance As Double

    ''' <summary>
    ''' Start, end and duration of the latest getSteifigkeitsmatrix call, printed as calculating
    ''' time.
    ''' </summary>
    Public cal_start As DateTime = Nothing

    Public cal_ende As DateTime = Nothing

    Public cal_time As TimeSpan = Nothing
#End Region

#Region "Steifigkeitsmatrix Vector"

    ''' <summary>
    ''' Grids indexed as (H row)(M column). Row 0 holds M headers, column 0 holds H headers, and
    ''' cell (0,0) stays NaN; cells that are not solved stay NaN.
    ''' </summary>
    Public K22Feld As List(Of List(Of Double))

    Public K23Feld As List(Of List(Of Double))

    Public K32Feld As List(Of List(Of Double))

    Public K33Feld As List(Of List(Of Double))

#End Region

#Region "Steifigkeitsmatrix Berechnung"

    ''' <summary>
    ''' Fills the four K grids for every H step above HStart and every M step. Example: HStart 0,
    ''' HEnde 100, ΔHNum 4 gives grid rows for H = 0, 25, 50, 75 and 100; rows for 25 to 100 are
    ''' solved, and the H = 0 row is removed at the end.
    ''' </summary>
    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)

        ' ΔHNum and ΔMNum are numbers of steps, not step sizes; the grid has one more value per
        ' axis than steps.
        Dim XMax As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ΔHNum
        Dim YMax As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ΔMNum

        Dim CalcLateralStiff As Berechnung = Input.PROJEKTNEW.Berechnung

        ' Must be set before any solve, because every loop and getKl call reads it.
        Tolerance = 0.0000000001

        ' The stress result is stored on the shared Berechnung object first, because the next two
        ' lines read it back from there.
        CalcLateralStiff.SigmaVertikalKolkung = SigmaVertikalKolkung.getSigmaVertikalKolkungVerformung()
        VerEffStressVector = SigmaVertikalKolkung.getSigmavVector(Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        KolkFaktorVector = SigmaVertikalKolkung.getKolkFaktorVector(Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung)

        ' Order matters: Es, G0 and Pu all need VerEffStressVector, and Pu also needs CukVector.
        CukVector = DiscretizationVerformung.getCukVector()
        TiefeZVector = DiscretizationVerformung.getTiefeZVector()
        EsVector = DiscretizationVerformung.getEsVector(VerEffStressVector)
        G0Vector = DiscretizationVerformung.getG0Vector(VerEffStressVector)
        PilePuVector = DiscretizationVerformung.getPilePuVector(VerEffStressVector, CukVector)
        ' These three start fresh on each run and are then updated only inside getKl.
        PilePuCFVector = DiscretizationVerformung.get_Blank()
        PilePRestVector = DiscretizationVerformung.get_Blank()
        EphkSwitchList = DiscretizationVerformung.getEphkSwitch_Blank()

        ' Beam properties and lengths are read once per run and shared by all cells.
        EA = FiniteElemente.getEA()
        EI = FiniteElemente.getEI()
        GA = FiniteElemente.getGA()
        leVector = DiscretizationVerformung.getleVector()
        leFederVector = FiniteElemente.getleFeder(leVector)

        ' Lays out the grids before the loop, which writes into them by index.
        getKFeld()
        ' iCount starts at 2, so grid row 1 (H = HStart) is never solved and is removed after the
        ' loop.
        For iCount As Integer = 2 To XMax + 1
            For jCount As Integer = 1 To YMax + 1

                ' Any exception in a cell leaves that cell NaN in all four grids and the loop
                ' moves on to the next cell.
                Try
                    getSteifigkeitsmatrix(EingabeForm, iCount, jCount)
                Catch ex As Exception
                    ' Overwrites any value a failed call may already have written, so the cell
                    ' shows blank in getPrintTabelle.
                    K22Feld(iCount)(jCount) = Double.NaN
                    K23Feld(iCount)(jCount) = Double.NaN
                    K32Feld(iCount)(jCount) = Double.NaN
                    K33Feld(iCount)(jCount) = Double.NaN
                End Try

            Next
        Next

        ' Removes the unsolved HStart row from each grid; the header row 0 stays, and later rows
        ' shift up by one.
        K22Feld.RemoveAt(1)
        K23Feld.RemoveAt(1)
        K32Feld.RemoveAt(1)
        K33Feld.RemoveAt(1)


    End Sub

    ''' <summary>
    ''' Computes the four stiffness terms of one cell. Two load-controlled solves give two head
    ''' states; five displacement-controlled solves then move one head displacement component at a
    ''' time. Each force change is divided by the matching entry of ΔUyθ21. Results are written only
    ''' if every solve converged and no numeric failure or deflection limit was hit.
    ''' </summary>
    Public Sub getSteifigkeitsmatrix(ByVal EingabeForm As ProjektMaske, ByVal iCount As Integer, ByVal jCount As Integer)

        Dim VerformungBodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim VerformungPfahlKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        ' Maximum number of passes per solve; it also sets the convergence limit checked below.
        Dim iterator As Integer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim CalcLateralStiff As Berechnung = Input.PROJEKTNEW.Berechnung
        ' When true, a head deflection above Kopfverschiebung stops the stiffness terms from being
        ' written and prints a warning.
        Dim CheckIT As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.MaxKopfverschiebung
        Dim EingabeKopfverformung As Double = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kopfverschiebung
        Dim sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim kl As Vector

        ' Timing covers all seven solves of this cell.
        cal_start = DateTime.Now

        ' Reset per cell. Once any solve sets it False, every later solve of this cell skips its
        ' loop and returns 0, and the results stay unwritten.
        CalcLateralStiff.changeNummeric = True

        H1M1 = New Vector(2)
        Uy1θ1 = New Vector(2)

        ' Forces the first pass of the load-controlled loop, whose condition includes changeKl.
        CalcLateralStiff.changeKl = True

        ' Grid load for this cell; for example HStart 0, HEnde 100, ΔHNum 4, iCount 3 gives H =
        ' 50.
        f = getFOption1(iCount, jCount)

        ' Each solve starts again from the initial spring stiffnesses rather than from the
        ' previous solve's kl.
        kl = SteifigkeitVector.getKl0(VerformungBodenKennwerte, VerformungPfahlKennwerte, KolkFaktorVector,
                                     VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector,
                                     leFederVector)

        ' Solves under (H, M); y and beta then hold the converged deflection and rotation.
        s1 = LastgesteurteBerechnungMitFaktor1(f, kl, 0)

        ' Checked only after this first solve; the printed warning below also checks Uy2θ2.
        If CheckIT = True Then
            If Math.Abs(y.getElement(0)) > EingabeKopfverformung Then CalcLateralStiff.changeNummeric = False
        End If

        ' f is read back after the solve, so H1M1 is the load that was actually applied.
        H1M1.setElement(f.getElement(0), 0)
        H1M1.setElement(f.getElement(1), 1)

        ' Head values are element 0 of the y and beta node vectors.
        Uy1θ1.setElement(y.getElement(0), 0)
        Uy1θ1.setElement(beta.getElement(0), 1)

        H2M2 = New Vector(2)
        Uy2θ2 = New Vector(2)

        CalcLateralStiff.changeKl = True

        ' Same grid point with H raised by about a millionth of a step and M moved away from zero
        ' by the same share, which gives a nearby second state.
        f = getFOption1Delta(iCount, jCount)

        kl = SteifigkeitVector.getKl0(VerformungBodenKennwerte, VerformungPfahlKennwerte, KolkFaktorVector,
                                     VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector,
                                     leFederVector)

        ' Load-controlled solve at the raised load; its final SFpyTotal2 seeds two of the later
        ' solves.
        s2 = LastgesteurteBerechnungMitFaktor2(f, kl, 0)

        H2M2.setElement(f.getElement(0), 0)
        H2M2.setElement(f.getElement(1), 1)

        Uy2θ2.setElement(y.getElement(0), 0)
        Uy2θ2.setElement(beta.getElement(0), 1)

        ΔHM21 = New Vector(2)

        ΔHM21.setElement(H2M2.getElement(0) - H1M1.getElement(0), 0)
        ΔHM21.setElement(H2M2.getElement(1) - H1M1.getElement(1), 1)

        ΔUyθ21 = New Vector(2)

        ΔUyθ21.setElement(Uy2θ2.getElement(0) - Uy1θ1.getElement(0), 0)
        ΔUyθ21.setElement(Uy2θ2.getElement(1) - Uy1θ1.getElement(1), 1)

        ' By this point ΔHM21 and ΔUyθ21 have been formed from the two states; the solves below
        ' need both states, so they must follow the two load-controlled solves.
        H1M1Korr = New Vector(2)

        kl = SteifigkeitVector.getKl0(VerformungBodenKennwerte, VerformungPfahlKennwerte, KolkFaktorVector,
                                     VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector,
                                     leFederVector)

        CalcLateralStiff.changeKl = True

        ' Reproduces state 1 by displacement control, so that the reference forces come from the
        ' same solution path as the perturbed solves.
        s3 = VerschiebungsgesteurteBerechnungMitFaktor1(Uy1θ1.getElement(0), Uy1θ1.getElement(1), kl, 0)

        ' getF inside the solve wrote f, so f now holds the head load that produces Uy1θ1.
        H1M1Korr.setElement(f.getElement(0), 0)
        H1M1Korr.setElement(f.getElement(1), 1)

        H3M3 = New Vector(2)

        kl = SteifigkeitVector.getKl0(VerformungBodenKennwerte, VerformungPfahlKennwerte, KolkFaktorVector,
                                     VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector,
                                     leFederVector)

        CalcLateralStiff.changeKl = True

        ' Deflection moved to Uy2 while the rotation stays at θ1, which isolates the deflection
        ' response.
        s4 = VerschiebungsgesteurteBerechnungFaktor3(Uy2θ2.getElement(0), Uy1θ1.getElement(1), kl, 0)

        H3M3.setElement(f.getElement(0), 0)
        H3M3.setElement(f.getElement(1), 1)

        H4M4 = New Vector(2)

        kl = SteifigkeitVector.getKl0(VerformungBodenKennwerte, VerformungPfahlKennwerte, KolkFaktorVector,
                                     VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector,
                                     leFederVector)

        CalcLateralStiff.changeKl = True

        ' Rotation moved to θ2 while the deflection stays at Uy1, which isolates the rotation
        ' response.
        s5 = VerschiebungsgesteurteBerechnungFaktor4(Uy1θ1.getElement(0), Uy2θ2.getElement(1), kl, 0)

        H4M4.setElement(f.getElement(0), 0)
        H4M4.setElement(f.getElement(1), 1)

        H3M3Korr = New Vector(2)

        kl = SteifigkeitVector.getKl0(VerformungBodenKennwerte, VerformungPfahlKennwerte, KolkFaktorVector,
                                     VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector,
                                     leFederVector)

        CalcLateralStiff.changeKl = True

        ' Same targets as the Faktor3 solve but seeded from SFpyTotal1; its moment gives K32.
        s6 = VerschiebungsgesteurteBerechnungFaktor3Korr(Uy2θ2.getElement(0), Uy1θ1.getElement(1), kl, 0)

        H3M3Korr.setElement(f.getElement(0), 0)
        H3M3Korr.setElement(f.getElement(1), 1)

        H4M4Korr = New Vector(2)

        kl = SteifigkeitVector.getKl0(VerformungBodenKennwerte, VerformungPfahlKennwerte, KolkFaktorVector,
                                     VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector,
                                     leFederVector)

        CalcLateralStiff.changeKl = True

        ' Same targets as the Faktor4 solve but seeded from SFpyTotal2; its moment gives K33.
        s7 = VerschiebungsgesteurteBerechnungFaktor4Korr(Uy1θ1.getElement(0), Uy2θ2.getElement(1), kl, 0)

        H4M4Korr.setElement(f.getElement(0), 0)
        H4M4Korr.setElement(f.getElement(1), 1)

        ' The limit is anzahlIteration minus 1. With anzahlIteration 50, a solve that needed 49 or
        ' 50 passes counts as not converged and the cell stays NaN.
        If s1 < iterator - 1 And s2 < iterator - 1 And s3 < iterator - 1 And s4 < iterator - 1 And s5 < iterator - 1 And
           s6 < iterator - 1 And s7 < iterator - 1 And CalcLateralStiff.changeNummeric = True Then

            ' Secant stiffness: the change in head force over the change in deflection. Example:
            ' H3 101, H1Korr 100, ΔUy 0.002 gives K22 = 500.
            K22Feld(iCount)(jCount) = (H3M3.getElement(0) - H1M1Korr.getElement(0)) / ΔUyθ21.getElement(0)
            ' Change in head force over the change in rotation, with the deflection held.
            K23Feld(iCount)(jCount) = (H4M4.getElement(0) - H1M1Korr.getElement(0)) / ΔUyθ21.getElement(1)
            ' Change in head moment over the change in deflection.
            K32Feld(iCount)(jCount) = (H3M3Korr.getElement(1) - H1M1Korr.getElement(1)) / ΔUyθ21.getElement(0)
            ' Change in head moment over the change in rotation.
            K33Feld(iCount)(jCount) = (H4M4Korr.getElement(1) - H1M1Korr.getElement(1)) / ΔUyθ21.getElement(1)

        End If

        cal_ende = DateTime.Now
        cal_time = cal_ende - cal_start

        Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "----------------------------------------------------------------" & vbNewLine)
        ' X is reported as iCount minus 1, so it counts H steps from 1 to ΔHNum, matching the grid
        ' rows after the HStart row is removed.
        Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "X=" & (iCount - 1).ToString() & "   Y=" & jCount.ToString() & vbNewLine)

        ' Sprache True prints German text, otherwise English; the numbers printed are the same.
        If sprache = True Then
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" & Chr(198) & " = " & H1M1.getElement(0).ToString() & " [kN]; M" & Chr(198) & " = " & H1M1.getElement(1).ToString() & " [kNm] --> Iterationen =  " & s1.ToString() & vbNewLine)
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" & Chr(198) & "+ΔH" & Chr(198) & " = " & H2M2.getElement(0).ToString() & " [kN]; M" & Chr(198) & "+ΔM" & Chr(198) & " = " & H2M2.getElement(1).ToString() & " [kNm] --> Iterationen =  " & s2.ToString() & vbNewLine)
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Rechenzeit = " & Math.Round(cal_time.TotalSeconds, 2).ToString & " [s]" & vbNewLine)
        Else
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" & Chr(198) & " = " & H1M1.getElement(0).ToString() & " [kN]; M" & Chr(198) & " = " & H1M1.getElement(1).ToString() & " [kNm] --> Iterations =  " & s1.ToString() & vbNewLine)
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" & Chr(198) & "+ΔH" & Chr(198) & " = " & H2M2.getElement(0).ToString() & " [kN]; M" & Chr(198) & "+ΔM" & Chr(198) & " = " & H2M2.getElement(1).ToString() & " [kNm] --> Iterations =  " & s2.ToString() & vbNewLine)
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Calculating time = " & Math.Round(cal_time.TotalSeconds, 2).ToString & " [s]" & vbNewLine)
        End If

        ' The deflection warning takes priority over the convergence warning, so at most one of
        ' the two is printed per cell.
        If CheckIT = True AndAlso (Math.Abs(Uy1θ1.getElement(0)) > EingabeKopfverformung Or Math.Abs(Uy2θ2.getElement(0)) > EingabeKopfverformung) Then
            If sprache = True Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Die maximale Kopfverschiebung ist überschritten!" & vbNewLine)
            Else
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The maximum deflection is exceeded!" & vbNewLine)
            End If
        ElseIf s1 >= iterator - 1 Or s2 >= iterator - 1 Or s3 >= iterator - 1 Or s4 >= iterator - 1 Or s5 >= iterator - 1 Or
           s6 >= iterator - 1 Or s7 >= iterator - 1 Or CalcLateralStiff.changeNummeric = False Then
            If sprache = True Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Das Gleichgewichtssystem ist nicht gefunden!" & vbNewLine)
            Else
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The equilibrium system is not found!" & vbNewLine)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Load-controlled solve. Each pass builds the reduced beam matrix from the current kl, solves
    ''' for the node displacements under f, and updates kl from the new deflections. The loop ends
    ''' when the change flags on Berechnung are all False and the DrehenTiefe1ZY0 value has settled,
    ''' when a head result is NaN or infinite, or after anzahlIteration passes. Returns the number
    ''' of passes; kl is returned ByRef.
    ''' </summary>
    Public Function LastgesteurteBerechnungMitFaktor1(ByRef f As Vector, ByRef kl As Vector, ByVal s As Integer) As Integer

        Dim VerformungBodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim VerformungPfahlKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim iterator As Integer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim hk As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim CalcLateralStiff As Berechnung = Input.PROJEKTNEW.Berechnung
        Dim BalkenModell As Integer = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim ThiekenExist As Boolean = Input.PROJEKTNEW.Berechnung.ThiekenExist
        ' Element 4 of the pile parameter list is the input for getSFpyTip.
        Dim DFactor As Vector = VerformungPfahlKennwerte(4)

        ' Reset to the starting value so that nothing carries over from an earlier solve.
        SFpyBend = DiscretizationVerformung.get_One

        SFpyTip = FaktorThieken.getSFpyTip(TiefeZVector, DFactor)

        SFpyTotal1 = DiscretizationVerformung.get_One

        ' Both values start equal, so the difference test cannot by itself start the loop.
        FaktorThieken.DrehenTiefe1ZY0In = TiefeZVector.getElement(TiefeZVector.Count() - 1)
        FaktorThieken.DrehenTiefe1ZY0 = TiefeZVector.getElement(TiefeZVector.Count() - 1)

        ' Passes continue while any change flag is set or the DrehenTiefe1ZY0 value moved by more
        ' than Tolerance since the last pass, but never once changeNummeric is False or s reaches
        ' anzahlIteration.
        Do While (CalcLateralStiff.changeKa Or CalcLateralStiff.changeQb Or CalcLateralStiff.changeKl Or
                  Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > Tolerance _
                  ) And CalcLateralStiff.changeNummeric = True And s <= iterator - 1

            Dim Kred As Matrix

            ' Balkenmodelle 0 uses getKred4X4; any other value uses getKredT4X4, which also takes
            ' GA.
            If BalkenModell = 0 Then
                Kred = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, , hk)
            Else
                Kred = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, , hk)
            End If

            ' Kred is inverted in place and then used as a flexibility matrix.
            Kred.invert()

            ' Reduced displacement vector for the applied loads f.
            Dim ured As Vector = Kred.multVector(f)

            ' The spring forces fy depend on both the new deflections and the kl that produced
            ' them.
            y = FiniteElemente.getY4X4(ured)
            beta = FiniteElemente.getBeta4X4(ured)
            fy = FiniteElemente.getFy4X4(y, kl)

            ' Only the head values are checked. On NaN or infinity the shared flag makes every
            ' later solve of this cell skip its loop.
            If Double.IsNaN(y.getElement(0)) = True Or Double.IsInfinity(y.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            ElseIf Double.IsNaN(beta.getElement(0)) = True Or Double.IsInfinity(beta.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            End If

            ' getKl receives the changeKl flag and the current scaling vector, and it returns the
            ' kl used on the next pass.
            kl = (SteifigkeitVector.getKl(VerformungBodenKennwerte, VerformungPfahlKennwerte, y, kl, fy,
                                       CalcLateralStiff.changeKl, KolkFaktorVector, VerEffStressVector, CukVector,
                                       EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector,
                                       EphkSwitchList, leFederVector, SFpyTotal1, Tolerance))

            ' Counts completed passes; an early return above does not count the failed pass.
            s = s + 1

            ' Saves the current value so the next loop test sees only the change made after this
            ' point.
            FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0

            ' Without ThiekenExist the scaling vector stays at its get_One start for the whole
            ' solve.
            If ThiekenExist = True Then
                SFpyBend = FaktorThieken.getSFpyBend(y, TiefeZVector)
                SFpyTotal1 = FaktorThieken.getSFpyTotal(SFpyTip, SFpyBend)
            End If

        Loop

        ' Reaching here means the loop test failed; the caller tells non-convergence apart by
        ' comparing s with anzahlIteration.
        Return s

    End Function

    ''' <summary>
    ''' Same algorithm as LastgesteurteBerechnungMitFaktor1, but it tracks its scaling in
    ''' SFpyTotal2, so the second state's scaling is kept for the Faktor3 and Faktor4Korr solves.
    ''' </summary>
    Public Function LastgesteurteBerechnungMitFaktor2(ByRef f As Vector, ByRef kl As Vector, ByVal s As Integer) As Integer

        Dim VerformungBodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim VerformungPfahlKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim iterator As Integer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim hk As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim CalcLateralStiff As Berechnung = Input.PROJEKTNEW.Berechnung
        Dim BalkenModell As Integer = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim ThiekenExist As Boolean = Input.PROJEKTNEW.Berechnung.ThiekenExist
        Dim DFactor As Vector = VerformungPfahlKennwerte(4)

        SFpyBend = DiscretizationVerformung.get_One

        SFpyTip = FaktorThieken.getSFpyTip(TiefeZVector, DFactor)

        ' Kept separate from SFpyTotal1 so the first solve's final scaling stays available.
        SFpyTotal2 = DiscretizationVerformung.get_One

        FaktorThieken.DrehenTiefe1ZY0In = TiefeZVector.getElement(TiefeZVector.Count() - 1)
        FaktorThieken.DrehenTiefe1ZY0 = TiefeZVector.getElement(TiefeZVector.Count() - 1)

        Do While (CalcLateralStiff.changeKa Or CalcLateralStiff.changeQb Or CalcLateralStiff.changeKl Or
                  Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > Tolerance _
                  ) And CalcLateralStiff.changeNummeric = True And s <= iterator - 1

            Dim Kred As Matrix

            If BalkenModell = 0 Then
                Kred = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, , hk)
            Else
                Kred = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, , hk)
            End If

            Kred.invert()

            Dim ured As Vector = Kred.multVector(f)

            y = FiniteElemente.getY4X4(ured)
            beta = FiniteElemente.getBeta4X4(ured)
            fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) = True Or Double.IsInfinity(y.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            ElseIf Double.IsNaN(beta.getElement(0)) = True Or Double.IsInfinity(beta.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            End If

            ' Uses SFpyTotal2, the only place where this solve differs from the first.
            kl = (SteifigkeitVector.getKl(VerformungBodenKennwerte, VerformungPfahlKennwerte, y, kl, fy,
                                         CalcLateralStiff.changeKl, KolkFaktorVector, VerEffStressVector, CukVector,
                                         EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector,
                                         EphkSwitchList, leFederVector, SFpyTotal2, Tolerance))
            s = s + 1

            FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0

            If ThiekenExist = True Then
                SFpyBend = FaktorThieken.getSFpyBend(y, TiefeZVector)
                SFpyTotal2 = FaktorThieken.getSFpyTotal(SFpyTip, SFpyBend)
            End If

        Loop

        Return s

    End Function

    ''' <summary>
    ''' Displacement-controlled solve. On each pass, the head loads that produce the target
    ''' deflection HVerformung and rotation MVerformung under the current kl are found, then the
    ''' full system is solved with those loads and kl is updated. The pass test and the scaling
    ''' updates match the load-controlled solves. The found loads are left in the field f.
    ''' </summary>
    Public Function VerschiebungsgesteurteBerechnungMitFaktor1(ByVal HVerformung As Double, ByVal MVerformung As Double, ByRef kl As Vector, ByVal s As Integer) As Integer

        Dim VerformungBodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim VerformungPfahlKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim iterator As Integer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim hk As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim CalcLateralStiff As Berechnung = Input.PROJEKTNEW.Berechnung
        Dim BalkenModell As Integer = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim ThiekenExist As Boolean = Input.PROJEKTNEW.Berechnung.ThiekenExist
        Dim DFactor As Vector = VerformungPfahlKennwerte(4)

        ' Unit horizontal load and unit moment at the head positions 0 and 1.
        Dim F1 As Vector = getF1()
        Dim F2 As Vector = getF2()

        SFpyBend = DiscretizationVerformung.get_One

        SFpyTip = FaktorThieken.getSFpyTip(TiefeZVector, DFactor)

        ' Tracks its own scaling so SFpyTotal1 and SFpyTotal2 stay untouched.
        SFpyTotal1Korr = DiscretizationVerformung.get_One

        FaktorThieken.DrehenTiefe1ZY0In = TiefeZVector.getElement(TiefeZVector.Count() - 1)
        FaktorThieken.DrehenTiefe1ZY0 = TiefeZVector.getElement(TiefeZVector.Count() - 1)

        Do While (CalcLateralStiff.changeKa Or CalcLateralStiff.changeQb Or CalcLateralStiff.changeKl Or
                  Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > Tolerance _
                  ) And CalcLateralStiff.changeNummeric = True And s <= iterator - 1

            Dim Kred As Matrix

            If BalkenModell = 0 Then
                Kred = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, , hk)
            Else
                Kred = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, , hk)
            End If

            Kred.invert()

            ' The responses to the two unit loads give the head flexibility terms for the current
            ' kl.
            Dim ured1 As Vector = Kred.multVector(F1)
            Dim ured2 As Vector = Kred.multVector(F2)

            ' Builds the 2×2 matrix from the head entries (elements 0 and 1) of the two unit
            ' responses.
            Dim Fred As Matrix = getFred(ured1, ured2)

            ' Inverting the head flexibility gives a 2×2 head stiffness for the current kl.
            Fred.invert()

            ' Head loads that match the target displacements under the current kl; they are
            ' written into the field f.
            f = getF(Fred, HVerformung, MVerformung)

            ' Full solve under those loads, so y, beta and fy reflect the target state for the kl
            ' update.
            Dim ured As Vector = Kred.multVector(f)

            y = FiniteElemente.getY4X4(ured)
            beta = FiniteElemente.getBeta4X4(ured)
            fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) = True Or Double.IsInfinity(y.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            ElseIf Double.IsNaN(beta.getElement(0)) = True Or Double.IsInfinity(beta.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            End If

            ' The update follows the same rules as the load-controlled solves, with SFpyTotal1Korr
            ' as the scaling.
            kl = (SteifigkeitVector.getKl(VerformungBodenKennwerte, VerformungPfahlKennwerte, y,
                                         kl, fy, CalcLateralStiff.changeKl, KolkFaktorVector, VerEffStressVector,
                                         CukVector, EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector,
                                         EphkSwitchList, leFederVector, SFpyTotal1Korr, Tolerance))
            s = s + 1

            FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0

            If ThiekenExist = True Then
                SFpyBend = FaktorThieken.getSFpyBend(y, TiefeZVector)
                SFpyTotal1Korr = FaktorThieken.getSFpyTotal(SFpyTip, SFpyBend)
            End If

        Loop

        Return s

    End Function


    ''' <summary>
    ''' Displacement-controlled solve without scaling updates: the scaling stays fixed at
    ''' SFpyTotal2's values, and the loop repeats only while changeKl is set. It is used with
    ''' deflection Uy2 and rotation θ1.
    ''' </summary>
    Public Function VerschiebungsgesteurteBerechnungFaktor3(ByVal HVerformung As Double, ByVal MVerformung As Double, ByRef kl As Vector, ByVal s As Integer) As Integer

        Dim VerformungBodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim VerformungPfahlKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim iterator As Integer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim hk As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim CalcLateralStiff As Berechnung = Input.PROJEKTNEW.Berechnung
        Dim BalkenModell As Integer = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim DFactor As Vector = VerformungPfahlKennwerte(4)

        Dim F1 As Vector = getF1()
        Dim F2 As Vector = getF2()

        SFpyTotal3 = DiscretizationVerformung.get_One
        ' Fills the fresh vector from SFpyTotal2, so this solve's scaling matches the second load
        ' state.
        SFpyTotal3.replaceVector(SFpyTotal2)

        ' Unlike the load-controlled solves, changeKa, changeQb and the DrehenTiefe1ZY0 value play
        ' no part in this loop.
        Do While CalcLateralStiff.changeKl = True And CalcLateralStiff.changeNummeric = True And s <= iterator - 1

            Dim Kred As Matrix

            If BalkenModell = 0 Then
                Kred = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, , hk)
            Else
                Kred = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, , hk)
            End If

            Kred.invert()

            Dim ured1 As Vector = Kred.multVector(F1)
            Dim ured2 As Vector = Kred.multVector(F2)

            Dim Fred As Matrix = getFred(ured1, ured2)

            Fred.invert()

            ' Target loads are recomputed on every pass because the head stiffness changes as kl
            ' changes.
            f = getF(Fred, HVerformung, MVerformung)

            Dim ured As Vector = Kred.multVector(f)

            y = FiniteElemente.getY4X4(ured)
            beta = FiniteElemente.getBeta4X4(ured)
            fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) = True Or Double.IsInfinity(y.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            ElseIf Double.IsNaN(beta.getElement(0)) = True Or Double.IsInfinity(beta.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            End If

            ' SFpyTotal3 is never updated inside the loop.
            kl = (SteifigkeitVector.getKl(VerformungBodenKennwerte, VerformungPfahlKennwerte, y,
                                         kl, fy, CalcLateralStiff.changeKl, KolkFaktorVector, VerEffStressVector,
                                         CukVector, EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector,
                                         EphkSwitchList, leFederVector, SFpyTotal3, Tolerance))
            s = s + 1

        Loop

        Return s

    End Function

    ''' <summary>
    ''' Same fixed-scaling solve as the Faktor3 solve, used with deflection Uy1 and rotation θ2, and
    ''' seeded from SFpyTotal1.
    ''' </summary>
    Public Function VerschiebungsgesteurteBerechnungFaktor4(ByVal HVerformung As Double, ByVal MVerformung As Double, ByRef kl As Vector, ByVal s As Integer) As Integer

        Dim VerformungBodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim VerformungPfahlKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim iterator As Integer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim hk As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim CalcLateralStiff As Berechnung = Input.PROJEKTNEW.Berechnung
        Dim BalkenModell As Integer = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim DFactor As Vector = VerformungPfahlKennwerte(4)

        Dim F1 As Vector = getF1()
        Dim F2 As Vector = getF2()

        SFpyTotal4 = DiscretizationVerformung.get_One
        ' Seeded from the first load state's scaling.
        SFpyTotal4.replaceVector(SFpyTotal1)

        Do While CalcLateralStiff.changeKl = True And CalcLateralStiff.changeNummeric = True And s <= iterator - 1

            Dim Kred As Matrix

            If BalkenModell = 0 Then
                Kred = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, , hk)
            Else
                Kred = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, , hk)
            End If

            Kred.invert()

            Dim ured1 As Vector = Kred.multVector(F1)
            Dim ured2 As Vector = Kred.multVector(F2)

            Dim Fred As Matrix = getFred(ured1, ured2)

            Fred.invert()

            f = getF(Fred, HVerformung, MVerformung)

            Dim ured As Vector = Kred.multVector(f)

            y = FiniteElemente.getY4X4(ured)
            beta = FiniteElemente.getBeta4X4(ured)
            fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) = True Or Double.IsInfinity(y.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            ElseIf Double.IsNaN(beta.getElement(0)) = True Or Double.IsInfinity(beta.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            End If

            ' Passes the fixed SFpyTotal4 on every update.
            kl = (SteifigkeitVector.getKl(VerformungBodenKennwerte, VerformungPfahlKennwerte, y,
                                         kl, fy, CalcLateralStiff.changeKl, KolkFaktorVector, VerEffStressVector,
                                         CukVector, EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector,
                                         EphkSwitchList, leFederVector, SFpyTotal4, Tolerance))
            s = s + 1

        Loop

        Return s

    End Function

    ''' <summary>
    ''' Same targets as the Faktor3 solve, but the scaling is seeded from SFpyTotal1 instead of
    ''' SFpyTotal2.
    ''' </summary>
    Public Function VerschiebungsgesteurteBerechnungFaktor3Korr(ByVal HVerformung As Double, ByVal MVerformung As Double, ByRef kl As Vector, ByVal s As Integer) As Integer

        Dim VerformungBodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim VerformungPfahlKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim iterator As Integer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim hk As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim CalcLateralStiff As Berechnung = Input.PROJEKTNEW.Berechnung
        Dim BalkenModell As Integer = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim DFactor As Vector = VerformungPfahlKennwerte(4)

        Dim F1 As Vector = getF1()
        Dim F2 As Vector = getF2()

        SFpyTotal3Korr = DiscretizationVerformung.get_One
        ' This seed is the only difference from the Faktor3 solve.
        SFpyTotal3Korr.replaceVector(SFpyTotal1)

        Do While CalcLateralStiff.changeKl = True And CalcLateralStiff.changeNummeric = True And s <= iterator - 1

            Dim Kred As Matrix

            If BalkenModell = 0 Then
                Kred = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, , hk)
            Else
                Kred = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, , hk)
            End If

            Kred.invert()

            Dim ured1 As Vector = Kred.multVector(F1)
            Dim ured2 As Vector = Kred.multVector(F2)

            Dim Fred As Matrix = getFred(ured1, ured2)

            Fred.invert()

            f = getF(Fred, HVerformung, MVerformung)

            Dim ured As Vector = Kred.multVector(f)

            y = FiniteElemente.getY4X4(ured)
            beta = FiniteElemente.getBeta4X4(ured)
            fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) = True Or Double.IsInfinity(y.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            ElseIf Double.IsNaN(beta.getElement(0)) = True Or Double.IsInfinity(beta.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            End If

            kl = (SteifigkeitVector.getKl(VerformungBodenKennwerte, VerformungPfahlKennwerte, y,
                                         kl, fy, CalcLateralStiff.changeKl, KolkFaktorVector, VerEffStressVector,
                                         CukVector, EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector,
                                         EphkSwitchList, leFederVector, SFpyTotal3Korr, Tolerance))
            s = s + 1

        Loop

        Return s

    End Function

    ''' <summary>
    ''' Same targets as the Faktor4 solve, but the scaling is seeded from SFpyTotal2 instead of
    ''' SFpyTotal1.
    ''' </summary>
    Public Function VerschiebungsgesteurteBerechnungFaktor4Korr(ByVal HVerformung As Double, ByVal MVerformung As Double, ByRef kl As Vector, ByVal s As Integer) As Integer

        Dim VerformungBodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim VerformungPfahlKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim iterator As Integer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim hk As Double = Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim CalcLateralStiff As Berechnung = Input.PROJEKTNEW.Berechnung
        Dim BalkenModell As Integer = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim DFactor As Vector = VerformungPfahlKennwerte(4)

        Dim F1 As Vector = getF1()
        Dim F2 As Vector = getF2()

        SFpyTotal4Korr = DiscretizationVerformung.get_One
        ' This seed is the only difference from the Faktor4 solve.
        SFpyTotal4Korr.replaceVector(SFpyTotal2)

        Do While CalcLateralStiff.changeKl = True And CalcLateralStiff.changeNummeric = True And s <= iterator - 1

            Dim Kred As Matrix

            If BalkenModell = 0 Then
                Kred = Balkenmodelle.getKred4X4(EA, EI, leVector, kl, , hk)
            Else
                Kred = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, kl, , hk)
            End If

            Kred.invert()

            Dim ured1 As Vector = Kred.multVector(F1)
            Dim ured2 As Vector = Kred.multVector(F2)

            Dim Fred As Matrix = getFred(ured1, ured2)

            Fred.invert()

            f = getF(Fred, HVerformung, MVerformung)

            Dim ured As Vector = Kred.multVector(f)

            y = FiniteElemente.getY4X4(ured)
            beta = FiniteElemente.getBeta4X4(ured)
            fy = FiniteElemente.getFy4X4(y, kl)

            If Double.IsNaN(y.getElement(0)) = True Or Double.IsInfinity(y.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            ElseIf Double.IsNaN(beta.getElement(0)) = True Or Double.IsInfinity(beta.getElement(0)) = True Then

                CalcLateralStiff.changeNummeric = False

                Return s

            End If

            kl = (SteifigkeitVector.getKl(VerformungBodenKennwerte, VerformungPfahlKennwerte, y,
                                         kl, fy, CalcLateralStiff.changeKl, KolkFaktorVector, VerEffStressVector,
                                         CukVector, EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector,
                                         EphkSwitchList, leFederVector, SFpyTotal4Korr, Tolerance))
            s = s + 1

        Loop

        Return s

    End Function

    ''' <summary>
    ''' Load vector with 1 at position 0 and zero elsewhere; its response gives the head flexibility
    ''' to a horizontal load.
    ''' </summary>
    Public Function getF1() As Vector

        Dim F1 As Vector = New Vector(leFederVector.Count() * 2)
        F1.setElement(1.0, 0)

        Return F1

    End Function

    ''' <summary>
    ''' Load vector with 1 at position 1; its response gives the head flexibility to a moment.
    ''' </summary>
    Public Function getF2() As Vector

        Dim F2 As Vector = New Vector(leFederVector.Count() * 2)
        F2.setElement(1.0, 1)

        Return F2

    End Function

    ''' <summary>
    ''' Row 0 holds the head entries of the response to the unit horizontal load, and row 1 those of
    ''' the response to the unit moment.
    ''' </summary>
    Public Function getFred(ByVal LateraleLastOben As Vector, ByVal Moment As Vector) As Matrix

        Dim Fred As Matrix = New Matrix(2)
        Fred.setElement(LateraleLastOben.getElement(0), 0, 0)
        Fred.setElement(LateraleLastOben.getElement(1), 0, 1)
        Fred.setElement(Moment.getElement(0), 1, 0)
        Fred.setElement(Moment.getElement(1), 1, 1)

        Return Fred

    End Function

    ''' <summary>
    ''' Multiplies the 2×2 matrix by the target pair and puts the result in positions 0 and 1 of an
    ''' otherwise zero load vector. Example: a head stiffness of [[100, 20], [20, 50]] with targets
    ''' (0.01, 0.002) gives H = 1.04 and M = 0.3.
    ''' </summary>
    Public Function getF(ByVal Matrix As Matrix, ByVal HVerformung As Double, ByVal MVerformung As Double) As Vector

        Dim Vector As Vector = New Vector(leFederVector.Count() * 2)
        Dim FVector As Vector = New Vector(2)
        Dim VerformungVector As Vector = New Vector(2)

        FVector.setElement(HVerformung, 0)
        FVector.setElement(MVerformung, 1)

        VerformungVector = Matrix.multVector(FVector)

        Vector.setElement(VerformungVector.getElement(0), 0)
        Vector.setElement(VerformungVector.getElement(1), 1)

        Return Vector

    End Function

    ''' <summary>
    ''' Grid load for a cell: H at element 0 and M at element 1. Example: HStart 100, HEnde 500,
    ''' ΔHNum 4, iCount 3 gives H = 300. An index of 0 or less leaves the element 0.
    ''' </summary>
    Public Function getFOption1(ByVal iCount As Integer, ByVal jCount As Integer) As Vector

        Dim VerformungBodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim Vector As Vector = New Vector(VerformungBodenKennwerte(0).Count() * 2)

        Dim XMax As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ΔHNum
        Dim YMax As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ΔMNum
        Dim HStart As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.HStart
        Dim HEnde As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.HEnde
        Dim MStart As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.MStart
        Dim MEnde As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.MEnde

        ' Index 1 gives the start value, the same as the general formula.
        If iCount = 1 Then
            Vector.setElement(HStart, 0)
        ElseIf iCount > 1 Then
            Vector.setElement(HStart + (iCount - 1) * (HEnde - HStart) / XMax, 0)
        End If

        If jCount = 1 Then
            Vector.setElement(MStart, 1)
        ElseIf jCount > 1 Then
            Vector.setElement(MStart + (jCount - 1) * (MEnde - MStart) / YMax, 1)
        End If

        Return Vector

    End Function

    ''' <summary>
    ''' Grid load raised by one millionth of a step: δH = |HEnde − HStart| / (ΔHNum · 10^6). For
    ''' example, 100 to 500 in 4 steps gives δH = 0.0001, so 300 becomes 300.0001.
    ''' </summary>
    Public Function getFOption1Delta(ByVal icount As Integer, ByVal jcount As Integer) As Vector

        Dim VerformungBodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim Vector As Vector = New Vector(VerformungBodenKennwerte(0).Count() * 2)

        Dim XMax As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ΔHNum
        Dim YMax As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ΔMNum
        Dim HStart As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.HStart
        Dim HEnde As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.HEnde
        Dim MStart As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.MStart
        Dim MEnde As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.MEnde

        If icount = 1 Then
            ' H always grows by δH whatever the sign of HStart.
            Vector.setElement(HStart + Math.Abs((HEnde - HStart) / (XMax * 1000000)), 0)
        ElseIf icount > 1 Then
            Vector.setElement(HStart + (icount - 1) * (HEnde - HStart) / XMax + Math.Abs((HEnde - HStart) / (XMax * 1000000)), 0)
        End If

        If jcount = 1 Then
            ' A moment of exactly zero stays zero, so the step between the two states then comes
            ' from H alone.
            If MStart = 0 Then
                Vector.setElement(0.0, 1)
            ElseIf MStart < 0.0 Then
                ' Negative moments move further from zero. Example: MStart −200, MEnde 200, ΔMNum
                ' 4 gives −200.0001.
                Vector.setElement(MStart - Math.Abs((MEnde - MStart) / (YMax * 1000000)), 1)
            Else
                Vector.setElement(MStart + Math.Abs((MEnde - MStart) / (YMax * 1000000)), 1)
            End If
        ElseIf jcount > 1 Then
            ' Example with MStart −200, MEnde 200, ΔMNum 4: jcount 3 lands on exactly 0 and stays
            ' 0, while jcount 2 gives −100.0001.
            If MStart + (jcount - 1) * ((MEnde - MStart) / YMax) = 0 Then
                Vector.setElement(0.0, 1)
            ElseIf MStart + (jcount - 1) * ((MEnde - MStart) / YMax) < 0.0 Then
                Vector.setElement(MStart + (jcount - 1) * ((MEnde - MStart) / YMax) - Math.Abs((MEnde - MStart) / (YMax * 1000000)), 1)
            Else
                Vector.setElement(MStart + (jcount - 1) * ((MEnde - MStart) / YMax) + Math.Abs((MEnde - MStart) / (YMax * 1000000)), 1)
            End If
        End If

        Return Vector

    End Function

    ''' <summary>
    ''' Creates four grids of (ΔHNum + 2) rows by (ΔMNum + 2) columns, all NaN, then writes H
    ''' headers down column 0 from row 1 and M headers across row 0 from column 1.
    ''' </summary>
    Public Sub getKFeld()

        Dim XMax As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ΔHNum
        Dim YMax As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ΔMNum
        Dim HStart As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.HStart
        Dim HEnde As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.HEnde
        Dim MStart As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.MStart
        Dim MEnde As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.MEnde

        K22Feld = New List(Of List(Of Double))
        K23Feld = New List(Of List(Of Double))
        K32Feld = New List(Of List(Of Double))
        K33Feld = New List(Of List(Of Double))

        ' Double loop counters are used directly as list indices through implicit conversion.
        For iCount As Double = 0 To XMax + 1
            K22Feld.Add(New List(Of Double))
            K23Feld.Add(New List(Of Double))
            K32Feld.Add(New List(Of Double))
            K33Feld.Add(New List(Of Double))
            For jCount As Double = 0 To YMax + 1
                K22Feld(iCount).Add(Double.NaN)
                K23Feld(iCount).Add(Double.NaN)
                K32Feld(iCount).Add(Double.NaN)
                K33Feld(iCount).Add(Double.NaN)
            Next
        Next

        ' Row 1 gets HStart and row i gets HStart + (i − 1)·ΔH, matching the H that getFOption1
        ' applies for the same index.
        For iCount As Integer = 0 To K22Feld.Count() - 1
            If iCount = 1 Then
                K22Feld(iCount)(0) = HStart
                K23Feld(iCount)(0) = HStart
                K32Feld(iCount)(0) = HStart
                K33Feld(iCount)(0) = HStart
            ElseIf iCount > 1 Then
                K22Feld(iCount)(0) = HStart + (iCount - 1) * (HEnde - HStart) / XMax
                K23Feld(iCount)(0) = HStart + (iCount - 1) * (HEnde - HStart) / XMax
                K32Feld(iCount)(0) = HStart + (iCount - 1) * (HEnde - HStart) / XMax
                K33Feld(iCount)(0) = HStart + (iCount - 1) * (HEnde - HStart) / XMax
            End If
        Next

        ' Column j gets MStart + (j − 1)·ΔM, matching the M that getFOption1 applies for the same
        ' column.
        For jCount As Integer = 0 To K22Feld(0).Count() - 1
            If jCount = 1 Then
                K22Feld(0)(jCount) = MStart
                K23Feld(0)(jCount) = MStart
                K32Feld(0)(jCount) = MStart
                K33Feld(0)(jCount) = MStart
            ElseIf jCount > 1 Then
                K22Feld(0)(jCount) = MStart + (jCount - 1) * (MEnde - MStart) / YMax
                K23Feld(0)(jCount) = MStart + (jCount - 1) * (MEnde - MStart) / YMax
                K32Feld(0)(jCount) = MStart + (jCount - 1) * (MEnde - MStart) / YMax
                K33Feld(0)(jCount) = MStart + (jCount - 1) * (MEnde - MStart) / YMax
            End If
        Next

    End Sub


#End Region

    ''' <summary>
    ''' Copies a K grid into a new DataTable of the same shape. NaN cells, including the corner cell
    ''' and any failed cell, become a single space so they show as empty.
    ''' </summary>
    Public Sub getPrintTabelle(ByVal EingabeForm As ProjektMaske, ByVal KFeld As List(Of List(Of Double)),
                          ByRef DataTable As DataTable)

        DataTable = New DataTable

        ' One column per grid column, taken from row 0; this assumes all rows have the same
        ' length, which getKFeld ensures.
        For i As Integer = 0 To KFeld(0).Count() - 1
            DataTable.Columns.Add()
        Next

        For i As Integer = 0 To KFeld.Count() - 1
            DataTable.Rows.Add()
        Next

        For i As Integer = 0 To KFeld.Count() - 1
            For j As Integer = 0 To KFeld(0).Count() - 1
                If Double.IsNaN(KFeld(i)(j)) = False Then
                    DataTable.Rows(i)(j) = KFeld(i)(j)
                Else
                    DataTable.Rows(i)(j) = " "
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Styles row 0 and column 0 in light gray italic at size 11, marking the M and H header cells
    ''' written by getKFeld.
    ''' </summary>
    Public Sub HeaderColor(ByVal EingabeForm As ProjektMaske, ByRef DataGridView As DataGridView)
        DataGridView.Rows(0).DefaultCellStyle.BackColor = System.Drawing.Color.LightGray
        DataGridView.Rows(0).DefaultCellStyle.Font = New System.Drawing.Font(DataGridView.DefaultCellStyle.Font.FontFamily, 11, System.Drawing.FontStyle.Italic)
        DataGridView.Columns(0).DefaultCellStyle.BackColor = System.Drawing.Color.LightGray
        DataGridView.Columns(0).DefaultCellStyle.Font = New System.Drawing.Font(DataGridView.DefaultCellStyle.Font.FontFamily, 11, System.Drawing.FontStyle.Italic)
        DataGridView.Refresh()

    End Sub


End Class
