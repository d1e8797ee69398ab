''' <summary>
''' Builds per-row vectors for a pile deformation calculation from the shared project tables
''' PROJEKTNEW.Berechnung.VerformungBodenKennwerte (DBV) and VerformungPfahlKennwerte (DPV), one
''' entry per row of DBV(0). getPilePuVector chooses a formula for each row from the integer code in
''' DBV(1). getEsVector and getG0Vector share one stress-based power law and keep results only for
''' certain codes. The area and dead-load helpers take a leFeder vector from the caller, and the two
''' Akku functions take the output of the matching dead-load function. Every function reads the
''' project state when it is called, so those tables must be filled first.
''' </summary>
Module DiscretizationVerformung
    ''' <summary>
    ''' Returns one value per row of DBV(0), and the code in DBV(1) at that row picks the branch. A
    ''' code outside 0 to 12 matches no branch, so that entry stays as New Vector created it.
    ''' VerEffStressVector and bodenCuk are read at the same row index, so both must be at least as
    ''' long as DBV(0).
    ''' </summary>
    Function getPilePuVector(ByVal VerEffStressVector As Vector, ByVal bodenCuk As Vector) As Vector
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim DPV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim out As New Vector(DBV(0).Count())

        Dim bodenGlobalKolk As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenGlobalKolk
        Dim bodenLokalKolk As Double = PROJEKTNEW.Eingabedaten.Bodenschicht.bodenLokalKolk

        ' Columns read here: DPV(4) as pfahlD, DBV(1) as the row code, DBV(4), DBV(5) as an angle
        ' in degrees, and DBV(16) to DBV(19) as the per-row coefficients G, A, B and C.
        Dim pfahlDVector As Vector = DPV(4)
        Dim bodenKlassifikationVector As Vector = DBV(1)
        Dim PfahlEntwurfVector As Vector = DBV(4)
        Dim WinkelReibungswinkelVector As Vector = DBV(5)
        Dim GVector As Vector = DBV(16)
        Dim AVector As Vector = DBV(17)
        Dim BVector As Vector = DBV(18)
        Dim CVector As Vector = DBV(19)
        Dim DVector As Vector = DBV(20)
        Dim VerticalSigmaOmegaVector As Vector
        ' The flag switches the source of VerticalSigmaOmegaVector for every branch below. With
        ' Kolkeffekt off it comes straight from DPV(0); with it on it comes from
        ' SigmaVertikalKolkung(6).
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt = False Then
            VerticalSigmaOmegaVector = DPV(0)
        Else
            VerticalSigmaOmegaVector = PROJEKTNEW.Berechnung.SigmaVertikalKolkung(6)
        End If

        For i As Integer = 0 To DBV(0).Count() - 1
            Dim Kpgh As Double
            Dim X0 As Double
            Dim X1 As Double
            Dim X2 As Double
            Dim X3 As Double
            Dim X4 As Double
            Dim X5 As Double
            Dim X6 As Double
            Dim X7 As Double
            Dim X8 As Double
            Dim X9 As Double
            Dim X10 As Double
            Dim X11 As Double
            Dim X12 As Double
            Dim X13 As Double
            Dim X15 As Double
            Dim X16 As Double
            Dim X17 As Double
            Dim X18 As Double
            Dim X19 As Double
            Dim X20 As Double
            Dim X21 As Double
            Dim X22 As Double
            Dim X23 As Double
            Dim X24 As Double
            Dim X25 As Double
            ' Code 0 stores positive infinity instead of a formula result.
            If bodenKlassifikationVector.getElement(i) = 0 Then
                X0 = Double.PositiveInfinity
                out.setElement(X0, i)
            ElseIf bodenKlassifikationVector.getElement(i) = 1 Then
                Kpgh = getKpgh(WinkelReibungswinkelVector.getElement(i))
                ' The value grows with VerticalSigmaOmega to the power 1.5 and with the square
                ' root of pfahlD. The angle is converted from degrees to radians before Math.Tan.
                ' A negative VerticalSigmaOmega gives NaN from the 1.5 power.
                X1 = 0.6875 * PfahlEntwurfVector.getElement(i) * VerticalSigmaOmegaVector.getElement(i) ^ 1.5 * Kpgh * (1 + 2 * Math.Tan((WinkelReibungswinkelVector.getElement(i)) / 180 * Math.PI)) * pfahlDVector.getElement(i) ^ 0.5
                out.setElement(X1, i)

            ElseIf bodenKlassifikationVector.getElement(i) = 2 Then
                ' Codes 2 to 7 share this pair of formulas with per-row A, B and C and keep the
                ' smaller result. Example: A=2, B=3, C=10, VerticalSigmaOmega=4, pfahlD=1 and
                ' stress 5 give X2=(8+3)·5=55 and X3=10·1·5=50, so 50 is stored.
                X2 = (AVector.getElement(i) * VerticalSigmaOmegaVector.getElement(i) + BVector.getElement(i) * pfahlDVector.getElement(i)) * VerEffStressVector.getElement(i)
                X3 = CVector.getElement(i) * pfahlDVector.getElement(i) * VerEffStressVector.getElement(i)
                out.setElement(Math.Min(X2, X3), i)

            ElseIf bodenKlassifikationVector.getElement(i) = 3 Then
                X4 = (AVector.getElement(i) * VerticalSigmaOmegaVector.getElement(i) + BVector.getElement(i) * pfahlDVector.getElement(i)) * VerEffStressVector.getElement(i)
                X5 = CVector.getElement(i) * pfahlDVector.getElement(i) * VerEffStressVector.getElement(i)
                out.setElement(Math.Min(X4, X5), i)
            ElseIf bodenKlassifikationVector.getElement(i) = 4 Then
                X6 = (AVector.getElement(i) * VerticalSigmaOmegaVector.getElement(i) + BVector.getElement(i) * pfahlDVector.getElement(i)) * VerEffStressVector.getElement(i)
                X7 = CVector.getElement(i) * pfahlDVector.getElement(i) * VerEffStressVector.getElement(i)
                out.setElement(Math.Min(X6, X7), i)
            ElseIf bodenKlassifikationVector.getElement(i) = 5 Then
                X8 = (AVector.getElement(i) * VerticalSigmaOmegaVector.getElement(i) + BVector.getElement(i) * pfahlDVector.getElement(i)) * VerEffStressVector.getElement(i)
                X9 = CVector.getElement(i) * pfahlDVector.getElement(i) * VerEffStressVector.getElement(i)
                out.setElement(Math.Min(X8, X9), i)
            ElseIf bodenKlassifikationVector.getElement(i) = 6 Then
                X10 = (AVector.getElement(i) * VerticalSigmaOmegaVector.getElement(i) + BVector.getElement(i) * pfahlDVector.getElement(i)) * VerEffStressVector.getElement(i)
                X11 = CVector.getElement(i) * pfahlDVector.getElement(i) * VerEffStressVector.getElement(i)
                out.setElement(Math.Min(X10, X11), i)
            ElseIf bodenKlassifikationVector.getElement(i) = 7 Then
                X12 = (AVector.getElement(i) * VerticalSigmaOmegaVector.getElement(i) + BVector.getElement(i) * pfahlDVector.getElement(i)) * VerEffStressVector.getElement(i)
                X13 = CVector.getElement(i) * pfahlDVector.getElement(i) * VerEffStressVector.getElement(i)
                out.setElement(Math.Min(X12, X13), i)
            ElseIf bodenKlassifikationVector.getElement(i) = 8 Then

                ' Code 8 derives its own coefficients from the angle X15, which is the friction
                ' angle reduced by half of (pfahlD − 2). pfahlD = 2 leaves the angle unchanged,
                ' and pfahlD = 4 lowers it by 1 degree. X16 is half of X15 and X17 is X16 + 45,
                ' all in degrees.
                X15 = WinkelReibungswinkelVector.getElement(i) - 0.5 * (pfahlDVector.getElement(i) - 2)
                X16 = X15 / 2
                X17 = X15 / 2 + 45
                ' X18, X19 and X20 take the places of A, B and C from codes 2 to 7. Tangents of
                ' (X17 − X15) appear as divisors, and X17 − X15 equals 45 − X15/2, which reaches 0
                ' when X15 is 90 degrees.
                X18 = 0.4 * Math.Tan(X15 / 180 * Math.PI) * Math.Sin(X17 / 180 * Math.PI) / (Math.Tan((X17 - X15) / 180 * Math.PI) * Math.Cos(X16 / 180 * Math.PI)) + Math.Tan(X17 / 180 * Math.PI) ^ 2 * Math.Tan(X16 / 180 * Math.PI) / Math.Tan((X17 - X15) / 180 * Math.PI) + 0.4 * Math.Tan(X17 / 180 * Math.PI) * (Math.Tan(X15 / 180 * Math.PI) * Math.Sin(X17 / 180 * Math.PI) - Math.Tan(X16 / 180 * Math.PI))
                X19 = Math.Tan(X17 / 180 * Math.PI) / Math.Tan((X17 - X15) / 180 * Math.PI) - (Math.Tan((45 - X16) / 180 * Math.PI)) ^ 2
                X20 = 0.4 * Math.Tan(X15 / 180 * Math.PI) * Math.Pow(Math.Tan(X17 / 180 * Math.PI), 4) + (Math.Tan((45 - X16) / 180 * Math.PI)) ^ 2 * (Math.Pow(Math.Tan(X17 / 180 * Math.PI), 8) - 1)
                ' As in codes 2 to 7, the term that contains VerticalSigmaOmega (X22) is compared
                ' with the term that does not (X21), and the smaller one is stored.
                X22 = (X18 * VerticalSigmaOmegaVector.getElement(i) + X19 * pfahlDVector.getElement(i)) * VerEffStressVector.getElement(i)
                X21 = X20 * pfahlDVector.getElement(i) * VerEffStressVector.getElement(i)
                out.setElement(Math.Min(X22, X21), i)
            ElseIf bodenKlassifikationVector.getElement(i) = 9 Then
                Kpgh = getKpgh(WinkelReibungswinkelVector.getElement(i))
                Dim F25 As Double
                ' F25 = 3 − 2·(VerticalSigmaOmega / (2.5·pfahlD))^0.25. It is 1 when
                ' VerticalSigmaOmega equals 2.5·pfahlD, above 1 below that and under 1 beyond it.
                ' Example: pfahlD=2 and VerticalSigmaOmega=5 give a ratio of 1, so F25=1.
                F25 = 3 - 2 * Math.Pow(VerticalSigmaOmegaVector.getElement(i) / (2.5 * pfahlDVector.getElement(i)), 0.25)
                X23 = 0.6875 * PfahlEntwurfVector.getElement(i) * Math.Pow(VerticalSigmaOmegaVector.getElement(i), 1.5) * Kpgh * (1 + 2 * Math.Tan((WinkelReibungswinkelVector.getElement(i)) / 180 * Math.PI)) * pfahlDVector.getElement(i) ^ 0.5
                ' Because of Math.Max against the unscaled X23, F25 can raise a positive X23 when
                ' it exceeds 1 but can never lower it.
                out.setElement(Math.Max(X23 * F25, X23), i)

            ElseIf bodenKlassifikationVector.getElement(i) = 10 Then
                ' X24 is the switching value for VerticalSigmaOmega. Below it, the result grows
                ' linearly with VerticalSigmaOmega; at or above it, the result is fixed at
                ' 9·bodenCuk·pfahlD. A zero bodenCuk makes X24 zero, so a non-negative
                ' VerticalSigmaOmega takes the second branch and stores 0.
                X24 = 6 * bodenCuk.getElement(i) * pfahlDVector.getElement(i) / (PfahlEntwurfVector.getElement(i) * pfahlDVector.getElement(i) + GVector.getElement(i) * bodenCuk.getElement(i))
                If VerticalSigmaOmegaVector.getElement(i) < X24 Then
                    X25 = (3 + VerEffStressVector.getElement(i) / bodenCuk.getElement(i) + GVector.getElement(i) * VerticalSigmaOmegaVector.getElement(i) / pfahlDVector.getElement(i)) * bodenCuk.getElement(i) * pfahlDVector.getElement(i)
                    out.setElement(X25, i)
                ElseIf VerticalSigmaOmegaVector.getElement(i) >= X24 Then
                    out.setElement(9 * bodenCuk.getElement(i) * pfahlDVector.getElement(i), i)
                End If
                ' This test reads DPV(0) even when VerticalSigmaOmegaVector comes from
                ' SigmaVertikalKolkung, and it overrides the formula result. Example: global 1.5
                ' and local 0.5 set every code 10 row with DPV(0) up to 2.0 to zero.
                If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt = True AndAlso DPV(0).getElement(i) <= bodenGlobalKolk + bodenLokalKolk Then
                    out.setElement(0, i)
                End If
            ElseIf bodenKlassifikationVector.getElement(i) = 11 Then
                ' The smaller of the two expressions is kept, so 11·bodenCuk·pfahlD caps the
                ' result.
                X23 = 2 * bodenCuk.getElement(i) * pfahlDVector.getElement(i) + pfahlDVector.getElement(i) * VerEffStressVector.getElement(i) + 2.83 * VerticalSigmaOmegaVector.getElement(i) * bodenCuk.getElement(i) 'completely plugged soil
                X24 = 11 * bodenCuk.getElement(i) * pfahlDVector.getElement(i) 'partially plugged soil
                out.setElement(Math.Min(X23, X24), i)
                ' This is the same cutoff as for code 10, applied after the Min so that it
                ' overrides it.
                If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt = True AndAlso DPV(0).getElement(i) <= bodenGlobalKolk + bodenLokalKolk Then
                    out.setElement(0, i)
                End If
            ElseIf bodenKlassifikationVector.getElement(i) = 12 Then
                Dim PkurvenImp As List(Of Vector) = PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.PKurvenImp
                ' Code 12 takes the last element of the user-defined PKurvenImp entry at the same
                ' row index. PKurvenImp therefore needs an entry for each such row, and that entry
                ' must not be empty.
                out.setElement(PkurvenImp(i).getElement(PkurvenImp(i).Count - 1), i)
            End If
        Next
        Return out
    End Function
    ''' <summary>
    ''' Taking the calls as element-wise in the order written, Cuki1 = DBV(3) − DBV(2) + DPV(0) and
    ''' the result is DBV(13) + (DBV(14) − DBV(13))·Cuki1/DBV(3). A zero in DBV(3) leaves that row's
    ''' division undefined.
    ''' </summary>
    Function getCukVector() As Vector
        Dim DPV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim Cuki1Vector As New Vector(DBV(0).length)
        Dim Cuk_out As New Vector(DBV(0).length)

        Cuki1Vector.replaceVector(DBV(3))
        Cuki1Vector.subtractVector(DBV(2))
        Cuki1Vector.addVector(DPV(0))

        ' Example: DBV(13)=20, DBV(14)=40, DBV(3)=4, DBV(2)=10 and DPV(0)=8 give Cuki1=2, so the
        ' result is 20 + 20·2/4 = 30.
        Cuk_out.replaceVector(DBV(14))
        Cuk_out.subtractVector(DBV(13))
        Cuk_out.divideVector(DBV(3))
        Cuk_out.multiplicationVector(Cuki1Vector)
        Cuk_out.addVector(DBV(13))
        Return Cuk_out
    End Function
    Function getTiefeZVector() As Vector
        Dim DPV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim TiefeZVector As New Vector(DPV(0).Count)
        TiefeZVector.replaceVector(DPV(0))
        Return TiefeZVector
    End Function
    Function getleVector() As Vector
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim leVector As New Vector(DBV(0).Count)
        leVector.replaceVector(DBV(0))
        ' The first entry is dropped, so the result holds one element fewer than DBV(0).
        leVector.RemoveAt(0)
        Return leVector
    End Function
    Function get_Blank() As Vector
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim Vector_Out As New Vector(DBV(0).Count)
        Return Vector_Out
    End Function
    ''' <summary>
    ''' The fresh vector has the row count of DBV(0), and addConstante(1) is applied to it.
    ''' </summary>
    Function get_One() As Vector
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim Vector_Out As New Vector(DBV(0).Count)
        Vector_Out.addConstante(1)
        Return Vector_Out
    End Function
    ''' <summary>
    ''' Gives a list with one "p" per row of DBV(0), matching the row count of the vectors in this
    ''' module.
    ''' </summary>
    Function getEphkSwitch_Blank() As List(Of String)
        Dim Liste_Out As New List(Of String)
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        For i As Integer = 0 To DBV(0).Count - 1
            Liste_Out.Add("p")
        Next
        Return Liste_Out
    End Function
    ''' <summary>
    ''' Same as getEphkSwitch_Blank, but every entry is "f".
    ''' </summary>
    Function getFuSwitch_Blank() As List(Of String)
        Dim Liste_Out As New List(Of String)
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        For i As Integer = 0 To DBV(0).Count - 1
            Liste_Out.Add("f")
        Next
        Return Liste_Out
    End Function
    ''' <summary>
    ''' Reads column 18 of TragfaehigkeitBodenKennwerte instead of the deformation tables.
    ''' EliminationDelta0 receives the filled vector, and its return value replaces it.
    ''' </summary>
    Function getAbminderungFaktorInOutVector() As Vector
        Dim DTV As List(Of Vector) = PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte
        Dim AbminderungFaktorVector As Vector = DTV(18)
        Dim AbminderungFaktorVectorOut As New Vector(AbminderungFaktorVector.Count)
        AbminderungFaktorVectorOut.replaceVector(AbminderungFaktorVector)
        AbminderungFaktorVectorOut = EliminationDelta0(AbminderungFaktorVectorOut)
        Return AbminderungFaktorVectorOut
    End Function
    ''' <summary>
    ''' Per row: π·DPV(4)·leFeder, where DPV(4) is the column getPilePuVector reads as pfahlD.
    ''' Example: DPV(4)=0.5 and leFeder=2 give π ≈ 3.14.
    ''' </summary>
    Function getFlaecheUmfang0Vector(ByVal leFeder As Vector) As Vector
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim DPV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim U0FlaecheVector As New Vector(DBV(0).Count)
        U0FlaecheVector.replaceVector(DPV(4))
        U0FlaecheVector.multiplicationVector(leFeder)
        U0FlaecheVector.multiplicationConstante(Math.PI)
        Return U0FlaecheVector
    End Function
    ''' <summary>
    ''' Per row: π·(DPV(4) − 2·DPV(5))·leFeder. Example: DPV(4)=1, DPV(5)=0.02 and leFeder=0.5 give
    ''' π·0.96·0.5 ≈ 1.508.
    ''' </summary>
    Function getFlaecheUmfangiVector(ByVal leFeder As Vector) As Vector
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim DPV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim UFlaecheVector As New Vector(DBV(0).Count)
        UFlaecheVector.replaceVector(DPV(5))
        UFlaecheVector.multiplicationConstante(-2)
        UFlaecheVector.addVector(DPV(4))
        UFlaecheVector.multiplicationVector(leFeder)
        UFlaecheVector.multiplicationConstante(Math.PI)
        Return UFlaecheVector
    End Function

    Function getPileDeadLoadVector(ByVal leFeder As Vector) As Vector
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim DPV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim PileDeadLoadVector As New Vector(DBV(0).Count)
        ' With the Pfahlgewicht flag off, the vector is returned as New Vector created it. With it
        ' on, each row becomes DPV(7)·DPV(11)·leFeder.
        If PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.Pfahlgewicht = True Then
            PileDeadLoadVector.replaceVector(DPV(7))
            PileDeadLoadVector.multiplicationVector(DPV(11))
            PileDeadLoadVector.multiplicationVector(leFeder)

        End If
        Return PileDeadLoadVector
    End Function
    Function getPilePlugDeadLoadVector(ByVal leFeder As Vector) As Vector
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim DPV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
        Dim PilePlugDeadLoadVector As New Vector(DBV(0).Count)
        ' With the Bodengewicht flag on, each row is (DPV(8) − DPV(7))·leFeder·DBV(4), where
        ' DBV(4) is the column getPilePuVector reads as PfahlEntwurfVector. With the flag off, the
        ' vector stays as created.
        If PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.Bodengewicht = True Then
            PilePlugDeadLoadVector.replaceVector(DPV(8))
            PilePlugDeadLoadVector.subtractVector(DPV(7))
            PilePlugDeadLoadVector.multiplicationVector(leFeder)
            PilePlugDeadLoadVector.multiplicationVector(DBV(4))
        End If
        Return PilePlugDeadLoadVector
    End Function
    ''' <summary>
    ''' Expects the output of getPileDeadLoadVector; it fills a vector with the same row count from
    ''' it and then applies accumulationVector.
    ''' </summary>
    Function getPileDeadLoadAkkuVector(ByVal PileDeadLoadVector As Vector) As Vector
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PileDeadLoadAkkuVector As New Vector(DBV(0).Count)
        PileDeadLoadAkkuVector.replaceVector(PileDeadLoadVector)
        PileDeadLoadAkkuVector.accumulationVector()
        Return PileDeadLoadAkkuVector
    End Function
    ''' <summary>
    ''' Counterpart of getPileDeadLoadAkkuVector for the output of getPilePlugDeadLoadVector.
    ''' </summary>
    Function getPilePlugDeadLoadAkkuVector(ByVal PilePlugDeadLoadVector As Vector) As Vector
        Dim DBV As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim PilePlugDeadLoadAkkuVector As New Vector(DBV(0).Count)
        PilePlugDeadLoadAkkuVector.replaceVector(PilePlugDeadLoadVector)
        PilePlugDeadLoadAkkuVector.accumulationVector()
        Return PilePlugDeadLoadAkkuVector
    End Function
    ''' <summary>
    ''' Per row: DBV(7)·(VerEffStress·(1 + 2·DBV(20)) / (3·DBV(12)))^DBV(8). Example: stress 30,
    ''' DBV(20)=0.5, DBV(12)=100, DBV(8)=0.5 and DBV(7)=2 give 2·√0.2 ≈ 0.894.
    ''' </summary>
    Function getEsVector(ByVal VerEffStressVector As Vector) As Vector
        Dim bodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim EsOriginalVector As New Vector(bodenKennwerte(0).Count)
        EsOriginalVector.replaceVector(VerEffStressVector)
        EsOriginalVector.multiplicationConstante(2)
        EsOriginalVector.multiplicationVector(bodenKennwerte(20))
        EsOriginalVector.addVector(VerEffStressVector)
        EsOriginalVector.divideVector(bodenKennwerte(12))
        EsOriginalVector.multiplicationConstante(1 / 3)
        EsOriginalVector.powerVector(bodenKennwerte(8))
        EsOriginalVector.multiplicationVector(bodenKennwerte(7))
        For i As Integer = 0 To EsOriginalVector.length - 1
            ' The empty Then branch keeps the computed value for codes 1, 6, 8 and 9. Every other
            ' code is set to 0.
            If bodenKennwerte(1).getElement(i) = 1 Or bodenKennwerte(1).getElement(i) = 6 Or bodenKennwerte(1).getElement(i) = 8 Or bodenKennwerte(1).getElement(i) = 9 Then

            Else
                EsOriginalVector.setElement(0, i)
            End If
        Next
        Return EsOriginalVector
    End Function
    ''' <summary>
    ''' Uses the same expression as getEsVector, but with exponent DBV(10) and factor DBV(9). Only
    ''' rows with codes 8 and 9 keep their value.
    ''' </summary>
    Function getG0Vector(ByVal VerEffStressVector As Vector) As Vector
        Dim bodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        Dim G0OriginalVector As New Vector(bodenKennwerte(0).Count)
        G0OriginalVector.replaceVector(VerEffStressVector)
        G0OriginalVector.multiplicationConstante(2)
        G0OriginalVector.multiplicationVector(bodenKennwerte(20))
        G0OriginalVector.addVector(VerEffStressVector)
        G0OriginalVector.divideVector(bodenKennwerte(12))
        G0OriginalVector.multiplicationConstante(1 / 3)
        G0OriginalVector.powerVector(bodenKennwerte(10))
        G0OriginalVector.multiplicationVector(bodenKennwerte(9))
        For i As Integer = 0 To G0OriginalVector.length - 1
            If bodenKennwerte(1).getElement(i) = 8 Or bodenKennwerte(1).getElement(i) = 9 Then

            Else
                G0OriginalVector.setElement(0, i)
            End If
        Next
        Return G0OriginalVector
    End Function

End Module
