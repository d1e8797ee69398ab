''' <summary>
''' Evaluates soil spring curves for a pile at one depth index j. It covers axial shaft friction and
''' tip resistance against the vertical displacement uz, and lateral soil resistance against the
''' horizontal displacement uy, using closed-form, piecewise or tabulated curves. Every function
''' works on the magnitude of the displacement, gives the result the sign of the displacement and
''' turns a NaN result into zero. Every function except getTheoSandClayQZ also writes bookkeeping at
''' index j into caller-owned collections: a status string plus a residual resistance, and for the
''' lateral curves also a factor. Many functions read per-depth vectors from
''' Input.PROJEKTNEW.Berechnung; when the Kolkeffekt flag is set, they take the vertical stress from
''' SigmaVertikalKolkung(6) instead of VerformungPfahlKennwerte(0). These project vectors and the
''' passed lists must already hold an element at j before a function is called.
''' </summary>
Module Federkennlinien

#Region "F e d e r k e n n l i n i e n für pfahlschaumverschiebung"
    ''' <summary>
    ''' Shaft friction for the sand case: the force rises linearly with |uz| up to 0.00254 and stays
    ''' at PileShaftResistanceList beyond that, independent of pile diameter. Example: a resistance
    ''' of 50 with uz = -0.00127 gives half the ramp, 25, returned as -25; uz = 0.01 gives 50.
    ''' </summary>
    Public Function getTheoSandTZ(ByVal PileShaftResistanceList As Double, ByVal uz As Double, ByRef FuSwitchList As List(Of String),
                                   ByRef PileShaftRestVector As Vector, ByVal j As Integer) As Double

        Dim tz, tzT As Double
        ' The threshold is an absolute displacement in the units of uz, so unlike in getTheoClayTZ
        ' the ramp length does not scale with the pile diameter.
        If Math.Abs(uz) < 0.00254 Then
            tzT = Math.Abs(uz) / 0.00254 * PileShaftResistanceList
        Else
            tzT = PileShaftResistanceList
        End If

        ' A NaN resistance makes tzT NaN, and mapping it to zero keeps the returned spring force a
        ' number. The sign of uz is applied only after this, so the curve is the same for both
        ' directions of movement.
        If Double.IsNaN(tzT) Then
            tz = 0
        ElseIf uz < 0.0 Then
            tz = -tzT
        Else
            tz = tzT
        End If

        ' Sand friction has no softening branch, so the status at j is always fu and the stored
        ' residual equals the full resistance.
        FuSwitchList(j) = "fu"
        PileShaftRestVector.setElement(PileShaftResistanceList, j)

        Return tz
    End Function

    ''' <summary>
    ''' Shaft friction for the clay case as a piecewise linear curve over the normalised
    ''' displacement |uz| / pfahlD. It reaches 0.3, 0.5, 0.75, 0.9 and 1.0 times PileShaftResistance
    ''' at 0.0016, 0.0031, 0.0057, 0.008 and 0.01, then drops linearly to tRest times the resistance
    ''' at 0.02 and stays there. Each segment starts at the end value of the previous one, so the
    ''' curve has no jumps.
    ''' </summary>
    Public Function getTheoClayTZ(ByVal PileShaftResistance As Double, ByVal uz As Double,
                                  ByRef FuSwitchList As List(Of String), ByRef PileShaftRestVector As Vector,
                                  ByVal pfahlD As Double, ByVal j As Integer) As Double

        Dim AxialeTragfaehigkeit As List(Of Vector)
        AxialeTragfaehigkeit = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        ' tRest is the fraction of the peak left after softening; it sets the end of the falling
        ' segment, the final constant and the residual stored at the end.
        Dim tRest As Double = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.tRest

        Dim tz, tzT As Double

        ' Example with pfahlD = 1 and resistance 100: uz = 0.0044 falls in the third segment,
        ' (0.0044 - 0.0031) / 0.0026 = 0.5 of the way along, giving 0.5 * 25 + 50 = 62.5. If
        ' pfahlD is 0, none of the comparisons holds and the residual value from the last branch
        ' is returned.
        If Math.Abs(uz) < 0.0016 * pfahlD Then
            tzT = Math.Abs(uz) / (0.0016 * pfahlD) * 0.3 * PileShaftResistance
            FuSwitchList(j) = "fu"
        ElseIf Math.Abs(uz) < 0.0031 * pfahlD Then
            tzT = (Math.Abs(uz) - 0.0016 * pfahlD) / (0.0015 * pfahlD) * 0.2 * PileShaftResistance + 0.3 * PileShaftResistance
            FuSwitchList(j) = "fu"
        ElseIf Math.Abs(uz) < 0.0057 * pfahlD Then
            tzT = (Math.Abs(uz) - 0.0031 * pfahlD) / (0.0026 * pfahlD) * 0.25 * PileShaftResistance + 0.5 * PileShaftResistance
            FuSwitchList(j) = "fu"
        ElseIf Math.Abs(uz) < 0.008 * pfahlD Then
            tzT = (Math.Abs(uz) - 0.0057 * pfahlD) / (0.0023 * pfahlD) * 0.15 * PileShaftResistance + 0.75 * PileShaftResistance
            FuSwitchList(j) = "fu"
        ElseIf Math.Abs(uz) < 0.01 * pfahlD Then
            tzT = (Math.Abs(uz) - 0.008 * pfahlD) / (0.002 * pfahlD) * 0.1 * PileShaftResistance + 0.9 * PileShaftResistance
            FuSwitchList(j) = "fu"
        ElseIf Math.Abs(uz) < 0.02 * pfahlD Then
            ' Softening branch: at |uz| = 0.01 pfahlD the force is the full resistance, and at
            ' 0.02 pfahlD it is tRest times it. With tRest = 0.7, pfahlD = 1 and uz = 0.015 the
            ' force is 100 - 0.5 * 0.3 * 100 = 85. Status f marks displacements past the peak, fu
            ' those before it.
            tzT = -(Math.Abs(uz) - 0.01 * pfahlD) / (0.01 * pfahlD) * (1 - tRest) * PileShaftResistance + PileShaftResistance
            FuSwitchList(j) = "f"
        Else
            tzT = (tRest * PileShaftResistance)
            FuSwitchList(j) = "f"
        End If

        If Double.IsNaN(tzT) Then
            tz = 0
        ElseIf uz < 0.0 Then
            tz = -tzT
        Else
            tz = tzT
        End If

        ' The residual written at j is the post-softening value, whichever branch the displacement
        ' fell into.
        PileShaftRestVector.setElement(PileShaftResistance * tRest, j)

        Return tz

    End Function


    ''' <summary>
    ''' Tip resistance against vertical displacement as a piecewise linear curve over |uz| / pfahlD.
    ''' It reaches 0.25, 0.5, 0.75, 0.9 and 1.0 times PileTipBearingList at 0.002, 0.013, 0.042,
    ''' 0.073 and 0.1, and stays constant beyond. Unlike the friction curves, it writes no status or
    ''' residual.
    ''' </summary>
    Public Function getTheoSandClayQZ(ByVal PileTipBearingList As Double, ByVal uz As Double, ByVal pfahlD As Double) As Double

        Dim PfahlSetzungsliste As List(Of Vector)
        PfahlSetzungsliste = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte

        Dim qz As Double

        ' Example with pfahlD = 2 and tip value 1000: |uz| = 0.05 lies between 0.026 and 0.084, so
        ' qz = 0.024 / 0.058 * 250 + 500 ≈ 603.4, returned as -603.4 for uz = -0.05.
        If Math.Abs(uz) < 0.002 * pfahlD Then
            qz = Math.Abs(uz) / (0.002 * pfahlD) * 0.25 * PileTipBearingList
        ElseIf Math.Abs(uz) < 0.013 * pfahlD Then
            qz = (Math.Abs(uz) - 0.002 * pfahlD) / (0.011 * pfahlD) * 0.25 * PileTipBearingList + 0.25 * PileTipBearingList
        ElseIf Math.Abs(uz) < 0.042 * pfahlD Then
            qz = (Math.Abs(uz) - 0.013 * pfahlD) / (0.029 * pfahlD) * 0.25 * PileTipBearingList + 0.5 * PileTipBearingList
        ElseIf Math.Abs(uz) < 0.073 * pfahlD Then
            qz = (Math.Abs(uz) - 0.042 * pfahlD) / (0.031 * pfahlD) * 0.15 * PileTipBearingList + 0.75 * PileTipBearingList
        ElseIf Math.Abs(uz) < 0.1 * pfahlD Then
            qz = (Math.Abs(uz) - 0.073 * pfahlD) / (0.027 * pfahlD) * 0.1 * PileTipBearingList + 0.9 * PileTipBearingList
        Else
            qz = PileTipBearingList
        End If


        ' The magnitude was built from Math.Abs(uz), so after the NaN check the sign comes only
        ' from uz.
        If Double.IsNaN(qz) Then
            qz = 0
        ElseIf uz < 0.0 Then
            qz = -qz
        End If

        Return qz

    End Function

