Imports System.Math
Imports System.Array
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Security.Cryptography
Imports System.Data.SqlClient

Partial Public Class AxialeTragfaehigkeit
    ''' <summary>
    ''' Refreshes row SchichtNummer of DataGridView3 for one soil layer. It writes the layer number,
    ''' then picks parameters by the layer's code in bodenAxialeMethode and hands each one to
    ''' aktualisierenFormat1 with the matching cell of the row. SchichtNummer is both the 0-based
    ''' row index and the index into the boden arrays, so it must be in range for both.
    ''' Rows(SchichtNummer) throws ArgumentOutOfRangeException before any array is read. Columns
    ''' that a code does not list are not touched. Switching a layer from one code to another
    ''' therefore does not clear, through this method, the cells filled for the previous code.
    ''' </summary>
    Sub aktualisierenBodenAxialCellZeile(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer)

        '******************Sprache***********************//
        Dim _Sprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Column 0 shows the 1-based layer number, so row 0 displays 1. It is written on every
        ' path, including codes that match no branch.
        EingabeForm.DataGridView3.Rows(SchichtNummer).Cells(0).Value = SchichtNummer + 1

        ' The method code is a Double, and NaN marks a layer with no method. This test must come
        ' before the equality checks. NaN compares unequal to every number, so without it such a
        ' layer would match no branch and only get its number in column 0. This branch loads every
        ' parameter column that any method branch uses: 6 to 12 and 15 to 18.
        If Double.IsNaN(bodenAxialeMethode(SchichtNummer)) = True Then

            ' Only the no-method branch makes this call, with 2 and the row index. No method
            ' branch below makes a matching call, so this method itself never reverses what it
            ' does for the row.
            Call markierungBodenAxialDisenableZeile2(EingabeForm, 2, SchichtNummer)

            ' Column map used by every branch: 6 β, 7 shaft friction limit, 8 Nq, 9 end bearing
            ' limit, 10 and 11 cone tip at top and bottom, 12 interface friction angle, 15 OCR, 16
            ' bodenSen, 17 and 18 the tension/compression and inside/outside reduction factors.
            ' Item takes the column first and the row second. A False result only adds a Critical
            ' message. The remaining parameters are still processed, so one refresh can report
            ' several failures.
            If aktualisierenFormat1(bodenBeta, EingabeForm.DataGridView3.Item(6, SchichtNummer), SchichtNummer) = False Then
                ' Each failed parameter shows a German or an English text chosen by _Sprache. The
                ' two texts of a pair describe the same value and have to be edited together.
                If _Sprache = True Then
                    ' German β message of the no-method branch. The branch reads _Sprache once, at
                    ' the top of the method, so every message in one refresh uses the same
                    ' language even if the project setting changes during the call.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English counterpart of the β message. The same pair recurs in the branches
                    ' for codes 1 to 6, where the β passed in is either the stored value (code 1)
                    ' or the rounded default just assigned (codes 2 to 6).
                    Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
            ' The friction limit (column 7) is loaded for codes 1 to 6 and for a layer without a
            ' method.
            If aktualisierenFormat1(bodenfriction_lim, EingabeForm.DataGridView3.Item(7, SchichtNummer), SchichtNummer) = False Then
                ' This language test runs only after aktualisierenFormat1 has already returned
                ' False for column 7. The call itself is made on every pass through this branch,
                ' whatever _Sprache holds.
                If _Sprache = True Then
                    ' German text for a failed friction limit. The codes 1 to 6 branches repeat it
                    ' character for character, so a layer's code does not change how this failure
                    ' reads.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English text for the same column 7 failure. It is reached only when the
                    ' layer has no method and _Sprache is False.
                    Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
            ' Nq goes to column 8 of the same row. Besides this branch, only codes 1 to 6 pass
            ' bodenNq. Codes 0 and 7 to 13 leave column 8 as it was.
            If aktualisierenFormat1(bodenNq, EingabeForm.DataGridView3.Item(8, SchichtNummer), SchichtNummer) = False Then
                ' Language switch for the Nq failure. It follows the same True-means-German rule
                ' as every other pair in the method.
                If _Sprache = True Then
                    ' German Nq message. It is emitted at most once per refresh, because each
                    ' branch checks Nq at most one time.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English Nq message. With _Sprache False, a no-method layer whose parameters
                    ' all fail produces eleven English messages in column order: 6, 7, 8, 9, 10,
                    ' 11, 12, 15, 16, 17, 18.
                    Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
            ' The end bearing limit (column 9) follows the same rule as the friction limit: codes
            ' 1 to 6 and the no-method branch only.
            If aktualisierenFormat1(bodenQb_lim, EingabeForm.DataGridView3.Item(9, SchichtNummer), SchichtNummer) = False Then
                ' Language switch for a failed end bearing limit in column 9. Only the message
                ' text depends on _Sprache. The value passed and the cell targeted do not.
                If _Sprache = True Then
                    ' German end bearing message. The same string appears under codes 1 to 6.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English end bearing message for a layer without a method.
                    Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
            ' The cone tip at the top depth goes to column 10. This parameter is passed in more
            ' branches than any other: here, code 0, codes 7 to 11 and code 13. Codes 1 to 6 and
            ' 12 skip it.
            If aktualisierenFormat1(bodenqcOben, EingabeForm.DataGridView3.Item(10, SchichtNummer), SchichtNummer) = False Then
                ' Language switch for the column 10 failure in the no-method branch.
                If _Sprache = True Then
                    ' German text for the top cone tip. It must stay identical to its copies under
                    ' code 0, codes 7 to 11 and code 13.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English text for the top cone tip. It is shown only when _Sprache is False.
                    Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
            ' The bottom cone tip goes to column 11, directly after the top value in column 10.
            ' Every branch that passes one of the two also passes the other, in the order top then
            ' bottom.
            If aktualisierenFormat1(bodenqcUnten, EingabeForm.DataGridView3.Item(11, SchichtNummer), SchichtNummer) = False Then
                ' Language switch for the column 11 failure.
                If _Sprache = True Then
                    ' German bottom cone tip message. It is the counterpart of the top message
                    ' above and differs only in "Unten".
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English bottom cone tip message, paired with the German text above.
                    Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
            ' The interface friction angle (column 12) is loaded for codes 7, 8, 9 and 13 and for
            ' a layer without a method.
            If aktualisierenFormat1(bodenDelta, EingabeForm.DataGridView3.Item(12, SchichtNummer), SchichtNummer) = False Then
                ' Language switch for the column 12 interface friction angle. Besides this branch,
                ' bodenDelta is passed only under codes 7, 8, 9 and 13.
                If _Sprache = True Then
                    ' German text for a failed interface friction angle. The copies under codes 7,
                    ' 8, 9 and 13 use the same wording.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der kritische Wandreibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English text for the interface friction angle failure.
                    Call Output.AnalyseBeschreibung(EingabeForm, "The critical-state angle of interface friction was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
            ' Columns 13 and 14 are skipped in this and every other branch. Nothing in this method
            ' writes them, nor columns 1 to 5.
            If aktualisierenFormat1(bodenOCR, EingabeForm.DataGridView3.Item(15, SchichtNummer), SchichtNummer) = False Then
                ' Language switch for the OCR failure in column 15. Apart from this branch, code
                ' 13 is the only path that reaches a matching check.
                If _Sprache = True Then
                    ' German OCR message. The code 13 branch repeats it word for word.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die OCR-Überkonsolidierungsrate wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English OCR message for a layer without a method.
                    Call Output.AnalyseBeschreibung(EingabeForm, "The over consolidation ratio OCR was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
            ' bodenSen goes to column 16, which carries the ΔIvy (clay) message. The array name
            ' and the message are tied only by this call.
            If aktualisierenFormat1(bodenSen, EingabeForm.DataGridView3.Item(16, SchichtNummer), SchichtNummer) = False Then
                ' Language switch for the column 16 failure. The German and English texts below
                ' both name the parameter ΔIvy (clay), not the array that feeds it.
                If _Sprache = True Then
                    ' German text for column 16. It must match its copy under code 13.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Die ΔIvy-Parameter (Ton) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English text for column 16. It appears only in this branch and under code
                    ' 13.
                    Call Output.AnalyseBeschreibung(EingabeForm, "The parameter ΔIvy (clay) was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
            ' The tension/compression reduction factor goes to column 17. Here it is the tenth of
            ' the eleven calls in this branch. Only the inside/outside factor follows.
            If aktualisierenFormat1(bodenTenCom, EingabeForm.DataGridView3.Item(17, SchichtNummer), SchichtNummer) = False Then
                ' Language switch for the column 17 failure.
                If _Sprache = True Then
                    ' German text for the tension/compression reduction factor. This wording
                    ' recurs under codes 0 to 6 and 12.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English text for the tension/compression factor failure.
                    Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If
            ' The last call of the no-method branch targets column 18. After it the method
            ' returns, having called aktualisierenFormat1 eleven times for this row.
            If aktualisierenFormat1(bodenInOut, EingabeForm.DataGridView3.Item(18, SchichtNummer), SchichtNummer) = False Then
                ' Language switch for the inside/outside reduction factor failure.
                If _Sprache = True Then
                    ' German text for the inside/outside reduction factor. It differs from the
                    ' column 17 text only in the part in parentheses.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                Else
                    ' English text for the inside/outside factor, which ends the no-method branch.
                    Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly loaded!", MsgBoxStyle.Critical)
                End If
            End If

        Else
            ' Code 0 loads only the two cone tip values (10, 11) and the two reduction factors
            ' (17, 18). β, Nq and both limits are not passed for it.
            If bodenAxialeMethode(SchichtNummer) = 0 Then
                '//////////////////////////////////////////////////////////////////////////
                '///                                                                    ///
                '///                     BODEN-METHODE 0 :  Axiale Belastung            ///
                '///                                                                    ///
                '/////////////////////////////////////////////////////////////////////////
                If aktualisierenFormat1(bodenqcOben, EingabeForm.DataGridView3.Item(10, SchichtNummer), SchichtNummer) = False Then
                    ' The check and message pair for column 10 recurs in the no-method branch,
                    ' code 0, codes 7 to 11 and code 13. The same holds for column 11 below. A
                    ' wording change made here must be repeated in every copy, or the same failure
                    ' will read differently depending on the layer's code.
                    If _Sprache = True Then
                        ' German top cone tip message under code 0. It is reached only when the
                        ' stored code equals 0.0 exactly and aktualisierenFormat1 has returned
                        ' False for column 10.
                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        ' English top cone tip message under code 0.
                        Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Code 0 passes bodenqcUnten with column 11 right after the top value, the same
                ' top-then-bottom order the no-method branch uses.
                If aktualisierenFormat1(bodenqcUnten, EingabeForm.DataGridView3.Item(11, SchichtNummer), SchichtNummer) = False Then
                    ' Language switch for the code 0 bottom cone tip failure.
                    If _Sprache = True Then
                        ' German bottom cone tip message, reached under code 0.
                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        ' English bottom cone tip message, reached under code 0.
                        Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' The check pair for column 17 appears under codes 0 to 6 and 12 and in the
                ' no-method branch, always followed by the one for column 18. Both reduction
                ' factors are shown or not shown together for every code.
                If aktualisierenFormat1(bodenTenCom, EingabeForm.DataGridView3.Item(17, SchichtNummer), SchichtNummer) = False Then
                    ' Language switch for the code 0 column 17 failure. Code 0 makes four calls in
                    ' all: columns 10, 11, 17 and 18.
                    If _Sprache = True Then
                        ' German tension/compression message under code 0.
                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        ' English tension/compression message under code 0.
                        Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Code 0 ends with column 18. It does not pass β, Nq, the interface angle, OCR or
                ' bodenSen, so columns 6 to 9, 12, 15 and 16 keep whatever an earlier refresh
                ' wrote.
                If aktualisierenFormat1(bodenInOut, EingabeForm.DataGridView3.Item(18, SchichtNummer), SchichtNummer) = False Then
                    ' Language switch for the code 0 inside/outside factor failure.
                    If _Sprache = True Then
                        ' German inside/outside message under code 0.
                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        ' English inside/outside message under code 0, the last statement of that
                        ' branch.
                        Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
            Else
                ' Code 1 loads β, friction limit, Nq and end bearing limit (6 to 9) plus the
                ' reduction factors (17, 18). Unlike codes 2 to 6, it sets no default and passes
                ' whatever β the layer already holds.
                If bodenAxialeMethode(SchichtNummer) = 1 Then
                    '//////////////////////////////////////////////////////////////////////////
                    '///                                                                    ///
                    '///                     BODEN-METHODE 1 :  Ber. Traglast nach DIN     ///
                    '///                                                                    ///
                    '/////////////////////////////////////////////////////////////////////////
                    If aktualisierenFormat1(bodenBeta, EingabeForm.DataGridView3.Item(6, SchichtNummer), SchichtNummer) = False Then
                        ' Language switch for a failed β under code 1. Code 1 writes nothing into
                        ' bodenBeta, so what column 6 receives is whatever value the layer's β
                        ' element holds at this moment.
                        If _Sprache = True Then
                            ' German β message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            ' English β message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Code 1 passes the friction limit to column 7 as its second of six calls. The
                    ' order 6, 7, 8, 9, 17, 18 is the same in the branches for codes 2 to 6.
                    If aktualisierenFormat1(bodenfriction_lim, EingabeForm.DataGridView3.Item(7, SchichtNummer), SchichtNummer) = False Then
                        ' Language switch for the code 1 friction limit failure.
                        If _Sprache = True Then
                            ' German friction limit message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            ' English friction limit message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Code 1 passes Nq to column 8, the third call of the branch.
                    If aktualisierenFormat1(bodenNq, EingabeForm.DataGridView3.Item(8, SchichtNummer), SchichtNummer) = False Then
                        ' Language switch for the code 1 Nq failure.
                        If _Sprache = True Then
                            ' German Nq message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            ' English Nq message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Code 1 passes the end bearing limit to column 9. After this call the branch
                    ' skips columns 10 to 16 and goes straight to the reduction factors.
                    If aktualisierenFormat1(bodenQb_lim, EingabeForm.DataGridView3.Item(9, SchichtNummer), SchichtNummer) = False Then
                        ' Language switch for the code 1 end bearing failure.
                        If _Sprache = True Then
                            ' German end bearing message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            ' English end bearing message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If

                    ' Code 1 passes the tension/compression factor to column 17 as its fifth call.
                    If aktualisierenFormat1(bodenTenCom, EingabeForm.DataGridView3.Item(17, SchichtNummer), SchichtNummer) = False Then
                        ' Language switch for the code 1 column 17 failure.
                        If _Sprache = True Then
                            ' German tension/compression message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            ' English tension/compression message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Code 1 ends with column 18. A layer switched from code 0 to code 1 keeps its
                    ' old cone tip cells in 10 and 11, because neither code 1 nor this method
                    ' clears them.
                    If aktualisierenFormat1(bodenInOut, EingabeForm.DataGridView3.Item(18, SchichtNummer), SchichtNummer) = False Then
                        ' Language switch for the code 1 inside/outside failure.
                        If _Sprache = True Then
                            ' German inside/outside message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            ' English inside/outside message under code 1.
                            Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                Else
                    ' Codes 2 to 6 load exactly the columns of code 1. They differ only in the β
                    ' default written first, from 15° for code 2 rising in 5° steps to 35° for
                    ' code 6.
                    If bodenAxialeMethode(SchichtNummer) = 2 Then
                        ' Codes 2 to 6 overwrite this layer's β before it is shown, with 0.8 ·
                        ' tan(angle) rounded to two places. Here the angle is 15°, so 0.8 × 0.2679
                        ' = 0.2144, stored as 0.21. The conversion 15 * PI / 180 turns degrees
                        ' into the radians Math.Tan expects. Any β the layer held before,
                        ' including one entered in column 6, is replaced on every refresh while
                        ' code 2 is selected. The assignment stands ahead of the call that passes
                        ' bodenBeta with column 6, so that call already sees the default.
                        bodenBeta(SchichtNummer) = Math.Round(0.8 * Math.Tan(15 * Math.PI / 180), 2)
                        '//////////////////////////////////////////////////////////////////////////
                        '///                                                                    ///
                        '///                     BODEN-METHODE 2 :  Ber. Traglast nach Bustamante///
                        '///                                                                    ///
                        '/////////////////////////////////////////////////////////////////////////
                        If aktualisierenFormat1(bodenBeta, EingabeForm.DataGridView3.Item(6, SchichtNummer), SchichtNummer) = False Then
                            ' Language switch for a failed β under code 2. A failure here concerns
                            ' the default of 0.21 that was just stored, not any value entered
                            ' earlier.
                            If _Sprache = True Then
                                ' German β message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else
                                ' English β message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        ' Code 2 passes the friction limit to column 7 unchanged. Only β gets a
                        ' default in this branch.
                        If aktualisierenFormat1(bodenfriction_lim, EingabeForm.DataGridView3.Item(7, SchichtNummer), SchichtNummer) = False Then
                            ' Language switch for the code 2 friction limit failure.
                            If _Sprache = True Then
                                ' German friction limit message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else
                                ' English friction limit message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        ' Code 2 passes Nq to column 8. No default is computed for it, unlike β.
                        If aktualisierenFormat1(bodenNq, EingabeForm.DataGridView3.Item(8, SchichtNummer), SchichtNummer) = False Then
                            ' Language switch for the code 2 Nq failure.
                            If _Sprache = True Then
                                ' German Nq message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else
                                ' English Nq message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        ' Code 2 passes the end bearing limit to column 9 as stored.
                        If aktualisierenFormat1(bodenQb_lim, EingabeForm.DataGridView3.Item(9, SchichtNummer), SchichtNummer) = False Then
                            ' Language switch for the code 2 end bearing failure.
                            If _Sprache = True Then
                                ' German end bearing message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else
                                ' English end bearing message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If

                        ' Code 2 passes the tension/compression factor to column 17.
                        If aktualisierenFormat1(bodenTenCom, EingabeForm.DataGridView3.Item(17, SchichtNummer), SchichtNummer) = False Then
                            ' Language switch for the code 2 column 17 failure.
                            If _Sprache = True Then
                                ' German tension/compression message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else
                                ' English tension/compression message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        ' Code 2 ends with column 18, making six aktualisierenFormat1 calls in
                        ' all, the same count as codes 1 and 3 to 6.
                        If aktualisierenFormat1(bodenInOut, EingabeForm.DataGridView3.Item(18, SchichtNummer), SchichtNummer) = False Then
                            ' Language switch for the code 2 inside/outside failure.
                            If _Sprache = True Then
                                ' German inside/outside message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else
                                ' English inside/outside message under code 2.
                                Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If

                    Else
                        ' This test is reached only for a code that is not NaN, 0, 1 or 2. The
                        ' Integer 3 is widened to Double, so only a stored 3.0 matches exactly. A
                        ' value such as 2.9999999 fails here and in every later test.
                        If bodenAxialeMethode(SchichtNummer) = 3 Then
                            ' Same default rule as code 2 with 20°: 0.8 × tan 20° = 0.8 × 0.3640 =
                            ' 0.2912, stored as 0.29. It replaces any earlier β of the layer each
                            ' time this row is refreshed.
                            bodenBeta(SchichtNummer) = Math.Round(0.8 * Math.Tan(20 * Math.PI / 180), 2)
                            '//////////////////////////////////////////////////////////////////////////
                            '///                                                                    ///
                            '///                     BODEN-METHODE 3 :  Ber. Traglast nach Bustamante///
                            '///                                                                    ///
                            '/////////////////////////////////////////////////////////////////////////
                            If aktualisierenFormat1(bodenBeta, EingabeForm.DataGridView3.Item(6, SchichtNummer), SchichtNummer) = False Then
                                ' Code 3 passes column 6 the freshly stored 0.29, so the cell
                                ' shows the default even if the user typed another β before this
                                ' refresh.
                                If _Sprache = True Then
                                    ' Language switch for a failed β under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                Else
                                    ' English β message under code 3. The German text just above
                                    ' is identical to the one under codes 1, 2 and 4 to 6.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly loaded!", MsgBoxStyle.Critical)
                                End If
                            End If
                            ' Code 3 passes the friction limit to column 7 without a default.
                            If aktualisierenFormat1(bodenfriction_lim, EingabeForm.DataGridView3.Item(7, SchichtNummer), SchichtNummer) = False Then
                                ' Language switch for the code 3 friction limit failure.
                                If _Sprache = True Then
                                    ' German friction limit message under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                Else
                                    ' English friction limit message under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly loaded!", MsgBoxStyle.Critical)
                                End If
                            End If
                            ' Code 3 passes Nq to column 8 as stored.
                            If aktualisierenFormat1(bodenNq, EingabeForm.DataGridView3.Item(8, SchichtNummer), SchichtNummer) = False Then
                                ' Language switch for the code 3 Nq failure.
                                If _Sprache = True Then
                                    ' German Nq message under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                Else
                                    ' English Nq message under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly loaded!", MsgBoxStyle.Critical)
                                End If
                            End If
                            ' Code 3 passes the end bearing limit to column 9 as stored.
                            If aktualisierenFormat1(bodenQb_lim, EingabeForm.DataGridView3.Item(9, SchichtNummer), SchichtNummer) = False Then
                                ' Language switch for the code 3 end bearing failure.
                                If _Sprache = True Then
                                    ' German end bearing message under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                Else
                                    ' English end bearing message under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly loaded!", MsgBoxStyle.Critical)
                                End If
                            End If

                            ' Code 3 passes the tension/compression factor to column 17.
                            If aktualisierenFormat1(bodenTenCom, EingabeForm.DataGridView3.Item(17, SchichtNummer), SchichtNummer) = False Then
                                ' Language switch for the code 3 column 17 failure.
                                If _Sprache = True Then
                                    ' German tension/compression message under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                Else
                                    ' English tension/compression message under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly loaded!", MsgBoxStyle.Critical)
                                End If
                            End If
                            ' Code 3 ends with column 18.
                            If aktualisierenFormat1(bodenInOut, EingabeForm.DataGridView3.Item(18, SchichtNummer), SchichtNummer) = False Then
                                ' Language switch for the code 3 inside/outside failure.
                                If _Sprache = True Then
                                    ' German inside/outside message under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                Else
                                    ' English inside/outside message under code 3.
                                    Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly loaded!", MsgBoxStyle.Critical)
                                End If
                            End If
                        Else
                            ' Reached only when the code is none of NaN and 0 to 3. Each test in
                            ' the chain reads bodenAxialeMethode(SchichtNummer) again, so a code 4
                            ' layer is compared five times before it enters this branch.
                            If bodenAxialeMethode(SchichtNummer) = 4 Then
                                ' Same default rule with 25°: 0.8 × 0.4663 = 0.3730, stored as
                                ' 0.37.
                                bodenBeta(SchichtNummer) = Math.Round(0.8 * Math.Tan(25 * Math.PI / 180), 2)
                                '//////////////////////////////////////////////////////////////////////////
                                '///                                                                    ///
                                '///                     BODEN-METHODE 4 :  Ber. Traglast nach Bustamante///
                                '///                                                                    ///
                                '/////////////////////////////////////////////////////////////////////////
                                If aktualisierenFormat1(bodenBeta, EingabeForm.DataGridView3.Item(6, SchichtNummer), SchichtNummer) = False Then
                                    ' Code 4 hands column 6 the 0.37 just stored. Refreshing the
                                    ' row again yields the same 0.37, because the assignment
                                    ' repeats on every call.
                                    If _Sprache = True Then
                                        ' German β message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                    Else
                                        ' English β message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly loaded!", MsgBoxStyle.Critical)
                                    End If
                                End If
                                ' Code 4 passes the friction limit to column 7 as stored.
                                If aktualisierenFormat1(bodenfriction_lim, EingabeForm.DataGridView3.Item(7, SchichtNummer), SchichtNummer) = False Then
                                    ' Language switch for the code 4 friction limit failure.
                                    If _Sprache = True Then
                                        ' German friction limit message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                    Else
                                        ' English friction limit message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly loaded!", MsgBoxStyle.Critical)
                                    End If
                                End If
                                ' Code 4 passes Nq to column 8 as stored.
                                If aktualisierenFormat1(bodenNq, EingabeForm.DataGridView3.Item(8, SchichtNummer), SchichtNummer) = False Then
                                    ' Language switch for the code 4 Nq failure.
                                    If _Sprache = True Then
                                        ' German Nq message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                    Else
                                        ' English Nq message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly loaded!", MsgBoxStyle.Critical)
                                    End If
                                End If
                                ' Code 4 passes the end bearing limit to column 9 as stored.
                                If aktualisierenFormat1(bodenQb_lim, EingabeForm.DataGridView3.Item(9, SchichtNummer), SchichtNummer) = False Then
                                    ' Language switch for the code 4 end bearing failure.
                                    If _Sprache = True Then
                                        ' German end bearing message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                    Else
                                        ' English end bearing message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly loaded!", MsgBoxStyle.Critical)
                                    End If
                                End If

                                ' Code 4 passes the tension/compression factor to column 17.
                                If aktualisierenFormat1(bodenTenCom, EingabeForm.DataGridView3.Item(17, SchichtNummer), SchichtNummer) = False Then
                                    ' Language switch for the code 4 column 17 failure.
                                    If _Sprache = True Then
                                        ' German tension/compression message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                    Else
                                        ' English tension/compression message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly loaded!", MsgBoxStyle.Critical)
                                    End If
                                End If
                                ' Code 4 ends with column 18.
                                If aktualisierenFormat1(bodenInOut, EingabeForm.DataGridView3.Item(18, SchichtNummer), SchichtNummer) = False Then
                                    ' Language switch for the code 4 inside/outside failure.
                                    If _Sprache = True Then
                                        ' German inside/outside message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                    Else
                                        ' English inside/outside message under code 4.
                                        Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly loaded!", MsgBoxStyle.Critical)
                                    End If
                                End If
                            Else
                                ' Reached only when the code is none of NaN and 0 to 4. Only an
                                ' exact 5.0 enters the 30° branch.
                                If bodenAxialeMethode(SchichtNummer) = 5 Then
                                    ' Same default rule with 30°: 0.8 × 0.5774 = 0.4619, stored as
                                    ' 0.46.
                                    bodenBeta(SchichtNummer) = Math.Round(0.8 * Math.Tan(30 * Math.PI / 180), 2)
                                    '//////////////////////////////////////////////////////////////////////////
                                    '///                                                                    ///
                                    '///                     BODEN-METHODE 5 :  Ber. Traglast nach Bustamante///
                                    '///                                                                    ///
                                    '/////////////////////////////////////////////////////////////////////////
                                    If aktualisierenFormat1(bodenBeta, EingabeForm.DataGridView3.Item(6, SchichtNummer), SchichtNummer) = False Then
                                        ' Code 5 hands column 6 the 0.46 just stored in bodenBeta.
                                        If _Sprache = True Then
                                            ' German β message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                        Else
                                            ' English β message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly loaded!", MsgBoxStyle.Critical)
                                        End If
                                    End If
                                    ' Code 5 passes the friction limit to column 7 as stored.
                                    If aktualisierenFormat1(bodenfriction_lim, EingabeForm.DataGridView3.Item(7, SchichtNummer), SchichtNummer) = False Then
                                        ' Language switch for the code 5 friction limit failure.
                                        If _Sprache = True Then
                                            ' German friction limit message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                        Else
                                            ' English friction limit message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly loaded!", MsgBoxStyle.Critical)
                                        End If
                                    End If
                                    ' Code 5 passes Nq to column 8 as stored.
                                    If aktualisierenFormat1(bodenNq, EingabeForm.DataGridView3.Item(8, SchichtNummer), SchichtNummer) = False Then
                                        ' Language switch for the code 5 Nq failure.
                                        If _Sprache = True Then
                                            ' German Nq message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                        Else
                                            ' English Nq message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly loaded!", MsgBoxStyle.Critical)
                                        End If
                                    End If
                                    ' Code 5 passes the end bearing limit to column 9 as stored.
                                    If aktualisierenFormat1(bodenQb_lim, EingabeForm.DataGridView3.Item(9, SchichtNummer), SchichtNummer) = False Then
                                        ' Language switch for the code 5 end bearing failure.
                                        If _Sprache = True Then
                                            ' German end bearing message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                        Else
                                            ' English end bearing message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly loaded!", MsgBoxStyle.Critical)
                                        End If
                                    End If

                                    ' Code 5 passes the tension/compression factor to column 17.
                                    If aktualisierenFormat1(bodenTenCom, EingabeForm.DataGridView3.Item(17, SchichtNummer), SchichtNummer) = False Then
                                        ' Language switch for the code 5 column 17 failure.
                                        If _Sprache = True Then
                                            ' German tension/compression message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                        Else
                                            ' English tension/compression message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly loaded!", MsgBoxStyle.Critical)
                                        End If
                                    End If
                                    ' Code 5 ends with column 18.
                                    If aktualisierenFormat1(bodenInOut, EingabeForm.DataGridView3.Item(18, SchichtNummer), SchichtNummer) = False Then
                                        ' Language switch for the code 5 inside/outside failure.
                                        If _Sprache = True Then
                                            ' German inside/outside message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                        Else
                                            ' English inside/outside message under code 5.
                                            Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly loaded!", MsgBoxStyle.Critical)
                                        End If
                                    End If
                                Else
                                    ' Reached only when the code is none of NaN and 0 to 5. This
                                    ' is the last branch that assigns a β default. Codes 7 to 13
                                    ' leave bodenBeta untouched.
                                    If bodenAxialeMethode(SchichtNummer) = 6 Then
                                        ' Same default rule with 35°: 0.8 × 0.7002 = 0.5602,
                                        ' stored as 0.56. Math.Round with a digit count rounds
                                        ' halves to even by default. None of the five products
                                        ' lies on a midpoint, but a new angle could, so a result
                                        ' such as 0.125 would become 0.12 and not 0.13.
                                        bodenBeta(SchichtNummer) = Math.Round(0.8 * Math.Tan(35 * Math.PI / 180), 2)
                                        '//////////////////////////////////////////////////////////////////////////
                                        '///                                                                    ///
                                        '///                     BODEN-METHODE 6 :  Ber. Traglast nach Bustamante///
                                        '///                                                                    ///
                                        '/////////////////////////////////////////////////////////////////////////
                                        If aktualisierenFormat1(bodenBeta, EingabeForm.DataGridView3.Item(6, SchichtNummer), SchichtNummer) = False Then
                                            ' Code 6 hands column 6 the 0.56 just stored. It is
                                            ' the largest of the five defaults, since tan rises
                                            ' with the angle from 15° to 35°.
                                            If _Sprache = True Then
                                                ' German β message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                            Else
                                                ' English β message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly loaded!", MsgBoxStyle.Critical)
                                            End If
                                        End If
                                        ' Code 6 passes the friction limit to column 7 as stored.
                                        If aktualisierenFormat1(bodenfriction_lim, EingabeForm.DataGridView3.Item(7, SchichtNummer), SchichtNummer) = False Then
                                            ' Language switch for the code 6 friction limit
                                            ' failure.
                                            If _Sprache = True Then
                                                ' German friction limit message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                            Else
                                                ' English friction limit message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly loaded!", MsgBoxStyle.Critical)
                                            End If
                                        End If
                                        ' Code 6 passes Nq to column 8 as stored.
                                        If aktualisierenFormat1(bodenNq, EingabeForm.DataGridView3.Item(8, SchichtNummer), SchichtNummer) = False Then
                                            ' Language switch for the code 6 Nq failure.
                                            If _Sprache = True Then
                                                ' German Nq message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                            Else
                                                ' English Nq message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly loaded!", MsgBoxStyle.Critical)
                                            End If
                                        End If
                                        ' Code 6 passes the end bearing limit to column 9 as
                                        ' stored.
                                        If aktualisierenFormat1(bodenQb_lim, EingabeForm.DataGridView3.Item(9, SchichtNummer), SchichtNummer) = False Then
                                            ' Language switch for the code 6 end bearing failure.
                                            If _Sprache = True Then
                                                ' German end bearing message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                            Else
                                                ' English end bearing message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly loaded!", MsgBoxStyle.Critical)
                                            End If
                                        End If

                                        ' Code 6 passes the tension/compression factor to column
                                        ' 17.
                                        If aktualisierenFormat1(bodenTenCom, EingabeForm.DataGridView3.Item(17, SchichtNummer), SchichtNummer) = False Then
                                            ' Language switch for the code 6 column 17 failure.
                                            If _Sprache = True Then
                                                ' German tension/compression message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                            Else
                                                ' English tension/compression message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly loaded!", MsgBoxStyle.Critical)
                                            End If
                                        End If
                                        ' Code 6 ends with column 18, the last of the six
                                        ' β-default branches.
                                        If aktualisierenFormat1(bodenInOut, EingabeForm.DataGridView3.Item(18, SchichtNummer), SchichtNummer) = False Then
                                            ' Language switch for the code 6 inside/outside
                                            ' failure.
                                            If _Sprache = True Then
                                                ' German inside/outside message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                            Else
                                                ' English inside/outside message under code 6.
                                                Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly loaded!", MsgBoxStyle.Critical)
                                            End If
                                        End If
                                    Else
                                        ' Codes 7, 8 and 9 load the two cone tip values and the
                                        ' interface friction angle (10 to 12) and nothing else. No
                                        ' reduction factor is passed for them.
                                        If bodenAxialeMethode(SchichtNummer) = 7 Then
                                            '//////////////////////////////////////////////////////////////////////////
                                            '///                                                                    ///
                                            '///                     BODEN-METHODE 7 :  Ber. Traglast nach Meyerhof und Nogami///
                                            '///                                                                    ///
                                            '/////////////////////////////////////////////////////////////////////////
                                            If aktualisierenFormat1(bodenqcOben, EingabeForm.DataGridView3.Item(10, SchichtNummer), SchichtNummer) = False Then
                                                ' Language switch for the code 7 top cone tip
                                                ' failure. Code 7 makes three calls: columns 10, 11
                                                ' and 12.
                                                If _Sprache = True Then
                                                    ' German top cone tip message under code 7.
                                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                Else
                                                    ' English top cone tip message under code 7.
                                                    Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                End If
                                            End If
                                            ' Code 7 passes the bottom cone tip to column 11.
                                            If aktualisierenFormat1(bodenqcUnten, EingabeForm.DataGridView3.Item(11, SchichtNummer), SchichtNummer) = False Then
                                                ' Language switch for the code 7 bottom cone tip
                                                ' failure.
                                                If _Sprache = True Then
                                                    ' German bottom cone tip message under code 7.
                                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                Else
                                                    ' English bottom cone tip message under code 7.
                                                    Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                End If
                                            End If
                                            ' Code 7 passes the interface friction angle to column
                                            ' 12, its last call. A layer switched here from codes
                                            ' 1 to 6 keeps the β default it had, since this branch
                                            ' neither writes bodenBeta nor refreshes column 6.
                                            If aktualisierenFormat1(bodenDelta, EingabeForm.DataGridView3.Item(12, SchichtNummer), SchichtNummer) = False Then
                                                ' Language switch for the code 7 interface angle
                                                ' failure.
                                                If _Sprache = True Then
                                                    ' German interface angle message under code 7.
                                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der kritische Wandreibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                Else
                                                    ' English interface angle message under code 7.
                                                    Call Output.AnalyseBeschreibung(EingabeForm, "The critical-state angle of interface friction was not correctly loaded!", MsgBoxStyle.Critical)
                                                End If
                                            End If

                                        Else
                                            ' Reached only when the code is none of NaN and 0 to
                                            ' 7. Code 8 loads the same three columns as code 7, in
                                            ' the same order.
                                            If bodenAxialeMethode(SchichtNummer) = 8 Then
                                                '//////////////////////////////////////////////////////////////////////////
                                                '///                                                                    ///
                                                '///                     BODEN-METHODE 8 :  Ber. Traglast nach Robertson///
                                                '///                                                                    ///
                                                '/////////////////////////////////////////////////////////////////////////
                                                If aktualisierenFormat1(bodenqcOben, EingabeForm.DataGridView3.Item(10, SchichtNummer), SchichtNummer) = False Then
                                                    ' Language switch for the code 8 top cone tip
                                                    ' failure.
                                                    If _Sprache = True Then
                                                        ' German top cone tip message under code 8.
                                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                    Else
                                                        ' English top cone tip message under code 8.
                                                        Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                    End If
                                                End If
                                                ' Code 8 passes the bottom cone tip to column 11.
                                                If aktualisierenFormat1(bodenqcUnten, EingabeForm.DataGridView3.Item(11, SchichtNummer), SchichtNummer) = False Then
                                                    ' Language switch for the code 8 bottom cone tip
                                                    ' failure.
                                                    If _Sprache = True Then
                                                        ' German bottom cone tip message under code 8.
                                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                    Else
                                                        ' English bottom cone tip message under code 8.
                                                        Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                    End If
                                                End If
                                                ' Code 8 passes the interface friction angle to
                                                ' column 12.
                                                If aktualisierenFormat1(bodenDelta, EingabeForm.DataGridView3.Item(12, SchichtNummer), SchichtNummer) = False Then
                                                    ' Language switch for the code 8 interface angle
                                                    ' failure.
                                                    If _Sprache = True Then
                                                        ' German interface angle message under code 8.
                                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der kritische Wandreibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                    Else
                                                        ' English interface angle message under code 8.
                                                        Call Output.AnalyseBeschreibung(EingabeForm, "The critical-state angle of interface friction was not correctly loaded!", MsgBoxStyle.Critical)
                                                    End If
                                                End If
                                            Else
                                                ' Code 9 has no banner. It loads the same three
                                                ' columns as codes 7 and 8.
                                                If bodenAxialeMethode(SchichtNummer) = 9 Then
                                                    ' Code 9 starts with the top cone tip in column 10,
                                                    ' just as codes 7 and 8 do.
                                                    If aktualisierenFormat1(bodenqcOben, EingabeForm.DataGridView3.Item(10, SchichtNummer), SchichtNummer) = False Then
                                                        ' Language switch for the code 9 top cone tip
                                                        ' failure.
                                                        If _Sprache = True Then
                                                            ' German top cone tip message under code 9.
                                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                        Else
                                                            ' English top cone tip message under code 9.
                                                            Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                        End If
                                                    End If
                                                    ' Code 9 passes the bottom cone tip to column 11.
                                                    If aktualisierenFormat1(bodenqcUnten, EingabeForm.DataGridView3.Item(11, SchichtNummer), SchichtNummer) = False Then
                                                        ' Language switch for the code 9 bottom cone tip
                                                        ' failure.
                                                        If _Sprache = True Then
                                                            ' German bottom cone tip message under code 9.
                                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                        Else
                                                            ' English bottom cone tip message under code 9.
                                                            Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                        End If
                                                    End If
                                                    ' Code 9 passes the interface friction angle to
                                                    ' column 12, its third and last call.
                                                    If aktualisierenFormat1(bodenDelta, EingabeForm.DataGridView3.Item(12, SchichtNummer), SchichtNummer) = False Then
                                                        ' Language switch for the code 9 interface angle
                                                        ' failure.
                                                        If _Sprache = True Then
                                                            ' German interface angle message under code 9.
                                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der kritische Wandreibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                        Else
                                                            ' English interface angle message under code 9.
                                                            Call Output.AnalyseBeschreibung(EingabeForm, "The critical-state angle of interface friction was not correctly loaded!", MsgBoxStyle.Critical)
                                                        End If
                                                    End If
                                                Else
                                                    ' Codes 10 and 11 load only the two cone tip values.
                                                    ' Column 12 is left as it was.
                                                    If bodenAxialeMethode(SchichtNummer) = 10 Then
                                                        ' Code 10 passes the top cone tip to column 10. A
                                                        ' layer switched from code 7, 8 or 9 keeps its old
                                                        ' interface angle in column 12.
                                                        If aktualisierenFormat1(bodenqcOben, EingabeForm.DataGridView3.Item(10, SchichtNummer), SchichtNummer) = False Then
                                                            ' Language switch for the code 10 top cone tip
                                                            ' failure.
                                                            If _Sprache = True Then
                                                                ' German top cone tip message under code 10.
                                                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                            Else
                                                                ' English top cone tip message under code 10.
                                                                Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                            End If
                                                        End If
                                                        ' Code 10 passes the bottom cone tip to column 11,
                                                        ' its second and last call.
                                                        If aktualisierenFormat1(bodenqcUnten, EingabeForm.DataGridView3.Item(11, SchichtNummer), SchichtNummer) = False Then
                                                            ' Language switch for the code 10 bottom cone tip
                                                            ' failure.
                                                            If _Sprache = True Then
                                                                ' German bottom cone tip message under code 10.
                                                                Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                            Else
                                                                ' English bottom cone tip message under code 10.
                                                                Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                            End If
                                                        End If

                                                    Else
                                                        ' Reached only when the code is none of NaN and 0 to
                                                        ' 10. Code 11 makes the same two calls as code 10,
                                                        ' in the same order.
                                                        If bodenAxialeMethode(SchichtNummer) = 11 Then
                                                            ' Code 11 passes the top cone tip to column 10.
                                                            If aktualisierenFormat1(bodenqcOben, EingabeForm.DataGridView3.Item(10, SchichtNummer), SchichtNummer) = False Then
                                                                ' Language switch for the code 11 top cone tip
                                                                ' failure.
                                                                If _Sprache = True Then
                                                                    ' German top cone tip message under code 11.
                                                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                                Else
                                                                    ' English top cone tip message under code 11.
                                                                    Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                                End If
                                                            End If
                                                            ' Code 11 passes the bottom cone tip to column 11,
                                                            ' its last call.
                                                            If aktualisierenFormat1(bodenqcUnten, EingabeForm.DataGridView3.Item(11, SchichtNummer), SchichtNummer) = False Then
                                                                ' Language switch for the code 11 bottom cone tip
                                                                ' failure.
                                                                If _Sprache = True Then
                                                                    ' German bottom cone tip message under code 11.
                                                                    Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                                Else
                                                                    ' English bottom cone tip message under code 11.
                                                                    Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                                End If
                                                            End If

                                                        Else
                                                            ' Code 12 is the only code that loads the two
                                                            ' reduction factors alone, with no other soil
                                                            ' parameter.
                                                            If bodenAxialeMethode(SchichtNummer) = 12 Then
                                                                ' Code 12 passes the tension/compression factor to
                                                                ' column 17, the first of its two calls. It makes no
                                                                ' call for columns 6 to 12, 15 or 16.
                                                                If aktualisierenFormat1(bodenTenCom, EingabeForm.DataGridView3.Item(17, SchichtNummer), SchichtNummer) = False Then
                                                                    ' Language switch for the code 12 column 17 failure.
                                                                    If _Sprache = True Then
                                                                        ' German tension/compression message under code 12.
                                                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                                    Else
                                                                        ' English tension/compression message under code 12.
                                                                        Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly loaded!", MsgBoxStyle.Critical)
                                                                    End If
                                                                End If
                                                                ' Code 12 passes the inside/outside factor to column
                                                                ' 18, its last call.
                                                                If aktualisierenFormat1(bodenInOut, EingabeForm.DataGridView3.Item(18, SchichtNummer), SchichtNummer) = False Then
                                                                    ' Language switch for the code 12 inside/outside
                                                                    ' failure.
                                                                    If _Sprache = True Then
                                                                        ' German inside/outside message under code 12.
                                                                        Call Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                                    Else
                                                                        ' English inside/outside message under code 12.
                                                                        Call Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly loaded!", MsgBoxStyle.Critical)
                                                                    End If
                                                                End If

                                                            Else
                                                                ' Code 13 is the only method code that loads OCR and
                                                                ' bodenSen (columns 15 and 16). Apart from it, only
                                                                ' the no-method branch touches those columns. Codes
                                                                ' above 13, negative codes and fractional ones such
                                                                ' as 2.5 fall through every test. Their row gets
                                                                ' only its number in column 0 and no message.
                                                                If bodenAxialeMethode(SchichtNummer) = 13 Then
                                                                    ' Code 13 begins with the same three calls as codes
                                                                    ' 7 to 9 (columns 10, 11 and 12), then adds columns
                                                                    ' 15 and 16, five calls in all.
                                                                    If aktualisierenFormat1(bodenqcOben, EingabeForm.DataGridView3.Item(10, SchichtNummer), SchichtNummer) = False Then
                                                                        ' Language switch for the code 13 top cone tip
                                                                        ' failure.
                                                                        If _Sprache = True Then
                                                                            ' German top cone tip message under code 13.
                                                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' English top cone tip message under code 13.
                                                                            Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                                        End If
                                                                    End If
                                                                    ' Code 13 passes the bottom cone tip to column 11.
                                                                    If aktualisierenFormat1(bodenqcUnten, EingabeForm.DataGridView3.Item(11, SchichtNummer), SchichtNummer) = False Then
                                                                        ' Language switch for the code 13 bottom cone tip
                                                                        ' failure.
                                                                        If _Sprache = True Then
                                                                            ' German bottom cone tip message under code 13.
                                                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' English bottom cone tip message under code 13.
                                                                            Call Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly loaded!", MsgBoxStyle.Critical)
                                                                        End If
                                                                    End If
                                                                    ' Code 13 passes the interface friction angle to
                                                                    ' column 12, like codes 7, 8 and 9.
                                                                    If aktualisierenFormat1(bodenDelta, EingabeForm.DataGridView3.Item(12, SchichtNummer), SchichtNummer) = False Then
                                                                        ' Language switch for the code 13 interface angle
                                                                        ' failure.
                                                                        If _Sprache = True Then
                                                                            ' German interface angle message under code 13.
                                                                            Call Output.AnalyseBeschreibung(EingabeForm, "Der kritische Wandreibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' English interface angle message under code 13.
                                                                            Call Output.AnalyseBeschreibung(EingabeForm, "The critical-state angle of interface friction was not correctly loaded!", MsgBoxStyle.Critical)
                                                                        End If
                                                                    End If
                                                                    ' OCR is loaded before bodenSen, the same order as
                                                                    ' in the no-method branch, so any failure messages
                                                                    ' appear in the same sequence.
                                                                    If aktualisierenFormat1(bodenOCR, EingabeForm.DataGridView3.Item(15, SchichtNummer), SchichtNummer) = False Then
                                                                        ' Language switch for the code 13 OCR failure. Code
                                                                        ' 13 passes no reduction factor, so columns 17 and
                                                                        ' 18 keep whatever an earlier code wrote.
                                                                        If _Sprache = True Then
                                                                            ' German OCR message under code 13.
                                                                            Call Output.AnalyseBeschreibung(EingabeForm, "Die OCR-Überkonsolidierungsrate wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' English OCR message under code 13.
                                                                            Call Output.AnalyseBeschreibung(EingabeForm, "The over consolidation ratio OCR was not correctly loaded!", MsgBoxStyle.Critical)
                                                                        End If
                                                                    End If
                                                                    ' Code 13 ends with bodenSen in column 16. This is
                                                                    ' the deepest test in the chain, reached after
                                                                    ' fourteen failed comparisons of the stored code.
                                                                    If aktualisierenFormat1(bodenSen, EingabeForm.DataGridView3.Item(16, SchichtNummer), SchichtNummer) = False Then
                                                                        ' Language switch for the code 13 column 16 failure.
                                                                        If _Sprache = True Then
                                                                            ' German ΔIvy message under code 13.
                                                                            Call Output.AnalyseBeschreibung(EingabeForm, "Die ΔIvy-Parameter (Ton) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' English ΔIvy message under code 13, the final
                                                                            ' statement the method can reach.
                                                                            Call Output.AnalyseBeschreibung(EingabeForm, "The parameter ΔIvy (clay) was not correctly loaded!", MsgBoxStyle.Critical)
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Class
