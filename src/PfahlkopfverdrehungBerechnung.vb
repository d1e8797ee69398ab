''' <summary>
''' Welche Bedeutung des DrehenZY0 in Osttab. 1
'''  1) im Ausgabesheet es werden die max. Pfahlkopfverdrehung eingetragen
'''  2) Die Pfahlkopfverdrehung im iterative Berechnung zur Bestimmung des Gleichgewichts
''' muss vor der Lösung des Gleichgewichts auf 0 initialisieren
''' </summary>
<Serializable>
Public Class PfahlkopfverdrehungBerechnung

    ''' <summary>
    ''' Working copy of 14 pile rows (indices 0 to 13). EliminationSektion trims every row in place.
    ''' Index 4 feeds the tip factor, and the count of index 0 limits how far the pile can be
    ''' shortened.
    ''' </summary>
    Public VerformungPfahlKennwerte As List(Of Vector)
    ''' <summary>
    ''' Working copy of 21 soil rows (indices 0 to 20). They are trimmed in step with the pile rows.
    ''' The count of row 0 sets the size of the load vector in getF.
    ''' </summary>
    Public VerformungBodenKennwerte As List(Of Vector)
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
    ''' <summary>
    ''' Results of the latest solve. Element 0 of y and beta is the head deflection and head
    ''' rotation that get recorded.
    ''' </summary>
    Public y As Vector
    Public beta As Vector
    Public fy As Vector
    Public SFpyBend As Vector
    Public SFpyTip As Vector
    Public SFpyTotal As Vector
    ''' <summary>
    ''' Iteration counter of the inner equilibrium loop. It is reset on every outer pass and read
    ''' afterwards to detect that the iteration cap was reached.
    ''' </summary>
    Public s As Integer
    Public cal_start As DateTime = New DateTime
    Public cal_ende As DateTime = New DateTime
    Public cal_time As TimeSpan = New TimeSpan


    ''' <summary>
    ''' One Vector per load case. Each outer pass appends one entry to each of the three, so their
    ''' entries line up by pass.
    ''' </summary>
    Public PermVerdrehungbeta As List(Of Vector)
    Public PermLateralVerschiebung As List(Of Vector)
    Public PermVerdrehungTiefeZ As List(Of Vector)

    ''' <summary>
    ''' Handles each horizontal load case in turn. For every case it reloads fresh copies of all
    ''' soil and pile data, because the previous case shortened them in place. It then runs the
    ''' shortening analysis for that case.
    ''' </summary>
    Public Sub Ausfuehrung(ByVal EingabeForm As ProjektMaske)

        Dim b As Berechnung = PROJEKTNEW.Berechnung

        PermVerdrehungbeta = New List(Of Vector)
        PermVerdrehungTiefeZ = New List(Of Vector)
        PermLateralVerschiebung = New List(Of Vector)

        For j As Integer = 0 To PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload.Count - 1 Step 1

            PermVerdrehungbeta.Add(New Vector(0))
            PermVerdrehungTiefeZ.Add(New Vector(0))
            PermLateralVerschiebung.Add(New Vector(0))

            ' New Vector objects are built and filled with replaceVector. The later RemoveAt calls
            ' therefore act on these objects rather than on the list entries held by
            ' PROJEKTNEW.Berechnung.
            VerformungPfahlKennwerte = getVerformungPfahlKennwerte(PROJEKTNEW.Berechnung.VerformungPfahlKennwerte)
            VerformungBodenKennwerte = getVerformungBodenKennwerte(PROJEKTNEW.Berechnung.VerformungBodenKennwerte)

            ' Recomputed first, because the next two lines read their vectors out of this result.
            b.SigmaVertikalKolkung = SigmaVertikalKolkung.getSigmaVertikalKolkungVerformung()

            VerEffStressVector = SigmaVertikalKolkung.getSigmavVector(PROJEKTNEW.Berechnung.SigmaVertikalKolkung)
            KolkFaktorVector = SigmaVertikalKolkung.getKolkFaktorVector(PROJEKTNEW.Berechnung.SigmaVertikalKolkung)

            TiefeZVector = DiscretizationVerformung.getTiefeZVector()
            CukVector = DiscretizationVerformung.getCukVector()
            EsVector = DiscretizationVerformung.getEsVector(VerEffStressVector)
            G0Vector = DiscretizationVerformung.getG0Vector(VerEffStressVector)
            PilePuVector = DiscretizationVerformung.getPilePuVector(VerEffStressVector, CukVector)
            PilePuCFVector = DiscretizationVerformung.get_Blank()
            PilePRestVector = DiscretizationVerformung.get_Blank()
            EphkSwitchList = DiscretizationVerformung.getEphkSwitch_Blank()
            EA = FiniteElemente.getEA()
            EI = FiniteElemente.getEI()
            GA = FiniteElemente.getGA()

            leVector = DiscretizationVerformung.getleVector
            ' Spring lengths depend on the element lengths. EliminationSektion recomputes them
            ' whenever leVector is shortened.
            leFederVector = FiniteElemente.getleFeder(leVector)

            getPfahlkopfverdrehung(EingabeForm, j)

        Next j

    End Sub
    ''' <summary>
    ''' Repeatedly solves the nonlinear pile equilibrium for load case i. It records head rotation,
    ''' head deflection and pile length, then cuts the bottom section off and solves again. Passes
    ''' stop once the iteration cap is reached, the numerics fail, the head deflection limit is
    ''' exceeded, or row 0 of the pile data has no more than 2 entries.
    ''' </summary>
    Public Sub getPfahlkopfverdrehung(ByVal EingabeForm As ProjektMaske, ByVal i As Integer)
        Dim iterationmax As Integer
        Dim b As Berechnung = PROJEKTNEW.Berechnung
        iterationmax = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlIteration
        Dim kopfeinspannung As Double
        kopfeinspannung = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.kopfeinspannung
        Dim BalkenmodellAuswahl As Integer
        BalkenmodellAuswahl = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.Balkenmodelle
        Dim F As Vector
        Dim u As Matrix
        Dim Kl As Vector
        Dim dy As Vector
        Dim ThiekenExist As Boolean = PROJEKTNEW.Berechnung.ThiekenExist
        Dim Hload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload
        Dim Mload As List(Of Double) = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload
        Dim tolerance As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance

        Dim Pfahlsektion As List(Of Double) = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.pfahlUT


        Dim GenauigkeitDisketisierung As Integer = PROJEKTNEW.Berechnung.GenauigkeitDis
        Dim anforderungKopfverschiebung As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.MaxKopfverschiebung
        Dim maxKopfverschiebung As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kopfverschiebung
        Dim Berechnungsverfahren As Berechnungsverfahren = PROJEKTNEW.Eingabedaten.Berechnungsverfahren
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Taken once before the outer loop. It is used as input for the tip factor on every pass.
        Dim pilepvector As Vector = VerformungPfahlKennwerte(4)

        Do
            cal_start = DateTime.Now
            ' The stiffness restarts from the initial values on every pass, because the
            ' discretisation was shortened by the previous pass.
            Kl = SteifigkeitVector.getKl0(VerformungBodenKennwerte, VerformungPfahlKennwerte, KolkFaktorVector,
                                          VerEffStressVector, TiefeZVector, EsVector, G0Vector, PilePuVector, leFederVector)

            ' Rebuilt on every pass, since its length follows the current node count.
            F = getF(i)

            ' Both flags start True so the inner loop condition holds on entry.
            b.changeKl = True
            b.changeNummeric = True

            s = 0
            SFpyBend = DiscretizationVerformung.get_One()
            ' The factors restart at ones and the tip factor is recomputed for the current length.
            ' Thieken factors only change when ThiekenExist is set.
            SFpyTip = FaktorThieken.getSFpyTip(TiefeZVector, pilepvector)
            SFpyTotal = DiscretizationVerformung.get_One()
            ' Both fields start at the current pile length, so their difference is zero on entry
            ' and only changeKl can start the loop.
            FaktorThieken.DrehenTiefe1ZY0In = TiefeZVector.getElement(TiefeZVector.Count - 1)
            FaktorThieken.DrehenTiefe1ZY0 = TiefeZVector.getElement(TiefeZVector.Count - 1)
            ' Iterates while stiffness is still changing or the depth value moved by more than
            ' tolerance. Numerics must also be valid and s must stay below the cap. With
            ' iterationmax = 50, s runs 0 to 49, giving at most 50 solves.
            Do While (b.changeKl Or Math.Abs(FaktorThieken.DrehenTiefe1ZY0In - FaktorThieken.DrehenTiefe1ZY0) > tolerance) _
                And b.changeNummeric And s <= (iterationmax - 1)

                ' A value of 0 selects getKred4X4. Any other value uses getKredT4X4, which
                ' additionally takes GA.
                If BalkenmodellAuswahl = 0 Then
                    u = Balkenmodelle.getKred4X4(EA, EI, leVector, Kl, 0, kopfeinspannung)
                Else
                    u = Balkenmodelle.getKredT4X4(EA, EI, GA, leVector, Kl, 0, kopfeinspannung)
                End If
                ' Inverted in place, then multiplied by the load vector: dy = inverse(K)·F. The
                ' matrix is rebuilt on each iteration before being inverted again.
                u.invert()
                dy = u.multVector(F)
                y = FiniteElemente.getY4X4(dy)
                beta = FiniteElemente.getBeta4X4(dy)
                fy = FiniteElemente.getFy4X4(y, Kl)
                ' A NaN or infinite head value ends the iteration and blocks further passes. The
                ' faulty values are still recorded below.
                If Double.IsNaN(y.getElement(0)) Or Double.IsInfinity(y.getElement(0)) Then
                    b.changeNummeric = False
                    Exit Do
                End If
                If Double.IsNaN(beta.getElement(0)) Or Double.IsInfinity(beta.getElement(0)) Then
                    b.changeNummeric = False
                    Exit Do
                End If
                ' Updates the spring stiffness from the latest deflections and spring forces for
                ' the next solve.
                Kl = SteifigkeitVector.getKl(VerformungBodenKennwerte, VerformungPfahlKennwerte, y, Kl, fy, b.changeKl, KolkFaktorVector,
                                 VerEffStressVector, CukVector, EsVector, G0Vector, PilePuVector, PilePuCFVector,
                                 PilePRestVector, EphkSwitchList, leFederVector, SFpyTotal, tolerance)

                s = s + 1
                ' Keeps the current value so the loop condition can compare it with
                ' DrehenTiefe1ZY0 at the next check.
                FaktorThieken.DrehenTiefe1ZY0In = FaktorThieken.DrehenTiefe1ZY0
                If ThiekenExist Then
                    SFpyBend = FaktorThieken.getSFpyBend(y, TiefeZVector)
                    SFpyTotal = FaktorThieken.getSFpyTotal(SFpyTip, SFpyBend)
                End If

            Loop

            ' Exceeding the allowed head deflection clears changeNummeric. The outer loop then
            ' ends after this pass.
            If anforderungKopfverschiebung Then
                If Math.Abs(y.getElement(0)) > maxKopfverschiebung Then
                    b.changeNummeric = False
                End If
            End If


            ' The pile length recorded here is the deepest node of the current, already shortened
            ' discretisation.
            PermVerdrehungbeta(i).add(beta.getElement(0))
            PermLateralVerschiebung(i).add(y.getElement(0))
            PermVerdrehungTiefeZ(i).add(TiefeZVector.getElement(TiefeZVector.Count - 1))

            cal_ende = DateTime.Now
            cal_time = cal_ende - cal_start
            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "----------------------------------------------------------------" & ControlChars.NewLine)

            If sprache Then
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Pfahllänge= " & TiefeZVector.getElement(TiefeZVector.Count - 1) & " [m]" &
                                                      " --> Iterationen = " & s & " -> Rechenzeit = " & Math.Round(cal_time.TotalSeconds, 2).ToString &
                                                  " [s]" & ControlChars.NewLine)
            Else
                Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Pile length= " & TiefeZVector.getElement(TiefeZVector.Count - 1) & " [m]" &
                                                      " --> Iterations = " & s & " -> Calculating time = " & Math.Round(cal_time.TotalSeconds, 2).ToString &
                                                  " [s]" & ControlChars.NewLine)
            End If

            If anforderungKopfverschiebung Then
                If Math.Abs(y.getElement(0)) > maxKopfverschiebung Then
                    If sprache Then
                        Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Die maximale Kopfverschiebung ist überschritten!" & ControlChars.NewLine)
                    Else
                        Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The maximum deflection is exceeded!" & ControlChars.NewLine)
                    End If
                Else
                    ' Equilibrium counts as not found when the inner loop stopped at the cap or on
                    ' a numeric failure.
                    If s >= iterationmax Or Not b.changeNummeric Then
                        If sprache Then
                            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Das Gleichgewichtssystem ist nicht gefunden!" & ControlChars.NewLine)
                        Else
                            Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The equilibrium system is not found!" & ControlChars.NewLine)
                        End If
                    End If
                End If
            Else
                If s >= iterationmax Or Not b.changeNummeric Then
                    If sprache Then
                        Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "Das Gleichgewichtssystem ist nicht gefunden!" & ControlChars.NewLine)
                    Else
                        Output.AnalyseBeschreibungAusfuehrung(EingabeForm, "The equilibrium system is not found!" & ControlChars.NewLine)
                    End If
                End If
            End If

            ' Shortening happens before the outer condition is tested. When the loop ends, the
            ' arrays are one section shorter than the last recorded length.
            EliminationSektion()
        Loop While s <= iterationmax - 1 And b.changeNummeric And VerformungPfahlKennwerte(0).Count() > 2

        ' Drops the entry of the final pass, whatever ended the loop. The Do … Loop While form
        ' always runs at least one pass, so each list holds at least one entry here.
        PermVerdrehungbeta(i).RemoveAt(PermVerdrehungbeta(i).Count - 1)
        PermLateralVerschiebung(i).RemoveAt(PermLateralVerschiebung(i).Count - 1)
        PermVerdrehungTiefeZ(i).RemoveAt(PermVerdrehungTiefeZ(i).Count - 1)

    End Sub
    ''' <summary>
    ''' Removes the last element from every pile row, every soil row and every discretised vector.
    ''' All of them must stay the same length. The next deepest node therefore becomes the new pile
    ''' tip.
    ''' </summary>
    Public Sub EliminationSektion()
        'dieser Prozess ist ähnlich wie Diskretisierung zusammenlegen

        For j As Integer = 0 To 13 Step 1
            VerformungPfahlKennwerte(j).RemoveAt(VerformungPfahlKennwerte(j).Count() - 1)
        Next j
        ' This loop variable s is local. The field s, which the outer loop condition reads after
        ' this call, is left untouched.
        For s As Integer = 0 To 20 Step 1
            VerformungBodenKennwerte(s).RemoveAt(VerformungBodenKennwerte(s).Count() - 1)
        Next

        VerEffStressVector.RemoveAt(VerEffStressVector.Count - 1)
        KolkFaktorVector.RemoveAt(KolkFaktorVector.Count - 1)
        CukVector.RemoveAt(CukVector.Count - 1)
        PilePuVector.RemoveAt(PilePuVector.Count - 1)
        PilePuCFVector.RemoveAt(PilePuCFVector.Count - 1)
        PilePRestVector.RemoveAt(PilePRestVector.Count - 1)
        EphkSwitchList.RemoveAt(EphkSwitchList.Count - 1)
        TiefeZVector.RemoveAt(TiefeZVector.Count - 1)
        EsVector.RemoveAt(EsVector.Count - 1)
        G0Vector.RemoveAt(G0Vector.Count - 1)
        EA.RemoveAt(EA.Count - 1)
        EI.RemoveAt(EI.Count - 1)
        GA.RemoveAt(GA.Count - 1)
        leVector.RemoveAt(leVector.Count - 1)

        ' Must follow the leVector trim, since the spring lengths are derived from the element
        ' lengths.
        leFederVector = FiniteElemente.getleFeder(leVector)


    End Sub
    ''' <summary>
    ''' Copies rows 0 to 13 into new Vector objects, so trimming them leaves the source list's
    ''' entries as they were.
    ''' </summary>
    Public Function getVerformungPfahlKennwerte(ByVal VerformungPfahlKennwerte As List(Of Vector)) As List(Of Vector)
        Dim VerformungPfahlKennwerteTemp As List(Of Vector) = New List(Of Vector)
        For i As Integer = 0 To 13 Step 1
            VerformungPfahlKennwerteTemp.Add(New Vector(VerformungPfahlKennwerte(i).Count()))
            VerformungPfahlKennwerteTemp(i).replaceVector(VerformungPfahlKennwerte(i))
        Next i
        Return VerformungPfahlKennwerteTemp
    End Function
    ''' <summary>
    ''' Same copy for the soil data, rows 0 to 20.
    ''' </summary>
    Public Function getVerformungBodenKennwerte(ByVal VerformungBodenKennwerte As List(Of Vector)) As List(Of Vector)
        Dim VerformungBodenKennwerteTemp As List(Of Vector) = New List(Of Vector)
        For i As Integer = 0 To 20 Step 1
            VerformungBodenKennwerteTemp.Add(New Vector(VerformungBodenKennwerte(i).Count()))
            VerformungBodenKennwerteTemp(i).replaceVector(VerformungBodenKennwerte(i))
        Next i
        Return VerformungBodenKennwerteTemp
    End Function
    ''' <summary>
    ''' Builds the load vector with two entries per node. With 30 soil nodes it has 60 entries:
    ''' element 0 receives horizontal load Hload(j) and element 1 receives moment Mload(j), both
    ''' acting at the head.
    ''' </summary>
    Public Function getF(ByVal j As Integer) As Vector

        Dim F As Vector = New Vector(VerformungBodenKennwerte(0).Count * 2)
        Dim Pload As Double
        Dim Mload As Double
        Pload = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload(j)
        Mload = PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Mload(j)

        F.setElement(Pload, 0)
        F.setElement(Mload, 1)

        Return F
    End Function

End Class
