Partial Public Class AxialeTragfaehigkeit
    ''' <summary>
    ''' Checks the inputs of one soil layer, chosen by SchichtNummer, against the axial method
    ''' selected for that layer. Checks stop at the first problem: one critical message is posted to
    ''' EingabeForm and False is returned, so the user fixes one entry per run. A method code with
    ''' no branch below gets no checks and returns True.
    ''' </summary>
    Public Function ueberpruefenBodenAxialZeileBerechnung(ByVal EingabeForm As ProjektMaske, _
                                                          ByVal SchichtNummer As Integer) As Boolean

        ' True selects the German message text and False the English one. It is read once, so
        ' every message in this call uses the same language.
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' NaN marks an entry the user has not filled in. It has to be caught with IsNaN before any
        ' range test, because every comparison with NaN is False. Without this test an empty value
        ' would slip past checks such as "< 0" or "<= 0".
        If Double.IsNaN(bodenAxialeMethode(SchichtNummer)) Then
            ' A code that is not a number cannot select any branch below. This test only picks
            ' which of the two texts asks the user to choose a method before anything else is
            ' checked.
            If Sprache = True Then
                ' The German text goes to the EingabeForm the caller passed in, with
                ' MsgBoxStyle.Critical. Every message in this function uses that same style.
                Output.AnalyseBeschreibung(EingabeForm, "Wählen Sie eine Berechnungsmethode von axialer Tragfähigkeit aus!", MsgBoxStyle.Critical)
            Else
                ' English counterpart of the message above. Both texts carry the same request, so
                ' a change to one should be mirrored in the other to keep the two languages in
                ' step.
                Output.AnalyseBeschreibung(EingabeForm, "Select a method of axial capacity!", MsgBoxStyle.Critical)
            End If
            ' Returning here skips every ElseIf below. While the method code is empty, none of the
            ' layer's other entries are checked, even if they are empty or out of range as well.
            Return False

        ElseIf bodenAxialeMethode(SchichtNummer) = 0 Then       'Methode De Beer
            ' Cone tip resistance at the top of the layer. Zero is allowed here (only negative
            ' values are rejected), unlike the factors and coefficients below, which must be
            ' strictly positive.
            If Double.IsNaN(bodenqcOben(SchichtNummer)) Then
                ' For code 0 the top cone tip value is the first entry read. When several entries
                ' of the layer are wrong, this is the one the user hears about first.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Oben ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                ' Returning at once leaves the bottom value and both reduction factors unread, so
                ' the call posts exactly one message.
                Return False
            ElseIf bodenqcOben(SchichtNummer) < 0 Then
                ' Example: a top value of -2 makes "< 0" True and reaches this message. Exactly 0
                ' makes it False, so a zero top value is accepted and control moves on to the
                ' bottom value.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                ' A negative top value ends the call even if the bottom value is negative too. The
                ' bottom value's message only appears on a later call, once the top value has been
                ' corrected.
                Return False
            End If

            ' Same rule as the top value: the entry is required and must be at least 0. The two
            ' values are checked separately, and nothing here compares top against bottom.
            If Double.IsNaN(bodenqcUnten(SchichtNummer)) Then
                ' This point is reached only after the top value was present and non-negative. An
                ' empty bottom entry gets its own message, separate from the one for the top
                ' entry.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Unten ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                ' An empty bottom value returns before the "< 0" test, so that test always works
                ' on a real number.
                Return False
            ElseIf bodenqcUnten(SchichtNummer) < 0 Then
                ' Example: a bottom value of -0.5 is rejected here. A bottom value of 0 passes,
                ' because only values below 0 are refused.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                ' A failing bottom value stops the call before either reduction factor is read.
                Return False
            End If

            ' The tension/compression reduction factor scales shaft friction and must lie in the
            ' half-open range (0, 1]. For example, 0.5 and 1.0 pass, while 0 and 1.2 fail.
            If Double.IsNaN(bodenTenCom(SchichtNummer)) Then
                ' The tension/compression factor is checked only after both cone tip values
                ' passed. Its message can therefore never appear in the same call as a cone tip
                ' message.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                ' An empty factor ends the call here, so the (0, 1] test below only ever sees a
                ' number.
                Return False
            ElseIf bodenTenCom(SchichtNummer) <= 0 Or bodenTenCom(SchichtNummer) > 1 Then
                ' Example: 0 makes "<= 0" True, 1.5 makes "> 1" True, and 1 makes both False. Or
                ' in Visual Basic evaluates both comparisons, but either one being True is enough
                ' to land here.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                ' An out-of-range factor returns here, and the inside/outside factor is not looked
                ' at in the same call.
                Return False
            End If

            ' The inside/outside reduction factor follows the same (0, 1] rule as the
            ' tension/compression factor. It is checked last in this branch, so its message only
            ' appears once every earlier entry is valid.
            If Double.IsNaN(bodenInOut(SchichtNummer)) Then
                ' This point is reached only when both cone tip values and the tension/compression
                ' factor have passed.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                ' The inside/outside factor is the last entry for code 0 that can be reported as
                ' missing.
                Return False
            ElseIf bodenInOut(SchichtNummer) <= 0 Or bodenInOut(SchichtNummer) > 1 Then
                If Sprache = True Then
                    ' Example: 0.75 skips this message, while -0.2 and 1.01 land on it. Exactly 1
                    ' is still accepted because the upper test is strict.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                ' This is the last possible failure for code 0. If it is not taken, control leaves
                ' the If chain and reaches the final Return True.
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 1 Then       'Methode EC geschichteter Boden
            ' Methods 1 to 6 all require the same six entries in the same order: ß, friction
            ' limit, Nq, end-bearing limit, then the two reduction factors. Only the method code
            ' differs between these branches.
            If Double.IsNaN(bodenBeta(SchichtNummer)) Then
                ' For code 1 the first entry is ß rather than a cone tip value. Cone tip entries
                ' are never read in this branch, so an empty cone tip value does not block a code
                ' 1 layer.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den ß-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient ß!", MsgBoxStyle.Critical)
                End If
                ' An empty ß stops the call here, leaving the friction limit, Nq, the end-bearing
                ' limit and both factors unchecked.
                Return False
            ElseIf bodenBeta(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    ' Example: ß = 0 or ß = -0.3 makes "<= 0" True and lands here. ß = 0.01 passes
                    ' on to the friction limit check.
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The shaft friction limit must be entered and must be strictly positive. Zero is
            ' rejected.
            If Double.IsNaN(bodenfriction_lim(SchichtNummer)) Then
                ' This point is reached only with a positive ß. An empty friction limit is
                ' reported before Nq is examined.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert der Mantelreibung ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of friction!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenfriction_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    ' Example: a friction limit of 0 is rejected here. That differs from the cone
                    ' tip checks in other branches, which accept 0.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction must be greater than 0!", MsgBoxStyle.Critical)
                End If
                ' A failing friction limit returns before Nq, so only one of the six entries of
                ' code 1 is reported per call.
                Return False
            End If

            ' The bearing capacity coefficient Nq must be entered and must be strictly positive.
            If Double.IsNaN(bodenNq(SchichtNummer)) Then
                ' Nq is the third entry for code 1, so its message appears only once ß and the
                ' friction limit are valid.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Nq-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenNq(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    ' Example: Nq = 0 and Nq = -10 both reach this message, while any positive
                    ' value, however small, passes.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The end-bearing limit must be entered and must be strictly positive.
            If Double.IsNaN(bodenQb_lim(SchichtNummer)) Then
                ' The end-bearing limit follows Nq. An empty entry here ends the call with both
                ' reduction factors still unchecked.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert des Spitzendruckes ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenQb_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    ' Same strict rule as the other limits: 0 fails, and a positive value passes
                    ' on to the tension/compression factor.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Same (0, 1] rule and the same message as the tension/compression check in method 0.
            If Double.IsNaN(bodenTenCom(SchichtNummer)) Then
                ' The tension/compression factor comes fifth for code 1, after all four strictly
                ' positive entries have passed.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenTenCom(SchichtNummer) <= 0 Or bodenTenCom(SchichtNummer) > 1 Then
                If Sprache = True Then
                    ' Example: 1 passes, while 1.01 fails on "> 1". The upper bound is the same
                    ' one used for code 0 and code 12.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Same (0, 1] rule and the same message as the inside/outside check in method 0.
            If Double.IsNaN(bodenInOut(SchichtNummer)) Then
                ' Last entry of code 1. Its messages reuse the texts of the inside/outside checks
                ' for codes 0 and 12.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenInOut(SchichtNummer) <= 0 Or bodenInOut(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                ' When this check is not taken, code 1 is complete and control falls through to
                ' the final Return True.
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 2 Then       'Methode EC homogener Boden
            ' Method 2 requires exactly the same six entries, with the same rules and order, as
            ' method 1.
            If Double.IsNaN(bodenBeta(SchichtNummer)) Then
                ' For code 2 the order starts again at ß. For the same entered values, the first
                ' message a user sees matches what code 1 would report.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den ß-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient ß!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenBeta(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Example for code 2: with ß = 0.3 already accepted, a friction limit of 0 stops the
            ' call here. Nq, the end-bearing limit and both factors are then not read.
            If Double.IsNaN(bodenfriction_lim(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert der Mantelreibung ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of friction!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenfriction_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' An empty Nq in a code 2 layer is reported only after ß and the friction limit are
            ' both positive. If ß is also empty, the ß message comes first.
            If Double.IsNaN(bodenNq(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Nq-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenNq(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' For code 2 the end-bearing limit is checked before the factors. A layer with a limit
            ' of -1 and a factor of 2 reports only the limit on this call.
            If Double.IsNaN(bodenQb_lim(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert des Spitzendruckes ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenQb_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Example: a code 2 layer with tension/compression factor 1.2 and inside/outside
            ' factor 0 first reports 1.2 here. The 0 is reported on the next call, once 1.2 is
            ' corrected.
            If Double.IsNaN(bodenTenCom(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenTenCom(SchichtNummer) <= 0 Or bodenTenCom(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' If this last check passes, code 2 is complete and the function falls through to
            ' Return True.
            If Double.IsNaN(bodenInOut(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenInOut(SchichtNummer) <= 0 Or bodenInOut(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 3 Then       'Methode EC mit N60-Korrelation
            ' Method 3 requires exactly the same six entries, with the same rules and order, as
            ' method 1.
            If Double.IsNaN(bodenBeta(SchichtNummer)) Then
                ' The six messages of code 3 share their texts with codes 1, 2, 4, 5 and 6. The
                ' message alone does not tell which method asked for the entry.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den ß-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient ß!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenBeta(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' For code 3 the friction limit is examined only after ß passed. A single call can
            ' report at most one of the six entries.
            If Double.IsNaN(bodenfriction_lim(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert der Mantelreibung ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of friction!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenfriction_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Nq for code 3: an empty entry is caught here, and 0 or any negative value is caught
            ' by the "<= 0" test that follows.
            If Double.IsNaN(bodenNq(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Nq-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenNq(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The end-bearing limit for code 3 is checked with the same strictly positive rule as
            ' ß, the friction limit and Nq.
            If Double.IsNaN(bodenQb_lim(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert des Spitzendruckes ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenQb_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' With the four entries above positive, only an empty entry or a value outside (0, 1]
            ' can stop a code 3 layer here.
            If Double.IsNaN(bodenTenCom(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenTenCom(SchichtNummer) <= 0 Or bodenTenCom(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Final check for code 3. Example: an inside/outside factor of 0.5 passes and the
            ' function returns True, while 0 fails on "<= 0".
            If Double.IsNaN(bodenInOut(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenInOut(SchichtNummer) <= 0 Or bodenInOut(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 4 Then       'Methode EC mit qc-Korrelation
            ' Method 4 requires exactly the same six entries, with the same rules and order, as
            ' method 1.
            If Double.IsNaN(bodenBeta(SchichtNummer)) Then
                ' Code 4 reads ß first. A value such as 0.25 passes, while an empty entry posts
                ' the message chosen here.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den ß-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient ß!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenBeta(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' For code 4 a friction limit of 0.001 passes, because the test only refuses values at
            ' or below 0.
            If Double.IsNaN(bodenfriction_lim(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert der Mantelreibung ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of friction!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenfriction_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Nq for code 4 has no upper bound. A very large value passes as long as it is greater
            ' than 0.
            If Double.IsNaN(bodenNq(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Nq-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenNq(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The end-bearing limit for code 4 needs a value above 0, and an empty entry returns
            ' before the range test.
            If Double.IsNaN(bodenQb_lim(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert des Spitzendruckes ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenQb_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' For code 4 the tension/compression factor is read only once ß, the friction limit,
            ' Nq and the end-bearing limit are all positive.
            If Double.IsNaN(bodenTenCom(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenTenCom(SchichtNummer) <= 0 Or bodenTenCom(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Last entry of code 4. Values of 0.2 and 1 pass here, while 0 and 1.2 return False.
            If Double.IsNaN(bodenInOut(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenInOut(SchichtNummer) <= 0 Or bodenInOut(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 5 Then       'Methode EC mit qc-Korrelation Sand
            ' Method 5 requires exactly the same six entries, with the same rules and order, as
            ' method 1.
            If Double.IsNaN(bodenBeta(SchichtNummer)) Then
                ' Code 5 starts at ß like codes 1 to 4. The cone tip values, the friction angle,
                ' OCR and bodenSen are not read in this branch.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den ß-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient ß!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenBeta(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' For code 5 the friction limit is second. An empty entry returns before Nq is
            ' examined.
            If Double.IsNaN(bodenfriction_lim(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert der Mantelreibung ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of friction!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenfriction_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Nq for code 5 uses the same "<= 0" rejection as the other coefficients, so 0 is
            ' refused here.
            If Double.IsNaN(bodenNq(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Nq-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenNq(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' An end-bearing limit of -1 in a code 5 layer lands on the message below. 50 passes
            ' on to the factors.
            If Double.IsNaN(bodenQb_lim(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert des Spitzendruckes ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenQb_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The tension/compression factor for code 5 must be a number above 0 and at most 1.
            If Double.IsNaN(bodenTenCom(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenTenCom(SchichtNummer) <= 0 Or bodenTenCom(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' If this last code 5 check passes, no further entry is read and the function returns
            ' True.
            If Double.IsNaN(bodenInOut(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenInOut(SchichtNummer) <= 0 Or bodenInOut(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 6 Then       'Methode EC mit qc-Korrelation Ton
            ' Method 6 requires exactly the same six entries, with the same rules and order, as
            ' method 1.
            If Double.IsNaN(bodenBeta(SchichtNummer)) Then
                ' Code 6 is the last method with the six-entry pattern. A layer switched from code
                ' 1 to code 6 passes or fails exactly as before.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den ß-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient ß!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenBeta(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' For code 6 an empty friction limit is reported here, after a positive ß.
            If Double.IsNaN(bodenfriction_lim(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert der Mantelreibung ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of friction!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenfriction_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Nq for code 6: an empty entry and 0 each give a different message, so the user can
            ' tell a missing value from an invalid one.
            If Double.IsNaN(bodenNq(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Nq-Beiwert ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenNq(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The end-bearing limit for code 6 is read only after Nq passed.
            If Double.IsNaN(bodenQb_lim(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Grenzwert des Spitzendruckes ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenQb_lim(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Tension/compression factor for code 6. Example: 0.9 passes, 1.1 fails.
            If Double.IsNaN(bodenTenCom(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenTenCom(SchichtNummer) <= 0 Or bodenTenCom(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Final check of code 6. A passing factor ends the chain and leads to Return True.
            If Double.IsNaN(bodenInOut(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factorof shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenInOut(SchichtNummer) <= 0 Or bodenInOut(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 7 Then       'Methode Eslami & Fellenius 1997 : Sand
            ' Methods 7, 8, 9 and 13 all start with the top and bottom cone tip values, each
            ' required and at least 0, followed by the interface friction angle. None of them
            ' checks ß, Nq, the limits or the reduction factors.
            If Double.IsNaN(bodenqcOben(SchichtNummer)) Then
                ' For code 7 the first entry is the top cone tip value, accepted when it is
                ' present and at least 0.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Oben ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                ' Returning here leaves the bottom cone tip value and the friction angle unchecked
                ' for this call.
                Return False
            ElseIf bodenqcOben(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The bottom cone tip value for code 7 is read only after a non-negative top value.
            If Double.IsNaN(bodenqcUnten(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Unten ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcUnten(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                ' A negative bottom value ends the call before the friction angle is read.
                Return False
            End If

            ' The critical-state interface friction angle must be entered and must be strictly
            ' positive. No upper limit on the angle is checked.
            If Double.IsNaN(bodenDelta(SchichtNummer)) Then
                ' Third and last entry for code 7, checked only once both cone tip values are
                ' present and at least 0.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den kritischen Wandreibungswinkel ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the critical-state angle of interface friction!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenDelta(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    ' Example: an angle of 0 or -5 lands here, while 0.1 passes.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Reibungwinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                End If
                ' Passing the angle check completes code 7, since no reduction factor, ß or Nq is
                ' read for it.
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 8 Then       'Methode Eslami & Fellenius 1997 : Ton
            ' Method 8 requires the same three entries, with the same rules and order, as method
            ' 7.
            If Double.IsNaN(bodenqcOben(SchichtNummer)) Then
                ' Code 8 reuses the checks of code 7 unchanged, including accepting a cone tip
                ' value of exactly 0.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Oben ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcOben(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' For code 8 a bottom value of 0 passes, and -1 returns False after the message below.
            If Double.IsNaN(bodenqcUnten(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Unten ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcUnten(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' A code 8 layer with both cone tip values accepted still fails here when the angle is
            ' empty.
            If Double.IsNaN(bodenDelta(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den kritischen Wandreibungswinkel ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the critical-state angle of interface friction!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenDelta(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Reibungwinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                End If
                ' A non-positive angle is the last possible failure for code 8.
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 9 Then       'Methode Schmertmann 1967 : Sand
            ' Method 9 requires the same three entries, with the same rules and order, as method
            ' 7.
            If Double.IsNaN(bodenqcOben(SchichtNummer)) Then
                ' Code 9 checks the same three entries as codes 7 and 8, in the same order.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Oben ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcOben(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' For code 9 the bottom cone tip value is read only after the top one passed.
            If Double.IsNaN(bodenqcUnten(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Unten ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcUnten(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' Example for code 9: with top 5 and bottom 7 accepted, an angle of 0 stops the call
            ' at the message below.
            If Double.IsNaN(bodenDelta(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den kritischen Wandreibungswinkel ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the critical-state angle of interface friction!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenDelta(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Reibungwinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                End If
                ' Returning here is the last way code 9 can fail. Otherwise the function returns
                ' True.
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 10 Then       'Methode Schmertmann 1967 ; Ton
            ' Method 10 requires only the top and bottom cone tip values. No friction angle is
            ' checked for this method.
            If Double.IsNaN(bodenqcOben(SchichtNummer)) Then
                ' Code 10 reads only the cone tip values, so a code 10 layer with an empty
                ' friction angle or reduction factor still passes.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Oben ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcOben(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The bottom cone tip value is the final entry for code 10.
            If Double.IsNaN(bodenqcUnten(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Unten ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcUnten(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                ' Once the bottom value is accepted, code 10 is complete and control reaches
                ' Return True.
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 11 Then       'Methode Bustamante and Gianeselli 1982
            ' Method 11 requires only the top and bottom cone tip values, each entered and at
            ' least 0.
            If Double.IsNaN(bodenqcOben(SchichtNummer)) Then
                ' Code 11 has the same two-entry check as code 10. The top value is refused only
                ' when empty or below 0.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Oben ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcOben(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' For code 11 the bottom value is read only after the top value passed.
            If Double.IsNaN(bodenqcUnten(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Unten ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcUnten(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                ' A negative bottom value is the only range failure code 11 can report after the
                ' top value passed.
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 12 Then       'Methode DIN 1054
            ' Method 12 requires only the two reduction factors, each in (0, 1]. Cone tip values,
            ' coefficients and limits are not checked for this method.
            If Double.IsNaN(bodenTenCom(SchichtNummer)) Then
                ' Code 12 starts directly with the tension/compression factor. Cone tip values, ß,
                ' Nq and the limits are not read.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                ' An empty factor ends the call here, before the inside/outside factor is read.
                Return False
            ElseIf bodenTenCom(SchichtNummer) <= 0 Or bodenTenCom(SchichtNummer) > 1 Then
                If Sprache = True Then
                    ' Example: a code 12 layer with factor 0 or 1.3 lands here, while 0.6 passes
                    ' on to the inside/outside factor.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' This is the second and last entry for code 12.
            If Double.IsNaN(bodenInOut(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen) ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenInOut(SchichtNummer) <= 0 Or bodenInOut(SchichtNummer) > 1 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) muss größer als 0 und kleiner oder gleich als 1 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) must be greater than 0 and smaller or equal than 1!", MsgBoxStyle.Critical)
                End If
                ' If this check is not taken, code 12 is complete and the function returns True.
                Return False
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 13 Then       'Methode Dutch Standard : Sand
            ' Method 13 requires five entries in this order: cone tip top, cone tip bottom,
            ' interface friction angle, OCR, then bodenSen. A missing later entry is only reported
            ' once all earlier ones are valid.
            If Double.IsNaN(bodenqcOben(SchichtNummer)) Then
                ' Code 13 opens with the same cone tip checks as code 7. Exactly 0 is accepted for
                ' both depths.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Oben ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcOben(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The bottom cone tip value for code 13 is read only after a non-negative top value.
            If Double.IsNaN(bodenqcUnten(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den Sondierungsspitzendruck-Unten ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenqcUnten(SchichtNummer) < 0 Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten muss größer oder gleich als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth must be greater or equal than 0!", MsgBoxStyle.Critical)
                End If
                ' A negative bottom value stops code 13 before the friction angle, OCR and
                ' bodenSen are read.
                Return False
            End If

            ' The friction angle is the third of the five code 13 entries. An empty angle hides
            ' any problem with OCR or bodenSen until it is filled in.
            If Double.IsNaN(bodenDelta(SchichtNummer)) Then
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie den kritischen Wandreibungswinkel ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the critical-state angle of interfece friction!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenDelta(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    ' Example: an angle of 0 is refused here, while 30 passes on to OCR.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Reibungwinkel muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The internal friction angle must be greater than 0!", MsgBoxStyle.Critical)
                End If
                Return False
            End If

            ' The overconsolidation ratio must be entered and must be strictly positive. No lower
            ' limit of 1 and no upper limit is enforced here.
            If Double.IsNaN(bodenOCR(SchichtNummer)) Then
                ' OCR is read only once both cone tip values and the angle have passed.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die OCR-Überkonsolidierungsrate ein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the over consolidation ratio OCR!", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenOCR(SchichtNummer) <= 0 Then
                ' Example: OCR = 0 and OCR = -1 land on the message below, while 0.5 and 4 both
                ' pass.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Die OCR-Überkonsolidierungsrate muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The over consolidation ratio OCR must be greater than 0!", MsgBoxStyle.Critical)
                End If
                ' A refused OCR ends the call, so bodenSen is not looked at in the same run.
                Return False
            End If

            ' bodenSen must be entered and must be strictly positive. Its messages refer to the
            ' ΔIvy parameter for clay.
            If Double.IsNaN(bodenSen(SchichtNummer)) Then
                ' bodenSen is the last entry for code 13 and the last check in the whole chain.
                If Sprache = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Geben Sie die ΔIvy-Parameter (Ton)", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "Enter the parameter ΔIvy (clay)", MsgBoxStyle.Critical)
                End If
                Return False
            ElseIf bodenSen(SchichtNummer) <= 0 Then
                If Sprache = True Then
                    ' Example: a bodenSen value of 0 is refused, while 0.2 passes and the function
                    ' returns True.
                    Output.AnalyseBeschreibung(EingabeForm, "Die ΔIvy-Parameter (Ton) muss größer als 0 sein!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The parameter ΔIvy (clay) must be greater than 0!", MsgBoxStyle.Critical)
                End If
                ' This is the final possible failure for any method code. Every path that is not
                ' stopped here or earlier reaches Return True.
                Return False
            End If
        End If

        ' Reached only when every check for the selected method passed, or when the method code
        ' matched none of the branches above.
        Return True
    End Function


End Class
