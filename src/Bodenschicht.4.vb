Partial Public Class Bodenschicht

#Region "Eingabe überprüfen"
    ''' <summary>
    ''' Checks one soil layer's inputs for the analyses that are switched on. It stops at the first
    ''' missing (NaN) or non-positive value, shows one critical message on EingabeForm and returns
    ''' False. SchichtNummer is zero-based and must be a valid index into the boden* arrays and into
    ''' both method arrays.
    ''' </summary>
    Public Function ueberpruefenBodenZeileBerechnung(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer) As Boolean

        ' True selects the German message texts and False the English ones. The value is read
        ' once, so both languages always follow the same sequence of checks.
        Dim Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Read here but only used to gate the lateral block further down.
        Dim PYOption As Integer = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption

        ' The axial checks run if either axial flag is set. The method index for this layer then
        ' decides which values are required. An index with no branch below gets no axial checks at
        ' all.
        If (Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit = True Or _
         Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True) Then
            ' Method 0 is the only axial method that also needs the friction angle. Every axial
            ' method requires the lower boundary and the effective unit weight, in that order.
            If (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 0) Then
                ' The IsNaN test has to come before the "<= 0" test. Any comparison with NaN is
                ' False in .NET, so an empty depth would otherwise pass the positivity check
                ' unnoticed. The same NaN-then-positive order is kept for every value in this
                ' function.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    ' Each check picks its text pair from the local Sprache copy. The German text
                    ' sits on the True side and the English text on the False side, and both sides
                    ' pass the same MsgBoxStyle.Critical style, so only the wording depends on the
                    ' language and the outcome does not.
                    If Sprache = True Then
                        ' The form, the text and the style go together to
                        ' Output.AnalyseBeschreibung. This function only decides which message to
                        ' send and when, and it keeps no state of its own between calls.
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        ' The Return right after the report ends the call, so one call sends at
                        ' most one message. For a layer whose depth, unit weight and friction
                        ' angle are all empty, only the depth is reported now, and the other two
                        ' only on later calls once the earlier values are filled.
                        Return False
                    Else
                        ' The English side has its own Return False. If either Return were
                        ' removed, a NaN depth would fall through to the positivity test, where
                        ' NaN <= 0 is False, and the empty value would go on unreported.
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        ' Both language sides return False, so a caller that branches on the
                        ' result sees the same value for German and English users.
                        Return False
                    End If
                End If
                ' Zero is rejected as well as negative values. A lower boundary of 0 would give
                ' the first layer no thickness.
                If bodenUT(SchichtNummer) <= 0 Then
                    ' Floating-point edge cases: -0.0 <= 0 is True, so negative zero fails here,
                    ' and Double.NegativeInfinity fails too. Double.PositiveInfinity is neither
                    ' NaN nor <= 0, so it passes both this test and the NaN test above.
                    If Sprache = True Then
                        ' In this branch the German positivity text uses the short form "U.K",
                        ' while several other branches use the full wording. The English text is
                        ' the same in all branches, so a search for one German text does not find
                        ' every place that reports this condition.
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe U.K muss größer als 0 sein!", MsgBoxStyle.Critical)
                        ' On layer index 0 this is the last depth rule, because the ordering test
                        ' below is skipped for that index. A first layer with bodenUT(0) = 0.0
                        ' stops here.
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' The guard keeps layer 0 from reading index -1. The check allows equal depths:
                ' with a previous lower boundary of 5.5, a value of 5.5 passes and 2.0 fails. If
                ' the previous layer's depth is still NaN, the "<" comparison is False, so this
                ' layer passes the check.
                If SchichtNummer > 0 Then
                    ' Worked case for method 0: with SchichtNummer = 3 and bodenUT(2) = 7.0, a
                    ' value of 6.9 makes the comparison True and the call fails, while 7.0 and 7.1
                    ' pass. Only the directly preceding entry is compared, and entries further up
                    ' are not read.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            ' By the time this message is reached, the current depth is known to
                            ' be a positive number, because NaN and non-positive depths were
                            ' already sent away with their own texts. The text therefore concerns
                            ' only the order relative to the layer above.
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            ' Once this ordering test passes, the current layer's depth is fully
                            ' checked for method 0, and the branch moves on to the unit weight.
                            Return False
                        End If
                    End If
                End If
                ' The unit weight is checked only after the depth checks have passed, so a layer
                ' with several bad values reports the depth first.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    ' bodenGamma is read only after bodenUT has passed all its tests. A layer with
                    ' bodenUT = NaN and bodenGamma = -1 therefore reports the missing depth, and
                    ' the negative weight appears only on a later call.
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Zero and negative unit weights share one message. Both 0 and -18 fail with the
                ' greater-than-zero text, while 0.001 and 18 pass, because the test looks only at
                ' the sign.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        ' Once this test passes, method 0 has only the friction angle left to
                        ' check.
                        Return False
                    End If
                End If
                ' Only positivity is required here. Any positive angle passes.
                If Double.IsNaN(bodenPhi(SchichtNummer)) Then
                    ' The friction angle is the last value method 0 reads, so a bad angle is
                    ' reported only when the same layer's depth and unit weight are both valid.
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Reibungswinkel ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the internal friction angle!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' There is no upper bound: 30, 45 and even 400 pass, as does
                ' Double.PositiveInfinity. Only values of 0 or below, including -0.0, fail.
                If bodenPhi(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                        ' Passing this last test for method 0 leaves the ElseIf chain without a
                        ' Return, so control goes on to the block of lateral flags.
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 1) Then
                ' Axial methods 1 to 11 and 13 require only depth and unit weight. No strength
                ' parameter is checked for them.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    ' This branch runs the same depth and unit-weight tests as method 0, without
                    ' the friction angle. No message names the method, so the same text can come
                    ' from any axial branch.
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' For method 1 the German positivity text uses the full wording "untere
                ' Schichtgrenze" instead of the "U.K" form used in the method 0 branch. The
                ' English texts are the same in both.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Worked case for method 1: with bodenUT(0) = 4.0 and bodenUT(1) = 4.0, layer
                ' index 1 passes here and has zero thickness, while bodenUT(1) = 3.99 fails.
                If SchichtNummer > 0 Then
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' bodenPhi is never read for method 1, so a friction angle of NaN or -5 does not
                ' stop this branch once the unit weight is positive.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Passing this test ends the method 1 checks. Control then leaves the ElseIf chain
                ' and reaches the lateral block.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 2) Then
                ' Each ElseIf reads bodenAxialeMethode(SchichtNummer) again rather than a stored
                ' copy. Method 2 is therefore matched on the third read, and an index that matches
                ' no arm costs fourteen reads, one per arm.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Method 2 again uses the short "U.K" German text, as do methods 0, 5, 8 and 11.
                ' The other axial branches use the full wording.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe U.K muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Worked case for method 2: with SchichtNummer = 4, bodenUT(3) = 10.0 and
                ' bodenUT(4) = 9.5, the comparison 9.5 < 10.0 is True and the call ends with the
                ' check message.
                If SchichtNummer > 0 Then
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' The unit-weight tests do not use the depth values; they only come after them.
                ' Moving them above the depth tests would change which message a layer with two
                ' bad values reports.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' With method 2, bodenGamma = 19.5 passes, while both 0 and -0.5 fail with the
                ' same greater-than-zero message.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        ' This is the last test of method 2. Passing it sends control past the
                        ' remaining axial arms.
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 3) Then
                ' Twelve axial branches, methods 1 to 11 and 13, hold identical depth and
                ' unit-weight tests. A change to the rules for those values has to be made in each
                ' of them, and also in the method 0 and method 12 branches, which contain the same
                ' tests.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Only the sign matters: a depth of 1e-9 is greater than 0 and passes, so no
                ' minimum layer thickness is enforced.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' The previous depth is used as it stands. If bodenUT(SchichtNummer - 1) holds
                ' -2.0, any positive depth here passes this comparison, because only the current
                ' layer's own values are validated in this call.
                If SchichtNummer > 0 Then
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' Method 3's unit weight goes through the same NaN-then-sign order as its depth.
                ' Testing for NaN first keeps an empty weight from slipping past the sign test.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' For method 3, Double.PositiveInfinity as unit weight passes this test, since it
                ' is neither NaN nor <= 0.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 4) Then
                ' Method 4 is matched on the fifth read of bodenAxialeMethode(SchichtNummer),
                ' after indices 0 to 3 have been ruled out.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Double.NegativeInfinity reaches this test as a number, not as NaN, and is
                ' rejected here with the greater-than-zero message.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                If SchichtNummer > 0 Then
                    ' Worked case for method 4: with SchichtNummer = 2, bodenUT(1) = 15.0 and
                    ' bodenUT(2) = 14.0, the comparison 14.0 < 15.0 is True and the call fails.
                    ' Raising bodenUT(2) to 15.0 makes it pass.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' The unit weight is checked after all depth tests, so a layer with method 4 and
                ' no values entered at all reports the depth first.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' With method 4, a weight of -20 fails here, and nothing else about this layer is
                ' read after that Return.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 5) Then
                ' Method 5 runs the shared depth and unit-weight pattern, and the branch carries
                ' its own copies of all the message texts.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Method 5 also uses the short "U.K" German wording for a non-positive depth. Its
                ' English side matches that of every other branch.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe U.K muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                If SchichtNummer > 0 Then
                    ' Worked case for method 5: if bodenUT(1) is NaN, this comparison is never
                    ' reached, because the NaN test above has already returned. With bodenUT(0) =
                    ' 3.0 and bodenUT(1) = 2.5, the comparison is True and the call fails.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' bodenGamma is read only after this layer's depth is known to be positive and no
                ' shallower than the layer above.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Passing this test completes method 5. No strength value is read for this method.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 6) Then
                ' Method 6 is one of the twelve branches that need only depth and unit weight.
                ' Within this function, which method needs more values is decided only by which
                ' branch holds which tests.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' A depth of 0.0 on any layer index stops here, before the comparison with the
                ' previous layer, so a zero depth never produces the order message.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                If SchichtNummer > 0 Then
                    ' Worked case for method 6: bodenUT(5) = 20.0 and bodenUT(6) = 20.0 passes,
                    ' because the test is a strict less-than. The two layers then share one
                    ' boundary.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' For method 6, an empty unit weight fails here even after all depth tests have
                ' passed.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Passing this test leaves method 6 with nothing more to check.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 7) Then
                ' Method 7 is matched on the eighth read of the axial method index.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' After the NaN test above, this sign test sees only real numbers or infinities.
                ' Its True case therefore means zero, a negative number or negative infinity.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                If SchichtNummer > 0 Then
                    ' Worked case for method 7: with bodenUT(0) = 2.0 and bodenUT(1) = 1.5, layer
                    ' index 1 fails here. Layer index 0 is not revisited by this call.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' The unit-weight message for method 7 is the same text as in every other branch,
                ' so the text alone does not reveal which method was active.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Once this test passes, the method 7 checks are complete.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 8) Then
                ' Method 8 follows the shared two-value pattern of depth and unit weight.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Method 8 uses the short "U.K" German text, one of five axial branches that do
                ' so.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe U.K muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                If SchichtNummer > 0 Then
                    ' Worked case for method 8: with bodenUT(2) = 6.0 and bodenUT(3) = 5.999,
                    ' layer index 3 fails here. Even a tiny upward step of the boundary is
                    ' rejected.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' bodenGamma is first read here for method 8, so an empty depth earlier in the
                ' branch hides any problem with the weight.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' For method 8, bodenGamma = 0 fails here with the greater-than-zero message, and
                ' bodenGamma = 0.5 passes.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 9) Then
                ' Method 9 is matched on the tenth read of bodenAxialeMethode(SchichtNummer).
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Method 9 uses the full German wording for this message, like methods 1, 3, 4, 6,
                ' 7, 10, 12 and 13.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                If SchichtNummer > 0 Then
                    ' Worked case for method 9: with bodenUT(7) = 30.0, a value of 29.0 for layer
                    ' index 8 fails here, while 30.0 or 31.0 passes.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' For method 9 the unit weight is the only value checked after the depth.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Passing this test ends method 9, and control moves on to the lateral flags.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 10) Then
                ' Method 10 repeats the two-value pattern. The lateral index for this layer is
                ' independent of it and is read separately in the lateral block.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' For method 10, a depth of -3.0 fails here with the greater-than-zero text rather
                ' than the order text, because this test comes first.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                If SchichtNummer > 0 Then
                    ' Worked case for method 10: with bodenUT(0) = 1.2 and bodenUT(1) = 0.8, the
                    ' comparison is True for layer index 1 and the call ends here.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' The NaN test for the unit weight has to stay ahead of the sign test here as
                ' well, since NaN <= 0 is False.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Passing this test completes the axial checks for method 10.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 11) Then
                ' Method 11 is the last branch before the one that also requires shear strengths.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Method 11 uses the short "U.K" German wording, the last of the five axial
                ' branches that do so.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe U.K muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                If SchichtNummer > 0 Then
                    ' Worked case for method 11: bodenUT(2) = 9.0 with bodenUT(3) = 9.0 passes,
                    ' and bodenUT(3) = 8.0 fails.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' For method 11 the friction angle and shear strengths are not read, so only the
                ' unit weight follows the depth.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Passing this test ends method 11. bodenCukOben and bodenCukUnten are not touched
                ' for this method.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 12) Then
                ' Method 12 is the only axial method that also requires the undrained shear
                ' strength at the top and bottom of the layer.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    ' Method 12 checks four values in a fixed order: depth, unit weight, top
                    ' strength and bottom strength, each tested for NaN first and for sign second.
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' For method 12 this German text uses the full wording, and the English text
                ' matches the other branches.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                If SchichtNummer > 0 Then
                    ' Worked case for method 12: with SchichtNummer = 2, bodenUT(1) = 8.0 and
                    ' bodenUT(2) = 6.0, the call fails here before any shear strength is read.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' The unit weight is still required for method 12, even though strengths follow.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Passing this test is the point from which method 12 goes beyond the shared
                ' two-value pattern.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' The top and bottom strengths are checked separately. No ordering between them is
                ' required, so either one may be the larger.
                If Double.IsNaN(bodenCukOben(SchichtNummer)) Then
                    ' The top strength is read only after depth and weight pass, so with method 12
                    ' and bodenGamma = NaN the missing strengths are not reported yet.
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die undränierte Scherfestigkeit-Oben ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the undrained shear strenght at top of soil layer!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' A top strength of 0 fails here, as does any negative value, while 0.1 passes.
                If bodenCukOben(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Oben muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at top of soil layer must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Worked case for method 12: bodenCukOben = 25 and bodenCukUnten = NaN pass the
                ' top tests and stop here with the bottom message.
                If Double.IsNaN(bodenCukUnten(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die undränierte Scherfestigkeit-Unten ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the undrained shear strenght at bottom of soil layer!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' This is the last test for method 12. bodenCukOben = 40 with bodenCukUnten = 10
                ' passes, and so does 10 with 40.
                If bodenCukUnten(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Unten muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at bottom of soil layer must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 13) Then
                ' Method 13 is the highest index with an axial arm. An index of 14 or of -1
                ' matches none of the fourteen arms.
                If Double.IsNaN(bodenUT(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' For method 13 this test rejects zero, negative values and negative infinity,
                ' which reach it as numbers after the NaN test.
                If bodenUT(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                If SchichtNummer > 0 Then
                    ' Worked case for method 13: with bodenUT(0) = 5.0 and bodenUT(1) = 4.5, layer
                    ' index 1 fails here.
                    If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                End If
                ' For method 13 the unit weight is the final value checked, as in the other
                ' two-value branches.
                If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                ' Passing this test closes the axial block for method 13. The lateral flags are
                ' evaluated next, whether or not any axial arm matched.
                If bodenGamma(SchichtNummer) <= 0 Then
                    If Sprache = True Then
                        Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                        Return False
                    Else
                        Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
            End If
        End If

        ' This block runs after the axial block, so an axial error is always the one reported.
        ' When the axial block has already passed, the depth and unit weight checks here repeat
        ' without effect. They matter when only lateral analyses are selected, or when the lateral
        ' method needs values the axial method did not check.
        If (Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung Or _
           Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment Or _
           Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven Or _
           Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 Or _
           Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung Or _
           Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast Or _
           Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle Or _
           Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld) Then
            ' Lateral soil checks run only when PYOption is 1. For any other value the whole
            ' lateral block is skipped, and the function returns True unless the axial block
            ' already failed.
            If PYOption = 1 Then
                ' Lateral method 0 requires only a valid, non-decreasing lower boundary. Unit
                ' weight and strength are not checked for it.
                If (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 0) Then
                    ' Only bodenUT is read for lateral method 0. With axial checks off, a layer
                    ' with bodenGamma = NaN and bodenPhi = NaN passes this call.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' If an axial arm already ran for this layer and did not return, these depth
                    ' tests cannot fail here, since the same value was tested the same way. They
                    ' decide the result only when no axial arm ran.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' The same equal-depth and NaN behaviour as in the axial block applies
                        ' here. An unfilled previous layer does not trigger this message.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            ' This message is reached only for a positive depth that is shallower
                            ' than the previous one, for example 3.0 below a previous 4.0.
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 1) Then
                    ' Lateral methods 1 to 9 require depth, unit weight and friction angle,
                    ' checked in that order.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        ' Worked case across the blocks: with axial method 1 and lateral method 1
                        ' both active, a layer with bodenPhi = NaN passes the axial block and
                        ' fails in this branch on the friction angle.
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 1 this sign test is the same as in the axial branches and
                    ' rejects 0, -0.0 and negative values.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 1: with bodenUT(0) = 2.0 and bodenUT(1) =
                        ' 1.0, layer index 1 fails here when only lateral analyses are selected.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' The unit weight is required for lateral method 1, unlike lateral method 0.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 1, bodenGamma = 0 fails here and bodenGamma = 17 passes.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral methods 1 to 9, the friction angle is checked after depth and
                    ' unit weight, so it is reported only when those two are valid.
                    If Double.IsNaN(bodenPhi(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Reibungswinkel ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the internal friction angle!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' An angle of 0.5 passes and 0 fails, and no upper limit applies here either.
                    If bodenPhi(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                            ' Passing this test completes lateral method 1, and control goes to
                            ' the final Return True.
                            Return False
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 2) Then
                    ' Each ElseIf reads bodenLateralMethode(SchichtNummer) again. An index of 12
                    ' or more, or below 0, falls through all twelve arms and leaves the layer
                    ' unchecked by this block.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' Lateral method 2 rejects non-positive depths with the same text pair as the
                    ' other lateral branches.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 2: with bodenUT(3) = 12.0 and bodenUT(4)
                        ' = 11.0, layer index 4 fails here.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' For lateral method 2, an empty unit weight is reported before the friction
                    ' angle is read.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' Zero and negative unit weights share this message for lateral method 2.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' With lateral method 2 and axial method 0 both active, the angle was already
                    ' checked in the axial block, so this test only repeats it. With any other
                    ' axial method, this is where the angle is first checked.
                    If Double.IsNaN(bodenPhi(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Reibungswinkel ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the internal friction angle!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 2, bodenPhi = -10 fails here and bodenPhi = 32 passes.
                    If bodenPhi(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 3) Then
                    ' Lateral method 3 holds the same seven tests as methods 1, 2 and 4 to 9. The
                    ' branches differ only in the method index that selects them.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 3, Double.NegativeInfinity as depth fails here, and
                    ' Double.PositiveInfinity passes.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 3: bodenUT(1) = 6.0 and bodenUT(2) = 6.0
                        ' passes, and bodenUT(2) = 5.0 fails.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' The unit weight is first read for lateral method 3 here, once the depth is
                    ' settled.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 3, a unit weight of 0 fails here even if the friction
                    ' angle is valid, because the angle is not read until later.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' The friction angle for lateral method 3 is tested for NaN first, for the
                    ' same reason as every other value.
                    If Double.IsNaN(bodenPhi(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Reibungswinkel ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the internal friction angle!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' Passing this test completes lateral method 3.
                    If bodenPhi(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 4) Then
                    ' Lateral method 4 is matched on the fifth read of
                    ' bodenLateralMethode(SchichtNummer).
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If bodenUT(SchichtNummer) <= 0 Then
                        ' The positivity check is repeated per lateral method because each branch
                        ' stands alone when only lateral analyses are selected.
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 4: with bodenUT(0) = 10.0 and bodenUT(1)
                        ' = 9.9, layer index 1 fails here.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' For lateral method 4, bodenGamma = NaN stops the call here even if bodenPhi
                    ' is valid.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 4, bodenGamma = -1 fails here and bodenGamma = 1 passes.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 4 the friction angle is the last value read.
                    If Double.IsNaN(bodenPhi(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Reibungswinkel ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the internal friction angle!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 4, -0.0 as friction angle fails here, since -0.0 <= 0 is
                    ' True.
                    If bodenPhi(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 5) Then
                    ' Lateral method 5 follows the same seven-test pattern.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 5, a depth of 0 stops the call here before the order
                    ' test.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 5: with bodenUT(2) = 14.0 and bodenUT(3)
                        ' = 13.5, layer index 3 fails here.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' The unit weight of lateral method 5 is checked only after the depth has
                    ' passed.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 5, both 0 and -2 fail here with one shared message.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 5, an empty friction angle is caught here, even if the
                    ' axial block did not require one.
                    If Double.IsNaN(bodenPhi(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Reibungswinkel ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the internal friction angle!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' Passing this test completes lateral method 5.
                    If bodenPhi(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 6) Then
                    ' Lateral method 6 is matched on the seventh read of the lateral method index.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 6 this rejects zero, negative values and negative
                    ' infinity.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 6: with bodenUT(0) = 1.0 and bodenUT(1) =
                        ' 0.5, layer index 1 fails here.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' For lateral method 6 the unit weight follows the depth, as in the other
                    ' lateral branches.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 6, a unit weight of 0.01 passes and 0 fails.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' The friction angle for lateral method 6 is read only after depth and weight
                    ' have passed.
                    If Double.IsNaN(bodenPhi(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Reibungswinkel ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the internal friction angle!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' Passing this test completes lateral method 6.
                    If bodenPhi(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 7) Then
                    ' Lateral method 7 follows the same seven-test pattern.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 7 a depth of -5 fails here rather than at the order test,
                    ' because this test comes first.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 7: bodenUT(4) = 25.0 and bodenUT(5) =
                        ' 25.0 passes, while 24.0 fails.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' For lateral method 7, an empty unit weight is reported before the angle.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 7, both 0 and negative weights fail with the same text.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 7, an empty friction angle is caught here.
                    If Double.IsNaN(bodenPhi(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Reibungswinkel ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the internal friction angle!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' Passing this test completes lateral method 7.
                    If bodenPhi(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 8) Then
                    ' Lateral method 8 is matched on the ninth read of the lateral method index.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 8 this is the sign test on the depth, reached only by
                    ' non-NaN values.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 8: with bodenUT(1) = 3.0 and bodenUT(2) =
                        ' 2.9, layer index 2 fails here.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' For lateral method 8 the unit weight is required before the angle is read.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 8, bodenGamma = 0 fails here and 20 passes.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 8, a NaN friction angle stops the call here.
                    If Double.IsNaN(bodenPhi(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Reibungswinkel ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the internal friction angle!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' Passing this test completes lateral method 8.
                    If bodenPhi(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 9) Then
                    ' Lateral method 9 is the last of the lateral branches that require a friction
                    ' angle.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 9, a depth of 0 or less fails here.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 9: with bodenUT(0) = 8.0 and bodenUT(1) =
                        ' 7.0, layer index 1 fails here.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' For lateral method 9 the unit weight follows the depth.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 9, a unit weight of -18 fails here.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 9, an empty friction angle is reported only after depth
                    ' and weight pass.
                    If Double.IsNaN(bodenPhi(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Reibungswinkel ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the internal friction angle!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' Passing this test completes lateral method 9.
                    If bodenPhi(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 10) Then
                    ' Lateral methods 10 and 11 require the undrained shear strength at top and
                    ' bottom instead of a friction angle.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        ' Lateral method 10 never reads bodenPhi, so a NaN friction angle does not
                        ' stop this branch. It could only be caught by an axial method 0 arm that
                        ' ran earlier.
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 10, a depth of 0 fails here before any strength is read.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 10: with bodenUT(2) = 9.0 and bodenUT(3)
                        ' = 8.0, layer index 3 fails here.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' For lateral method 10, an empty unit weight is reported before the
                    ' strengths.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 10, a unit weight of 0 fails here.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' Same rule as in the axial block: each value must be present and positive,
                    ' and the two are not compared with each other.
                    If Double.IsNaN(bodenCukOben(SchichtNummer)) Then
                        If Sprache = True Then
                            ' Worked case for lateral method 10: a top strength of 0 fails here
                            ' even when the bottom strength is 40, because each value is tested on
                            ' its own.
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die undränierte Scherfestigkeit-Oben ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the undrained shear strenght at top of soil layer!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 10, a negative top strength such as -5 fails here.
                    If bodenCukOben(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Oben muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at top of soil layer must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 10, the bottom strength is read only after the top
                    ' strength has passed.
                    If Double.IsNaN(bodenCukUnten(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die undränierte Scherfestigkeit-Unten ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the undrained shear strenght at bottom of soil layer!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 10, a bottom strength of 0 fails here, and 15 passes.
                    If bodenCukUnten(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Unten muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at bottom of soil layer must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                ElseIf (Input.PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 11) Then
                    ' Lateral method 11 holds the same nine tests as lateral method 10 and is the
                    ' highest lateral index with an arm.
                    If Double.IsNaN(bodenUT(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die Tiefe untere Schichtgrenze ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the lower layer boundary!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 11, a depth of 0 or less fails here.
                    If bodenUT(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The lower layer boundary must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    If SchichtNummer > 0 Then
                        ' Worked case for lateral method 11: with bodenUT(0) = 4.0 and bodenUT(1)
                        ' = 3.0, layer index 1 fails here.
                        If bodenUT(SchichtNummer) < bodenUT(SchichtNummer - 1) Then
                            If Sprache = True Then
                                Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Return False
                            Else
                                Output.AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                Return False
                            End If
                        End If
                    End If
                    ' For lateral method 11 the unit weight is required before the strengths.
                    If Double.IsNaN(bodenGamma(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die effektive Bodenwichte ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the effective unit weight!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 11, a unit weight of 0 fails here.
                    If bodenGamma(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The effective unit weight must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 11, an empty top strength is reported here.
                    If Double.IsNaN(bodenCukOben(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die undränierte Scherfestigkeit-Oben ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the undrained shear strenght at top of soil layer!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 11, a top strength of 0 or below fails here.
                    If bodenCukOben(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Oben muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at top of soil layer must be greater than 0!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 11, an empty bottom strength is reported here.
                    If Double.IsNaN(bodenCukUnten(SchichtNummer)) Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die undränierte Scherfestigkeit-Unten ein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "Enter the undrained shear strenght at bottom of soil layer!", MsgBoxStyle.Critical)
                            Return False
                        End If
                    End If
                    ' For lateral method 11, the bottom strength is the last value in the whole
                    ' function that can fail.
                    If bodenCukUnten(SchichtNummer) <= 0 Then
                        If Sprache = True Then
                            Output.AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Unten muss größer als 0 sein!", MsgBoxStyle.Critical)
                            Return False
                        Else
                            Output.AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at bottom of soil layer must be greater than 0!", MsgBoxStyle.Critical)
                            ' Passing this last test lets control fall through to the closing
                            ' Return True.
                            Return False
                        End If
                    End If
                End If
            End If
        End If
        ' True is reached when no selected analysis found a problem. That includes the case where
        ' no analysis flag is set, and the case where the layer's method index matches none of the
        ' branches above.
        Return True

    End Function


#End Region

End Class
