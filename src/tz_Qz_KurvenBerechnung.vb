' Builds t-z curves along a pile shaft and q-z curves at its tip, one set per static axial load
' case. AusfuehrungTZKurven and AusfuehrungQZKurven each derive spring lengths, per-element dead
' loads of pile and plug, and their running sums, and take the last sums as totals. Each load
' case's axial load plus those totals decides by its sign whether compression (Druck) or tension
' (Zug) resistance vectors from the shared project calculation are used. The per-case resistance
' lists go into fields, which getTZKurven or getQZKurven then read, so the lists must be filled
' before the curves are built.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb

<Serializable()>
Public Class tz_Qz_KurvenBerechnung

    ''' <summary>
    ''' Holds one code per soil element, read from the second entry of TragfaehigkeitBodenKennwerte.
    ''' The codes 12.0 and 13.0 select the 15-point clay curve; any other value selects the 5-point
    ''' sand curve.
    ''' </summary>
    Public MethodeAxialVector As Vector
    ''' <summary>
    ''' getTZKurven passes element i to the clay curve; getQZKurven reads only the last element.
    ''' </summary>
    Public pfahlDVector As Vector
    ''' <summary>
    ''' Passed unchanged, together with FuSwitchList, into every sand and clay shaft curve
    ''' evaluation.
    ''' </summary>
    Public PileShaftRestVector As Vector
    ''' <summary>
    ''' Holds one vector per load case k, with the selected shaft resistance per element after
    ''' EliminationDelta0.
    ''' </summary>
    Public PileShaftResistance As List(Of Vector)
    ''' <summary>
    ''' Holds one vector per load case k, with the selected tip bearing per element after
    ''' EliminationDelta0; tension cases hold zeros.
    ''' </summary>
    Public PileTipBearing As List(Of Vector)
    Public FuSwitchList As List(Of String)


    Public PileDeadLoadVector As Vector
    Public PilePlugDeadLoadVector As Vector

    ''' <summary>
    ''' Only the last element of each running sum is read here, and it is used as the total dead
    ''' load.
    ''' </summary>
    Public PileDeadLoadAkkuVector As Vector
    Public PilePlugDeadLoadAkkuVector As Vector


    Public leVector As Vector
    Public leFederVector As Vector

    ''' <summary>
    ''' Indexed as [load case][element][0 or 1]. Entry 0 holds the fixed abscissa list and entry 1
    ''' the curve value computed at each abscissa.
    ''' </summary>
    Public TZKurven As List(Of List(Of List(Of Vector)))
    Public QZKurven As List(Of List(Of List(Of Vector)))

    Public Sub AusfuehrungTZKurven(ByVal EingabeForm As ProjektMaske)

        Dim Bodenschicht As List(Of Vector) = PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim Berechnung As Berechnung = PROJEKTNEW.Berechnung

        ' The order matters because each step feeds the next: spring lengths, then per-element
        ' dead loads, then their running sums.
        leVector = getleVector()
        leFederVector = getleFeder(leVector)

        PileDeadLoadVector = getPileDeadLoadVector(leFederVector)
        PilePlugDeadLoadVector = getPilePlugDeadLoadVector(leFederVector)

        PileDeadLoadAkkuVector = getPileDeadLoadAkkuVector(PileDeadLoadVector)
        PilePlugDeadLoadAkkuVector = getPilePlugDeadLoadAkkuVector(PilePlugDeadLoadVector)

        MethodeAxialVector = getMethodeAxialVector(Bodenschicht(1))
        pfahlDVector = get_One()
        PileShaftRestVector = get_Blank()

        ' The last running sums must exist before this call. getTZKurven below also needs
        ' MethodeAxialVector, pfahlDVector, PileShaftRestVector and FuSwitchList to be assigned
        ' first.
        PileShaftResistance = getPileShaftResistanceTZKurven(PileDeadLoadAkkuVector.getElement(PileDeadLoadAkkuVector.Count - 1), PilePlugDeadLoadAkkuVector.getElement(PilePlugDeadLoadAkkuVector.Count - 1))
        FuSwitchList = getFuSwitch_Blank()
        TZKurven = getTZKurven()

    End Sub
    Public Function getTZKurven() As List(Of List(Of List(Of Vector)))

        Dim k As Integer = 0
        Dim temp As New List(Of List(Of List(Of Vector)))

        Dim Axial As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung

        ' The Do loop always runs once. With axial deformation off it stops after case 0;
        ' otherwise it stops after the last Vload index. For example, three loads give k = 0, 1,
        ' 2. An empty Vload gives Count - 1 = -1, so only k = 0 runs, which matches the single
        ' clamped entry in PileShaftResistance.
        Do
            temp.Add(New List(Of List(Of Vector)))
            ' Both branches add exactly one list per i, so temp(k)(i) lines up with element i.
            ' PileShaftResistance(k) must have at least as many elements as MethodeAxialVector.
            For i = 0 To MethodeAxialVector.Count - 1

                If MethodeAxialVector.getElement(i) <> 12.0 And MethodeAxialVector.getElement(i) <> 13.0 Then
                    temp(k).Add(New List(Of Vector))
                    ' Both vectors are sized to the five sand abscissae; vector 1 gets the value
                    ' at the same index n as its abscissa in vector 0.
                    temp(k)(i).Add(New Vector(5))
                    temp(k)(i).Add(New Vector(5))
                    getU_SandTZKurvenList(temp(k)(i)(0))

                    For n = 0 To temp(k)(i)(0).Count - 1
                        ' Evaluates element i's shaft resistance for load case k at abscissa n.
                        temp(k)(i)(1).setElement(getTheoSandTZ(PileShaftResistance(k).getElement(i), temp(k)(i)(0).getElement(n), FuSwitchList, PileShaftRestVector, i), n)
                    Next

                Else
                    temp(k).Add(New List(Of Vector))
                    ' Fifteen slots to match the clay abscissa list; unlike the sand branch, the
                    ' clay evaluation also receives element i of pfahlDVector.
                    temp(k)(i).Add(New Vector(15))
                    temp(k)(i).Add(New Vector(15))
                    getU_ClayTZKurvenList(temp(k)(i)(0))

                    For n = 0 To temp(k)(i)(0).Count - 1
                        temp(k)(i)(1).setElement(getTheoClayTZ(PileShaftResistance(k).getElement(i), temp(k)(i)(0).getElement(n), FuSwitchList, PileShaftRestVector, pfahlDVector.getElement(i), i), n)
                    Next

                End If
            Next

            k = k + 1

        Loop Until Axial = False Or k > PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload.Count - 1

        Return temp
    End Function
    ''' <summary>
    ''' Writes the five fixed sand abscissae in ascending order, symmetric about zero. The target
    ''' must already have five elements.
    ''' </summary>
    Sub getU_SandTZKurvenList(ByRef temp As Vector)

        temp.setElement(-0.025, 0)
        temp.setElement(-0.00254, 1)
        temp.setElement(0.0, 2)
        temp.setElement(0.00254, 3)
        temp.setElement(0.025, 4)

    End Sub
    ''' <summary>
    ''' Writes fifteen ascending abscissae, symmetric about zero and spaced more densely near zero
    ''' (±0.0016, ±0.0031, ±0.0057) than at the ends (±0.02, ±0.025).
    ''' </summary>
    Sub getU_ClayTZKurvenList(ByRef temp As Vector)

        temp.setElement(-0.025, 0)
        temp.setElement(-0.02, 1)
        temp.setElement(-0.01, 2)
        temp.setElement(-0.008, 3)
        temp.setElement(-0.0057, 4)
        temp.setElement(-0.0031, 5)
        temp.setElement(-0.0016, 6)
        temp.setElement(0.0, 7)
        temp.setElement(0.0016, 8)
        temp.setElement(0.0031, 9)
        temp.setElement(0.0057, 10)
        temp.setElement(0.008, 11)
        temp.setElement(0.01, 12)
        temp.setElement(0.02, 13)
        temp.setElement(0.025, 14)

    End Sub
    ''' <summary>
    ''' Repeats the dead-load chain but assigns no shaft fields, because the tip curves use only
    ''' PileTipBearing and pfahlDVector.
    ''' </summary>
    Public Sub AusfuehrungQZKurven(ByVal EingabeForm As ProjektMaske)

        Dim Berechnung As Berechnung = PROJEKTNEW.Berechnung

        leVector = getleVector()
        leFederVector = getleFeder(leVector)

        PileDeadLoadVector = getPileDeadLoadVector(leFederVector)
        PilePlugDeadLoadVector = getPilePlugDeadLoadVector(leFederVector)

        PileDeadLoadAkkuVector = getPileDeadLoadAkkuVector(PileDeadLoadVector)
        PilePlugDeadLoadAkkuVector = getPilePlugDeadLoadAkkuVector(PilePlugDeadLoadVector)

        pfahlDVector = get_One()

        ' Takes the totals from the last running sums, as in the shaft run.
        PileTipBearing = getPileTipBearing(PileDeadLoadAkkuVector.getElement(PileDeadLoadAkkuVector.Count - 1), PilePlugDeadLoadAkkuVector.getElement(PilePlugDeadLoadAkkuVector.Count - 1))

        QZKurven = getQZKurven()

    End Sub
    Public Function getQZKurven() As List(Of List(Of List(Of Vector)))

        Dim k As Integer = 0
        Dim temp As New List(Of List(Of List(Of Vector)))

        Dim Axial As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung

        Do

            temp.Add(New List(Of List(Of Vector)))

            ' The number of curves per case follows the length of that case's tip vector after
            ' EliminationDelta0, not MethodeAxialVector.
            For i = 0 To PileTipBearing(k).Count() - 1
                temp(k).Add(New List(Of Vector))
                temp(k)(i).Add(New Vector(7))
                temp(k)(i).Add(New Vector(7))
                getU_QZKurvenList(temp(k)(i)(0))
                For n = 0 To temp(k)(i)(0).Count - 1

                    ' Every element uses the last pfahlDVector entry.
                    temp(k)(i)(1).setElement(getTheoSandClayQZ(PileTipBearing(k).getElement(i), temp(k)(i)(0).getElement(n), pfahlDVector.getElement(pfahlDVector.Count - 1)), n)

                Next
            Next
            k = k + 1
        Loop Until Axial = False Or k > PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload.Count - 1
        Return temp
    End Function
    ''' <summary>
    ''' Seven ascending abscissae that start at zero; unlike the shaft lists, none is negative.
    ''' </summary>
    Sub getU_QZKurvenList(ByRef temp As Vector)

        temp.setElement(0.0, 0)
        temp.setElement(0.002, 1)
        temp.setElement(0.013, 2)
        temp.setElement(0.042, 3)
        temp.setElement(0.073, 4)
        temp.setElement(0.1, 5)
        temp.setElement(0.15, 6)

    End Sub
    ''' <summary>
    ''' Selects per load case which shaft resistance vector feeds the t-z curves, based on plugging,
    ''' the inner friction flag and the sign of the total axial load.
    ''' </summary>
    Public Function getPileShaftResistanceTZKurven(ByVal PileDeadLoad As Double, ByVal PilePlugDeadLoad As Double) As List(Of Vector)

        Dim temp As New List(Of Vector)
        Dim Axial As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim tz As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.TZKurven
        Dim FaellLasten As Integer = PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload.Count - 1
        Dim Bodenschicht As AxialeTragfaehigkeit = PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit

        ' Clamping keeps one entry (k = 0) for an empty load list, so the curve loop, which always
        ' runs once, finds index 0.
        If FaellLasten < 0 Then FaellLasten = 0

        For k = 0 To FaellLasten
            ' A fresh vector sized to the first entry of TragfaehigkeitBodenKennwerte. If
            ' axialesTragverhalten matches neither string, it is stored as constructed.
            Dim Vector As New Vector(PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte(0).length)

            ' Plugged uses only the outer shaft vectors; both inner friction sub-branches give the
            ' same result.
            If Bodenschicht.axialesTragverhalten = "Plugged" Then
                If Bodenschicht.innereMantelreibung = True Then

                    ' With axial deformation off and t-z curves on, compression is taken without
                    ' reading Vload. In every other case Vload(k) must exist.
                    If Axial = False And tz = True Then

                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelDruckAeussere)

                    Else
                        ' For example, a load of -500 with dead loads 120 and 30 sums to -350,
                        ' which is below zero, so the Zug vector is chosen. A sum of exactly 0
                        ' counts as Druck.
                        If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then
                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelDruckAeussere)
                        Else
                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelZugAeussere)
                        End If
                    End If

                ElseIf Bodenschicht.innereMantelreibung = False Then

                    If Axial = False And tz = True Then
                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelDruckAeussere)
                    Else
                        If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then
                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelDruckAeussere)
                        Else
                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelZugAeussere)
                        End If
                    End If
                End If
            ElseIf Bodenschicht.axialesTragverhalten = "Unplugged" Then

                If Bodenschicht.innereMantelreibung = True Then

                    If Axial = False And tz = True Then

                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelDruckAeussere)
                    Else
                        If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then

                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelDruckAeussere)
                        Else

                            ' Unplugged with the inner friction flag set adds inner tension on top
                            ' of outer tension; under compression only the outer part is used.
                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelZugAeussere)
                            Vector.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelZugInnere)
                        End If
                    End If

                ElseIf Bodenschicht.innereMantelreibung = False Then

                    ' Unplugged with the flag clear adds the inner vector in both compression and
                    ' tension.
                    If Axial = False And tz = True Then

                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelDruckAeussere)
                        Vector.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelDruckInnere)
                    Else
                        If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then

                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelDruckAeussere)
                            Vector.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelDruckInnere)
                        Else

                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelZugAeussere)
                            Vector.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelZugInnere)
                        End If
                    End If

                End If
            End If
            ' The result of EliminationDelta0 is copied into a new vector of its own length, so
            ' entry k is a separate object from the local.
            Vector = EliminationDelta0(Vector)
            temp.Add(New Vector(Vector.Count()))
            temp(k).replaceVector(Vector)
        Next

        Return temp
    End Function
    ''' <summary>
    ''' Mirrors the shaft selection for tip bearing, using the QZKurven flag in the shortcut.
    ''' </summary>
    Public Function getPileTipBearing(ByVal PileDeadLoad As Double, ByVal PilePlugDeadLoad As Double) As List(Of Vector)

        Dim temp As New List(Of Vector)
        Dim Axial As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim QZ As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.QZKurven
        Dim FaellLasten As Integer = PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload.Count - 1
        Dim Bodenschicht As AxialeTragfaehigkeit = PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit

        If FaellLasten < 0 Then FaellLasten = 0


        For k = 0 To FaellLasten
            Dim Vector As New Vector(PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte(0).length)

            If Bodenschicht.axialesTragverhalten = "Plugged" Then
                If Bodenschicht.innereMantelreibung = True Then

                    If Axial = False And QZ = True Then

                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlSpitzenDruckPlugged)

                    Else
                        If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then
                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlSpitzenDruckPlugged)
                        Else
                            ' Multiplying by zero yields zero tip bearing for a tension case.
                            Vector.multiplicationConstante(0.0)
                        End If
                    End If

                ElseIf Bodenschicht.innereMantelreibung = False Then

                    If Axial = False And QZ = True Then
                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlSpitzenDruckPlugged)
                    Else
                        If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then
                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlSpitzenDruckPlugged)
                        Else
                            Vector.multiplicationConstante(0.0)
                        End If
                    End If
                End If
            ElseIf Bodenschicht.axialesTragverhalten = "Unplugged" Then

                If Bodenschicht.innereMantelreibung = True Then

                    If Axial = False And QZ = True Then

                        ' Unplugged with the inner friction flag set adds the accumulated inner
                        ' shaft compression to the unplugged tip value.
                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlSpitzenDruckUnplugged)
                        Vector.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuDruckInnere)
                    Else
                        If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then

                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlSpitzenDruckUnplugged)
                            Vector.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlMantelAkkuDruckInnere)
                        Else

                            Vector.multiplicationConstante(0.0)

                        End If
                    End If

                ElseIf Bodenschicht.innereMantelreibung = False Then

                    ' Unplugged with the flag clear uses the tip value alone.
                    If Axial = False And QZ = True Then

                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlSpitzenDruckUnplugged)

                    Else
                        If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then

                            Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.PfahlSpitzenDruckUnplugged)

                        Else

                            Vector.multiplicationConstante(0.0)

                        End If
                    End If

                End If
            End If
            Vector = EliminationDelta0(Vector)
            temp.Add(New Vector(Vector.Count()))
            temp(k).replaceVector(Vector)
        Next
        Return temp
    End Function
    ''' <summary>
    ''' Works like the shaft selection but uses the MantelIncLeFeder vectors and always tests the
    ''' load sign. With no clamp, an empty Vload returns an empty list.
    ''' </summary>
    Function getPileShaftResistanceListVector(ByVal PileDeadLoad As Double, ByVal PilePlugDeadLoad As Double) As List(Of Vector)

        Dim temp As New List(Of Vector)
        Dim Bodenschicht As AxialeTragfaehigkeit = PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit

        For k = 0 To PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload.Count - 1
            Dim Vector As New Vector(PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte(0).length)

            If Bodenschicht.axialesTragverhalten = "Plugged" Then
                If Bodenschicht.innereMantelreibung = True Then


                    If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then
                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederDruckAeussere)
                    Else
                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederZugAeussere)
                    End If

                ElseIf Bodenschicht.innereMantelreibung = False Then

                    If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then
                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederDruckAeussere)
                    Else
                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederZugAeussere)
                    End If
                End If
            ElseIf Bodenschicht.axialesTragverhalten = "Unplugged" Then

                If Bodenschicht.innereMantelreibung = True Then

                    If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then

                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederDruckAeussere)
                    Else

                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederZugAeussere)
                        Vector.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederZugInnere)
                    End If

                ElseIf Bodenschicht.innereMantelreibung = False Then

                    If PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload(k) + PileDeadLoad + PilePlugDeadLoad >= 0 Then

                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederDruckAeussere)
                        Vector.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederDruckInnere)
                    Else

                        Vector.replaceVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederZugAeussere)
                        Vector.addVector(PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.MantelIncLeFederZugInnere)
                    End If
                End If
            End If

            ' Copies as in the other selectors, so each list entry owns its own vector.
            Vector = EliminationDelta0(Vector)
            temp.Add(New Vector(Vector.Count()))
            temp(k).replaceVector(Vector)

        Next

        Return temp

    End Function

End Class
