''' <summary>
''' Helpers that read the current project through Input.PROJEKTNEW. EliminationDelta0 removes vector
''' entries at each position where element 0 of Berechnung.TragfaehigkeitBodenKennwerte is zero.
''' getMethodeAxialVector applies that removal to a copy of its vector. getThiekenExist reports
''' whether any soil layer uses lateral method 9 while at least one lateral calculation option is
''' switched on.
''' </summary>
Module Other
    ''' <summary>
    '''     Löscht die doppelten Einträge 0;0
    ''' </summary>
    ''' <param name="temp">Rohvektor</param>
    ''' <returns>bereinigter Vektor</returns>
    Public Function EliminationDelta0(ByVal temp As Vector) As Vector
        ' Each removal shifts later entries left, so position r maps to r - Delta: zeros at r = 2
        ' and r = 4 remove temp entries 2 and then 3.
        Dim Delta As Integer = 0
        Dim BK As Vector = Input.PROJEKTNEW.Berechnung.TragfaehigkeitBodenKennwerte(0)
        ' The loop starts at 1, so element 0 is never tested and temp's first entry is always
        ' kept.
        For r = 1 To BK.length - 1
            If BK.getElement(r) = 0 Then
                ' temp is changed in place, and the same object is returned.
                temp.RemoveAt(r - Delta)
                Delta = Delta + 1
            End If
        Next
        Return temp
    End Function
    Public Function getMethodeAxialVector(MethodeAxial As Vector) As Vector
        Dim VecTemp As New Vector(MethodeAxial.Count)
        ' Values are copied into a new Vector, so the caller's vector keeps all its entries.
        VecTemp.replaceVector(MethodeAxial)
        VecTemp = EliminationDelta0(VecTemp)
        Return VecTemp
    End Function
    Public Function getThiekenExist() As Boolean
        Dim temp As Boolean = False
        Dim bodenLateralMethode As List(Of Double) = Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode
        Dim lateraleVerformungVerdrehung As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung
        Dim lateraleLastMoment As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment
        Dim PYKurven As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven
        Dim lateralNachweisGEO2 As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2
        Dim Pfahlkopfverdrehung As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung
        Dim lateralGrenzlast As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast
        Dim lateralSteifigkeitsmatrixSingle As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle
        Dim lateralSteifigkeitsmatrixFeld As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld
        For i = 0 To bodenLateralMethode.Count - 1
            ' Returns at the first layer whose method is 9 while any flag is set; with no such
            ' layer, or with no flag set, the result is False.
            If bodenLateralMethode(i) = 9 And (lateraleVerformungVerdrehung = True Or lateraleLastMoment = True Or PYKurven = True Or lateralNachweisGEO2 = True Or Pfahlkopfverdrehung = True Or lateralGrenzlast = True Or lateralSteifigkeitsmatrixSingle = True Or lateralSteifigkeitsmatrixFeld = True) Then
                Return True
            End If
        Next
        Return temp
    End Function

End Module