#End Region

#Region "F e d e r k e n n l i n i e n f ü r Pfahlwiderstand"

    ''' <summary>
    ''' Linear Elastisches System für Pfahlkraft
    ''' </summary>
    ''' <param name="PilePu">Maximale Pfahlkraft</param>
    ''' <param name="uy">Ansatzpunkt der Kurve</param>
    ''' <param name="EphkSwitchList">Kontrollwert ob Py-Kurne überschritten wird</param>
    ''' <param name="PilePuCFVector">Kraftvektor</param>
    ''' <param name="PilePRestVector">Restkraftvektor</param>
    ''' <param name="j">Int : Laufindex über die Tiefe z</param>
    ''' <returns>Feldkraft</returns>
    Public Function getTheoLinearElasticSistem(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                               ByRef PilePRestVector As Vector, ByVal j As Integer) As Double
        'Listen aufrufen
        Dim Es As Vector
        ' Linear spring whose slope is Es(j) times the vertical stress at j, with no cap: the
        ' force keeps growing with |uy|, and PilePu appears only in the stored residual. Example:
        ' Es(j) = 2000, stress 50 and uy = -0.001 give -100.
        Dim py, pyT As Double
        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim SigmaVertikalKolkungVec As Vector

        ' When Kolkeffekt is off, the vertical stress comes from VerformungPfahlKennwerte(0);
        ' otherwise it comes from SigmaVertikalKolkung(6). Both must hold an element at j, and the
        ' other stress-dependent curves in this module repeat the same selection.
        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        ' Index 6 of VerformungBodenKennwerte supplies the slope multiplier here. The same index
        ' feeds the initial stiffness of the Reese, O'Neill, Wiemann, Kallehave and clay Reese
        ' curves.
        Es = VerformPfahlBodenKennwerte(6)
        pyT = Math.Abs(uy) * Es.getElement(j) * SigmaVertikalKolkungVec.getElement(j)

        If Double.IsNaN(pyT) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -pyT
        Else
            py = pyT
        End If

        ' Bookkeeping at j: status pu, factor 1 and residual PilePu, the same values the other
        ' curves without a reduction factor write.
        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(1.0, j)
        PilePRestVector.setElement(PilePu, j)

        Return py
    End Function

    ''' <summary>
    ''' Elastic-perfectly plastic curve: slope Es up to the yield displacement uyM = PilePu / Es,
    ''' then the constant PilePu. Example: PilePu = 200 and Es = 10000 give uyM = 0.02; uy = 0.005
    ''' then yields 50, and uy = 0.03 yields 200.
    ''' </summary>
    Public Function getTheoSandDIN1054(ByVal VerEffStress As Double, ByVal PilePu As Double, ByVal Es As Double, ByVal uy As Double,
                                       ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                       ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte As List(Of Vector)
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim py, pyT, uyM As Double

        ' With Es = 0 and a positive PilePu, uyM becomes infinite and the first branch returns 0.
        ' With both zero, uyM is NaN, the comparison is false, and the result is PilePu, which is
        ' 0.
        uyM = PilePu / Es

        If Math.Abs(uy) < uyM Then
            pyT = Math.Abs(uy) * Es
        Else
            pyT = PilePu
        End If

        If Double.IsNaN(pyT) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -pyT
        Else
            py = pyT
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(1.0, j)
        PilePRestVector.setElement(PilePu, j)

        Return py

    End Function

    ''' <summary>
    ''' Four-part curve built at depth j. It consists of a straight initial line with slope Es50(j)
    ''' times the stress, a power curve me0 * y^(1/me1), a straight segment from (y50m/60, b1 *
    ''' PilePu) to (3 * y50m/80, b0 * PilePu), and a plateau at b0 * PilePu. The factors b0 and b1
    ''' depend on the ratio of stress to y50m at j.
    ''' </summary>
    Public Function getTheoSandStaticPYReese1974(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                 ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim py, pyT As Double
        Dim b0, b1 As Double  ' Konstanten
        Dim y50m As Vector
        Dim StatikzahlEs50 As Vector
        Dim Cu2, Cu1, au2, y50m2, y50m1, me0, me1, y50m0 As Double
        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If
        b0 = 0
        b1 = 0

        y50m = VerformungPfahlKennwerte(4)
        StatikzahlEs50 = VerformPfahlBodenKennwerte(6)

        ' b0 follows a quadratic in the ratio r = stress / y50m up to 4.15 and is fixed at 0.88
        ' above it; the quadratic gives about 0.88 at 4.15, so there is no jump. For r = 2, b0 =
        ' 0.4204 - 1.8604 + 2.929 ≈ 1.489.
        If (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) > 4.15 Then
            b0 = 0.88
        Else
            b0 = 0.1051 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 2 - 0.9302 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) + 2.929
        End If

        ' b1 uses its own quadratic, cut at 4.25, where it reaches about 0.5. For r = 2, b1 ≈
        ' 1.035, so the first corner lies at about 1.03 PilePu.
        If (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) > 4.25 Then
            b1 = 0.5
        Else
            b1 = 0.0779 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 2 - 0.725 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) + 2.1731
        End If

        Cu1 = b1 * PilePu
        y50m1 = (y50m.getElement(j) / 60)
        Cu2 = b0 * PilePu
        y50m2 = (3 * y50m.getElement(j) / 80)


        ' au2 is the slope of the straight segment. me1 makes the power curve's slope at y50m1
        ' equal to au2, and me0 makes the curve pass through (y50m1, Cu1). y50m0 solves k * y =
        ' me0 * y^(1/me1), which gives the point where the initial line with k = Es50(j) times the
        ' stress meets the power curve.
        au2 = (Cu2 - Cu1) / (y50m2 - y50m1)
        me1 = Cu1 / (au2 * y50m1)
        me0 = Cu1 / (y50m1 ^ (1.0! / me1))
        y50m0 = (me0 / (StatikzahlEs50.getElement(j) * SigmaVertikalKolkungVec.getElement(j))) ^ (me1 / (me1 - 1))

        ' Branches are tested in order of increasing displacement. Example with y50m(j) = 1.2,
        ' PilePu = 100 and r = 2: the corners lie at 0.02 and 0.045, with Cu1 ≈ 103.5 and Cu2 ≈
        ' 148.9, so uy = 0.03 lies on the straight segment and gives about 103.5 + 1817 * 0.01 ≈
        ' 121.6.
        If Math.Abs(uy) < y50m0 Then
            pyT = Math.Abs(uy) * StatikzahlEs50.getElement(j) * SigmaVertikalKolkungVec.getElement(j)
        ElseIf (Math.Abs(uy) < y50m1) Then
            pyT = me0 * (Math.Abs(uy) ^ (1.0! / me1))
        ElseIf (Math.Abs(uy) < y50m2) Then
            pyT = Cu1 + au2 * (Math.Abs(uy) - y50m1)
        Else
            pyT = Cu2
        End If

        If Double.IsNaN(pyT) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -pyT
        Else
            py = pyT
        End If

        ' The plateau factor b0 is stored as the factor at j, and the residual PilePu * b0 equals
        ' the final plateau Cu2.
        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(b0, j)
        PilePRestVector.setElement(PilePu * b0, j)

        Return py

    End Function

    ''' <summary>
    ''' Cyclic counterpart of getTheoSandStaticPYReese1974 with the same four-part construction;
    ''' only the formulas for b0 and b1 differ.
    ''' </summary>
    Public Function getTheoSandCyclicPYReese1974(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                 ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim py, pyT As Double
        Dim b0, b1 As Double  ' Konstanten
        Dim y50m, Es50 As Vector
        Dim cu1, cu2, au2, y50m1, y50m2, me0, me1, y50m0 As Double
        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If
        b0 = 0
        b1 = 0

        y50m = VerformungPfahlKennwerte(4)
        Es50 = VerformPfahlBodenKennwerte(6)

        ' b0 is a fifth-degree polynomial in r = stress / y50m up to r = 4, where it evaluates to
        ' about 0.88, matching the constant used above 4. At r = 0 it is 0.7027.
        If (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) > 4 Then
            b0 = 0.88
        Else
            b0 = -0.0029 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 5 + 0.0289 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 4 - 0.0602 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 3 - 0.1661 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 2 + 0.5646 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) + 0.7027
        End If

        ' b1 is a cubic up to r = 3.8, where it reaches about 0.55; at r = 0 it is 0.5225, against
        ' b0 = 0.7027.
        If (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) > 3.8 Then
            b1 = 0.55
        Else
            b1 = 0.0275 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 3 - 0.2385 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 2 + 0.5164 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) + 0.5225
        End If

        cu1 = b1 * PilePu ''Festlegund kleinster y-Wert und zugehöriger Pu-Wert
        y50m1 = (y50m.getElement(j) / 60) ''Festlegund kleinster y-Wert und zugehöriger Pu-Wert
        cu2 = b0 * PilePu ''Festlegund zweiter y-Wert und zugehöriger Pu-Wert
        y50m2 = (3 * y50m.getElement(j) / 80) ''Festlegund zweiter y-Wert und zugehöriger Pu-Wert

        'hier werden die Steuerwerte für die zyklische P-Y Kurve festgelegt
        au2 = (cu2 - cu1) / (y50m2 - y50m1)

        ' Same matching as in the static curve: the power curve meets the straight segment at
        ' y50m1 with equal slope, and y50m0 is where it crosses the initial line.
        me1 = cu1 / (au2 * y50m1)
        me0 = cu1 / (y50m1 ^ (1.0! / me1))

        y50m0 = (me0 / (Es50.getElement(j) * SigmaVertikalKolkungVec.getElement(j))) ^ (me1 / (me1 - 1))

        If Math.Abs(uy) < y50m0 Then
            pyT = Math.Abs(uy) * Es50.getElement(j) * SigmaVertikalKolkungVec.getElement(j)
        ElseIf (Math.Abs(uy) < y50m1) Then
            pyT = me0 * (Math.Abs(uy) ^ (1.0! / me1))
        ElseIf (Math.Abs(uy) < y50m2) Then
            pyT = cu1 + au2 * (Math.Abs(uy) - y50m1)
        Else
            pyT = cu2
        End If

        If Double.IsNaN(pyT) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -pyT
        Else
            py = pyT
        End If

        ' Factor b0 and residual PilePu * b0, the plateau value cu2, are stored at j.
        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(b0, j)
        PilePRestVector.setElement(PilePu * b0, j)

        Return py

    End Function

    ''' <summary>
    ''' Hyperbolic-tangent curve py = A * PilePu * tanh(k * stress * |uy| / (A * PilePu)), where k
    ''' comes from index 6. Its initial slope is k times the stress, and it approaches A * PilePu
    ''' for large displacement. A = max(0.9, 3 - 0.8 r) with r = stress / y50m, so r = 1 gives 2.2,
    ''' and every r from 2.625 upward gives 0.9.
    ''' </summary>
    Public Function getTheoSandStaticPYONeill1983(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                              ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim y50m, StatikzahlList As Vector

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        StatikzahlList = VerformPfahlBodenKennwerte(6)
        Dim QuickSandCorrect As Double = 0
        Dim py As Double

        QuickSandCorrect = Math.Max(0.9, 3 - 0.8 * SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j))

        ' With PilePu = 0 and a positive k times stress, the tanh argument divides by zero. For uy
        ' = 0 the result is NaN and becomes 0 below; for any other uy, tanh of infinity is 1 and
        ' the product is 0.
        py = QuickSandCorrect * PilePu * Math.Tanh(StatikzahlList.getElement(j) * SigmaVertikalKolkungVec.getElement(j) / QuickSandCorrect / PilePu * Math.Abs(uy))

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        ' The factor A and the asymptote PilePu * A are stored, so the residual is the value the
        ' tanh curve approaches.
        PilePuCFVector.setElement(QuickSandCorrect, j)
        PilePRestVector.setElement(PilePu * QuickSandCorrect, j)

        Return py

    End Function

    ''' <summary>
    ''' Cyclic counterpart of getTheoSandStaticPYONeill1983, with A fixed at 0.9 instead of
    ''' depending on r.
    ''' </summary>
    Public Function getTheoSandCyclicPYONeill1983(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                  ByRef PilePRestVector As Vector, ByVal j As Integer) As Double


        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim y50m, StatikzahlList As Vector

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        StatikzahlList = VerformPfahlBodenKennwerte(6)

        Dim QuickSandCorrect As Double = 0
        Dim py As Double

        QuickSandCorrect = 0.9

        ' Example: PilePu = 100, k times stress = 5000 and uy = 0.01 give a tanh argument of 5000
        ' * 0.01 / 90 ≈ 0.556, tanh ≈ 0.505, and py ≈ 45.4.
        py = QuickSandCorrect * PilePu * Math.Tanh(StatikzahlList.getElement(j) * SigmaVertikalKolkungVec.getElement(j) / QuickSandCorrect / PilePu * Math.Abs(uy))

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(QuickSandCorrect, j)
        PilePRestVector.setElement(PilePu * QuickSandCorrect, j)

        Return py

    End Function

    ''' <summary>
    ''' Same tanh curve and factor A as getTheoSandStaticPYONeill1983, but the initial stiffness is
    ''' Es50(j) * (0.61 / y50m(j))^(4(1 - m) / (4 + m)), with m read from index 8 of
    ''' VerformungBodenKennwerte.
    ''' </summary>
    Public Function getTheoSandStaticPYWiemann2004(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                              ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte


        Dim y50m, Es50, PilePsList As Vector
        Dim QuickSandCorrect As Double

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        Es50 = VerformPfahlBodenKennwerte(6)
        PilePsList = VerformPfahlBodenKennwerte(8)

        Dim iStiff As Double
        Dim py As Double

        QuickSandCorrect = Math.Max(0.9, 3 - 0.8 * SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j))
        ' When y50m(j) equals 0.61, the bracket is 1 and iStiff equals Es50(j) for any m. With m =
        ' 0.5, the exponent is 2 / 4.5 ≈ 0.444.
        iStiff = Es50.getElement(j) * (0.61 / y50m.getElement(j)) ^ ((4 * (1 - PilePsList.getElement(j))) / (4 + PilePsList.getElement(j)))

        py = QuickSandCorrect * PilePu * Math.Tanh(iStiff * SigmaVertikalKolkungVec.getElement(j) / QuickSandCorrect / PilePu * Math.Abs(uy))

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(QuickSandCorrect, j)
        PilePRestVector.setElement(PilePu * QuickSandCorrect, j)

        Return py

    End Function

    ''' <summary>
    ''' Cyclic counterpart of getTheoSandStaticPYWiemann2004: same stiffness, with A fixed at 0.9.
    ''' </summary>
    Public Function getTheoSandCyclicPYWiemann2004(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                   ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim y50m, Es50, PilePsList As Vector

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        Es50 = VerformPfahlBodenKennwerte(6)
        PilePsList = VerformPfahlBodenKennwerte(8)

        Dim QuickSandCorrect As Double
        Dim iStiff As Double
        Dim py As Double

        QuickSandCorrect = 0.9
        iStiff = Es50.getElement(j) * (0.61 / y50m.getElement(j)) ^ ((4 * (1 - PilePsList.getElement(j))) / (4 + PilePsList.getElement(j)))

        py = QuickSandCorrect * PilePu * Math.Tanh(iStiff * SigmaVertikalKolkungVec.getElement(j) / QuickSandCorrect / PilePu * Math.Abs(uy))

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(QuickSandCorrect, j)
        PilePRestVector.setElement(PilePu * QuickSandCorrect, j)

        Return py

    End Function

    ''' <summary>
    ''' Tanh curve with the static factor A and a stiffness built from the stress, y50m and the
    ''' angle at index 5, which the code converts from degrees to radians.
    ''' </summary>
    Public Function getTheoSandStaticPYSoerensen2010(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                     ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim y50m, phi2 As Vector

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        phi2 = VerformPfahlBodenKennwerte(5)

        Dim QuickSandCorrect, iStiff As Double
        Dim py As Double

        QuickSandCorrect = Math.Max(0.9, 3 - 0.8 * SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j))
        ' After the powers, VB evaluates left to right, so iStiff = (50000 / stress) * stress^0.6
        ' * y50m^0.5 * phi^3.6. Multiplied by the stress in the tanh argument, this gives an
        ' initial slope of 50000 * stress^0.6 * y50m^0.5 * phi^3.6. Example: phi = 30 degrees is
        ' 0.5236 rad, and 0.5236^3.6 ≈ 0.097.
        iStiff = 50000 / SigmaVertikalKolkungVec.getElement(j) * SigmaVertikalKolkungVec.getElement(j) ^ 0.6 * y50m.getElement(j) ^ 0.5 * (phi2.getElement(j) / 180 * Math.PI) ^ 3.6

        ' A stress of zero makes 50000 / 0 infinite and 0^0.6 zero, so iStiff is NaN and the guard
        ' below returns 0.
        py = QuickSandCorrect * PilePu * Math.Tanh(iStiff * SigmaVertikalKolkungVec.getElement(j) / QuickSandCorrect / PilePu * Math.Abs(uy))

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(QuickSandCorrect, j)
        PilePRestVector.setElement(PilePu * QuickSandCorrect, j)

        Return py

    End Function

    ''' <summary>
    ''' Cyclic counterpart of getTheoSandStaticPYSoerensen2010, with A = 0.9 and the same stiffness.
    ''' </summary>
    Public Function getTheoSandCyclicPYSoerensen2010(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                     ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim y50m, phi2 As Vector

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        phi2 = VerformPfahlBodenKennwerte(5)

        Dim QuickSandCorrect, iStiff As Double
        Dim py As Double

        QuickSandCorrect = 0.9
        iStiff = 50000 / SigmaVertikalKolkungVec.getElement(j) * SigmaVertikalKolkungVec.getElement(j) ^ 0.6 * y50m.getElement(j) ^ 0.5 * (phi2.getElement(j) / 180 * Math.PI) ^ 3.6

        py = QuickSandCorrect * PilePu * Math.Tanh(iStiff * SigmaVertikalKolkungVec.getElement(j) / QuickSandCorrect / PilePu * Math.Abs(uy))

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(QuickSandCorrect, j)
        PilePRestVector.setElement(PilePu * QuickSandCorrect, j)

        Return py

    End Function
    ''' <summary>
    ''' Tanh curve with the static factor A; its stiffness comes from the Es argument together with
    ''' the stress and y50m at j, not from a project vector.
    ''' </summary>
    Public Function getTheoSandStaticPYSoerensen2012(ByVal VerEffStress As Double, ByVal PilePu As Double, ByVal Es As Double, ByVal uy As Double,
                                                     ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                     ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim y50m As Vector

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)

        Dim QuickSandCorrect, iStiff As Double
        Dim py As Double

        QuickSandCorrect = Math.Max(0.9, 3 - 0.8 * SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j))
        ' This equals (1000 / stress) * stress^0.3 * y50m^0.5 * (Es / 1000)^0.8, so after
        ' multiplying by the stress the initial slope is 1000 * stress^0.3 * y50m^0.5 * (Es /
        ' 1000)^0.8. With Es = 1000 the last factor is 1.
        iStiff = 1000 / SigmaVertikalKolkungVec.getElement(j) * SigmaVertikalKolkungVec.getElement(j) ^ 0.3 * y50m.getElement(j) ^ 0.5 * (Es / 1000) ^ 0.8

        py = QuickSandCorrect * PilePu * Math.Tanh(iStiff * SigmaVertikalKolkungVec.getElement(j) / QuickSandCorrect / PilePu * Math.Abs(uy))

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If
        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(QuickSandCorrect, j)
        PilePRestVector.setElement(PilePu * QuickSandCorrect, j)

        Return py

    End Function

    ''' <summary>
    ''' Cyclic counterpart of getTheoSandStaticPYSoerensen2012, with A = 0.9 and the same stiffness
    ''' from Es.
    ''' </summary>
    Public Function getTheoSandCyclicPYSoerensen2012(ByVal VerEffStress As Double, ByVal PilePu As Double, ByVal Es As Double, ByVal uy As Double,
                                                     ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                     ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim y50m As Vector


        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)

        Dim QuickSandCorrect, iStiff As Double
        Dim py As Double

        QuickSandCorrect = 0.9
        iStiff = 1000 / SigmaVertikalKolkungVec.getElement(j) * SigmaVertikalKolkungVec.getElement(j) ^ 0.3 * y50m.getElement(j) ^ 0.5 * (Es / 1000) ^ 0.8

        py = QuickSandCorrect * PilePu * Math.Tanh(iStiff * SigmaVertikalKolkungVec.getElement(j) / QuickSandCorrect / PilePu * Math.Abs(uy))

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(QuickSandCorrect, j)
        PilePRestVector.setElement(PilePu * QuickSandCorrect, j)

        Return py


    End Function

    ''' <summary>
    ''' Tanh curve with the static factor A; its stiffness scales PilePLList (index 6 of
    ''' VerformungBodenKennwerte) by the stress and y50m at j.
    ''' </summary>
    Public Function getTheoSandStaticPYKallehave2012(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                     ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim y50m, PilePLList As Vector

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        PilePLList = VerformPfahlBodenKennwerte(6)

        Dim QuickSandCorrect, iStiff As Double
        Dim py As Double

        QuickSandCorrect = Math.Max(0.9, 3 - 0.8 * SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j))
        ' Multiplied by the stress in the tanh argument, this gives an initial slope of
        ' PilePLList(j) * 2.5 * (stress / 2.5)^0.6 * (y50m / 0.61)^0.5. With stress 2.5 and y50m
        ' 0.61, both brackets are 1 and the slope is 2.5 * PilePLList(j).
        iStiff = PilePLList.getElement(j) / SigmaVertikalKolkungVec.getElement(j) * 2.5 * (SigmaVertikalKolkungVec.getElement(j) / 2.5) ^ 0.6 * (y50m.getElement(j) / 0.61) ^ 0.5

        py = QuickSandCorrect * PilePu * Math.Tanh(iStiff * SigmaVertikalKolkungVec.getElement(j) / QuickSandCorrect / PilePu * Math.Abs(uy))

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(QuickSandCorrect, j)
        PilePRestVector.setElement(PilePu * QuickSandCorrect, j)

        Return py

    End Function

    ''' <summary>
    ''' Cyclic counterpart of getTheoSandStaticPYKallehave2012, with A = 0.9 and the same stiffness.
    ''' </summary>
    Public Function getTheoSandCyclicPYKallehave2012(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                     ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim y50m, PilePLList As Vector

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        PilePLList = VerformPfahlBodenKennwerte(6)

        Dim QuickSandCorrect, iStiff As Double
        Dim py As Double

        QuickSandCorrect = 0.9
        iStiff = PilePLList.getElement(j) / SigmaVertikalKolkungVec.getElement(j) * 2.5 * (SigmaVertikalKolkungVec.getElement(j) / 2.5) ^ 0.6 * (y50m.getElement(j) / 0.61) ^ 0.5

        py = QuickSandCorrect * PilePu * Math.Tanh(iStiff * SigmaVertikalKolkungVec.getElement(j) / QuickSandCorrect / PilePu * Math.Abs(uy))

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(QuickSandCorrect, j)
        PilePRestVector.setElement(PilePu * QuickSandCorrect, j)

        Return py

    End Function



    ''' <summary>
    ''' Reads a caller-supplied curve in which YKurven holds displacements and PKurven the matching
    ''' forces. |uy| is interpolated linearly between neighbouring points, and beyond the last
    ''' displacement the last force is returned.
    ''' </summary>
    Public Function getTheoSandCyclicPYKirsch(ByVal PKurven As Vector, ByVal YKurven As Vector, ByVal PilePuVector As Vector, ByVal uy As Double,
                                               ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                               ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim py As Double
        Dim RichtungsBestimmung As Boolean = False
        Dim i As Integer = 0
        ' The scan walks the segments from i = 0 and stops only when a segment contains |uy|, |uy|
        ' hits a point, or |uy| exceeds the last entry. YKurven must therefore be ascending, hold
        ' at least two points, and not start above |uy|. Example: Y = 0, 0.01, 0.05 and P = 0, 40,
        ' 100 with uy = -0.03 skip segment 0, interpolate 0.02 / 0.04 * 60 + 40 = 70 in segment 1,
        ' and return -70.
        Do
            If Math.Abs(uy) > YKurven.getElement(YKurven.Count - 1) Then
                py = PKurven.getElement(PKurven.Count - 1)
                RichtungsBestimmung = True
            ElseIf Math.Abs(uy) < YKurven.getElement(i + 1) And Math.Abs(uy) > YKurven.getElement(i) Then
                py = (Math.Abs(uy) - YKurven.getElement(i)) / (YKurven.getElement(i + 1) - YKurven.getElement(i)) * (PKurven.getElement(i + 1) - PKurven.getElement(i)) + PKurven.getElement(i)
                RichtungsBestimmung = True
            ElseIf Math.Abs(uy) = YKurven.getElement(i) Then
                py = PKurven.getElement(i)
                RichtungsBestimmung = True
            ElseIf Math.Abs(uy) = YKurven.getElement(i + 1) Then
                py = PKurven.getElement(i + 1)
                RichtungsBestimmung = True
            Else
                i = i + 1
                RichtungsBestimmung = False
            End If

        Loop Until RichtungsBestimmung

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        ' Factor 0.9 is written first and read back at once, so the residual is 0.9 times
        ' PilePuVector(j).
        PilePuCFVector.setElement(0.9, j)
        PilePRestVector.setElement(PilePuCFVector.getElement(j) * PilePuVector.getElement(j), j)

        Return py

    End Function

    ''' <summary>
    ''' Curve of three parts in |uy|: a power curve Bj * (|uy| / pyTm)^(1 / Nom) capped at e0py, a
    ''' straight line from Bj at pyTm to PilePu at ej1up, and the plateau PilePu. Bj, e0py and the
    ''' exponent come from Gleichungen helpers fed with the stress, y50m, phiej (index 5), cv (index
    ''' 11), G0 and SFpyTotal.
    ''' </summary>
    Public Function getTheoSandStaticPYThieken(ByVal VerEffStress As Double, ByVal PilePu As Double, ByVal Es As Double, ByVal G0 As Double,
                                               ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                               ByRef PilePRestVector As Vector, ByVal SFpyTotal As Double, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim e0py, Nom, Bj As Double
        Dim Nm, ej1up, Nmm, py, pyT As Double
        Dim rB, pyT0, pyTm As Double

        Dim phiej, y50m, cv As Vector

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        phiej = VerformPfahlBodenKennwerte(5)
        cv = VerformPfahlBodenKennwerte(11)

        rB = Gleichungen.getRB(SigmaVertikalKolkungVec.getElement(j), y50m.getElement(j))

        ' All thresholds scale with PilePu / (Es * SFpyTotal): pyTm is that ratio, ej1up is four
        ' times it, and pyT0 is 0.005 * y50m(j) times it. Example: PilePu = 100, Es = 1000 and
        ' SFpyTotal = 1 give pyTm = 0.1 and ej1up = 0.4.
        pyT0 = 0.005 * PilePu * y50m.getElement(j) / (Es * SFpyTotal)
        Bj = rB * PilePu

        pyTm = PilePu / (Es * SFpyTotal)
        ej1up = 4 * PilePu / (Es * SFpyTotal)
        e0py = Gleichungen.getE0py(G0, cv.getElement(j), SFpyTotal)

        ' Below pyT0, the exponent is blended by Gleichungen.getN from the getN0 and getNA values
        ' with pyT0 and |uy|; from pyT0 on, only getNA is used.
        If Math.Abs(uy) < pyT0 Then
            Nm = Gleichungen.getN0(e0py, y50m.getElement(j), pyTm, Bj)
            Nmm = Gleichungen.getNA(phiej.getElement(j), SigmaVertikalKolkungVec.getElement(j), y50m.getElement(j))
            Nom = Gleichungen.getN(Nm, Nmm, pyT0, Math.Abs(uy))
        Else
            Nom = Gleichungen.getNA(phiej.getElement(j), SigmaVertikalKolkungVec.getElement(j), y50m.getElement(j))
        End If

        ' Without the cap, the power curve reaches Bj at |uy| = pyTm, where the straight part
        ' starts, and the straight part ends at PilePu. With the numbers above and Bj = 60, uy =
        ' 0.25 gives 60 + 40 / 0.3 * 0.15 = 80.
        If Math.Abs(uy) < pyTm Then
            pyT = Bj * (Math.Abs(uy) / pyTm) ^ (1 / Nom)
            pyT = Math.Min(pyT, e0py)
        ElseIf Math.Abs(uy) < ej1up Then
            pyT = Bj + (PilePu - Bj) / (ej1up - pyTm) * (Math.Abs(uy) - pyTm)
        Else
            pyT = PilePu
        End If

        If Double.IsNaN(pyT) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -pyT
        Else
            py = pyT
        End If

        ' No reduction is applied: factor 1 and residual PilePu.
        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(1, j)
        PilePRestVector.setElement(PilePu, j)

        Return py

    End Function

#End Region

#Region "F e d e r k e n n l i n i e n für PfahlwiderstandVERSTEIFENDE SCHICHT Clay MATLOCK 1970"

    ''' <summary>
    ''' Clay curve rising with the cube root of |uy| / yc, where yc = 2.5 * ccL(j) * y50m(j), with
    ''' ccL at index 15 of VerformungBodenKennwerte. py = 0.5 * PilePu * (|uy| / yc)^(1/3) up to 8
    ''' yc, where it reaches exactly PilePu because 8^(1/3) = 2, and stays constant after that.
    ''' </summary>
    Public Function getTheoClayStaticPYMatlock1970(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                   ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim KorrigierterKurvenPunktPy, py As Double
        Dim y50m, ccL As Vector

        y50m = VerformungPfahlKennwerte(4)
        ccL = VerformPfahlBodenKennwerte(15)

        ' Example: |uy| = yc gives 0.5 PilePu; |uy| = 8 yc and beyond gives PilePu.
        KorrigierterKurvenPunktPy = Math.Abs(uy) / (2.5 * ccL.getElement(j) * y50m.getElement(j))

        If Math.Abs(uy) < 8 * (2.5 * ccL.getElement(j) * y50m.getElement(j)) Then
            py = 0.5 * PilePu * (KorrigierterKurvenPunktPy ^ (1 / 3))
        Else
            py = PilePu
        End If

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(1, j)
        PilePRestVector.setElement(PilePu, j)

        Return py

    End Function


    ''' <summary>
    ''' Cyclic clay curve with the same cube-root rise up to 3 yc, where 0.5 * 3^(1/3) ≈ 0.72.
    ''' Beyond 3 yc it either holds 0.72 PilePu or falls to a lower value, depending on how the
    ''' stress at j compares with a threshold built from CukList.
    ''' </summary>
    Public Function getTheoClayCyclicPYMatlock1970(ByVal PilePu As Double, ByVal CukList As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                   ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim UferWiderstandNach35_18 As Double
        Dim y50m As Vector
        Dim y50, ccL, ct As Vector
        Dim py As Double

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        y50 = VerformPfahlBodenKennwerte(4)
        ccL = VerformPfahlBodenKennwerte(15)

        ct = VerformPfahlBodenKennwerte(16)

        ' The threshold is 6 * cu * y50m / (y50 * y50m + ct * cu), with y50 at index 4 and ct at
        ' index 16 of VerformungBodenKennwerte. A stress above it keeps the full 0.72 plateau;
        ' otherwise the residual shrinks in proportion to stress / threshold.
        UferWiderstandNach35_18 = (6 * CukList * y50m.getElement(j)) / (y50.getElement(j) * y50m.getElement(j) + ct.getElement(j) * CukList)


        If SigmaVertikalKolkungVec.getElement(j) > UferWiderstandNach35_18 Then
            ' The residual at j is written before the displacement branch, so it depends only on
            ' the stress comparison, not on uy.
            PilePRestVector.setElement(0.72 * PilePu, j)
            ' On the rising part up to 3 yc the status is pu; on any plateau or falling part it is
            ' p.
            If Math.Abs(uy) < 3 * (2.5 * ccL.getElement(j) * y50m.getElement(j)) Then
                py = 0.5 * PilePu * (Math.Abs(uy) / (2.5 * ccL.getElement(j) * y50m.getElement(j))) ^ (1 / 3)
                EphkSwitchList(j) = "pu"
            Else
                py = 0.72 * PilePu
                EphkSwitchList(j) = "p"
            End If
        Else
            PilePRestVector.setElement(0.72 * PilePu * SigmaVertikalKolkungVec.getElement(j) / UferWiderstandNach35_18, j)
            If Math.Abs(uy) < 3 * (2.5 * ccL.getElement(j) * y50m.getElement(j)) Then
                py = 0.5 * PilePu * (Math.Abs(uy) / (2.5 * ccL.getElement(j) * y50m.getElement(j))) ^ (1 / 3)
                EphkSwitchList(j) = "pu"
            ElseIf Math.Abs(uy) < 15 * (2.5 * ccL.getElement(j) * y50m.getElement(j)) Then
                ' Linear drop from 0.72 PilePu at 3 yc to 0.72 PilePu * stress / threshold at 15
                ' yc, over a span of 12 yc. Example: stress / threshold = 0.5 and PilePu = 100
                ' give 72 at 3 yc, 54 at 9 yc, and 36 from 15 yc on.
                py = -(Math.Abs(uy) - 3 * (2.5 * ccL.getElement(j) * y50m.getElement(j))) / (12 * (2.5 * ccL.getElement(j) * y50m.getElement(j))) * (0.72 * PilePu - 0.72 * PilePu * SigmaVertikalKolkungVec.getElement(j) / UferWiderstandNach35_18) + 0.72 * PilePu
                EphkSwitchList(j) = "p"
            Else
                py = 0.72 * PilePu * SigmaVertikalKolkungVec.getElement(j) / (UferWiderstandNach35_18)
                EphkSwitchList(j) = "p"
            End If
        End If

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        ' Factor 0.72 is stored for every branch. Unlike in most curves here, the status was set
        ' inside the branches above.
        PilePuCFVector.setElement(0.72, j)

        Return py

    End Function

#End Region

#Region "F e d e r k e n n l i n i e n für VERSTEIFENDE SCHICHT Clay REESE 1975"
    ''' <summary>
    ''' Clay curve in four parts with y50mmax = y50m(j) * ccL(j). Up to Ast * y50mmax it is the
    ''' smaller of a straight initial line and 0.5 PilePu * sqrt(|uy| / y50mmax). Up to 6 Ast *
    ''' y50mmax it is that square root minus a 1.25-power term, then it declines linearly to 18 Ast
    ''' * y50mmax, then it stays constant.
    ''' </summary>
    Public Function getTheoClayStaticPYReese1975(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                 ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim y50m, PilePsList, ccL As Vector
        Dim y50mmax, Ast, py As Double

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        PilePsList = VerformPfahlBodenKennwerte(6)
        ccL = VerformPfahlBodenKennwerte(15)

        Ast = 0

        y50mmax = y50m.getElement(j) * ccL.getElement(j)

        ' Ast is a quadratic in r = stress / y50m, limited to 0.6 and fixed at 0.6 for r above 3.
        ' Example: r = 1 gives -0.05 + 0.29 + 0.2 = 0.44; at r = 3 the quadratic gives 0.62, which
        ' the Min reduces to 0.6.
        If (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) > 3 Then
            Ast = 0.6
        Else
            Ast = Math.Min(-0.05 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 2 + (0.29 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) + 0.2), 0.6)
        End If

        ' Für oberes Teil Druck
        If Math.Abs(uy) < Ast * y50mmax Then
            ' The initial straight line uses PilePsList (index 6) times the stress as its slope,
            ' and Math.Min switches to the square-root curve wherever that curve lies lower.
            py = Math.Min(Math.Abs(uy) * PilePsList.getElement(j) * SigmaVertikalKolkungVec.getElement(j), 0.5 * PilePu * (Math.Abs(uy) / y50mmax) ^ (1.0! / 2.0!))
            EphkSwitchList(j) = "pu"
        ElseIf Math.Abs(uy) < 6 * Ast * y50mmax Then
            ' At |uy| = 6 Ast * y50mmax, the subtracted term is 0.055 * 5^1.25 ≈ 0.411 PilePu,
            ' which is why the next segment starts from 0.5 PilePu * sqrt(6 Ast) - 0.411 PilePu.
            py = 0.5 * PilePu * (Math.Abs(uy) / y50mmax) ^ (1.0! / 2.0!) - 0.055 * PilePu * ((Math.Abs(uy) - Ast * y50mmax) / (Ast * y50mmax)) ^ 1.25
            ' The status compares the force with the curve's value at 1.05 |uy|: if the curve is
            ' still rising or flat there, the point counts as pu; otherwise it counts as p.
            If py <= 0.5 * PilePu * ((Math.Abs(uy) * 1.05) / y50mmax) ^ (1.0! / 2.0!) - 0.055 * PilePu * (((Math.Abs(uy) * 1.05) - Ast * y50mmax) / (Ast * y50mmax)) ^ 1.25 Then
                EphkSwitchList(j) = "pu"
            Else
                EphkSwitchList(j) = "p"
            End If
        ElseIf Math.Abs(uy) < 18 * Ast * y50mmax Then
            ' A slope of 0.0625 PilePu / y50mmax over 12 Ast * y50mmax removes 0.75 Ast * PilePu,
            ' so this line meets the final constant exactly at 18 Ast * y50mmax.
            py = 0.5 * PilePu * (6 * Ast) ^ (1.0! / 2.0!) - (0.411 * PilePu) - (0.0625 / y50mmax) * PilePu * ((Math.Abs(uy)) - (6 * Ast * y50mmax))
            EphkSwitchList(j) = "p"
        Else
            py = 0.5 * PilePu * (6 * Ast) ^ (1.0! / 2.0!) - (0.411 * PilePu) - (0.75 * PilePu * Ast)
            EphkSwitchList(j) = "p"
        End If

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        ' Factor Ast and the final constant as residual are stored whichever part uy fell in.
        PilePuCFVector.setElement(Ast, j)
        PilePRestVector.setElement(0.5 * PilePu * (6 * Ast) ^ (1.0! / 2.0!) - (0.411 * PilePu) - (0.75 * PilePu * Ast), j)

        ' At j = 0 the returned force is zero, while the status, factor and residual above are
        ' still written for that depth.
        If j = 0 Then 'neu
            py = 0
        End If

        Return py


    End Function

    ''' <summary>
    ''' Cyclic clay curve with KyKraft1 = 4.1 * Ast * y50mmaxVelocity, where y50mmaxVelocity is
    ''' y50m(j) times index 15. Up to 0.6 KyKraft1 the force is the smaller of a straight initial
    ''' line and a peaked curve; it then falls linearly to 1.8 KyKraft1 and stays constant beyond.
    ''' Ast follows the same rule as in the static curve, and Acy sets the peak Acy * PilePu.
    ''' </summary>
    Public Function getTheoClayCyclicPYReese1975(ByVal PilePu As Double, ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector,
                                                 ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim VerformPfahlBodenKennwerte, VerformungPfahlKennwerte As List(Of Vector)
        VerformungPfahlKennwerte = Input.PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        VerformPfahlBodenKennwerte = Input.PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        Dim Ast, Acy, KyKraft, KyKraft1, PfahlKraftKy, y50mmaxVelocity, py As Double
        Dim y50m, PilePsList, PilePzyKlicList As Vector

        Dim SigmaVertikalKolkungVec As Vector

        If (Not Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt) Then
            SigmaVertikalKolkungVec = VerformungPfahlKennwerte(0)
        Else
            SigmaVertikalKolkungVec = Input.PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)

        End If

        y50m = VerformungPfahlKennwerte(4)
        PilePsList = VerformPfahlBodenKennwerte(6)
        PilePzyKlicList = VerformPfahlBodenKennwerte(15)
        Ast = 0
        y50mmaxVelocity = y50m.getElement(j) * PilePzyKlicList.getElement(j)

        If (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) > 3 Then
            Ast = 0.6
        Else
            Ast = Math.Min(-0.05 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 2 + (0.29 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) + 0.2), 0.6)
        End If

        Acy = 0
        KyKraft1 = 4.1 * Ast * y50mmaxVelocity

        ' Acy is a quadratic in r limited to 0.3 and fixed at 0.3 for r above 1.5; r = 1 gives
        ' -0.055 + 0.15 + 0.2 = 0.295.
        If (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) > 1.5 Then
            Acy = 0.3
        Else
            Acy = Math.Min(-0.055 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) ^ 2 + (0.15 * (SigmaVertikalKolkungVec.getElement(j) / y50m.getElement(j)) + 0.2), 0.3)
        End If

        ' Funktion des bodens unerhalb des Ufers
        If Math.Abs(uy) < 0.6 * KyKraft1 Then
            KyKraft = Math.Abs(uy) * PilePsList.getElement(j) * SigmaVertikalKolkungVec.getElement(j)
            ' The peaked curve reaches Acy * PilePu at 0.45 KyKraft1 and is lower on either side.
            ' At 0.6 KyKraft1 it gives Acy * PilePu * (1 - (1/3)^2.5) ≈ 0.936 Acy * PilePu, the
            ' start value of the next segment.
            PfahlKraftKy = Acy * PilePu * (1 - (Math.Abs((Math.Abs(uy) - 0.45 * KyKraft1) / 0.45 / KyKraft1)) ^ 2.5)
            py = Math.Min(KyKraft, PfahlKraftKy)

            ' Before the peak the status is pu; after it, p.
            If Math.Abs(uy) < 0.45 * KyKraft1 Then
                EphkSwitchList(j) = "pu"
            Else
                EphkSwitchList(j) = "p"
            End If

        ElseIf Math.Abs(uy) < 1.8 * KyKraft1 Then
            ' A slope of 0.085 PilePu / y50mmaxVelocity over 1.2 KyKraft1 removes 0.102 PilePu *
            ' KyKraft1 / y50mmaxVelocity, so this line ends at the constant used beyond 1.8
            ' KyKraft1.
            py = 0.936 * Acy * PilePu - (0.085 / y50mmaxVelocity) * (PilePu) * (Math.Abs(uy) - 0.6 * KyKraft1)
            EphkSwitchList(j) = "p"
        Else
            py = 0.936 * Acy * PilePu - (0.102 / y50mmaxVelocity) * (PilePu) * (KyKraft1)
            EphkSwitchList(j) = "p"
        End If

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        ' Acy and the final constant are stored as factor and residual for every branch;
        ' afterwards the returned force is forced to zero at j = 0.
        PilePuCFVector.setElement(Acy, j)
        PilePRestVector.setElement(0.936 * Acy * PilePu - (0.102 / y50mmaxVelocity) * (PilePu) * (KyKraft1), j)

        If j = 0 Then 'neu
            py = 0
        End If

        Return py

    End Function

    ''' <summary>
    ''' Interpolates in user-entered curves for depth j, where YKurvenImp(j) holds displacements and
    ''' PKurvenImp(j) forces. It uses the same segment scan and end handling as
    ''' getTheoSandCyclicPYKirsch, so each table must be ascending, hold at least two points, and
    ''' not start above |uy|.
    ''' </summary>
    Public Function getTheoPYKurvenImport(ByVal uy As Double, ByRef EphkSwitchList As List(Of String), ByRef PilePuCFVector As Vector, ByRef PilePRestVector As Vector, ByVal j As Integer) As Double

        Dim py As Double
        Dim RichtungsBestimmung As Boolean = False
        Dim i As Integer
        Dim VerformPYEingabe As List(Of Vector)
        VerformPYEingabe = Input.PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.PKurvenImp

        Dim YKurven As List(Of Vector)
        YKurven = Input.PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.YKurvenImp

        i = 0
        Do
            If Math.Abs(uy) > YKurven.Item(j).getElement(YKurven.Item(j).Count - 1) Then
                py = VerformPYEingabe(j).getElement(VerformPYEingabe(j).Count - 1)
                RichtungsBestimmung = True
            ElseIf Math.Abs(uy) < YKurven.Item(j).getElement(i + 1) And Math.Abs(uy) > YKurven.Item(j).getElement(i) Then
                py = (Math.Abs(uy) - YKurven.Item(j).getElement(i)) / (YKurven.Item(j).getElement(i + 1) - YKurven.Item(j).getElement(i)) * (VerformPYEingabe(j).getElement(i + 1) - VerformPYEingabe(j).getElement(i)) + VerformPYEingabe(j).getElement(i)
                RichtungsBestimmung = True
            ElseIf Math.Abs(uy) = YKurven.Item(j).getElement(i) Then
                py = VerformPYEingabe(j).getElement(i)
                RichtungsBestimmung = True
            ElseIf Math.Abs(uy) = YKurven.Item(j).getElement(i + 1) Then
                py = VerformPYEingabe(j).getElement(i + 1)
                RichtungsBestimmung = True
            Else
                i = i + 1
                RichtungsBestimmung = False
            End If
        Loop Until RichtungsBestimmung

        If Double.IsNaN(py) Then
            py = 0
        ElseIf uy < 0.0 Then
            py = -py
        End If

        EphkSwitchList(j) = "pu"
        PilePuCFVector.setElement(1, j)
        ' The residual at j is the last force of the entered curve, which is the value returned
        ' for any displacement past its end; the factor is 1.
        PilePRestVector.setElement(VerformPYEingabe(j).getElement(VerformPYEingabe(j).Count - 1), j)
        Return py

    End Function

#End Region

End Module
