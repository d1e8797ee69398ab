''' <summary>
''' Derives per-row scaling factors for rows with code 9 from a deflection-like vector y and the
''' depths in TiefeZVector. getSFpyBend finds up to three sign changes of y through
''' getDrehnungspunktIndex, interpolates their depths with getDrehnungspunktTiefe and finds the
''' largest |y| between them with getYmaxIndex; it then sets a factor for each depth band.
''' getSFpyTip gives a factor that grows towards the last depth. getSFpyTotal adds the two for code
''' 9 rows and uses 1 for all others. getSFpyBend also writes the first crossing depth into the
''' module field DrehenTiefe1ZY0, so the field holds the value from the latest call.
''' </summary>
Module FaktorThieken
    Function getDrehnungspunktIndex(ByVal y As Vector, ByVal InitialIndex As Integer, ByVal TiefeZVector As Vector) As Integer
        Dim DrehnungspunktIndex As Integer = y.changeSign(InitialIndex, TiefeZVector)
        Return DrehnungspunktIndex
    End Function
    Public DrehenTiefe1ZY0 As Double
    ''' <summary>
    ''' Linearly interpolates the zero crossing between Index and Index+1 as z_i + y_i·(z_{i+1} −
    ''' z_i)/(y_i − y_{i+1}). Example: y values 2 and −2 at depths 3 and 4 give 3.5. When Index is
    ''' the last row or beyond, the last depth is returned instead.
    ''' </summary>
    Function getDrehnungspunktTiefe(ByVal y As Vector, ByVal TiefeZVector As Vector, ByVal Index As Integer) As Double
        Dim DrehnungspunktTiefe As Double = 0
        If y.length - 1 > Index Then
            DrehnungspunktTiefe = y.getElement(Index) * (TiefeZVector.getElement(Index + 1) - TiefeZVector.getElement(Index)) / (y.getElement(Index) - y.getElement(Index + 1)) + TiefeZVector.getElement(Index)
        Else
            DrehnungspunktTiefe = TiefeZVector.getElement(TiefeZVector.Count - 1)
        End If

        Return DrehnungspunktTiefe
    End Function
    ''' <summary>
    ''' Candidates are indices InitialIndex+2 through FinalIndex, and each one must exceed both its
    ''' predecessor and the best value so far. Example: y=[1,5,3,4] from 0 to 3 returns 3, because
    ''' index 1 is never tested.
    ''' </summary>
    Function getYmaxIndex(ByVal y As Vector, ByVal InitialIndex As Integer, ByVal FinalIndex As Integer) As Integer
        Dim ymaxIndex As Integer = InitialIndex
        Dim yMax As Double = Math.Abs(y.getElement(InitialIndex))
        For i As Integer = InitialIndex + 1 To FinalIndex - 1
            If Math.Abs(y.getElement(i)) < Math.Abs(y.getElement(i + 1)) AndAlso Math.Abs(yMax) < Math.Abs(y.getElement(i + 1)) Then
                ymaxIndex = i + 1
                yMax = Math.Abs(y.getElement(i + 1))
            End If
        Next
        Return ymaxIndex
    End Function
    Public DrehenTiefe1ZY0In As Double
    Function getSFpyBend(ByVal y As Vector, ByVal TiefeZVector As Vector) As Vector
        Dim SFpyVector As Vector = New Vector(TiefeZVector.Count)
        Dim BodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte

        ' The index of the largest |y| over the whole vector, used to scale the band above the
        ' first crossing.
        Dim DrehenIndexMax As Integer = getYmaxIndex(y, 0, TiefeZVector.Count - 1)


        ' Each search starts one past the previous crossing, which gives consecutive crossings
        ' that bound the depth bands below.
        Dim DrehenIndex1 As Integer = getDrehnungspunktIndex(y, 0, TiefeZVector)
        Dim DrehenIndex2 As Integer = getDrehnungspunktIndex(y, DrehenIndex1 + 1, TiefeZVector)
        Dim DrehenIndex3 As Integer = getDrehnungspunktIndex(y, DrehenIndex2 + 1, TiefeZVector)


        Dim DrehenIndex1Max As Integer = getYmaxIndex(y, DrehenIndex1, DrehenIndex2)
        Dim DrehenIndex2Max As Integer = getYmaxIndex(y, DrehenIndex2, DrehenIndex3)

        DrehenTiefe1ZY0 = getDrehnungspunktTiefe(y, TiefeZVector, DrehenIndex1)
        Dim DrehenTiefe1ZYmax As Double = TiefeZVector.getElement(DrehenIndex1Max)
        Dim DrehenTiefe2ZY0 As Double = getDrehnungspunktTiefe(y, TiefeZVector, DrehenIndex2)
        Dim DrehenTiefe2ZYmax As Double = TiefeZVector.getElement(DrehenIndex2Max)
        Dim DrehenTiefe3ZY0 As Double = getDrehnungspunktTiefe(y, TiefeZVector, DrehenIndex3)

        Dim yMax As Double = y.getElement(DrehenIndexMax)
        Dim y1Max As Double = y.getElement(DrehenIndex1Max)
        Dim y2Max As Double = y.getElement(DrehenIndex2Max)

        Dim Faktor As Double
        ' Faktor = 1 − |y(0)|/|yMax|. Example: y(0)=−1 and yMax=4 give 0.75. A zero yMax makes
        ' Faktor NaN.
        Faktor = 1 - Math.Abs(y.getElement(0)) / Math.Abs(yMax)
        For i As Integer = 0 To TiefeZVector.Count - 1
            If BodenKennwerte(1).getElement(i) = 9 Then
                ' The bands are: down to the first crossing, then to the first maximum, the second
                ' crossing, the second maximum and the third crossing; deeper rows get 1. The
                ' alternative formulas apply only when y(0) is negative and smaller in size than
                ' yMax.
                If TiefeZVector.getElement(i) <= DrehenTiefe1ZY0 Then
                    If y.getElement(0) < 0 AndAlso Math.Abs(y.getElement(0)) < Math.Abs(yMax) Then
                        ' Example: y(i)/yMax=0.5 with Faktor 0.75 gives 0.5·2.3·0.25 + 0.3 =
                        ' 0.5875; the other branch gives 1.45.
                        SFpyVector.setElement(Math.Abs(y.getElement(i) / yMax) * 2.3 * (1 - Faktor) + 0.3, i)
                    Else
                        SFpyVector.setElement(Math.Abs(y.getElement(i) / yMax) * 2.3 + 0.3, i)
                    End If
                ElseIf TiefeZVector.getElement(i) <= DrehenTiefe1ZYmax Then
                    If y.getElement(0) < 0 AndAlso Math.Abs(y.getElement(0)) < Math.Abs(yMax) Then
                        SFpyVector.setElement(y.getElement(i) / y1Max * (1.2 + 1.1 * Faktor) + 0.3, i)
                    Else
                        SFpyVector.setElement(y.getElement(i) / y1Max * 1.2 + 0.3, i)
                    End If
                ElseIf TiefeZVector.getElement(i) <= DrehenTiefe2ZY0 Then
                    If y.getElement(0) < 0 AndAlso Math.Abs(y.getElement(0)) < Math.Abs(yMax) Then
                        SFpyVector.setElement(y.getElement(i) / y1Max * (1.5 - (1 - 0.7 * Faktor) + 1.1 * Faktor) + (1 - 0.7 * Faktor), i)
                    Else
                        ' Math.Max keeps this band at 1 or more in the ordinary case.
                        SFpyVector.setElement(Math.Max((y.getElement(i) / y1Max * 1.2 + 0.3), 1), i)
                    End If
                ElseIf TiefeZVector.getElement(i) <= DrehenTiefe2ZYmax Then
                    If y.getElement(0) < 0 AndAlso Math.Abs(y.getElement(0)) < Math.Abs(yMax) Then
                        SFpyVector.setElement(y.getElement(i) / y2Max * (1 - (1 - 0.7 * Faktor) + 0.5 * Faktor) + (1 - 0.7 * Faktor), i)
                    Else
                        SFpyVector.setElement(1, i)
                    End If
                ElseIf TiefeZVector.getElement(i) <= DrehenTiefe3ZY0 Then
                    If y.getElement(0) < 0 AndAlso Math.Abs(y.getElement(0)) < Math.Abs(yMax) Then
                        SFpyVector.setElement(Math.Max((y.getElement(i) / y2Max * (1 - (1 - 0.7 * Faktor) + 0.5 * Faktor) + (1 - 0.7 * Faktor)), 1), i)
                    Else
                        SFpyVector.setElement(1, i)
                    End If
                Else
                    SFpyVector.setElement(1, i)
                End If
            Else
                SFpyVector.setElement(1, i)
            End If
        Next
        Return SFpyVector
    End Function
    ''' <summary>
    ''' For code 9 rows within 2·pfahlD of the last depth, xSF runs from −1 to 0 and the factor is
    ''' 5·(xSF+1)^5. Rows within 0.1 of the last pfahlD of the bottom get 3 more. Example: last
    ''' depth 20, pfahlD 1 and depth 19 give 5·0.5^5 ≈ 0.156.
    ''' </summary>
    Function getSFpyTip(ByVal TiefeZVector As Vector, ByVal pfahlDVector As Vector) As Vector
        Dim SFpyVector As Vector = New Vector(TiefeZVector.Count)
        Dim BodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        For i As Integer = 0 To TiefeZVector.Count - 1
            If BodenKennwerte(1).getElement(i) = 9 Then
                Dim xSF As Double
                Dim ySF As Double
                Dim MaxSF As Double
                If TiefeZVector.getElement(i) <= TiefeZVector.getElement(TiefeZVector.Count - 1) - 2 * pfahlDVector.getElement(i) Then
                    SFpyVector.setElement(0, i)
                Else
                    xSF = (TiefeZVector.getElement(i) - TiefeZVector.getElement(TiefeZVector.Count - 1)) / (2 * pfahlDVector.getElement(i))
                    ySF = (xSF + 1) ^ 5 * 5
                    MaxSF = (xSF + 1) ^ 5 * 5 + 3
                    If TiefeZVector.getElement(i) >= TiefeZVector.getElement(TiefeZVector.Count - 1) - 0.1 * pfahlDVector.getElement(pfahlDVector.Count - 1) Then
                        SFpyVector.setElement(MaxSF, i)
                    Else
                        SFpyVector.setElement(ySF, i)
                    End If
                End If
            Else
                SFpyVector.setElement(0, i)
            End If
        Next
        Return SFpyVector
    End Function
    Function getSFpyTotal(ByVal SFpyTipVector As Vector, ByVal SFpyBendVector As Vector) As Vector
        Dim SFpyVector As Vector = New Vector(SFpyBendVector.Count)
        Dim BodenKennwerte As List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
        For i As Integer = 0 To SFpyBendVector.Count - 1
            ' A NaN bend factor, as from a zero yMax, gives 1, as do rows with other codes.
            If BodenKennwerte(1).getElement(i) = 9 And Double.IsNaN(SFpyBendVector.getElement(i)) = False Then
                SFpyVector.setElement(SFpyBendVector.getElement(i) + SFpyTipVector.getElement(i), i)
            Else
                SFpyVector.setElement(1, i)
            End If
        Next
        Return SFpyVector
    End Function

End Module
