''' <summary>
''' Provides the per-packet numeric steps used by the damage matrices. getVersagenLastzyklen finds
''' the number of cycles to failure for given mean and cyclic ratios by multiplicative iteration on
''' a fixed curve. getDamage turns the ratio of applied to failure cycles into a damage value.
''' getDruckFmax and getZugFmax combine mean and cyclic components, with a rule chosen by the global
''' AsymmetrischeWechsellast flag. No state is kept between calls; the only inputs read from
''' PROJEKTNEW are that flag and the tolerance.
''' </summary>
Module SAVersagenLastzyklenDamage
    ' Berechnung der Versagenslastzyklen
    Public Function getVersagenLastzyklen(ByVal Xmitt As Double, ByVal Xzykl As Double) As Double
        Dim Versagen As Double = 1 * 10 ^ 6
        Dim aVer As Double
        Dim Nventil As Double
        Dim XzyklBerechnet As Double

        Dim tolerance As Double = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.tolerance

        ' Inputs outside the curve's range return NaN without iterating: Xmitt 0.5 with Xzykl 0.6
        ' is rejected because 0.6 > 1 - 0.5.
        If Xmitt > 0.9 Or Xzykl > 1 - Xmitt Then
            Versagen = Double.NaN
            Return Versagen
        Else

            ' Starts at 10^6 cycles. Each pass scales the value by 1 + |error|: up when the
            ' computed Xzykl is too high, down when too low, e.g. error 0.1 gives ×1.1. The value
            ' stays positive, so Log10 is defined. There is no pass limit; the loop ends only
            ' within tolerance, below 0.25, which returns 0, or when the computed Xzykl is NaN,
            ' which returns NaN.
            Do
                Nventil = 0.5 + 0.67 * (Math.Log10(Versagen + 1) - 1.0746 * Math.Log10(Versagen))
                ' aVer tends to 2 as the cycle count grows, because the two logarithms converge;
                ' at 1 cycle it is about 2 - 1.5 * 0.301, roughly 1.55.
                aVer = 2 - 1.5 * (Math.Log10(Versagen + 1) - Math.Log10(Versagen))

                XzyklBerechnet = Nventil * (1 - (1.11 ^ aVer * Xmitt ^ aVer)) + 0.1235 * Xmitt ^ aVer

                ' A negative Xmitt raised to a non-integer aVer yields NaN, and this check turns
                ' that into a NaN result instead of looping on it.
                If Double.IsNaN(XzyklBerechnet) Then
                    Versagen = Double.NaN
                    Exit Do
                End If

                ' "Annäherung"
                If XzyklBerechnet - Xzykl > 0 Then
                    Versagen = Versagen * (1 + Math.Abs(XzyklBerechnet - Xzykl))
                Else
                    Versagen = Versagen / (1 + Math.Abs(XzyklBerechnet - Xzykl))
                End If

                If Versagen < 0.25 Then
                    Versagen = 0.0
                    Exit Do
                End If


            Loop Until Math.Abs(XzyklBerechnet - Xzykl) < tolerance

            Return Versagen

        End If
    End Function

    ' Function to calculate the dormage / Schädigung
    Public Function getDamage(ByVal Zyklenanzahl As Double, ByVal VersagenZyklenanzahl As Double) As Double
        Dim Schaedigung As Double
        ' With r = n/N, r = 0 gives 0, r = 1 gives 1, and r = 0.5 gives about 0.417. A ratio above
        ' 1 pushes the Acos argument below -1, and Math.Acos then returns NaN.
        Schaedigung = 1 / Math.PI * Math.Acos(1 - 2 * (Zyklenanzahl / VersagenZyklenanzahl) ^ 1.4285714285714286)

        Return Schaedigung
    End Function

    ''' <summary>
    ''' With AsymmetrischeWechsellast off, a positive Fmitt is subtracted from |F_zykl| and the
    ''' result is floored at 0. With it on, |F_zykl| is kept whole when it reaches |Fmitt|. A zero
    ''' or negative Fmitt is added in both modes. For Fmitt 30 and F_zykl 50 the result is 20 off
    ''' and 50 on; Fmitt -30 gives 80 either way. A NaN Fmitt matches no branch and returns 0.
    ''' </summary>
    Public Function getDruckFmax(ByVal Fmitt As Double, ByVal F_zykl As Double) As Double
        Dim Fzykl As Double
        ' Asymmetrische Wechsellast -Refferenz "Pfahldimensionierung-entwurfs" S.52
        If SytaTia.PROJEKTNEW.Eingabedaten.AxialZyklischLast.AsymmetrischeWechsellast = False Then
            If Fmitt > 0 Then
                If Math.Abs(F_zykl) >= Math.Abs(Fmitt) Then
                    Fzykl = Math.Abs(F_zykl) - Math.Abs(Fmitt)
                Else
                    Fzykl = 0
                End If
            ElseIf Fmitt <= 0 Then
                Fzykl = Math.Abs(F_zykl) + Math.Abs(Fmitt)
            End If
        Else
            If Fmitt > 0 Then
                If Math.Abs(F_zykl) >= Math.Abs(Fmitt) Then
                    Fzykl = Math.Abs(F_zykl)
                Else
                    Fzykl = 0
                End If
            ElseIf Fmitt <= 0 Then
                Fzykl = Math.Abs(F_zykl) + Math.Abs(Fmitt)
            End If
        End If


        Return Fzykl
    End Function

    ''' <summary>
    ''' Mirror of getDruckFmax with the sign test reversed: here a negative Fmitt is the reducing
    ''' case and zero or positive is added. Fmitt -30 with F_zykl 50 gives 20 off and 50 on.
    ''' </summary>
    Public Function getZugFmax(ByVal Fmitt As Double, ByVal F_zykl As Double) As Double
        Dim Fzykl As Double
        ' Asymmetrische Wechsellast -Refferenz "Pfahldimensionierung-entwurfs" S.52
        If SytaTia.PROJEKTNEW.Eingabedaten.AxialZyklischLast.AsymmetrischeWechsellast = False Then
            If Fmitt < 0 Then
                If Math.Abs(F_zykl) >= Math.Abs(Fmitt) Then
                    Fzykl = Math.Abs(F_zykl) - Math.Abs(Fmitt)
                Else
                    Fzykl = 0
                End If
            ElseIf Fmitt >= 0 Then
                Fzykl = Math.Abs(F_zykl) + Math.Abs(Fmitt)
            End If
            Return Fzykl
        Else
            If Fmitt < 0 Then
                If Math.Abs(F_zykl) >= Math.Abs(Fmitt) Then
                    Fzykl = Math.Abs(F_zykl)
                Else
                    Fzykl = 0
                End If
            ElseIf Fmitt >= 0 Then
                Fzykl = Math.Abs(F_zykl) + Math.Abs(Fmitt)
            End If
            Return Fzykl
        End If
    End Function

End Module
