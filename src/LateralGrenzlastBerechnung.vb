''' <summary>
''' Runs a step-by-step lateral limit-load analysis for a pile. Ausfuehrung derives soil and pile
''' property vectors from the shared PROJEKTNEW data, resets Count and hands over to getGrenzlast.
''' getGrenzlast raises the head load by one increment per step, using getF to build each step's
''' load vector. Within each step, the spring stiffness Kl is iterated against a 4x4 beam-model
''' solution until it settles, and the head load, moment, displacement and rotation are appended to
''' the Grenz vectors. Stepping ends at the first step that turns non-finite, exceeds the allowed
''' head displacement or uses up its iterations, and that last step's entries are then removed.
''' </summary>
<Serializable()> Public Class LateralGrenzlastBerechnung
    'Initialisierungen
    Public VerEffStressVector As Vector
    Public KolkFaktorVector As Vector
    Public TiefeZVector As Vector
    Public CukVector As Vector
    Public EsVector As Vector
    Public G0Vector As Vector
    Public PilePuVector As Vector
    Public PilePuCFVector As Vector
    Public PilePRestVector As Vector
    Public EphkSwitchList As List(Of String)
    Public EA As List(Of Double)
    Public EI As List(Of Double)
    Public GA As List(Of Double)
    Public leVector As Vector
    Public leFederVector As Vector
    Public y As Vector
    Public beta As Vector
    Public fy As Vector
    Public Grenzlast, GrenzMoment As Vector
    Public GrenzVerschiebung As Vector
    Public GrenzVerdrehung As Vector
    Public SFpyBend As Vector
    Public SFpyTip As Vector
    Public SFpyTotal As Vector
    ''' <summary>
    ''' Number of stiffness passes used in the current load step; reset per step and read after the
    ''' inner loop to decide whether stepping continues.
    ''' </summary>
    Public s As Integer
    ''' <summary>
    ''' Zero-based load step index; step Count applies H = Anfangskraft + Count * Inkrement.
    ''' </summary>
    Public Count As Integer
    ''' <summary>
    ''' Wall-clock timing of a single load step, reported in the log after each step.
    ''' </summary>
    Public cal_start As DateTime = New DateTime()
    Public cal_ende As DateTime = New DateTime()
    Public cal_time As New TimeSpan
    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)
        Dim b As Berechnung = PROJEKTNEW.Berechnung
        'Initialisierungen
        Grenzlast = New Vector(0)
        GrenzMoment = New Vector(0)
        GrenzVerschiebung = New Vector(0)
        GrenzVerdrehung = New Vector(0)
        'Calculation
        b.SigmaVertikalKolkung = SigmaVertikalKolkung.getSigmaVertikalKolkungVerformung()
        VerEffStressVector = SigmaVertikalKolkung.getSigmavVector(PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        KolkFaktorVector = SigmaVertikalKolkung.getKolkFaktorVector(PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
        CukVector = DiscretizationVerformung.getCukVector()
        TiefeZVector = DiscretizationVerformung.getTiefeZVector()
        ' Es, G0 and Pu are all derived from the effective vertical stress, so VerEffStressVector
        ' must exist before these calls.
        EsVector = DiscretizationVerformung.getEsVector(VerEffStressVector)
        G0Vector = DiscretizationVerformung.getG0Vector(VerEffStressVector)
        PilePuVector = DiscretizationVerformung.getPilePuVector(VerEffStressVector, CukVector)
        'Berechnung in zwei Schritten
        PilePuCFVector = DiscretizationVerformung.get_Blank()
        PilePRestVector = DiscretizationVerformung.get_Blank()
        EphkSwitchList = DiscretizationVerformung.getEphkSwitch_Blank()

        EA = FiniteElemente.getEA
        EI = FiniteElemente.getEI
        GA = FiniteElemente.getGA
        leVector = DiscretizationVerformung.getleVector()
        leFederVector = FiniteElemente.getleFeder(leVector)
        ' Resetting Count makes the first load step use Anfangskraft alone.
        Count = 0
        getGrenzlast(EingabeForm)
    End Sub
    Public Sub getGrenzlast(ByVal EingabeForm As ProjektMaske)
        Dim b As Berechnung = PROJEKTNEW.Berechnung
        Dim Kl As Vector
        Dim verformungBodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim verformungPfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim Fl As Vector
        Dim iterationMax As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim kopfeinspannung As Double = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim bodenmodelle As Integer = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim Matrix_K As Matrix
        Dim ThiekenExist As Boolean = PROJEKTNEW.Berechnung.ThiekenExist
        Dim Hload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload
        Dim Mload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload
        Dim pfahlDUT As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT
        Dim genauigkeitDis As Integer = PROJEKTNEW.Berechnung.GenauigkeitDis
        Dim anfangsKraft As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Anfangskraft
        Dim inkrement As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Inkrement
        Dim Hebelarm As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Hebelarm
        Dim Tol As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance
        Dim MaxKopfverschiebungSwitch As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.MaxKopfverschiebung
        Dim MaxKopfverschiebung As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kopfverschiebung
        Dim Berechnungsverfahren As Berechnungsverfahren = PROJEKTNEW.Eingabedaten.Berechnungsverfahren
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' The fifth pile-parameter vector, used below to build the tip factor SFpyTip.
        Dim FundamentNiveau As Vector = verformungPfahlKennwerte(4)
        Dim Y0 As Vector
        Do
            'Zeitmessung
            cal_start = System.DateTime.Now
            '--------------------------------------------------------------------ZEITMESSUNG------------------------'
            b.changeKl = True
            b.changeNummeric = True
            s = 0
            ' Every load step restarts from the initial stiffness rather than from the previous
            ' step's converged Kl.
            Kl = SteifigkeitVector.getKl0(verformungBodenKennwerte, verformungPfahlKennwerte, KolkFaktorVector, VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector) 'Ausgangskoeff.
            Fl = getF(Count) 'Ausgangskraft
            ' The bend and total factors are rebuilt from get_One at each step and change only
            ' when ThiekenExist is True.
            SFpyBend = DiscretizationVerformung.get_One()
            SFpyTip = FaktorThieken.getSFpyTip(TiefeZVector, FundamentNiveau)
            SFpyTotal = DiscretizationVerformung.get_One()
            ' Both values are set to the deepest depth so that their difference starts at zero,
            ' leaving b.changeKl to decide whether the first pass runs.
            FaktorThieken.DrehenTiefe1ZY0In = TiefeZVector.getElement(TiefeZVector.Count() - 1)
            FaktorThieken.DrehenTiefe1ZY0 = TiefeZVector.getElement(TiefeZVector.Count() - 1)

            'Kl und Fl werden nach iterationen geändert bis eine scharze bedingung erfolgt
            While (b.changeKl Or (Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > Tol)) And b.changeNummeric And s <= iterationMax - 1
                ' A Balkenmodelle value of 0 selects getKred4X4 without GA; any other value
                ' selects getKredT4X4, which also takes the shear stiffness GA.
                If bodenmodelle = 0 Then
                    Matrix_K = Balkenmodelle.getKred4X4(EA, EI, leVector, Kl, 0, kopfeinspannung) 'Bewehrungsmatrix Balkentheorie mit Fußkräften
                Else
                    Matrix_K = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, Kl, 0, kopfeinspannung) 'Bewehrungsmatrix Balkentheorie mit Fußkräften
                End If
                ' Inverting in place and multiplying by Fl solves K · Y0 = Fl for the head and
                ' foot displacements and rotations.
                Matrix_K.invert()
                Y0 = Matrix_K.multVector(Fl)
                y = FiniteElemente.getY4X4(Y0) 'Kopfverschiebung, Kopfverdrehung, Fußverschiebung, Fußverdrehung
                beta = FiniteElemente.getBeta4X4(Y0)
                fy = FiniteElemente.getFy4X4(y, Kl) 'Federkraft und gesamt Horizontalkraft
                ' A non-finite head displacement or rotation marks the step as failed. Exit While
                ' skips the stiffness update, so s is not incremented for that pass.
                If (Double.IsNaN(y.getElement(0)) Or Double.IsInfinity(y.getElement(0))) = True Then
                    b.changeNummeric = False
                    Exit While
                End If
                If (Double.IsNaN(beta.getElement(0)) Or Double.IsInfinity(beta.getElement(0))) = True Then
                    b.changeNummeric = False
                    Exit While
                End If
                ' The returned stiffness replaces Kl for the next pass. The loop can end before
                ' iterationMax only once b.changeKl is False and the rotation-depth difference is
                ' within Tol.
                Kl = SteifigkeitVector.getKl(verformungBodenKennwerte, verformungPfahlKennwerte, y, Kl, fy, b.changeKl, KolkFaktorVector, VerEffStressVector, CukVector, EsVector, G0Vector, PilePuVector, PilePuCFVector, PilePRestVector, EphkSwitchList, leFederVector, SFpyTotal, Tol)
                s += 1
                ' After this copy, the tolerance test sees a difference only if DrehenTiefe1ZY0
                ' changes before the next check.
                FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0

                If ThiekenExist = True Then
                    SFpyBend = FaktorThieken.getSFpyBend(y, TiefeZVector)
                    SFpyTotal = FaktorThieken.getSFpyTotal(SFpyTip, SFpyBend)
                End If

            End While
            ' An excessive head displacement is treated like a numerical failure, so the outer
            ' loop ends after this step is recorded.
            If MaxKopfverschiebungSwitch = True Then
                If Math.Abs(y.getElement(0)) > MaxKopfverschiebung Then
                    b.changeNummeric = False
                End If
            End If
            '---------------------------------------------------------------------------------------'
            cal_ende = System.DateTime.Now
            cal_time = cal_ende - cal_start
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "----------------------------------------------------------------" & Chr(13) & Chr(10))
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "No. " & (Count + 1).ToString & Chr(13) & Chr(10))
            ' Uses the same load formula as getF. For example, Anfangskraft 100, Inkrement 50 and
            ' Count 2 give H = 200.
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "H" & Chr(198) & " = " & (anfangsKraft + Count * inkrement).ToString & " [kN]")
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, ", M" & Chr(198) & " = " & ((anfangsKraft + inkrement * Count) * Hebelarm).ToString & " [kNm]" & Chr(13) & Chr(10))
            If Sprache = True Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Iterationen =  " & s.ToString & " --> Rechenzeit = " & Math.Round(cal_time.TotalSeconds, 2).ToString & " [s]" & Chr(13) & Chr(10))
            Else
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Iterations =  " & s.ToString & " --> Calculating time = " & Math.Round(cal_time.TotalSeconds, 2).ToString & " [s]" & Chr(13) & Chr(10))
            End If
            If MaxKopfverschiebungSwitch = True AndAlso Math.Abs(y.getElement(0)) > MaxKopfverschiebung Then
                If Sprache = True Then
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Die maximale Kopfverschiebung ist überschritten!" & Chr(13) & Chr(10))
                Else
                    Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The maximum deflection is exceeded!" & Chr(13) & Chr(10))
                End If
            Else
                ' Reaching iterationMax means the stiffness never settled within the allowed
                ' passes for this load.
                If s >= iterationMax Or b.changeNummeric = False Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Das Gleichgewichtssystem ist nicht gefunden!" & Chr(13) & Chr(10))
                    Else
                        Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The equilibrium system is not found!" & Chr(13) & Chr(10))
                    End If
                End If
            End If
            ' Entries are appended even for the step that ends the loop; the removal after the
            ' loop discards them.
            Grenzlast.add(Fl.getElement(0))
            GrenzMoment.add(Fl.getElement(1))
            GrenzVerschiebung.add(y.getElement(0))
            GrenzVerdrehung.add(beta.getElement(0))
            Count += 1
        Loop Until (b.changeNummeric = False Or s >= iterationMax)
        ' The last recorded step is always the one that stopped the loop, so it is removed. If the
        ' very first step already fails, the result vectors end up empty.
        Grenzlast.RemoveAt(Grenzlast.Count - 1)
        GrenzMoment.RemoveAt(GrenzMoment.Count - 1)
        GrenzVerschiebung.RemoveAt(GrenzVerschiebung.Count - 1)
        GrenzVerdrehung.RemoveAt(GrenzVerdrehung.Count - 1)
    End Sub
    ''' <summary>
    ''' Builds the load vector for load step count.
    ''' </summary>
    Public Function getF(ByVal count As Integer) As Vector
        Dim anfangskraft As Double
        Dim inkrement As Double
        Dim Hebelarm As Double
        Dim Fl As Vector
        Dim verformungBodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        ' The length is twice the element count of the first soil-parameter vector. Only entries 0
        ' (head force H) and 1 (head moment M) are set; the rest stay as the constructor leaves
        ' them.
        Fl = New Vector(verformungBodenKennwerte(0).Count() * 2)
        anfangskraft = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Anfangskraft
        inkrement = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Inkrement
        Hebelarm = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Hebelarm
        Fl.setElement(anfangskraft + count * inkrement, 0)
        ' The moment is the step's force times the lever arm. For example, with Anfangskraft 100,
        ' Inkrement 50, Hebelarm 2 and count 3, H = 250 kN and M = 500 kNm.
        Fl.setElement((anfangskraft + inkrement * count) * Hebelarm, 1)
        Return Fl
    End Function
End Class
