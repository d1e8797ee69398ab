''' <summary>
''' Computes per-layer pile spring stiffness vectors: axial shaft springs (Ka), a tip spring held
''' only in the last element (Qb) and lateral springs (Kl). Each kind has a start function and an
''' update function. The start function derives an initial stiffness from soil and pile rows read
''' through PROJEKTNEW. The update function takes a previous stiffness vector, displacements and
''' current spring forces, evaluates the matching Federkennlinien curve, and rescales the stiffness
''' by 1 + |dduMax| wherever curve and spring force differ by more than the tolerance, reporting any
''' rescaling through the ByRef change flag. When the relevant analysis option is off, the functions
''' return positive infinity instead of a computed stiffness.
''' </summary>
Module SteifigkeitVector

    ''' <summary>
    ''' Builds the starting axial shaft stiffness for every soil layer from the shaft resistance
    ''' vector PileShaftResistance(j); getKa later takes a stiffness vector of this shape as its ka
    ''' argument and rescales it.
    ''' </summary>
    Public Function getKa0(ByVal KolkFaktorVector As Vector, ByVal j As Integer) As Vector

        ' BodenKennwerte(0) is used only for its Count, which fixes the number of layers in the
        ' result and in each loop.
        Dim BodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim KaVector As New Vector(BodenKennwerte(0).Count) : Dim i As Integer
        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung

        Dim tzkennlinienVector, MethodeAxialVector, dsVector As Vector

        ' With axial deformation switched off, no curve is evaluated and every layer gets positive
        ' infinity.
        If axialeVerformung = False Then


            For i = 0 To (BodenKennwerte(0).Count - 1)

                KaVector.setElement(Double.PositiveInfinity, i)

            Next

        Else ' axialeverformung = true

            tzkennlinienVector = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.PileShaftResistance(j)
            MethodeAxialVector = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.MethodeAxialVector

            ' PfahlKennwerte(4) is the row that getKa and getQb name pfahlDurchmesserVector; here
            ' it enters only the clay formula.
            dsVector = PfahlKennwerte(4)

            'bodenschicht nach suchen

            For i = 0 To (BodenKennwerte(0).Count - 1)

                ' A zero KolkFaktorVector entry gives that layer zero stiffness. Otherwise method
                ' codes other than 12 and 13 take tz/0.00254 (tz = 10 gives about 3937), while
                ' codes 12 and 13 take 0.3·tz/(0.0016·ds) (tz = 10 and ds = 1 give 3/0.0016 =
                ' 1875).
                If KolkFaktorVector.getElement(i) = 0 Then 'not in kolkbereich

                    KaVector.setElement(0, i)

                Else

                    'probe on existing sand or clay layers

                    If MethodeAxialVector.getElement(i) <> 12 And MethodeAxialVector.getElement(i) <> 13 Then
                        'sand and corrected sand

                        KaVector.setElement(tzkennlinienVector.getElement(i) / 0.00254, i)

                    Else 'clay

                        'check siffness
                        KaVector.setElement((0.3 * tzkennlinienVector.getElement(i)) / (0.0016 * dsVector.getElement(i)), i)

                    End If
                End If

            Next

        End If

        ' KolkFaktorVector, MethodeAxialVector, the shaft resistance vector and PfahlKennwerte(4)
        ' are indexed by the same layer index, so each must be at least as long as
        ' BodenKennwerte(0).
        Return KaVector

    End Function

    ''' <summary>
    ''' Rescales the previous shaft stiffness ka layer by layer. For each layer k, the t-z curve
    ''' force fs at displacement uVector(k) is compared with the current spring force fu(k).
    ''' FuSwitchList and PileShaftRestVector are handed to the curve functions together with k. The
    ''' i argument selects the PileShaftResistance entry in the same way as j does in getKa0.
    ''' </summary>
    Public Function getKa(ByVal uVector As Vector, ByVal ka As Vector, ByVal fu As Vector, ByRef change As Boolean, ByVal KolkFaktorVector As Vector, ByRef PileShaftRestVector As Vector, ByRef FuSwitchList As List(Of String), ByVal i As Integer) As Vector

        Dim BodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte


        Dim KaVector As New Vector(BodenKennwerte(0).Count) : Dim k As Integer
        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung

        Dim tRest As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.tRest
        Dim tolerance As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance

        Dim fs As Double

        Dim pfahlDurchmesserVector As Vector = PfahlKennwerte(4)

        'flag if factor have to decrease 
        change = False

        ' As in getKa0, axial deformation off means every layer gets positive infinity, and change
        ' stays False.
        If axialeVerformung = False Then

            For k = 0 To (BodenKennwerte(0).Count - 1)

                KaVector.setElement(Double.PositiveInfinity, k)

            Next

        Else


            Dim MethodeAxialVector As Vector = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.MethodeAxialVector
            Dim tzVector As Vector = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.PileShaftResistance(i)

            Dim dduMax As Double

            'bodenschicht nach suchen

            For k = 0 To (BodenKennwerte(0).Count - 1)

                ' Method codes other than 12 and 13 use the sand t-z curve; codes 12 and 13 use
                ' the clay curve, which additionally takes the layer's diameter value.
                If MethodeAxialVector.getElement(k) <> 12 And MethodeAxialVector.getElement(k) <> 13 Then
                    'sand and corrected sand
                    fs = Federkennlinien.getTheoSandTZ(tzVector.getElement(k), uVector.getElement(k), FuSwitchList, PileShaftRestVector, k)
                Else 'clay
                    fs = Federkennlinien.getTheoClayTZ(tzVector.getElement(k), uVector.getElement(k), FuSwitchList, PileShaftRestVector, pfahlDurchmesserVector.getElement(k), k)
                End If

                ' dduMax is the mismatch |fu + fs| relative to fs and carries the sign of fs; it
                ' is zero when fu = −fs. For example, fs = 100 and fu = −150 give 50/100 = 0.5.
                ' When fs = 0 and fu ≠ 0 the result is infinite and reaches the fs = 0 branch
                ' below. When both are 0 the result is NaN, the comparison is False, and ka is
                ' kept.
                dduMax = Math.Abs(fu.getElement(k) + fs) / fs
                If Math.Abs(dduMax) > tolerance Then

                    ' A zero KolkFaktorVector entry zeroes the stiffness without setting change.
                    If KolkFaktorVector.getElement(k) = 0 Then 'not in kolkbereich

                        KaVector.setElement(0, k)

                    Else

                        ' For positive fs, fu below −fs means the spring force exceeds the curve,
                        ' so the stiffness is divided by 1 + |dduMax|; otherwise it is multiplied.
                        ' With fs = 100, fu = −150 gives ka/1.5, and fu = −80 gives dduMax = 0.2
                        ' and ka·1.2.
                        If fs > 0 Then

                            If fu.getElement(k) < -fs Then

                                KaVector.setElement(ka.getElement(k) / (1.0 + Math.Abs(dduMax)), k)

                            Else

                                KaVector.setElement(ka.getElement(k) * (1.0 + Math.Abs(dduMax)), k)

                            End If

                            change = True

                        ElseIf fs < 0 Then

                            ' This is the mirror case for negative fs: fu above −fs divides the
                            ' stiffness, and anything else multiplies it.
                            If fu.getElement(k) > -fs Then

                                KaVector.setElement(ka.getElement(k) / (1.0 + Math.Abs(dduMax)), k)

                            Else

                                KaVector.setElement(ka.getElement(k) * (1.0 + Math.Abs(dduMax)), k)

                            End If

                            change = True

                        ElseIf fs = 0 Then

                            ' This branch is reached only with an infinite dduMax (fs = 0 and fu ≠
                            ' 0). The stiffness becomes zero and change is left as it was.
                            KaVector.setElement(0, k)

                        End If

                    End If

                Else

                    ' Within tolerance the previous stiffness is carried over unchanged, including
                    ' for layers whose KolkFaktorVector entry is zero.
                    KaVector.setElement(ka.getElement(k), k)

                End If

            Next

        End If

        Return KaVector

    End Function

    ''' <summary>
    ''' Sets the starting tip stiffness in the last element only, which is taken as the pile tip;
    ''' the other elements are never assigned here.
    ''' </summary>
    Public Function getQb0(ByVal i As Integer) As Vector

        Dim BodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim QbVector0 As New Vector(BodenKennwerte(0).Count)
        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung

        Dim pfahlDurchmesserVector As Vector = PfahlKennwerte(4)


        'keine Tragfaehigkeitsgrenzewerte 
        If axialeVerformung = False Then

            ' Axial deformation off puts positive infinity at the tip position only.
            QbVector0.setElement(Double.PositiveInfinity, QbVector0.length - 1)

        Else

            Dim tzVector As Vector = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.PileTipBearing(i)

            ' The tip stiffness is 0.25 times the last tip bearing value divided by 0.002 times
            ' the last diameter value. For example, a bearing value of 1000 and a diameter of 1
            ' give 250/0.002 = 125000.
            QbVector0.setElement(0.25 * tzVector.getElement(tzVector.Count - 1) / (0.002 * pfahlDurchmesserVector.getElement(pfahlDurchmesserVector.Count - 1)), QbVector0.length - 1)

        End If

        Return QbVector0

    End Function

    ''' <summary>
    ''' Tip counterpart of getKa that reads and writes only the last element of uVector, qb, fqb and
    ''' the result, using the sand/clay q-z curve. No KolkFaktorVector is checked. change is set
    ''' whenever the mismatch exceeds tolerance, including when the stiffness is zeroed.
    ''' </summary>
    Public Function getQb(ByVal uVector As Vector, ByVal qb As Vector, ByVal fqb As Vector, ByRef change As Boolean, ByVal i As Integer) As Vector

        Dim BodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim QbVector As New Vector(BodenKennwerte(0).Count)
        Dim axialeVerformung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung

        Dim tolerance As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance

        Dim pfahlDurchmesserVector As Vector = PfahlKennwerte(4)
        Dim dduMax, fs1 As Double

        'flag if factor have to decrease 
        change = False


        If axialeVerformung = False Then

            'keine Tragfaehigkeitsgrenzewerte 

            QbVector.setElement(Double.PositiveInfinity, QbVector.length - 1)

        Else

            Dim tzVector As Vector = PROJEKTNEW.Berechnung.tz_QzKurvenBerechnung.PileTipBearing(i)

            ' fs1 is the q-z curve force at the tip displacement, built from the last tip bearing
            ' value and the last diameter value.
            fs1 = Federkennlinien.getTheoSandClayQZ(tzVector.getElement(tzVector.Count - 1), uVector.getElement(uVector.length - 1), pfahlDurchmesserVector.getElement(pfahlDurchmesserVector.Count - 1))

            ' The mismatch is measured as in getKa. For example, fs1 = 200 and fqb = −300 give
            ' |−100|/200 = 0.5, and since −300 < −200 the tip stiffness becomes qb/1.5.
            dduMax = Math.Abs(fqb.getElement(fqb.length - 1) + fs1) / fs1

            If Math.Abs(dduMax) > tolerance Then

                ' This condition merges getKa's two divide cases: the spring force lies beyond the
                ' curve force on the side opposite to fs1.
                If (fs1 > 0 And fqb.getElement(fqb.length - 1) < -fs1) Or (fs1 < 0 And fqb.getElement(fqb.length - 1) > -fs1) Then

                    QbVector.setElement(qb.getElement(qb.length - 1) / (1.0 + Math.Abs(dduMax)), qb.length - 1)

                ElseIf fs1 <> 0 Then

                    ' Any other nonzero fs1 means the spring force falls short of the curve force,
                    ' so the stiffness grows by the factor 1 + |dduMax|.
                    QbVector.setElement(qb.getElement(qb.length - 1) * (1.0 + Math.Abs(dduMax)), qb.length - 1)

                ElseIf fs1 = 0 Then

                    ' This branch is reached only when fs1 = 0 and fqb ≠ 0, which makes dduMax
                    ' infinite; a NaN from 0/0 fails the tolerance test instead.
                    QbVector.setElement(0, qb.length - 1)

                End If

                change = True

            Else

                ' Within tolerance the previous tip stiffness is kept.
                QbVector.setElement(qb.getElement(qb.length - 1), qb.length - 1)

            End If

        End If

        Return QbVector

    End Function

    ''' <summary>
    ''' Sets the starting lateral stiffness per layer according to the method code in
    ''' PROJEKTNEW.Berechnung.VerformungBodenKennwerte(1). Most codes multiply a modulus by the
    ''' depth TiefeZVector and by leFederVector, the per-layer factor that getKl also applies to its
    ''' curve forces.
    ''' </summary>
    Public Function getKl0(ByVal VerformungBodenKennwerte As List(Of Vector), ByVal VerformungPfahlKennwerte As List(Of Vector), ByVal KolkFaktorVector As Vector, _
                           ByVal VerEffStressVector As Vector, ByVal TiefeZVector As Vector, _
                           ByVal EsVector As Vector, ByVal G0Vector As Vector, ByVal PilePuVector As Vector, ByVal leFederVector As Vector) As Vector

        Dim BodenKennwerte As List(Of Vector) = VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = VerformungPfahlKennwerte


        Dim KlVector As New Vector(BodenKennwerte(0).Count) : Dim i As Integer
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim lateraleLastMoment As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2
        Dim lateralGrenzlast As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast
        Dim lateralSteifigkeitsmatrixSingle As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle
        Dim lateralSteifigkeitsmatrixFeld As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld


        Dim eppi, cuki, psii, KSti, Esd, K0, kIni, kKorr, pLast, phiKorr, yRef As Double


        Dim pys_p As List(Of Vector) : Dim pys_y As List(Of Vector)

        Dim pfahlDurchmesserVector As Vector = PfahlKennwerte(4)

        ' korrelationSi is an angle in degrees: code 5 and code 8's sine convert it to radians.
        ' KpyVector is multiplied by depth in codes 0, 2, 3, 4, 7 and 11.
        Dim korrelationSi As Vector = BodenKennwerte(5)
        Dim KpyVector As Vector = BodenKennwerte(6)
        Dim dilatancyAngleVector As Vector = BodenKennwerte(8)
        Dim SteifeSinkDilVector As Vector = BodenKennwerte(11)
        Dim cuVector As Vector = BodenKennwerte(15)
        Dim G0SiEntfestVector As Vector = BodenKennwerte(20)

        Dim VerformungsmodulsVector As Vector = PROJEKTNEW.Berechnung.VerformungBodenKennwerte(1)

        Dim pqSI As Double

        Dim VerticalStressVectorKolk As Vector


        ' The vertical stress p used by codes 5, 6 and 7 comes from PfahlKennwerte(0) when
        ' Kolkeffekt is off, and from SigmaVertikalKolkung(6) when it is on.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt = False Then

            VerticalStressVectorKolk = PfahlKennwerte(0)

        Else

            VerticalStressVectorKolk = PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        ' Every layer gets positive infinity only when all seven lateral options are off; any
        ' single option enables the per-layer calculation.
        If lateraleVerformungVerdrehung = False And lateraleLastMoment = False And lateralNachweisGEO2 = False And Pfahlkopfverdrehung = False And lateralGrenzlast = False And lateralSteifigkeitsmatrixSingle = False And lateralSteifigkeitsmatrixFeld = False Then

            For i = 0 To (BodenKennwerte(0).Count - 1)

                KlVector.setElement(Double.PositiveInfinity, i)

            Next

        Else

            For i = 0 To (BodenKennwerte(0).Count - 1)

                ' A zero KolkFaktorVector entry gives zero lateral stiffness, and this is checked
                ' before any method code.
                If KolkFaktorVector.getElement(i) = 0 Then 'not in kolkbereich

                    KlVector.setElement(0, i)

                Else

                    If VerformungsmodulsVector.getElement(i) = 0 Then

                        ' Codes 0, 2, 3 and 11 all use Kpy·z·le, and code 1 uses Es·le.
                        KlVector.setElement(KpyVector.getElement(i) * TiefeZVector.getElement(i) * leFederVector.getElement(i), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 1 Then

                        'Sand DIN1054

                        KlVector.setElement(EsVector.getElement(i) * leFederVector.getElement(i), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 2 Then

                        'Sand PY Method Reese et al. 1974

                        KlVector.setElement(KpyVector.getElement(i) * TiefeZVector.getElement(i) * leFederVector.getElement(i), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 3 Then

                        'Sand PY Method O'Neill et al. 1983

                        KlVector.setElement(KpyVector.getElement(i) * TiefeZVector.getElement(i) * leFederVector.getElement(i), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 4 Then

                        'Sand PY Method Wiemann et al. 2004

                        eppi = KpyVector.getElement(i) * System.Math.Pow(0.61 / pfahlDurchmesserVector.getElement(i), (4 * (1 - dilatancyAngleVector.getElement(i))) / (4 + dilatancyAngleVector.getElement(i)))

                        ' Code 4 scales Kpy by (0.61/D)^(4(1−ψ)/(4+ψ)), with ψ taken from
                        ' dilatancyAngleVector. For D = 0.61 the factor is 1, and the result
                        ' equals code 2's Kpy·z·le.
                        KlVector.setElement(eppi * TiefeZVector.getElement(i) * leFederVector.getElement(i), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 5 Then

                        'Sand PY Method Soerensen et al. 2010

                        pqSI = VerticalStressVectorKolk.getElement(i)

                        ' Code 5 computes 50000·p^0.6/p = 50000·p^−0.4, times √D, times the angle
                        ' in radians raised to 3.6. p = 0 gives infinity times zero, which is NaN,
                        ' and the check at the end of the loop resets that to 0.
                        cuki = 50000 / pqSI * (pqSI ^ 0.6) * (pfahlDurchmesserVector.getElement(i) ^ 0.5) * (korrelationSi.getElement(i) / 180 * Math.PI) ^ 3.6

                        KlVector.setElement(cuki * TiefeZVector.getElement(i) * leFederVector.getElement(i), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 6 Then

                        'Sand PY Method Soerensen et al. 2012

                        pqSI = VerticalStressVectorKolk.getElement(i)

                        ' Code 6 computes 1000·p^−0.7·√D·(Es/1000)^0.8; for example, p = 1, D = 1
                        ' and Es = 1000 give 1000.
                        psii = 1000 / pqSI * (pqSI ^ 0.3) * (pfahlDurchmesserVector.getElement(i) ^ 0.5) * (EsVector.getElement(i) / 1000) ^ 0.8

                        KlVector.setElement(psii * TiefeZVector.getElement(i) * leFederVector.getElement(i), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 7 Then

                        'Sand PY Method Kallehave et al. 2012

                        pqSI = VerticalStressVectorKolk.getElement(i)

                        ' Code 7 reduces to Kpy when p = 2.5 and D = 0.61, because both bracketed
                        ' ratios are then 1 and 2.5/p cancels.
                        KSti = KpyVector.getElement(i) / pqSI * 2.5 * (pqSI / 2.5) ^ 0.6 * (pfahlDurchmesserVector.getElement(i) / 0.61) ^ 0.5

                        KlVector.setElement(KSti * TiefeZVector.getElement(i) * leFederVector.getElement(i), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 8 Then

                        'Sand PY Method Kirsch

                        phiKorr = korrelationSi.getElement(i) - 0.5 * (pfahlDurchmesserVector.getElement(i) - 2)
                        K0 = 1 - Math.Sin(phiKorr / 180 * Math.PI)
                        ' kIni rises with phiKorr, which is the angle lowered by 0.5 per unit of
                        ' diameter above 2 (angle 35 and D = 4 give 34); diameters below 2 raise
                        ' the angle.
                        kIni = (0.008085 * phiKorr ^ 2.45 - 26.09) * 1000
                        ' Esd is derived from G0 and the SteifeSinkDilVector row by
                        ' Gleichungen.getEsd.
                        Esd = Gleichungen.getEsd(G0Vector.getElement(i), SteifeSinkDilVector.getElement(i))
                        pLast = 0
                        ' Because pLast is fixed at 0, the bracket is 1 + Esd/Es − 1, so kKorr =
                        ' kIni·Esd/Es and PilePuVector does not affect the result.
                        kKorr = kIni * (1 + (1 - pLast / (0.9 * PilePuVector.getElement(i))) * (Esd / EsVector.getElement(i) - 1))

                        KlVector.setElement(kKorr * TiefeZVector.getElement(i) * leFederVector.getElement(i), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 9 Then

                        'Thieken et al. 2009

                        yRef = 4 * PilePuVector.getElement(i) / EsVector.getElement(i)

                        ' Code 9: yRef = 4·Pu/Es, so Pu·le/yRef reduces to Es·le/4. Pu = 0 gives
                        ' 0/0 = NaN, which the final check resets to 0.
                        KlVector.setElement(PilePuVector.getElement(i) * leFederVector.getElement(i) / yRef, i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 10 Then

                        'Clay PY Method Matlock 1970

                        KlVector.setElement(0.2 * PilePuVector.getElement(i) * leFederVector.getElement(i) / (cuVector.getElement(i) * pfahlDurchmesserVector.getElement(i)), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 11 Then

                        'Clay PY Method Reese 1975

                        KlVector.setElement(KpyVector.getElement(i) * TiefeZVector.getElement(i) * leFederVector.getElement(i), i)

                    ElseIf VerformungsmodulsVector.getElement(i) = 12 Then

                        'PY-User-defined

                        pys_p = PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.PKurvenImp
                        pys_y = PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.YKurvenImp

                        ' Code 12 takes the secant slope to the second point of the imported p and
                        ' y curves for layer i, scaled by le. Each layer therefore needs an
                        ' imported curve with at least two points.
                        KlVector.setElement(pys_p(i).getElement(1) * leFederVector.getElement(i) / pys_y(i).getElement(1), i)

                    End If

                    'test if factor is a real number
                    If Double.IsNaN(KlVector.getElement(i)) Or Double.IsInfinity(KlVector.getElement(i)) Then

                        ' Divisions by a zero stress, diameter, Es, cu or y ordinate end here as 0
                        ' instead of NaN or infinity. An element left unassigned by a code outside
                        ' 0 to 12 is also checked here.
                        KlVector.setElement(0, i)

                    End If

                End If

            Next

        End If

        Return KlVector

    End Function

    ''' <summary>
    ''' Lateral counterpart of getKa. For each layer, the p-y curve force at yVector(i) is chosen by
    ''' method code and load type, scaled by leFederVector, and compared with fy to rescale the
    ''' previous stiffness kl. EphkSwitchList, PilePuCFVector and PilePRestVector are handed to
    ''' every curve function together with i. The tolerance is a parameter here, not read from the
    ''' settings.
    ''' </summary>
    Public Function getKl(ByVal VerformungBodenKennwerte As List(Of Vector), ByVal VerformungPfahlKennwerte As List(Of Vector), ByVal yVector As Vector, ByVal kl As Vector, ByVal fy As Vector, ByRef change As Boolean, ByVal KolkFaktorVector As Vector, _
                        ByVal VerEffStressVector As Vector, ByVal CukVector As Vector, _
                           ByVal EsVector As Vector, ByVal G0Vector As Vector, ByVal PilePuVector As Vector, ByRef PilePuCFVector As Vector, ByRef PilePRestVector As Vector, _
                           ByRef EphkSwitchList As List(Of String), ByVal leFederVector As Vector, ByVal SFpyTotal As Vector, ByVal tolerance As Double) As Vector

        Dim BodenKennwerte As List(Of Vector) = VerformungBodenKennwerte
        Dim PfahlKennwerte As List(Of Vector) = VerformungPfahlKennwerte

        Dim KlVector As New Vector(BodenKennwerte(0).Count) : Dim i As Integer
        Dim lateraleVerformungVerdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim lateraleLastMoment As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        Dim Pfahlkopfverdrehung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung
        Dim lateralNachweisGEO2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2
        Dim lateralGrenzlast As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast
        Dim lateralSteifigkeitsmatrixSingle As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle
        Dim lateralSteifigkeitsmatrixFeld As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld
        ' For codes 2 to 7, 10 and 11, "stat" selects the static curve and "cyc" the cyclic one;
        ' codes 0, 1, 8, 9 and 12 use a single curve regardless of load type.
        Dim Belastungsart1 As String = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.belastungsart
        Dim KennwerteSprache2 As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        Dim dduMax, fs As Double

        Dim VerformungsmodulsVector As Vector = PROJEKTNEW.Berechnung.VerformungBodenKennwerte(1)
        Dim cuVector As Vector = PROJEKTNEW.Berechnung.VerformungBodenKennwerte(15)

        Dim VerticalStressVectorKolk As Vector


        ' In this function the vertical stress is used only by code 8, when it builds the y curve.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt = False Then

            VerticalStressVectorKolk = PfahlKennwerte(0)

        Else

            VerticalStressVectorKolk = PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        'flag if factor have to decrease 
        change = False

        ' As in getKl0, all seven lateral options off gives positive infinity for every layer, and
        ' change stays False.
        If lateraleVerformungVerdrehung = False And lateraleLastMoment = False And lateralNachweisGEO2 = False And Pfahlkopfverdrehung = False And lateralGrenzlast = False And lateralSteifigkeitsmatrixSingle = False And lateralSteifigkeitsmatrixFeld = False Then

            For i = 0 To (BodenKennwerte(0).Count - 1)

                KlVector.setElement(Double.PositiveInfinity, i)

            Next

        Else

            For i = 0 To (BodenKennwerte(0).Count - 1)

                If VerformungsmodulsVector.getElement(i) = 0 Then
                    fs = Federkennlinien.getTheoLinearElasticSistem(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                ElseIf VerformungsmodulsVector.getElement(i) = 1 Then 'DIN1054 sand
                    fs = Federkennlinien.getTheoSandDIN1054(VerEffStressVector.getElement(i), PilePuVector.getElement(i), EsVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                ElseIf VerformungsmodulsVector.getElement(i) = 2 Then

                    If Belastungsart1 = "stat" Then
                        fs = Federkennlinien.getTheoSandStaticPYReese1974(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    ElseIf Belastungsart1 = "cyc" Then
                        fs = Federkennlinien.getTheoSandCyclicPYReese1974(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    End If

                ElseIf VerformungsmodulsVector.getElement(i) = 3 Then

                    If Belastungsart1 = "stat" Then
                        fs = Federkennlinien.getTheoSandStaticPYONeill1983(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    ElseIf Belastungsart1 = "cyc" Then
                        fs = Federkennlinien.getTheoSandCyclicPYONeill1983(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    End If

                ElseIf VerformungsmodulsVector.getElement(i) = 4 Then

                    If Belastungsart1 = "stat" Then
                        fs = Federkennlinien.getTheoSandStaticPYWiemann2004(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    ElseIf Belastungsart1 = "cyc" Then
                        fs = Federkennlinien.getTheoSandCyclicPYWiemann2004(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    End If

                ElseIf VerformungsmodulsVector.getElement(i) = 5 Then

                    If Belastungsart1 = "stat" Then
                        fs = Federkennlinien.getTheoSandStaticPYSoerensen2010(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    ElseIf Belastungsart1 = "cyc" Then
                        fs = Federkennlinien.getTheoSandCyclicPYSoerensen2010(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    End If

                ElseIf VerformungsmodulsVector.getElement(i) = 6 Then

                    If Belastungsart1 = "stat" Then
                        fs = Federkennlinien.getTheoSandStaticPYSoerensen2012(VerEffStressVector.getElement(i), PilePuVector.getElement(i), EsVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    ElseIf Belastungsart1 = "cyc" Then
                        fs = Federkennlinien.getTheoSandCyclicPYSoerensen2012(VerEffStressVector.getElement(i), PilePuVector.getElement(i), EsVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    End If

                ElseIf VerformungsmodulsVector.getElement(i) = 7 Then

                    If Belastungsart1 = "stat" Then
                        fs = Federkennlinien.getTheoSandStaticPYKallehave2012(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    ElseIf Belastungsart1 = "cyc" Then
                        fs = Federkennlinien.getTheoSandCyclicPYKallehave2012(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    End If

                ElseIf VerformungsmodulsVector.getElement(i) = 8 Then

                    ' Code 8 first builds a p curve from PilePuVector, then a matching y curve
                    ' from the vertical stress, Es and G0 of layer i, and reads the force off
                    ' these two curves.
                    Dim pKurven As Vector = Gleichungen.getPKurven(PilePuVector, i)
                    Dim yKurven As Vector = Gleichungen.getYKurven(pKurven, PilePuVector, VerticalStressVectorKolk.getElement(i), EsVector.getElement(i), G0Vector.getElement(i), i)

                    fs = Federkennlinien.getTheoSandCyclicPYKirsch(pKurven, yKurven, PilePuVector, yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)

                ElseIf VerformungsmodulsVector.getElement(i) = 9 Then

                    'Thieken et al. 2009
                    fs = Federkennlinien.getTheoSandStaticPYThieken(VerEffStressVector.getElement(i), PilePuVector.getElement(i), EsVector.getElement(i), G0Vector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, SFpyTotal.getElement(i), i)

                ElseIf VerformungsmodulsVector.getElement(i) = 10 Then

                    If Belastungsart1 = "stat" Then
                        fs = Federkennlinien.getTheoClayStaticPYMatlock1970(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    ElseIf Belastungsart1 = "cyc" Then
                        fs = Federkennlinien.getTheoClayCyclicPYMatlock1970(PilePuVector.getElement(i), CukVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    End If

                ElseIf VerformungsmodulsVector.getElement(i) = 11 Then

                    If Belastungsart1 = "stat" Then
                        fs = Federkennlinien.getTheoClayStaticPYReese1975(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    ElseIf Belastungsart1 = "cyc" Then
                        fs = Federkennlinien.getTheoClayCyclicPYReese1975(PilePuVector.getElement(i), yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)
                    End If

                ElseIf VerformungsmodulsVector.getElement(i) = 12 Then

                    fs = Federkennlinien.getTheoPYKurvenImport(yVector.getElement(i), EphkSwitchList, PilePuCFVector, PilePRestVector, i)

                End If

                ' The curve force is multiplied by leFederVector, the same factor getKl0 builds
                ' into the stiffness, so that it is on the same scale as fy.
                fs *= leFederVector.getElement(i)
                ' The mismatch is measured as in getKa. For example, a scaled fs = 50 and fy = −40
                ' give dduMax = 0.2; if that exceeds the tolerance, then because −40 is not below
                ' −50, kl grows by the factor 1.2.
                dduMax = Math.Abs(fy.getElement(i) + fs) / fs

                If Math.Abs(dduMax) > tolerance Then

                    ' A zero KolkFaktorVector entry zeroes the stiffness without setting change,
                    ' but only when the mismatch is above tolerance.
                    If KolkFaktorVector.getElement(i) = 0 Then 'not in kolkbereich

                        KlVector.setElement(0, i)

                    Else

                        ' The divide/multiply rule and the setting of change follow getKa exactly,
                        ' with fy in place of fu.
                        If fs > 0 Then

                            If fy.getElement(i) < -fs Then

                                KlVector.setElement(kl.getElement(i) / (1.0 + Math.Abs(dduMax)), i)

                            Else

                                KlVector.setElement(kl.getElement(i) * (1.0 + Math.Abs(dduMax)), i)

                            End If

                            change = True

                        ElseIf fs < 0 Then

                            If fy.getElement(i) > -fs Then

                                KlVector.setElement(kl.getElement(i) / (1.0 + Math.Abs(dduMax)), i)

                            Else

                                KlVector.setElement(kl.getElement(i) * (1.0 + Math.Abs(dduMax)), i)

                            End If

                            change = True

                        ElseIf fs = 0 Then

                            ' This branch is reached only when the scaled fs is 0 and fy ≠ 0.
                            KlVector.setElement(0, i)

                        End If

                    End If

                Else

                    ' Within tolerance the previous stiffness kl is carried over.
                    KlVector.setElement(kl.getElement(i), i)

                End If

                'test if factor is a real number
                If Double.IsNaN(KlVector.getElement(i)) Or Double.IsInfinity(KlVector.getElement(i)) Then

                    ' Same guard as in getKl0: a NaN or infinite value carried in through kl or
                    ' the inputs is stored as 0.
                    KlVector.setElement(0, i)

                End If

            Next

        End If

        Return KlVector

    End Function


End Module
