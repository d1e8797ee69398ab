''' <summary>
''' Builds tabulated lateral spring curves, as pairs of displacement and resistance values, for each
''' discretized pile element, and repeats the set once per load case when a lateral load or
''' deformation analysis is active. AusfuehrungPYKurven fills the public vectors from the vertical
''' stress and discretization data on the shared project object, chooses where SFpyTotal comes from,
''' and then calls getPYKurven. getPYKurven reads those fields directly, so it must run after they
''' are set. For each element it picks a formula from the soil-type code and scales the fixed
''' 49-point grid from getYList by a factor u. It then asks Federkennlinien for the resistance at
''' each scaled displacement and stores the result as PYKurven(pass)(element)(0 = y, 1 = p).
''' </summary>
<Serializable()> Public Class PY_KurvenBerechnung
#Region "Declarations"
    ''' <summary>
    ''' All per-element vectors share one index i, the element position along the pile. SFpyTotal
    ''' holds one vector per load pass, and getPYKurven reads SFpyTotal(pass)(i) for soil code 9.
    ''' PYKurven is nested as pass, then element, then a pair of vectors, with y at index 0 and p at
    ''' index 1. YList is the normalized displacement grid that every computed curve is scaled from.
    ''' </summary>
    Public VerEffStressVector, TiefeZVector, _
           CukVector, EsVector, G0Vector, PilePuVector, _
           PilePuCFVector, PilePRestVector As Vector, _
           EphkSwitchList As List(Of String), _
           leVector, leFederVector As Vector, _
           SFpyTotal As List(Of Vector), _
           PYKurven As List(Of List(Of List(Of Vector))), _
           YList As Vector
#End Region

