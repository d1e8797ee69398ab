''' <summary>
''' Turns a mean ratio Xmitt, a cyclic ratio Xzykl and a cycle count N into a reduction factor. The
''' exponents m2 and m3 are derived from N and give a boundary value mj. After the early exits, both
''' ratios are scaled by a common factor until mj meets the scaled Xzykl within the project
''' tolerance. The result is the scaling ratio fq times a remaining share fa.
''' </summary>
Module EAPMatrixFaktorReduktion
    ''' <summary>
    ''' Returns 0 when N or Xzykl is zero, and NaN when the inputs exceed the limits or the final
    ''' checks fail.
    ''' </summary>
    Function getFaktorReduktion(ByVal Xmitt As Double, ByVal Xzykl As Double, ByVal N As Double) As Double
        'siehe Weissbach seite 325 und 326
        Dim m3, m2, mj, Reduzierungsverhältniss As Double
        ' For N = 1 this gives m2 = 0.5 + 0.67*0.30103 ≈ 0.7017 and m3 = 2 - 1.5*0.30103 ≈ 1.5485.
        m2 = 0.5 + 0.67 * (Math.Log10(N + 1.0) - 1.0746 * Math.Log10(N))
        m3 = 2.0 - 1.5 * (Math.Log10(N + 1.0) - Math.Log10(N))

        Dim temporäreVariableXmitt As Double = Xmitt
        Dim temporäreVariableXzykl As Double = Xzykl
        Dim toleranz As Double = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance
        mj = m2 * (1.0 - (1.11 ^ m3) * (Xmitt ^ m3)) + 0.1235 * (Xmitt ^ m3)
        ' Equals Xmitt/(Xmitt+Xzykl); Xmitt = 0.3 and Xzykl = 0.1 give 0.75.
        Reduzierungsverhältniss = 1 / (Xzykl / Xmitt + 1.0)

        If N = 0 Or Xzykl = 0 Then
            Return 0
        ElseIf Xmitt > 0.9 Or Xzykl > (1.0 - Xmitt) Then
            'Druck ist zu gross
            Return Double.NaN
        ElseIf Xzykl > mj And N > (1.0 / 4.0) Then
            'ungültig
            Return Double.NaN
        Else
            Do
                If mj - temporäreVariableXzykl > 0.0 Then
                    ' Both lines use the same factor 1+|gap| because the gap is read before Xzykl
                    ' changes, so the Xzykl/Xmitt ratio is preserved while mj follows the new
                    ' Xmitt.
                    temporäreVariableXmitt = temporäreVariableXmitt * (1.0 + Math.Abs(mj - temporäreVariableXzykl))
                    temporäreVariableXzykl = temporäreVariableXzykl * (1.0 + Math.Abs(mj - temporäreVariableXzykl))
                Else
                    temporäreVariableXmitt = temporäreVariableXmitt / (1.0 + Math.Abs(mj - temporäreVariableXzykl))
                    temporäreVariableXzykl = temporäreVariableXzykl / (1.0 + Math.Abs(mj - temporäreVariableXzykl))
                End If
                mj = m2 * (1.0 - (1.11 ^ m3) * (temporäreVariableXmitt ^ m3)) + 0.1235 * (temporäreVariableXmitt ^ m3)
            Loop While Math.Abs(mj - temporäreVariableXzykl) >= toleranz

            ' When Xmitt is zero the scaling keeps it zero, so mj stays at m2 and only Xzykl is
            ' driven toward m2.
            If Xmitt = 0 Then
                If (mj - temporäreVariableXzykl) <= toleranz Then
                    Dim fq As Double = Xzykl / temporäreVariableXzykl
                    If 1.0 >= temporäreVariableXzykl Then
                        Dim fa As Double = (1.0 - temporäreVariableXzykl)
                        Return fq * fa
                    Else
                        Return Double.NaN
                    End If
                Else
                    Return Double.NaN
                End If
            Else
                ' Capping the scaled Xmitt at the ratio makes fa zero, so the result becomes 0.
                If Reduzierungsverhältniss < temporäreVariableXmitt Then
                    temporäreVariableXmitt = Reduzierungsverhältniss
                End If
                If (mj - temporäreVariableXzykl) <= toleranz Then
                    ' fq undoes the accumulated scaling; a total factor of 1.25 gives fq = 0.8.
                    Dim fq As Double = Xmitt / temporäreVariableXmitt
                    If Reduzierungsverhältniss >= temporäreVariableXmitt Then
                        Dim fa As Double = (Reduzierungsverhältniss - temporäreVariableXmitt) / Reduzierungsverhältniss
                        Return fq * fa
                    Else
                        Return Double.NaN
                    End If
                Else
                    Return Double.NaN
                End If
            End If
        End If
    End Function
End Module