#Region "Methods"
    ''' <summary>
    ''' Entry point: it sets every field that getPYKurven reads, then stores the curves it returns
    ''' in PYKurven. The steps must keep this order, because the stiffness and capacity vectors are
    ''' derived from the stress vector set first.
    ''' </summary>
    Public Sub AusfuehrungPYKurven()
        With Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren
            With Input.PROJEKTNEW.Berechnung.VerformungsBerechnung
                With Input.PROJEKTNEW.Berechnung
                    ' The scour-adjusted stress result is written back to the shared Berechnung
                    ' object before anything reads it. The next line converts it to a vector, and
                    ' getPYKurven later reads entry 6 of the same object when Kolkeffekt is set.
                    Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung = SigmaVertikalKolkung.getSigmaVertikalKolkungVerformung
                    Me.VerEffStressVector = SigmaVertikalKolkung.getSigmavVector(Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung)

                    Me.TiefeZVector = DiscretizationVerformung.getTiefeZVector
                    Me.CukVector = DiscretizationVerformung.getCukVector
                    ' EsVector, G0Vector and PilePuVector all take VerEffStressVector as input, so
                    ' they depend on the assignment above. PilePuVector also takes CukVector,
                    ' which therefore has to be filled first.
                    Me.EsVector = DiscretizationVerformung.getEsVector(VerEffStressVector)
                    Me.G0Vector = DiscretizationVerformung.getG0Vector(VerEffStressVector)
                    Me.PilePuVector = DiscretizationVerformung.getPilePuVector(VerEffStressVector, CukVector)
                    ' PilePuCFVector, PilePRestVector and EphkSwitchList start from the blank
                    ' getters. getPYKurven passes all three, together with the element index, into
                    ' every Federkennlinien call.
                    Me.PilePuCFVector = DiscretizationVerformung.get_Blank
                    Me.PilePRestVector = DiscretizationVerformung.get_Blank
                    Me.EphkSwitchList = DiscretizationVerformung.getEphkSwitch_Blank
                    Me.leVector = DiscretizationVerformung.getleVector
                    ' The spring lengths are derived from the element lengths just read, so
                    ' leVector must be assigned first.
                    Me.leFederVector = FiniteElemente.getleFeder(leVector)

                    ' SFpyTotal comes from a previous displacement-driven run only when that mode
                    ' is selected and its execute flag is set. Otherwise it comes from a previous
                    ' load/moment run under the same two conditions.
                    If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung And Input.PROJEKTNEW.Berechnung.VerschiebungExecute Then
                        SFpyTotal = Input.PROJEKTNEW.Berechnung.VerformungsBerechnung.SFpyTotal
                    ElseIf Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment And Input.PROJEKTNEW.Berechnung.LateralLastExecute Then
                        SFpyTotal = Input.PROJEKTNEW.Berechnung.LateraleLastMomentBerechnung.SFpyTotal
                    Else
                        ' In the fallback case the list gets a single vector from get_One, so
                        ' SFpyTotal(0) exists for soil code 9 on the first pass.
                        SFpyTotal = New List(Of Vector)
                        SFpyTotal.Add(DiscretizationVerformung.get_One)
                    End If

                    ' Reads the member vectors set above, so this call must stay last.
                    PYKurven = Me.getPYKurven
                End With
            End With
        End With
    End Sub

    ''' <summary>
    ''' Returns one list of element curves per pass. For every element i, PYKurven(pass)(i) is
    ''' reached by position. That lookup only finds element i's curve when each earlier element has
    ''' added exactly one entry in the same pass.
    ''' </summary>
    Public Function getPYKurven() As List(Of List(Of List(Of Vector)))
        Dim PYKurven As New List(Of List(Of List(Of Vector)))
        ' Soil and pile parameters arrive as lists of vectors, and each column is picked by a
        ' fixed index below. Each vector is indexed by element in the same way as the member
        ' vectors.
        Dim BodenKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        ' u is the per-element displacement scale: every y value is YList(j) * u. faktor and A are
        ' intermediate terms that some soil codes use to build u.
        Dim austausch, phk, cu, e50, eps50, k, E0, delta As Vector, u As Double = 0, faktor As Double
        Dim n, D As Vector
        Dim A As Double
        ' pySwitch is read here but the branch chosen for each element depends only on the soil
        ' code in n.
        Dim pySwitch As Integer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption
        Dim lateraleLastMoment As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        Dim lateraleVerformungVerdrehung As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        ' The sand and clay codes 2 to 7, 10 and 11 branch on this string. Only the exact values
        ' "stat" and "cyc" produce a curve.
        Dim BelastungsartVerformung As String = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.belastungsart

        ' n holds the soil-type code per element, 0 to 12, and it selects the branch below. D
        ' holds the pile diameter per element.
        n = BodenKennwerte(1)
        D = PfahlKennwerte(4)
        cu = BodenKennwerte(5)
        e50 = BodenKennwerte(6)
        eps50 = BodenKennwerte(7)
        k = BodenKennwerte(8)
        ' E0 and k both read column 8, so the exponent for code 4 below is built from the same
        ' value as k.
        E0 = BodenKennwerte(8)
        phk = BodenKennwerte(15)
        delta = BodenKennwerte(20)

        ' austausch is only used by soil code 8. It comes from pile column 0 without scour, or
        ' from entry 6 of the scour stress result with scour.
        If Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt Then  'normal field Fall
            austausch = PfahlKennwerte(0)
        Else     'Scour field Fall
            austausch = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)
        End If

        ' PYKURVENCount is the pass index. It also selects the SFpyTotal vector for soil code 9.
        Dim PYKURVENCount As Integer = 0
        faktor = 0
        u = 0
        ' A 49-element vector, filled in place by getYList before any curve is scaled from it.
        Me.YList = New Vector(49)
        getYList(Me.YList)
        Dim VerformungFertig, LastFertig As Boolean

        ' Each pass adds a full set of element curves. The loop runs once when neither lateral
        ' mode is active, and otherwise once per load case, as set by the exit test at the bottom.
        Do
            PYKurven.Add(New List(Of List(Of Vector)))
            ' n decides how many elements get a curve, so n, D and the member vectors must all
            ' have at least n.Count entries.
            For i As Integer = 0 To n.Count - 1 Step 1

                '----------------------------------------------------------------------------------------------------------------------------------------
                If n.getElement(i) = 0 Then

                    ' Code 0 scales from the last diameter entry, not from D(i). For example, with
                    ' a last diameter of 1.2 the scale is u = 0.12, so y runs from -0.18 to 0.18.
                    u = D.getElement(D.Count - 1) * 0.1
                    ' Guard used by most branches: a NaN or infinite scale, for example from a
                    ' zero denominator, becomes 0. Every y value then collapses to 0 instead of
                    ' spreading NaN into the curve.
                    If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0
                    PYKurven(PYKURVENCount).Add(New List(Of Vector))
                    ' Two vectors of YList.Count (49) entries: index 0 for displacements and index
                    ' 1 for resistances.
                    PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                    PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                    For j As Integer = 0 To Me.YList.Count - 1 Step 1
                        ' The same scaled displacement is written to the y vector and passed to
                        ' the curve function, so each p value belongs to the y at the same index
                        ' j.
                        PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                        PYKurven(PYKURVENCount)(i)(1).setElement( _
                            Federkennlinien.getTheoLinearElasticSistem(PilePuVector.getElement(i), _
                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                    Next

                    '----------------------------------------------------------------------------------------------------------------------------------------

                ElseIf n.getElement(i) = 1 Then

                    ' The scale is capacity divided by stiffness for element i. For example, Pu =
                    ' 200 and Es = 10000 give u = 0.02, so the outermost grid points lie at ±0.03.
                    u = PilePuVector.getElement(i) / EsVector.getElement(i)
                    If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0
                    PYKurven(PYKURVENCount).Add(New List(Of Vector))
                    PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                    PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                    For j As Integer = 0 To Me.YList.Count - 1 Step 1
                        PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                        ' This call also takes the element's effective stress and Es, unlike the
                        ' code 0 call.
                        PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandDIN1054(VerEffStressVector.getElement(i), _
                                        PilePuVector.getElement(i), EsVector.getElement(i), YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                    Next

                    '----------------------------------------------------------------------------------------------------------------------------------------

                ElseIf n.getElement(i) = 2 Then 'Sand (Reese 1974)

                    If BelastungsartVerformung = "stat" Then

                        ' The scale depends only on the element's diameter. For example, D = 0.8
                        ' gives u = 3 * 0.8 / 80 = 0.03, so y spans ±0.045. The cyclic branch uses
                        ' the same scale with a different curve function.
                        u = 3 * D.getElement(i) / 80
                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandStaticPYReese1974(PilePuVector.getElement(i), _
                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next


                    ElseIf BelastungsartVerformung = "cyc" Then 'Siehe DIN 1054:Abb. A 18-3
                        u = 3 * D.getElement(i) / 80
                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandCyclicPYReese1974( _
                                            PilePuVector.getElement(i), YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next
                    End If
                    '----------------------------------------------------------------------------------------------------------------------------------------

                ElseIf n.getElement(i) = 3 Then 'Sand (O'Neill 1983)

                    ' Codes 3 to 7 share one pattern: u = faktor * 10 * Pu / (A * z). A is the
                    ' stiffness term, which here is taken directly as e50 for element i.
                    If BelastungsartVerformung = "stat" Then

                        ' The depth factor falls with depth and has a floor of 0.9. For example, z
                        ' = 2 and D = 1 give 3 - 1.6 = 1.4, while z = 3 and D = 1 give 0.6, which
                        ' is raised to 0.9. The cyclic branches use the constant 0.9 instead.
                        faktor = Math.Max(0.9, 3 - (0.8 * TiefeZVector.getElement(i)) / D.getElement(i))
                        ' A depth of zero or an e50 of zero makes this division non-finite, and
                        ' the guard on the next line then sets u to 0.
                        u = faktor * 10 * PilePuVector.getElement(i) / (e50.getElement(i) * TiefeZVector.getElement(i))

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandStaticPYONeill1983(PilePuVector.getElement(i), _
                                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next

                    ElseIf BelastungsartVerformung = "cyc" Then
                        faktor = 0.9
                        u = faktor * 10 * PilePuVector.getElement(i) / (e50.getElement(i) * TiefeZVector.getElement(i))
                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0
                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandCyclicPYONeill1983(PilePuVector.getElement(i), _
                                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next
                    End If

                    '----------------------------------------------------------------------------------------------------------------------------------------

                ElseIf n.getElement(i) = 4 Then 'Sand (Wiemann 2004)

                    If BelastungsartVerformung = "stat" Then


                        faktor = Math.Max(0.9, 3 - (0.8 * TiefeZVector.getElement(i)) / D.getElement(i))
                        ' A depends on diameter through an exponent built from E0. With E0 = 1 the
                        ' exponent is 0, so A = e50. With E0 = 0 the exponent is 1, so A = e50 *
                        ' 0.61 / D.
                        A = e50.getElement(i) * (0.61 / D.getElement(i)) ^ (4 * (1 - E0.getElement(i)) / (4 + E0.getElement(i)))
                        u = faktor * 10 * PilePuVector.getElement(i) / (A * TiefeZVector.getElement(i))

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandStaticPYWiemann2004(PilePuVector.getElement(i), _
                                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next

                    ElseIf BelastungsartVerformung = "cyc" Then
                        ' The cyclic branch keeps the same A formula and only fixes faktor at 0.9.
                        faktor = 0.9
                        A = e50.getElement(i) * (0.61 / D.getElement(i)) ^ (4 * (1 - E0.getElement(i)) / (4 + E0.getElement(i)))

                        u = faktor * 10 * PilePuVector.getElement(i) / (A * TiefeZVector.getElement(i))

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandCyclicPYWiemann2004(PilePuVector.getElement(i), _
                                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next
                    End If
                    '----------------------------------------------------------------------------------------------------------------------------------------

                ElseIf n.getElement(i) = 5 Then 'Sand (Sorensen 2010)

                    If BelastungsartVerformung = "stat" Then

                        faktor = Math.Max(0.9, 3 - (0.8 * TiefeZVector.getElement(i)) / D.getElement(i))

                        ' The cu value is converted from degrees to radians (divided by 180, times
                        ' pi) before it is raised to 3.6. The depth terms reduce to 50000 *
                        ' z^(-0.4).
                        A = (50000 / TiefeZVector.getElement(i)) * TiefeZVector.getElement(i) ^ (0.6) * D.getElement(i) ^ (0.5) * _
                        (cu.getElement(i) / 180 * Math.PI) ^ (3.6)

                        u = faktor * 10 * PilePuVector.getElement(i) / (A * TiefeZVector.getElement(i))

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandStaticPYSoerensen2010(PilePuVector.getElement(i), _
                                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next
                    ElseIf BelastungsartVerformung = "cyc" Then
                        ' The same A as in the static branch above, with faktor fixed at 0.9.
                        faktor = 0.9
                        A = (50000 / TiefeZVector.getElement(i)) * TiefeZVector.getElement(i) ^ (0.6) * D.getElement(i) ^ (0.5) * _
                        (cu.getElement(i) / 180 * Math.PI) ^ (3.6)

                        u = faktor * 10 * PilePuVector.getElement(i) / (A * TiefeZVector.getElement(i))

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandCyclicPYSoerensen2010(PilePuVector.getElement(i), _
                                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next
                    End If

                ElseIf n.getElement(i) = 6 Then 'Sand (Sorensen 2012)

                    If BelastungsartVerformung = "stat" Then

                        faktor = Math.Max(0.9, 3 - (0.8 * TiefeZVector.getElement(i)) / D.getElement(i))
                        ' The depth terms reduce to 1000 * z^(-0.7), and Es enters as Es/1000
                        ' raised to 0.8.
                        A = (1000 / TiefeZVector.getElement(i)) * TiefeZVector.getElement(i) ^ (0.3) * D.getElement(i) ^ (0.5) * _
                                            (EsVector.getElement(i) / 1000) ^ (0.8)

                        u = faktor * 10 * PilePuVector.getElement(i) / (A * TiefeZVector.getElement(i))

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            ' Codes 6 and 9, like code 1, pass the effective stress and Es to the
                            ' curve function as well as Pu.
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandStaticPYSoerensen2012(VerEffStressVector.getElement(i), PilePuVector.getElement(i), _
                                            EsVector.getElement(i), YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next
                    ElseIf BelastungsartVerformung = "cyc" Then
                        faktor = 0.9
                        A = (1000 / TiefeZVector.getElement(i)) * TiefeZVector.getElement(i) ^ (0.3) * D.getElement(i) ^ (0.5) * _
                                            (EsVector.getElement(i) / 1000) ^ (0.8)

                        u = faktor * 10 * PilePuVector.getElement(i) / (A * TiefeZVector.getElement(i))

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandCyclicPYSoerensen2012(VerEffStressVector.getElement(i), _
                                            PilePuVector.getElement(i), EsVector.getElement(i), YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next
                    End If
                    '----------------------------------------------------------------------------------------------------------------------------------------

                ElseIf n.getElement(i) = 7 Then 'Sand (Kallehave 2012)

                    If BelastungsartVerformung = "stat" Then


                        faktor = Math.Max(0.9, 3 - (0.8 * TiefeZVector.getElement(i)) / D.getElement(i))

                        ' A = (e50 / z) * 2.5 * (z / 2.5)^0.6 * (D / 0.61)^0.5, so at z = 2.5 and
                        ' D = 0.61 it reduces to e50.
                        A = (e50.getElement(i) / TiefeZVector.getElement(i)) * 2.5 * (TiefeZVector.getElement(i) / 2.5) ^ (0.6) * (D.getElement(i) / 0.61) ^ (0.5)
                        u = faktor * 10 * PilePuVector.getElement(i) / (A * TiefeZVector.getElement(i))

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0


                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandStaticPYKallehave2012(PilePuVector.getElement(i), _
                                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next

                    ElseIf BelastungsartVerformung = "cyc" Then
                        ' The cyclic branch keeps the static A and fixes faktor at 0.9.
                        faktor = 0.9


                        A = (e50.getElement(i) / TiefeZVector.getElement(i)) * 2.5 * (TiefeZVector.getElement(i) / 2.5) ^ (0.6) * (D.getElement(i) / 0.61) ^ (0.5)
                        u = faktor * 10 * PilePuVector.getElement(i) / (A * TiefeZVector.getElement(i))

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))


                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandCyclicPYKallehave2012(PilePuVector.getElement(i), _
                                        YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next
                    End If

                    '----------------------------------------------------------------------------------------------------------------------------------------

                ElseIf n.getElement(i) = 8 Then ' Sand (Remaud 1999) nach Kirsch und Kirsch

                    ' Code 8 builds its own resistance and displacement support points from the
                    ' whole PilePuVector and the element index, instead of using a closed-form u.
                    Dim PKurven As Vector = Gleichungen.getPKurven(Me.PilePuVector, i)
                    ' The displacement points also depend on austausch, Es and G0 for the element.
                    Dim YPuKurven As Vector = Gleichungen.getYKurven(PKurven, Me.PilePuVector, austausch.getElement(i), Me.EsVector.getElement(i), Me.G0Vector.getElement(i), i)


                    ' The scale is the last displacement support point, so the grid's ±1.5 ends
                    ' reach 1.5 times that value. This branch has no NaN guard on u.
                    u = YPuKurven.getElement(YPuKurven.Count - 1)
                    PYKurven(PYKURVENCount).Add(New List(Of Vector))
                    PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                    PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                    For j As Integer = 0 To Me.YList.Count - 1 Step 1
                        PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                        ' The curve function receives both support-point vectors and the full
                        ' capacity vector, so it interpolates on its own tables rather than on a
                        ' closed-form law.
                        PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandCyclicPYKirsch(PKurven,
                        YPuKurven, PilePuVector, YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, _
                        Me.PilePRestVector, i), j)
                    Next
                    '----------------------------------------------------------------------------------------------------------------------------------------
                ElseIf n.getElement(i) = 9 Then 'Thieken 2007

                    ' The scale divides by SFpyTotal for the current pass. For example, Pu = 100,
                    ' Es = 5000 and SF = 2 give u = 4 * 100 / 10000 = 0.04. A pass index beyond
                    ' the list length throws.
                    u = 4 * PilePuVector.getElement(i) / (EsVector.getElement(i) * Me.SFpyTotal(PYKURVENCount).getElement(i))

                    If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                    PYKurven(PYKURVENCount).Add(New List(Of Vector))
                    PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                    PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                    For j As Integer = 0 To Me.YList.Count - 1 Step 1
                        PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                        ' The same SFpyTotal value used for u is also handed to the curve
                        ' function, so the scale and the curve stay consistent.
                        PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoSandStaticPYThieken(VerEffStressVector.getElement(i), PilePuVector.getElement(i), _
                                        EsVector.getElement(i), G0Vector.getElement(i), YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, Me.SFpyTotal(PYKURVENCount).getElement(i), i), j)
                    Next

                    '----------------------------------------------------------------------------------------------------------------------------------------

                ElseIf n.getElement(i) = 10 Then 'Clay Soft (Matlock 1970)

                    If BelastungsartVerformung = "stat" Then


                        ' Clay scale from phk and D. For example, phk = 0.01 and D = 1 give u =
                        ' 0.2 static; the cyclic branch uses 37.5 instead of 20, giving 0.375.
                        u = 20 * phk.getElement(i) * D.getElement(i)

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoClayStaticPYMatlock1970(PilePuVector.getElement(i), YList.getElement(j) * u, _
                                            Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next

                    ElseIf BelastungsartVerformung = "cyc" Then

                        u = 37.5 * phk.getElement(i) * D.getElement(i)

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            ' The cyclic clay call is the only one here that also takes CukVector
                            ' for the element.
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoClayCyclicPYMatlock1970(PilePuVector.getElement(i), CukVector.getElement(i), YList.getElement(j) * u, _
                                            Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next
                    End If

                    '----------------------------------------------------------------------------------------------------------------------------------------
                ElseIf n.getElement(i) = 11 Then 'Clay Stiff (Reese 1975)

                    ' Zeta is a depth factor capped at 0.6, and Eaxial50 is diameter times phk.
                    ' Both feed the scale for each loading type.
                    Dim Zeta, Eaxial50 As Double
                    Zeta = 0
                    Eaxial50 = D.getElement(i) * phk.getElement(i)

                    ' Below three diameters of depth the factor is fixed at 0.6, which is also the
                    ' cap applied to the quadratic.
                    If TiefeZVector.getElement(i) / D.getElement(i) > 3 Then
                        Zeta = 0.6
                    Else
                        ' For example, at z/D = 2: -0.05 * 4 + 0.58 + 0.2 = 0.58. At z/D = 3 the
                        ' quadratic gives 0.62, which is capped to 0.6.
                        Zeta = Math.Min((-0.05 * (TiefeZVector.getElement(i) / D.getElement(i)) ^ (2) + (0.29 * (TiefeZVector.getElement(i) / D.getElement(i)) + 0.2)), 0.6)
                    End If

                    If BelastungsartVerformung = "stat" Then

                        ' For example, D = 1, phk = 0.01 and Zeta = 0.6 give Eaxial50 = 0.01 and u
                        ' = 18 * 0.6 * 0.01 = 0.108.
                        u = 18 * Zeta * Eaxial50

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoClayStaticPYReese1975(PilePuVector.getElement(i), _
                                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next

                    ElseIf BelastungsartVerformung = "cyc" Then

                        ' With the same inputs, psub = 4.1 * 0.6 * 0.01 = 0.0246, and the next
                        ' line gives u = 0.04428.
                        Dim psub As Double = 4.1 * Zeta * Eaxial50

                        u = 1.8 * psub

                        If Double.IsNaN(u) Or Double.IsInfinity(u) Then u = 0

                        PYKurven(PYKURVENCount).Add(New List(Of Vector))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))
                        PYKurven(PYKURVENCount)(i).Add(New Vector(YList.Count))

                        For j As Integer = 0 To Me.YList.Count - 1 Step 1
                            PYKurven(PYKURVENCount)(i)(0).setElement(YList.getElement(j) * u, j)
                            PYKurven(PYKURVENCount)(i)(1).setElement(Federkennlinien.getTheoClayCyclicPYReese1975(PilePuVector.getElement(i), _
                                            YList.getElement(j) * u, Me.EphkSwitchList, Me.PilePuCFVector, Me.PilePRestVector, i), j)
                        Next
                    End If

                    '----------------------------------------------------------------------------------------------------------------------------------------
                ElseIf n.getElement(i) = 12 Then 'benutzerdef PY Kurven

                    ' Code 12 takes the point tables for element i from the project input, one
                    ' list entry per element. Each pass copies the same tables.
                    Dim PKurven, YKurven As List(Of Vector)

                    YKurven = Input.PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.YKurvenImp
                    PKurven = Input.PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.PKurvenImp

                    PYKurven(PYKURVENCount).Add(New List(Of Vector))

                    ' The y and p vectors are sized from their own tables, and the loop runs over
                    ' the y table's length. The p table for element i therefore needs at least as
                    ' many points as its y table.
                    PYKurven(PYKURVENCount)(i).Add(New Vector(YKurven(i).Count))
                    PYKurven(PYKURVENCount)(i).Add(New Vector(PKurven(i).Count))

                    ' User tables take no part in YList or u. Both vectors are sized from table i,
                    ' the same table the values are read from.
                    For j As Integer = 0 To YKurven(i).Count - 1 Step 1
                        PYKurven(PYKURVENCount)(i)(0).setElement(YKurven(i).getElement(j), j)
                        PYKurven(PYKURVENCount)(i)(1).setElement(PKurven(i).getElement(j), j)
                    Next
                End If
            Next
            ' Advance to the next pass before the exit tests, so the count equals the number of
            ' passes completed.
            PYKURVENCount = PYKURVENCount + 1

            ' With neither lateral mode active, exactly one pass is built, and the curves do not
            ' depend on any load case.
            If Not lateraleVerformungVerdrehung And Not lateraleLastMoment Then Exit Do

            ' Under the displacement-driven flag the loop ends once the count reaches the number
            ' of Hload entries. For example, three entries produce passes 0, 1 and 2.
            VerformungFertig = lateraleVerformungVerdrehung AndAlso PYKURVENCount > Input.PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload.Count - 1

            ' Under the load/moment flag the loop ends once the count reaches the number of
            ' HVerformung entries. The Do loop stops as soon as either test holds.
            LastFertig = lateraleLastMoment AndAlso PYKURVENCount > Input.PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.HVerformung.Count - 1
        Loop While Not (VerformungFertig Or LastFertig)

        ' The list holds one entry per completed pass, each with one curve pair per element that
        ' matched a branch.
        Return PYKurven
    End Function

    ''' <summary>
    ''' Fills a caller-supplied vector of at least 49 entries with a normalized displacement grid.
    ''' The grid is symmetric about 0 and denser near 0, so curves are sampled finely at small
    ''' displacements.
    ''' </summary>
    Public Sub getYList(ByRef YList As Vector)

        ' Index 0 is -1.5 and index 48 is +1.5. Scaled by u, the curves therefore reach ±1.5u.
        YList.setElement(-1.5, 0)
        YList.setElement(-1.0, 1)
        YList.setElement(-0.5, 2)
        YList.setElement(-0.4, 3)
        YList.setElement(-0.3, 4)
        YList.setElement(-0.2, 5)
        YList.setElement(-0.1, 6)
        YList.setElement(-0.09, 7)
        YList.setElement(-0.08, 8)
        YList.setElement(-0.07, 9)
        YList.setElement(-0.06, 10)
        YList.setElement(-0.05, 11)
        YList.setElement(-0.04, 12)
        YList.setElement(-0.03, 13)
        YList.setElement(-0.02, 14)
        YList.setElement(-0.01, 15)
        YList.setElement(-0.0075, 16)
        YList.setElement(-0.005, 17)
        YList.setElement(-0.0025, 18)
        YList.setElement(-0.001, 19)
        YList.setElement(-0.00075, 20)
        YList.setElement(-0.0005, 21)
        YList.setElement(-0.00025, 22)
        YList.setElement(-0.0001, 23)
        ' Index 24 is the center: every computed curve has y = 0 at index 24, which getPYKurven
        ' passes to the curve function as a zero displacement.
        YList.setElement(0.0, 24)
        YList.setElement(0.0001, 25)
        YList.setElement(0.00025, 26)
        YList.setElement(0.0005, 27)
        YList.setElement(0.00075, 28)
        YList.setElement(0.001, 29)
        YList.setElement(0.0025, 30)
        YList.setElement(0.005, 31)
        YList.setElement(0.0075, 32)
        YList.setElement(0.01, 33)
        YList.setElement(0.02, 34)
        YList.setElement(0.03, 35)
        YList.setElement(0.04, 36)
        YList.setElement(0.05, 37)
        YList.setElement(0.06, 38)
        YList.setElement(0.07, 39)
        YList.setElement(0.08, 40)
        YList.setElement(0.09, 41)
        YList.setElement(0.1, 42)
        YList.setElement(0.2, 43)
        YList.setElement(0.3, 44)
        YList.setElement(0.4, 45)
        YList.setElement(0.5, 46)
        YList.setElement(1.0, 47)
        ' Indices 25 to 48 mirror indices 23 down to 0 with the sign flipped, so negative and
        ' positive displacements are sampled the same way.
        YList.setElement(1.5, 48)

    End Sub
#End Region

End Class
