Partial Public Class Bodenschicht

    ''' <summary>
    ''' Validates one soil-layer row on whichever input tab is showing. On TabPageINPUT2 it works on
    ''' DataGridView3 and uses the layer's axial method. On TabPageINPUT3 it works on DataGridView4
    ''' and uses the layer's lateral method. SchichtNummer is both the grid row index and the index
    ''' into the per-layer method values, so grid rows and layers must stay in the same order. A
    ''' checked cell that ueberpruefenFormat1 accepts is replaced by ueberpruefenFormat2 of its
    ''' text. A rejected cell gets its own critical message and is set to an empty string. Cells not
    ''' listed for the active method are left as entered. Nothing tells the caller whether any cell
    ''' failed.
    ''' </summary>
    Public Sub ueberpruefenBodenZeile(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Int32)
        ' Read once per call, so all messages from one call use the same language. True selects
        ' the German text, False the English text.
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Only option values 0 and 1 are handled in the lateral section. Any other value leaves
        ' the INPUT3 grid unchecked.
        Dim PYKurve As Int32 = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption
        ' Only the grid on the visible tab is touched. If neither input tab is selected, the call
        ' changes nothing.
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then
            ' NaN means no axial method is set for this layer. That case checks the widest set of
            ' columns (3, 4, 5, 13 and 14), so a row is validated even before a method is chosen.
            ' The method value is a Double, so the branches below test exact equality with whole
            ' numbers. A fractional value, or one outside 0 to 13, matches no branch and no cell
            ' is checked.
            If Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer)) Then
                ' EditedFormattedValue is the text the cell currently shows, including an edit not
                ' yet committed. The check therefore sees what the user just typed, not the
                ' previous Value. DataGridView.Item throws ArgumentOutOfRangeException if
                ' SchichtNummer is not a valid row index.
                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                    ' ueberpruefenFormat2 gets the same edited text that ueberpruefenFormat1 has
                    ' just accepted, and its result overwrites Value. It is never called on text
                    ' that ueberpruefenFormat1 rejected.
                    EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                Else
                    ' Sprache = True is the same test as Sprache alone: the German text is chosen
                    ' when the flag is True, and the English text in the Else part otherwise.
                    If Sprache = True Then
                        ' Every failing cell makes its own AnalyseBeschreibung call, so a row with
                        ' three bad cells produces three messages. They come in column order 3, 4,
                        ' 5, 13, 14. The message is issued before the cell is blanked.
                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                    Else
                        ' Both language branches pass MsgBoxStyle.Critical and the same form, so
                        ' only the wording of the report depends on the language flag.
                        AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                    End If
                    ' The rejected cell becomes an empty string, not Nothing, so code that later
                    ' reads Value must treat "" as missing input.
                    EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                End If
                ' Column 4 holds the effective unit weight. It is checked in every branch of both
                ' grids except lateral method 0.
                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                    ' Reached only when ueberpruefenFormat1 accepted column 4. The edited text is
                    ' read a second time here, and nothing between the check and this read touches
                    ' the cell, so ueberpruefenFormat2 works on the text that passed.
                    EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                Else
                    ' The result for column 3 has no effect here. Column 4 is judged only on its
                    ' own text, so a row with a rejected depth can still keep an accepted unit
                    ' weight.
                    If Sprache = True Then
                        ' The German unit-weight text is used when Sprache is True. The cell is
                        ' blanked only after this call returns.
                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                    Else
                        ' Apart from its wording, the English unit-weight report is the same as
                        ' the German one. Both are issued before column 4 is cleared.
                        AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                    End If
                    ' This method writes only to the grid cell and leaves PROJEKTNEW unchanged.
                    ' Whatever later reads column 4 of this row finds the empty string until the
                    ' user types again.
                    EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                End If
                ' Column 5 holds the friction angle. In the axial grid it is checked only when no
                ' method is set and for method 0.
                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(5, SchichtNummer).EditedFormattedValue)) Then
                    ' For example, if the layer in row 0 has no axial method yet and its
                    ' friction-angle cell shows text that ueberpruefenFormat1 accepts, that text
                    ' goes through ueberpruefenFormat2 and the result becomes the Value of row 0,
                    ' column 5.
                    EingabeForm.DataGridView3.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(5, SchichtNummer).EditedFormattedValue)
                Else
                    ' This is the third independent report in the NaN branch. A row that failed
                    ' columns 3 and 4 has already produced two messages before this one.
                    If Sprache = True Then
                        ' The German friction-angle text belongs to column 5. The lateral sections
                        ' reuse the same text for column 5 of DataGridView4.
                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                    Else
                        ' The English friction-angle text is selected when Sprache is False. The
                        ' choice comes from the flag read at the top of the method, not from the
                        ' grid.
                        AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                    End If
                    ' If a method that does not list column 5 is chosen later, such as axial
                    ' method 1, a friction angle blanked here stays empty, and later calls for
                    ' that method no longer look at it.
                    EingabeForm.DataGridView3.Item(5, SchichtNummer).Value = ""
                End If
                ' Columns 13 and 14 hold the undrained shear strength at the top and bottom of the
                ' layer. In the axial grid they are checked only when no method is set and for
                ' method 12.
                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(13, SchichtNummer).EditedFormattedValue)) Then
                    ' The top shear strength is checked here even though a layer may later get a
                    ' method that ignores it. Without a method, this branch validates every column
                    ' any axial method can require.
                    EingabeForm.DataGridView3.Item(13, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(13, SchichtNummer).EditedFormattedValue)
                Else
                    ' Failure of column 13 is reported separately from the earlier columns. The
                    ' messages for one row therefore come one after another, in the order the
                    ' columns are tested.
                    If Sprache = True Then
                        ' The German text names the top value, so the user can tell it apart from
                        ' the bottom-value message that may follow for column 14.
                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Oben!", MsgBoxStyle.Critical)
                    Else
                        ' The English top-strength message is passed as a literal, exactly as
                        ' written here, to AnalyseBeschreibung.
                        AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at top of soil layer!", MsgBoxStyle.Critical)
                    End If
                    ' Clearing column 13 does not affect column 14. The next check reads column
                    ' 14's own edited text.
                    EingabeForm.DataGridView3.Item(13, SchichtNummer).Value = ""
                End If
                ' The bottom shear strength is checked separately from the top value, so either
                ' one can be blanked while the other is kept.
                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(14, SchichtNummer).EditedFormattedValue)) Then
                    ' When the bottom strength passes, its Value is rewritten from the edited text
                    ' even if the top strength was just cleared. No check in this method compares
                    ' the two values.
                    EingabeForm.DataGridView3.Item(14, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(14, SchichtNummer).EditedFormattedValue)
                Else
                    ' This is the last possible report in the axial NaN branch. At most five
                    ' messages can come from one call here, one for each of columns 3, 4, 5, 13
                    ' and 14.
                    If Sprache = True Then
                        ' The German text names the bottom of the layer and matches column 14.
                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Unten!", MsgBoxStyle.Critical)
                    Else
                        ' The English bottom-strength text is chosen when the language flag is
                        ' False.
                        AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at bottom of soil layer!", MsgBoxStyle.Critical)
                    End If
                    ' This is the last step of the axial NaN branch. Control then reaches the
                    ' INPUT3 test, which is False because INPUT2 is showing, so the call ends.
                    EingabeForm.DataGridView3.Item(14, SchichtNummer).Value = ""
                End If
            Else
                ' Method 0 checks columns 3, 4 and 5. It is the only explicit axial method that
                ' also requires the friction angle.
                If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 0) Then
                    ' The method value is a Double compared with the integer literal 0, so 0.0
                    ' matches. Because NaN was handled above, this test runs only for a real
                    ' number.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                        ' For method 0 the depth cell is rewritten the same way as in the NaN
                        ' branch. Only the set of columns after it differs.
                        EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                    Else
                        ' This depth report for method 0 is issued before columns 4 and 5 are
                        ' looked at. A failing depth therefore always appears first in the
                        ' sequence of messages.
                        If Sprache = True Then
                            ' The German depth text is identical in every branch of both grids, so
                            ' the message does not show which method caused the check.
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                        Else
                            ' The English depth text is identical in every branch of both grids.
                            AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                        End If
                        ' After this blank, the next call for the row passes the empty text to
                        ' ueberpruefenFormat1 like any other text. Its answer decides whether the
                        ' depth message appears again.
                        EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                    End If
                    ' Method 0 checks column 4 whether or not column 3 passed. Each column has its
                    ' own If.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                        ' The accepted unit weight replaces the cell Value. For method 0 it is the
                        ' second of up to three rewrites in this row.
                        EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The German unit-weight report for method 0 has the same wording as for
                        ' every other axial method.
                        If Sprache = True Then
                            ' This German literal is shared by the unit-weight check of both
                            ' grids.
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                        Else
                            ' The English unit-weight text is selected when Sprache is False.
                            AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                        End If
                        ' Only the cell is cleared. The axial method value for the layer stays 0,
                        ' so the next call takes this branch again.
                        EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                    End If
                    ' For example, axial method 0 with column 5 rejected and columns 3 and 4
                    ' accepted yields one friction-angle message and an empty column 5, while the
                    ' other two cells receive ueberpruefenFormat2 of their text.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(5, SchichtNummer).EditedFormattedValue)) Then
                        ' The friction angle is the third and last column rewritten for method 0.
                        ' Columns 13 and 14 keep what was typed.
                        EingabeForm.DataGridView3.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(5, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The friction-angle report is the last one method 0 can produce, so this
                        ' branch gives at most three messages per call.
                        If Sprache = True Then
                            ' The German friction-angle wording is the same as in the NaN branch.
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                        Else
                            ' The English friction-angle wording is the same as in the NaN branch.
                            AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                        End If
                        ' After this, method 0 checks no more cells. The rest of the Else chain is
                        ' skipped, and the INPUT3 test fails because INPUT2 is showing.
                        EingabeForm.DataGridView3.Item(5, SchichtNummer).Value = ""
                    End If
                Else
                    ' Axial methods 1 to 11 each check only columns 3 and 4. Friction angle and
                    ' shear strength cells are left as entered.
                    If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 1) Then
                        ' Reached for a method value of exactly 1, after the NaN test and the test
                        ' for 0 both failed, which makes three reads of bodenAxialeMethode for
                        ' this row so far.
                        If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                            ' The depth cell is rewritten for method 1 exactly as for method 0.
                            EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                        Else
                            ' This German depth report for method 1 is the first of at most two
                            ' messages in this branch.
                            If Sprache = True Then
                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Else
                                ' The English depth text for method 1 is identical to the one used
                                ' by method 0.
                                AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            End If
                            ' Blanking column 3 does not stop the unit-weight check that follows.
                            EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                        End If
                        ' The unit weight is the second and last column method 1 reads from the
                        ' row.
                        If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                            ' Only columns 3 and 4 are rewritten for method 1. Cells 5, 13 and 14
                            ' keep their Value unchanged.
                            EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                        Else
                            ' A unit-weight failure for method 1 produces its own report, even
                            ' after a depth failure.
                            If Sprache = True Then
                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                            Else
                                ' The English unit-weight text is used when Sprache is False.
                                AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                            End If
                            ' Column 5 of this row is left as entered, even if it holds text that
                            ' ueberpruefenFormat1 would reject, because method 1 does not check
                            ' it.
                            EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                        End If
                    Else
                        ' Method 2 uses the same columns as method 1: depth and unit weight.
                        If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 2) Then
                            ' For example, a layer with value 2.0 fails the NaN, 0 and 1 tests and
                            ' arrives here. A value of 2.5 fails this test as well, runs through
                            ' the rest of the chain without a match, and no cell is checked.
                            If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                ' For method 2 the depth is rewritten from its edited text.
                                ' Nothing here relates it to other rows' depths.
                                EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                            Else
                                ' The German depth report for method 2 cannot be told apart from
                                ' that of any other method.
                                If Sprache = True Then
                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Else
                                    ' The English depth wording is the same for method 2 as
                                    ' elsewhere.
                                    AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                End If
                                ' Clearing the depth cell here leaves the axial method value of
                                ' the layer untouched.
                                EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                            End If
                            ' Method 2 reaches the unit-weight check regardless of the depth
                            ' result above.
                            If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                ' This accepted unit weight for method 2 is the last rewrite in
                                ' its branch.
                                EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                            Else
                                If Sprache = True Then
                                    ' The German unit-weight report for method 2 is at most the
                                    ' second message of the call.
                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                Else
                                    ' The English unit-weight text is selected when the flag is
                                    ' False.
                                    AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                End If
                                ' After method 2 clears column 4, the method returns with at most
                                ' two messages issued.
                                EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                            End If
                        Else
                            ' Method 3: depth and unit weight only.
                            If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 3) Then
                                ' Method 3 is reached after five comparisons: NaN, then 0, 1 and
                                ' 2, then 3 itself. Each comparison reads
                                ' bodenAxialeMethode(SchichtNummer) again.
                                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                    ' For method 3 the depth cell gets the output of
                                    ' ueberpruefenFormat2, as it does in every other branch.
                                    EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                Else
                                    If Sprache = True Then
                                        ' The German depth report for method 3 is issued before
                                        ' the cell is cleared.
                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                    Else
                                        ' The English depth text for method 3 comes from the same
                                        ' literal as in every other branch.
                                        AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                    End If
                                    ' An empty depth stays in the grid for method 3 until the user
                                    ' types a new value.
                                    EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                End If
                                ' The unit weight for method 3 is checked even if the depth just
                                ' failed.
                                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                    ' For method 3 the accepted unit weight is rewritten here. The
                                    ' friction angle is not looked at.
                                    EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                Else
                                    If Sprache = True Then
                                        ' The German unit-weight report for method 3.
                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                    Else
                                        ' The English unit-weight report for method 3.
                                        AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                    End If
                                    ' With this the method 3 branch is finished. Columns 5, 13 and
                                    ' 14 were not read at all.
                                    EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                                End If
                            Else
                                ' Method 4: depth and unit weight only.
                                If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 4) Then
                                    ' Method 4 takes the sixth comparison of the chain. Its column
                                    ' set, 3 and 4, is the same as that of methods 1 to 3.
                                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                        ' The accepted depth for method 4 is written back through
                                        ' ueberpruefenFormat2.
                                        EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                    Else
                                        ' A rejected depth for method 4 gives the first report of
                                        ' the call. It is chosen in German or English by Sprache.
                                        If Sprache = True Then
                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                        Else
                                            ' This English literal for the depth is shared by all
                                            ' branches.
                                            AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                        End If
                                        ' The depth cell is cleared here for method 4, and the
                                        ' unit-weight check still follows.
                                        EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                    End If
                                    ' For method 4 the unit weight is read from the edited text of
                                    ' column 4, not from its committed Value.
                                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                        ' Only columns 3 and 4 are rewritten for method 4.
                                        EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                    Else
                                        If Sprache = True Then
                                            ' The German unit-weight report for method 4.
                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                        Else
                                            ' The English unit-weight report for method 4.
                                            AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                        End If
                                        ' After this blank the method 4 branch ends. At most two
                                        ' messages come from it.
                                        EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                                    End If
                                Else
                                    ' Method 5: depth and unit weight only.
                                    If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 5) Then
                                        ' For example, for a layer in row 3 with method 5, the
                                        ' tests against 0 to 4 fail and this branch checks row 3,
                                        ' columns 3 and 4 of DataGridView3.
                                        If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                            ' For method 5 the accepted depth replaces Value with
                                            ' the output of ueberpruefenFormat2.
                                            EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                        Else
                                            If Sprache = True Then
                                                ' The German depth report for method 5.
                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                            Else
                                                ' The English depth report for method 5.
                                                AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                            End If
                                            ' The empty string written here is what a later reader
                                            ' of this cell finds for method 5 until new input
                                            ' arrives.
                                            EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                        End If
                                        ' For method 5 the unit weight is validated independently
                                        ' of the depth.
                                        If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                            ' This is the accepted unit weight for method 5 and
                                            ' the final rewrite in this branch.
                                            EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                        Else
                                            If Sprache = True Then
                                                ' The German unit-weight report for method 5.
                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                            Else
                                                ' The English unit-weight report for method 5.
                                                AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                            End If
                                            ' Once column 4 is cleared for method 5, no further
                                            ' cell in the row is examined.
                                            EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                                        End If
                                    Else
                                        ' Method 6: depth and unit weight only.
                                        If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 6) Then
                                            ' Method 6 is reached only after the value has failed
                                            ' seven earlier comparisons: NaN and 0 to 5.
                                            If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                ' For method 6 the accepted depth is rewritten from
                                                ' its edited text.
                                                EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                            Else
                                                ' This is the first possible report for method 6,
                                                ' covering the depth.
                                                If Sprache = True Then
                                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                Else
                                                    ' This English depth literal is identical across
                                                    ' branches.
                                                    AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                End If
                                                ' Clearing column 3 under method 6 leaves column 4
                                                ' to be checked next.
                                                EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                            End If
                                            ' The unit-weight check for method 6 does not depend
                                            ' on the depth result.
                                            If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                ' For method 6 the accepted unit weight is written
                                                ' back. Columns 5, 13 and 14 are not touched.
                                                EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                            Else
                                                If Sprache = True Then
                                                    ' The German unit-weight report for method 6.
                                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                Else
                                                    ' The English unit-weight report for method 6.
                                                    AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                End If
                                                ' This blank ends the method 6 branch, with at most
                                                ' two messages.
                                                EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                                            End If
                                        Else
                                            ' Method 7: depth and unit weight only.
                                            If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 7) Then
                                                ' Method 7 needs nine comparisons to reach this
                                                ' point: NaN, 0 to 6, then 7.
                                                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                    ' The depth accepted under method 7 is written back
                                                    ' through ueberpruefenFormat2.
                                                    EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                                Else
                                                    ' The German depth report for method 7.
                                                    If Sprache = True Then
                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                    Else
                                                        ' The English depth report for method 7.
                                                        AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                    End If
                                                    ' For method 7 the depth cell is cleared here, after
                                                    ' its report was issued.
                                                    EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                                End If
                                                ' For method 7 the unit weight is checked after the
                                                ' depth, whichever way that check went.
                                                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                    ' This is the accepted unit weight for method 7, the
                                                    ' last rewrite in this branch.
                                                    EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                                Else
                                                    If Sprache = True Then
                                                        ' The German unit-weight report for method 7.
                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                    Else
                                                        ' The English unit-weight report for method 7.
                                                        AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                    End If
                                                    ' The method 7 branch ends here.
                                                    EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                                                End If
                                            Else
                                                ' Method 8: depth and unit weight only.
                                                If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 8) Then
                                                    ' For example, a method value of 8 skips the
                                                    ' branches for 0 to 7 and checks only depth and unit
                                                    ' weight. A friction angle typed in column 5 for
                                                    ' this layer is kept as it is.
                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                        ' The accepted depth for method 8 is rewritten.
                                                        EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                                    Else
                                                        ' The German depth report for method 8.
                                                        If Sprache = True Then
                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                        Else
                                                            ' The English depth report for method 8.
                                                            AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                        End If
                                                        ' The depth cell is cleared under method 8. The
                                                        ' unit-weight check still runs.
                                                        EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                                    End If
                                                    ' For method 8 the unit weight is read from the
                                                    ' edited text of column 4.
                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                        ' This is the accepted unit weight for method 8 and
                                                        ' the final rewrite of its branch.
                                                        EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                                    Else
                                                        If Sprache = True Then
                                                            ' The German unit-weight report for method 8.
                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                        Else
                                                            ' The English unit-weight report for method 8.
                                                            AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                        End If
                                                        ' Clearing column 4 is the last action of the method
                                                        ' 8 branch.
                                                        EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                                                    End If
                                                Else
                                                    ' Method 9: depth and unit weight only.
                                                    If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 9) Then
                                                        ' Method 9 sits eleven comparisons deep in the
                                                        ' chain, counting the NaN test.
                                                        If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                            ' The depth accepted under method 9 is written back
                                                            ' through ueberpruefenFormat2.
                                                            EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                                        Else
                                                            ' The German depth report for method 9.
                                                            If Sprache = True Then
                                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                            Else
                                                                ' The English depth report for method 9.
                                                                AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                            End If
                                                            ' The depth cell is cleared for method 9. Column 4
                                                            ' is checked next.
                                                            EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                                        End If
                                                        ' Under method 9 the unit weight is checked
                                                        ' independently of column 3.
                                                        If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                            ' This is the accepted unit weight for method 9, the
                                                            ' second and final rewrite.
                                                            EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                                        Else
                                                            If Sprache = True Then
                                                                ' The German unit-weight report for method 9.
                                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                            Else
                                                                ' The English unit-weight report for method 9.
                                                                AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                            End If
                                                            ' The method 9 branch ends after this blank.
                                                            EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                                                        End If
                                                    Else
                                                        ' Method 10: depth and unit weight only.
                                                        If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 10) Then
                                                            ' Method 10 is reached after twelve failed
                                                            ' comparisons. Its checks match those of methods 1
                                                            ' to 9.
                                                            If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                                ' For method 10 the accepted depth is rewritten.
                                                                EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                                            Else
                                                                ' The German depth report for method 10.
                                                                If Sprache = True Then
                                                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                                Else
                                                                    ' The English depth report for method 10.
                                                                    AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                                End If
                                                                ' For method 10 the depth cell is cleared here.
                                                                EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                                            End If
                                                            ' For method 10 the unit weight is tested against
                                                            ' ueberpruefenFormat1 like the depth before it.
                                                            If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                                ' This is the accepted unit weight for method 10.
                                                                EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                                            Else
                                                                If Sprache = True Then
                                                                    ' The German unit-weight report for method 10.
                                                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                                Else
                                                                    ' The English unit-weight report for method 10.
                                                                    AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                                End If
                                                                ' With this the method 10 branch ends.
                                                                EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                                                            End If
                                                        Else
                                                            ' Method 11: depth and unit weight only.
                                                            If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 11) Then
                                                                ' Method 11 is the last value in the chain whose set
                                                                ' is only columns 3 and 4. The next branch, for 12,
                                                                ' adds the shear strengths.
                                                                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                                    ' The accepted depth for method 11 is rewritten.
                                                                    EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                                                Else
                                                                    ' The German depth report for method 11.
                                                                    If Sprache = True Then
                                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                                    Else
                                                                        ' The English depth report for method 11.
                                                                        AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                                    End If
                                                                    ' The depth cell is cleared for method 11.
                                                                    EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                                                End If
                                                                ' Under method 11 the unit weight is checked
                                                                ' regardless of the depth result.
                                                                If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                                    ' This is the accepted unit weight for method 11,
                                                                    ' the last rewrite before the branch ends.
                                                                    EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                                                Else
                                                                    If Sprache = True Then
                                                                        ' The German unit-weight report for method 11.
                                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                                    Else
                                                                        ' The English unit-weight report for method 11.
                                                                        AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                                    End If
                                                                    ' The method 11 branch ends after clearing column 4.
                                                                    EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                                                                End If
                                                            Else
                                                                ' Method 12 is the only explicit axial method that
                                                                ' requires the shear strength in columns 13 and 14
                                                                ' besides columns 3 and 4. Column 5 is not checked
                                                                ' for it.
                                                                If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 12) Then
                                                                    ' For example, for a layer with method 12 in row 1,
                                                                    ' row 1 of DataGridView3 is checked in columns 3, 4,
                                                                    ' 13 and 14, in that order. The friction angle in
                                                                    ' column 5 is not read.
                                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                                        ' For method 12 the depth rewrite is the first of up
                                                                        ' to four.
                                                                        EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                                                    Else
                                                                        ' Method 12 can produce up to four reports, one per
                                                                        ' checked column. This depth report is the first.
                                                                        If Sprache = True Then
                                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' The English depth report for method 12.
                                                                            AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                                        End If
                                                                        ' Clearing the depth does not stop the three checks
                                                                        ' that follow for method 12.
                                                                        EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                                                    End If
                                                                    ' For method 12 the unit weight is the second column
                                                                    ' checked.
                                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                                        ' This is the accepted unit weight for method 12.
                                                                        EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                                                    Else
                                                                        ' The German unit-weight report for method 12.
                                                                        If Sprache = True Then
                                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' The English unit-weight report for method 12.
                                                                            AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                                        End If
                                                                        ' For method 12 column 4 is cleared here, and the
                                                                        ' shear-strength checks follow.
                                                                        EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
                                                                    End If
                                                                    ' Method 12 checks the top shear strength in the
                                                                    ' same way as the NaN branch does.
                                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(13, SchichtNummer).EditedFormattedValue)) Then
                                                                        ' For method 12 the accepted top strength is
                                                                        ' rewritten through ueberpruefenFormat2.
                                                                        EingabeForm.DataGridView3.Item(13, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(13, SchichtNummer).EditedFormattedValue)
                                                                    Else
                                                                        ' The German top-strength report for method 12.
                                                                        If Sprache = True Then
                                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Oben!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' The English top-strength report for method 12.
                                                                            AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at top of soil layer!", MsgBoxStyle.Critical)
                                                                        End If
                                                                        ' For method 12 the top strength is cleared. Column
                                                                        ' 14 is judged on its own text next.
                                                                        EingabeForm.DataGridView3.Item(13, SchichtNummer).Value = ""
                                                                    End If
                                                                    ' The bottom shear strength is the fourth and last
                                                                    ' column checked for method 12.
                                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(14, SchichtNummer).EditedFormattedValue)) Then
                                                                        ' This is the accepted bottom strength for method
                                                                        ' 12.
                                                                        EingabeForm.DataGridView3.Item(14, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(14, SchichtNummer).EditedFormattedValue)
                                                                    Else
                                                                        ' For method 12 the bottom-strength failure is
                                                                        ' reported last, after any reports for columns 3, 4
                                                                        ' and 13.
                                                                        If Sprache = True Then
                                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Unten!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' The English bottom-strength report for method 12.
                                                                            AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at bottom of soil layer!", MsgBoxStyle.Critical)
                                                                        End If
                                                                        ' The method 12 branch ends with this blank.
                                                                        EingabeForm.DataGridView3.Item(14, SchichtNummer).Value = ""
                                                                    End If
                                                                Else
                                                                    ' Method 13 is the highest axial value handled and
                                                                    ' checks columns 3 and 4 only.
                                                                    If (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 13) Then
                                                                        ' Method 13 is reached after fifteen comparisons:
                                                                        ' NaN and 0 to 13. Any value that fails this last
                                                                        ' test leaves the row unchecked.
                                                                        If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                                            ' The accepted depth for method 13 is rewritten.
                                                                            EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(3, SchichtNummer).EditedFormattedValue)
                                                                        Else
                                                                            ' The German depth report for method 13.
                                                                            If Sprache = True Then
                                                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                                            Else
                                                                                ' The English depth report for method 13.
                                                                                AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                                            End If
                                                                            ' The depth cell is cleared for method 13.
                                                                            EingabeForm.DataGridView3.Item(3, SchichtNummer).Value = ""
                                                                        End If
                                                                        ' Under method 13 the unit weight is checked
                                                                        ' independently of column 3.
                                                                        If (ueberpruefenFormat1(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                                            ' This is the accepted unit weight for method 13,
                                                                            ' the final rewrite of the axial section.
                                                                            EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView3.Item(4, SchichtNummer).EditedFormattedValue)
                                                                        Else
                                                                            If Sprache = True Then
                                                                                ' The German unit-weight report for method 13.
                                                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                                            Else
                                                                                ' The English unit-weight report for method 13.
                                                                                AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                                            End If
                                                                            ' This clears column 4 for method 13. It is the last
                                                                            ' possible action in the axial section.
                                                                            EingabeForm.DataGridView3.Item(4, SchichtNummer).Value = ""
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
        ' This is a separate If rather than an ElseIf. SelectedTab is a single page, so at most
        ' one of the two sections runs per call.
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            ' With option 0 the lateral grid is checked only while the layer has no lateral method
            ' (NaN). Once a lateral method is set, this option checks no cell of the row.
            If PYKurve = 0 Then
                ' A layer without a lateral method gets all five columns 3, 4, 5, 13 and 14
                ' checked, the same set as an axial layer without a method.
                If Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer)) Then
                    ' Everything from here to the end of the method works on DataGridView4, the
                    ' lateral grid. DataGridView3 is not touched while INPUT3 is showing.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                        ' The accepted depth is written back to the lateral grid. The axial grid's
                        ' copy of this row keeps its own value.
                        EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The lateral depth failure uses the same German and English texts as the
                        ' axial one, so the message does not name the grid.
                        If Sprache = True Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                        Else
                            ' The English depth report for the lateral grid under option 0.
                            AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                        End If
                        ' Clearing this cell affects only DataGridView4, row SchichtNummer.
                        EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                    End If
                    ' Under option 0, a layer without a method has its unit weight checked in the
                    ' lateral grid as well.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                        ' This is the accepted lateral unit weight, rewritten from its edited
                        ' text.
                        EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The German unit-weight report for the lateral grid.
                        If Sprache = True Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                        Else
                            ' The English unit-weight report for the lateral grid.
                            AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                        End If
                        ' For option 0 the lateral unit weight is cleared here.
                        EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                    End If
                    ' In the lateral grid, column 5 is checked when no method is set and for
                    ' methods 1 to 9 under option 1.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                        ' This is the accepted lateral friction angle, rewritten through
                        ' ueberpruefenFormat2.
                        EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The German friction-angle report for the lateral grid.
                        If Sprache = True Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                        Else
                            ' The English friction-angle report for the lateral grid.
                            AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                        End If
                        ' Clearing column 5 in DataGridView4 leaves the same column in
                        ' DataGridView3 unchanged.
                        EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                    End If
                    ' In the lateral grid, columns 13 and 14 are checked when no method is set and
                    ' for methods 10 and 11 under option 1.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(13, SchichtNummer).EditedFormattedValue)) Then
                        ' This is the accepted lateral top shear strength.
                        EingabeForm.DataGridView4.Item(13, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(13, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The German top-strength report for the lateral grid under option 0.
                        If Sprache = True Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Oben!", MsgBoxStyle.Critical)
                        Else
                            ' The English top-strength report for the lateral grid under option 0.
                            AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at top of soil layer!", MsgBoxStyle.Critical)
                        End If
                        ' The lateral top strength is cleared. Column 14 follows with its own
                        ' check.
                        EingabeForm.DataGridView4.Item(13, SchichtNummer).Value = ""
                    End If
                    ' The lateral bottom strength is the last column checked under option 0.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(14, SchichtNummer).EditedFormattedValue)) Then
                        ' This is the accepted lateral bottom strength, the final rewrite for
                        ' option 0.
                        EingabeForm.DataGridView4.Item(14, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(14, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The German bottom-strength report. For option 0 it is the last possible
                        ' message of the call.
                        If Sprache = True Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Unten!", MsgBoxStyle.Critical)
                        Else
                            ' The English bottom-strength report under option 0.
                            AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at bottom of soil layer!", MsgBoxStyle.Critical)
                        End If
                        ' After this, option 0 ends. The ElseIf for option 1 is skipped because
                        ' PYKurve was 0.
                        EingabeForm.DataGridView4.Item(14, SchichtNummer).Value = ""
                    End If
                End If
            ElseIf PYKurve = 1 Then
                ' Option 1 treats a layer without a lateral method exactly like option 0 does.
                ' Unlike option 0, it also checks a column set for each explicit lateral method.
                If Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer)) Then
                    ' Under option 1 without a lateral method, the checks here match the option 0
                    ' block one for one, starting with the depth.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                        ' This is the accepted lateral depth under option 1.
                        EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The German depth report for the lateral grid under option 1.
                        If Sprache = True Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                        Else
                            ' The English depth report for the lateral grid under option 1.
                            AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                        End If
                        ' Under option 1 the lateral depth is cleared and the next column is still
                        ' checked.
                        EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                    End If
                    ' Under option 1 the unit weight is checked as the second of five columns.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                        ' This is the accepted lateral unit weight under option 1.
                        EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The German unit-weight report under option 1.
                        If Sprache = True Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                        Else
                            ' The English unit-weight report under option 1.
                            AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                        End If
                        ' Under option 1 the lateral unit weight is cleared here.
                        EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                    End If
                    ' Under option 1 without a method, the friction angle is checked even though
                    ' some lateral methods will later skip it.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                        ' This is the accepted lateral friction angle under option 1.
                        EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The German friction-angle report under option 1.
                        If Sprache = True Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                        Else
                            ' The English friction-angle report under option 1.
                            AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                        End If
                        ' The lateral friction angle is cleared under option 1.
                        EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                    End If
                    ' Under option 1 without a method, the top strength is checked as the fourth
                    ' column.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(13, SchichtNummer).EditedFormattedValue)) Then
                        ' This is the accepted lateral top strength under option 1.
                        EingabeForm.DataGridView4.Item(13, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(13, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The German top-strength report under option 1.
                        If Sprache = True Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Oben!", MsgBoxStyle.Critical)
                        Else
                            ' The English top-strength report under option 1.
                            AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at top of soil layer!", MsgBoxStyle.Critical)
                        End If
                        ' Under option 1 the lateral top strength is cleared.
                        EingabeForm.DataGridView4.Item(13, SchichtNummer).Value = ""
                    End If
                    ' Under option 1 without a method, the bottom strength is the fifth and last
                    ' column.
                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(14, SchichtNummer).EditedFormattedValue)) Then
                        ' This is the accepted lateral bottom strength under option 1.
                        EingabeForm.DataGridView4.Item(14, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(14, SchichtNummer).EditedFormattedValue)
                    Else
                        ' The German bottom-strength report under option 1.
                        If Sprache = True Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Unten!", MsgBoxStyle.Critical)
                        Else
                            ' The English bottom-strength report under option 1.
                            AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at bottom of soil layer!", MsgBoxStyle.Critical)
                        End If
                        ' This ends the NaN case for option 1. At most five messages come from it.
                        EingabeForm.DataGridView4.Item(14, SchichtNummer).Value = ""
                    End If
                Else
                    ' Lateral method 0 checks only the depth in column 3. It is the one branch in
                    ' either grid where the unit weight in column 4 is not checked.
                    If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 0) Then
                        ' For example, with option 1 and lateral method 0, only column 3 is read.
                        ' A rejected unit weight in column 4 stays in the cell and produces no
                        ' message.
                        If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                            ' This is the accepted depth for lateral method 0, the only rewrite in
                            ' this branch.
                            EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                        Else
                            ' Lateral method 0 can give at most one report per call, and this is
                            ' it.
                            If Sprache = True Then
                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                            Else
                                ' The English depth report for lateral method 0.
                                AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                            End If
                            ' Clearing the depth is the only way lateral method 0 changes the row.
                            EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                        End If
                    Else
                        ' Lateral methods 1 to 9 each check columns 3, 4 and 5.
                        If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 1) Then
                            ' Lateral method 1 is reached after three comparisons: NaN, 0 and 1.
                            ' The value is read from bodenLateralMethode, not from the axial
                            ' array.
                            If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                ' This is the accepted depth for lateral method 1.
                                EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                            Else
                                ' The German depth report for lateral method 1.
                                If Sprache = True Then
                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                Else
                                    ' The English depth report for lateral method 1.
                                    AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                End If
                                ' The depth is cleared for lateral method 1, and the unit weight
                                ' and friction angle are still checked.
                                EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                            End If
                            ' For lateral method 1 the unit weight is the second column checked.
                            If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                ' This is the accepted unit weight for lateral method 1.
                                EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                            Else
                                ' The German unit-weight report for lateral method 1.
                                If Sprache = True Then
                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                Else
                                    ' The English unit-weight report for lateral method 1.
                                    AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                End If
                                ' The unit weight is cleared for lateral method 1.
                                EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                            End If
                            ' Unlike axial method 1, lateral method 1 also requires the friction
                            ' angle.
                            If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                                ' This is the accepted friction angle for lateral method 1, the
                                ' last rewrite of the branch.
                                EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                            Else
                                ' The German friction-angle report for lateral method 1.
                                If Sprache = True Then
                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                                Else
                                    ' The English friction-angle report for lateral method 1.
                                    AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                                End If
                                ' This blank ends lateral method 1, with at most three messages.
                                EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                            End If
                        Else
                            ' Lateral method 2 uses the same columns as method 1: depth, unit
                            ' weight and friction angle.
                            If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 2) Then
                                ' A lateral value of 2.0 reaches this branch. A value of 2.5 fails
                                ' every test through 11, and the lateral row is left unchecked.
                                If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                    ' This is the accepted depth for lateral method 2.
                                    EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                                Else
                                    ' The German depth report for lateral method 2.
                                    If Sprache = True Then
                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                    Else
                                        ' The English depth report for lateral method 2.
                                        AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                    End If
                                    ' The depth is cleared for lateral method 2.
                                    EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                                End If
                                ' For lateral method 2 the unit weight is checked regardless of
                                ' the depth.
                                If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                    ' This is the accepted unit weight for lateral method 2.
                                    EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                                Else
                                    ' The German unit-weight report for lateral method 2.
                                    If Sprache = True Then
                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                    Else
                                        ' The English unit-weight report for lateral method 2.
                                        AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                    End If
                                    ' The unit weight is cleared for lateral method 2.
                                    EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                                End If
                                ' The friction angle is the third and final column for lateral
                                ' method 2.
                                If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                                    ' This is the accepted friction angle for lateral method 2.
                                    EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                                Else
                                    ' The German friction-angle report for lateral method 2.
                                    If Sprache = True Then
                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                                    Else
                                        ' The English friction-angle report for lateral method 2.
                                        AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                                    End If
                                    ' The lateral method 2 branch ends here.
                                    EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                                End If
                            Else
                                ' Lateral method 3: columns 3, 4 and 5.
                                If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 3) Then
                                    ' Lateral method 3 comes after five comparisons, counting the
                                    ' NaN test.
                                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                        ' This is the accepted depth for lateral method 3.
                                        EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                                    Else
                                        ' The German depth report for lateral method 3.
                                        If Sprache = True Then
                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                        Else
                                            ' The English depth report for lateral method 3.
                                            AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                        End If
                                        ' The depth is cleared for lateral method 3.
                                        EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                                    End If
                                    ' For lateral method 3 the unit weight is checked
                                    ' independently of column 3.
                                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                        ' This is the accepted unit weight for lateral method 3.
                                        EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                                    Else
                                        ' The German unit-weight report for lateral method 3.
                                        If Sprache = True Then
                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                        Else
                                            ' The English unit-weight report for lateral method 3.
                                            AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                        End If
                                        ' The unit weight is cleared for lateral method 3.
                                        EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                                    End If
                                    ' For lateral method 3 the friction angle is checked last.
                                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                                        ' This is the accepted friction angle for lateral method
                                        ' 3.
                                        EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                                    Else
                                        ' The German friction-angle report for lateral method 3.
                                        If Sprache = True Then
                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                                        Else
                                            ' The English friction-angle report for lateral method
                                            ' 3.
                                            AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                                        End If
                                        ' The lateral method 3 branch ends here.
                                        EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                                    End If
                                Else
                                    ' Lateral method 4: columns 3, 4 and 5.
                                    If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 4) Then
                                        ' Lateral method 4 takes the sixth comparison. Its set
                                        ' matches that of lateral methods 1 to 3.
                                        If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                            ' This is the accepted depth for lateral method 4.
                                            EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                                        Else
                                            ' The German depth report for lateral method 4.
                                            If Sprache = True Then
                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                            Else
                                                ' The English depth report for lateral method 4.
                                                AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                            End If
                                            ' The depth is cleared for lateral method 4.
                                            EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                                        End If
                                        ' The unit weight for lateral method 4 is read from the
                                        ' edited text.
                                        If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                            ' This is the accepted unit weight for lateral method
                                            ' 4.
                                            EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                                        Else
                                            ' The German unit-weight report for lateral method 4.
                                            If Sprache = True Then
                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                            Else
                                                ' The English unit-weight report for lateral method
                                                ' 4.
                                                AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                            End If
                                            ' The unit weight is cleared for lateral method 4.
                                            EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                                        End If
                                        ' The friction angle is the final check for lateral method
                                        ' 4.
                                        If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                                            ' This is the accepted friction angle for lateral
                                            ' method 4.
                                            EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                                        Else
                                            ' The German friction-angle report for lateral method
                                            ' 4.
                                            If Sprache = True Then
                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                                            Else
                                                ' The English friction-angle report for lateral
                                                ' method 4.
                                                AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                                            End If
                                            ' The lateral method 4 branch ends here.
                                            EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                                        End If
                                    Else
                                        ' Lateral method 5: columns 3, 4 and 5.
                                        If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 5) Then
                                            ' For example, a lateral method of 5 in row 4 checks
                                            ' DataGridView4 row 4 in columns 3, 4 and 5. Columns
                                            ' 13 and 14 of that row keep what was typed.
                                            If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                ' This is the accepted depth for lateral method 5.
                                                EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                                            Else
                                                ' The German depth report for lateral method 5.
                                                If Sprache = True Then
                                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                Else
                                                    ' The English depth report for lateral method 5.
                                                    AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                End If
                                                ' The depth is cleared for lateral method 5.
                                                EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                                            End If
                                            ' For lateral method 5 the unit weight is checked
                                            ' whatever the depth result.
                                            If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                ' This is the accepted unit weight for lateral
                                                ' method 5.
                                                EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                                            Else
                                                ' The German unit-weight report for lateral method
                                                ' 5.
                                                If Sprache = True Then
                                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                Else
                                                    ' The English unit-weight report for lateral method
                                                    ' 5.
                                                    AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                End If
                                                ' The unit weight is cleared for lateral method 5.
                                                EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                                            End If
                                            ' The friction angle is checked last for lateral
                                            ' method 5.
                                            If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                                                ' This is the accepted friction angle for lateral
                                                ' method 5.
                                                EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                                            Else
                                                ' The German friction-angle report for lateral
                                                ' method 5.
                                                If Sprache = True Then
                                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                                                Else
                                                    ' The English friction-angle report for lateral
                                                    ' method 5.
                                                    AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                                                End If
                                                ' The lateral method 5 branch ends here.
                                                EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                                            End If
                                        Else
                                            ' Lateral method 6: columns 3, 4 and 5.
                                            If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 6) Then
                                                ' Lateral method 6 is reached after seven failed
                                                ' comparisons.
                                                If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                    ' This is the accepted depth for lateral method 6.
                                                    EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                                                Else
                                                    ' The German depth report for lateral method 6.
                                                    If Sprache = True Then
                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                    Else
                                                        ' The English depth report for lateral method 6.
                                                        AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                    End If
                                                    ' The depth is cleared for lateral method 6.
                                                    EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                                                End If
                                                ' For lateral method 6 the unit weight is checked on
                                                ' its own text.
                                                If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                    ' This is the accepted unit weight for lateral
                                                    ' method 6.
                                                    EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                                                Else
                                                    ' The German unit-weight report for lateral method
                                                    ' 6.
                                                    If Sprache = True Then
                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                    Else
                                                        ' The English unit-weight report for lateral method
                                                        ' 6.
                                                        AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                    End If
                                                    ' The unit weight is cleared for lateral method 6.
                                                    EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                                                End If
                                                ' The friction angle is checked last for lateral
                                                ' method 6.
                                                If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                                                    ' This is the accepted friction angle for lateral
                                                    ' method 6.
                                                    EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                                                Else
                                                    ' The German friction-angle report for lateral
                                                    ' method 6.
                                                    If Sprache = True Then
                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                                                    Else
                                                        ' The English friction-angle report for lateral
                                                        ' method 6.
                                                        AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                                                    End If
                                                    ' The lateral method 6 branch ends here.
                                                    EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                                                End If
                                            Else
                                                ' Lateral method 7: columns 3, 4 and 5.
                                                If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 7) Then
                                                    ' Lateral method 7 needs nine comparisons: NaN, then
                                                    ' 0 to 7.
                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                        ' This is the accepted depth for lateral method 7.
                                                        EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                                                    Else
                                                        ' The German depth report for lateral method 7.
                                                        If Sprache = True Then
                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                        Else
                                                            ' The English depth report for lateral method 7.
                                                            AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                        End If
                                                        ' The depth is cleared for lateral method 7.
                                                        EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                                                    End If
                                                    ' For lateral method 7 the unit weight is the second
                                                    ' check.
                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                        ' This is the accepted unit weight for lateral
                                                        ' method 7.
                                                        EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                                                    Else
                                                        ' The German unit-weight report for lateral method
                                                        ' 7.
                                                        If Sprache = True Then
                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                        Else
                                                            ' The English unit-weight report for lateral method
                                                            ' 7.
                                                            AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                        End If
                                                        ' The unit weight is cleared for lateral method 7.
                                                        EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                                                    End If
                                                    ' The friction angle is the third check for lateral
                                                    ' method 7.
                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                                                        ' This is the accepted friction angle for lateral
                                                        ' method 7.
                                                        EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                                                    Else
                                                        ' The German friction-angle report for lateral
                                                        ' method 7.
                                                        If Sprache = True Then
                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                                                        Else
                                                            ' The English friction-angle report for lateral
                                                            ' method 7.
                                                            AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                                                        End If
                                                        ' The lateral method 7 branch ends here.
                                                        EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                                                    End If
                                                Else
                                                    ' Lateral method 8: columns 3, 4 and 5.
                                                    If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 8) Then
                                                        ' Lateral method 8 follows ten failed comparisons
                                                        ' and checks the same three columns as methods 1 to
                                                        ' 7.
                                                        If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                            ' This is the accepted depth for lateral method 8.
                                                            EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                                                        Else
                                                            ' The German depth report for lateral method 8.
                                                            If Sprache = True Then
                                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                            Else
                                                                ' The English depth report for lateral method 8.
                                                                AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                            End If
                                                            ' The depth is cleared for lateral method 8.
                                                            EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                                                        End If
                                                        ' For lateral method 8 the unit weight is checked
                                                        ' independently.
                                                        If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                            ' This is the accepted unit weight for lateral
                                                            ' method 8.
                                                            EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                                                        Else
                                                            ' The German unit-weight report for lateral method
                                                            ' 8.
                                                            If Sprache = True Then
                                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                            Else
                                                                ' The English unit-weight report for lateral method
                                                                ' 8.
                                                                AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                            End If
                                                            ' The unit weight is cleared for lateral method 8.
                                                            EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                                                        End If
                                                        ' The friction angle is the final check for lateral
                                                        ' method 8.
                                                        If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                                                            ' This is the accepted friction angle for lateral
                                                            ' method 8.
                                                            EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                                                        Else
                                                            ' The German friction-angle report for lateral
                                                            ' method 8.
                                                            If Sprache = True Then
                                                                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                                                            Else
                                                                ' The English friction-angle report for lateral
                                                                ' method 8.
                                                                AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                                                            End If
                                                            ' The lateral method 8 branch ends here.
                                                            EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                                                        End If
                                                    Else
                                                        ' Lateral method 9 is the last one with the
                                                        ' friction-angle set; from method 10 on, columns 13
                                                        ' and 14 replace column 5.
                                                        If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 9) Then
                                                            ' Lateral method 9 is reached after eleven
                                                            ' comparisons, counting the NaN test.
                                                            If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                                ' This is the accepted depth for lateral method 9.
                                                                EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                                                            Else
                                                                ' The German depth report for lateral method 9.
                                                                If Sprache = True Then
                                                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                                Else
                                                                    ' The English depth report for lateral method 9.
                                                                    AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                                End If
                                                                ' The depth is cleared for lateral method 9.
                                                                EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                                                            End If
                                                            ' For lateral method 9 the unit weight is checked
                                                            ' after the depth.
                                                            If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                                ' This is the accepted unit weight for lateral
                                                                ' method 9.
                                                                EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                                                            Else
                                                                ' The German unit-weight report for lateral method
                                                                ' 9.
                                                                If Sprache = True Then
                                                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                                Else
                                                                    ' The English unit-weight report for lateral method
                                                                    ' 9.
                                                                    AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                                End If
                                                                ' The unit weight is cleared for lateral method 9.
                                                                EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                                                            End If
                                                            ' The friction angle is checked last for lateral
                                                            ' method 9.
                                                            If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)) Then
                                                                ' This is the accepted friction angle for lateral
                                                                ' method 9.
                                                                EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(5, SchichtNummer).EditedFormattedValue)
                                                            Else
                                                                ' The German friction-angle report for lateral
                                                                ' method 9.
                                                                If Sprache = True Then
                                                                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Reibungswinkel!", MsgBoxStyle.Critical)
                                                                Else
                                                                    ' The English friction-angle report for lateral
                                                                    ' method 9.
                                                                    AnalyseBeschreibung(EingabeForm, "Check the internal friction angle!", MsgBoxStyle.Critical)
                                                                End If
                                                                ' The lateral method 9 branch ends here.
                                                                EingabeForm.DataGridView4.Item(5, SchichtNummer).Value = ""
                                                            End If
                                                        Else
                                                            ' Lateral method 10 checks columns 3, 4, 13 and 14
                                                            ' and skips the friction angle in column 5.
                                                            If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 10) Then
                                                                ' For example, a lateral method of 10 checks columns
                                                                ' 3, 4, 13 and 14 of DataGridView4. A friction angle
                                                                ' left in column 5 from an earlier method stays as
                                                                ' it is.
                                                                If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                                    ' This is the accepted depth for lateral method 10.
                                                                    EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                                                                Else
                                                                    ' The German depth report for lateral method 10, the
                                                                    ' first of up to four.
                                                                    If Sprache = True Then
                                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                                    Else
                                                                        ' The English depth report for lateral method 10.
                                                                        AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                                    End If
                                                                    ' The depth is cleared for lateral method 10.
                                                                    EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                                                                End If
                                                                ' For lateral method 10 the unit weight is the
                                                                ' second check.
                                                                If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                                    ' This is the accepted unit weight for lateral
                                                                    ' method 10.
                                                                    EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                                                                Else
                                                                    ' The German unit-weight report for lateral method
                                                                    ' 10.
                                                                    If Sprache = True Then
                                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                                    Else
                                                                        ' The English unit-weight report for lateral method
                                                                        ' 10.
                                                                        AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                                    End If
                                                                    ' The unit weight is cleared for lateral method 10.
                                                                    EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                                                                End If
                                                                ' For lateral method 10 the top shear strength is
                                                                ' the third check.
                                                                If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(13, SchichtNummer).EditedFormattedValue)) Then
                                                                    ' This is the accepted top strength for lateral
                                                                    ' method 10.
                                                                    EingabeForm.DataGridView4.Item(13, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(13, SchichtNummer).EditedFormattedValue)
                                                                Else
                                                                    ' The German top-strength report for lateral method
                                                                    ' 10.
                                                                    If Sprache = True Then
                                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Oben!", MsgBoxStyle.Critical)
                                                                    Else
                                                                        ' The English top-strength report for lateral method
                                                                        ' 10.
                                                                        AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at top of soil layer!", MsgBoxStyle.Critical)
                                                                    End If
                                                                    ' The top strength is cleared for lateral method 10.
                                                                    EingabeForm.DataGridView4.Item(13, SchichtNummer).Value = ""
                                                                End If
                                                                ' For lateral method 10 the bottom shear strength is
                                                                ' the fourth and last check.
                                                                If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(14, SchichtNummer).EditedFormattedValue)) Then
                                                                    ' This is the accepted bottom strength for lateral
                                                                    ' method 10.
                                                                    EingabeForm.DataGridView4.Item(14, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(14, SchichtNummer).EditedFormattedValue)
                                                                Else
                                                                    ' The German bottom-strength report for lateral
                                                                    ' method 10.
                                                                    If Sprache = True Then
                                                                        AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Unten!", MsgBoxStyle.Critical)
                                                                    Else
                                                                        ' The English bottom-strength report for lateral
                                                                        ' method 10.
                                                                        AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at bottom of soil layer!", MsgBoxStyle.Critical)
                                                                    End If
                                                                    ' The lateral method 10 branch ends here.
                                                                    EingabeForm.DataGridView4.Item(14, SchichtNummer).Value = ""
                                                                End If
                                                            Else
                                                                ' Lateral method 11 uses the same columns as method
                                                                ' 10. It is the highest lateral value handled;
                                                                ' higher or fractional values check nothing.
                                                                If (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 11) Then
                                                                    ' Lateral method 11 is reached after thirteen
                                                                    ' comparisons: NaN, 0 to 10, then 11.
                                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)) Then
                                                                        ' This is the accepted depth for lateral method 11.
                                                                        EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(3, SchichtNummer).EditedFormattedValue)
                                                                    Else
                                                                        ' The German depth report for lateral method 11.
                                                                        If Sprache = True Then
                                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Tiefe untere Schichtgrenze!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' The English depth report for lateral method 11.
                                                                            AnalyseBeschreibung(EingabeForm, "Check the lower layer boundary!", MsgBoxStyle.Critical)
                                                                        End If
                                                                        ' The depth is cleared for lateral method 11.
                                                                        EingabeForm.DataGridView4.Item(3, SchichtNummer).Value = ""
                                                                    End If
                                                                    ' For lateral method 11 the unit weight is checked
                                                                    ' after the depth.
                                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)) Then
                                                                        ' This is the accepted unit weight for lateral
                                                                        ' method 11.
                                                                        EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(4, SchichtNummer).EditedFormattedValue)
                                                                    Else
                                                                        ' The German unit-weight report for lateral method
                                                                        ' 11.
                                                                        If Sprache = True Then
                                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die effektive Bodenwichte!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' The English unit-weight report for lateral method
                                                                            ' 11.
                                                                            AnalyseBeschreibung(EingabeForm, "Check the effective unit weight!", MsgBoxStyle.Critical)
                                                                        End If
                                                                        ' The unit weight is cleared for lateral method 11.
                                                                        EingabeForm.DataGridView4.Item(4, SchichtNummer).Value = ""
                                                                    End If
                                                                    ' For lateral method 11 the top shear strength is
                                                                    ' the third check.
                                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(13, SchichtNummer).EditedFormattedValue)) Then
                                                                        ' This is the accepted top strength for lateral
                                                                        ' method 11.
                                                                        EingabeForm.DataGridView4.Item(13, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(13, SchichtNummer).EditedFormattedValue)
                                                                    Else
                                                                        ' The German top-strength report for lateral method
                                                                        ' 11.
                                                                        If Sprache = True Then
                                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Oben!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' The English top-strength report for lateral method
                                                                            ' 11.
                                                                            AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at top of soil layer!", MsgBoxStyle.Critical)
                                                                        End If
                                                                        ' The top strength is cleared for lateral method 11.
                                                                        EingabeForm.DataGridView4.Item(13, SchichtNummer).Value = ""
                                                                    End If
                                                                    ' The bottom shear strength is the last cell this
                                                                    ' method can check.
                                                                    If (ueberpruefenFormat1(EingabeForm.DataGridView4.Item(14, SchichtNummer).EditedFormattedValue)) Then
                                                                        ' This is the accepted bottom strength for lateral
                                                                        ' method 11, the final possible write of the method.
                                                                        EingabeForm.DataGridView4.Item(14, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(14, SchichtNummer).EditedFormattedValue)
                                                                    Else
                                                                        ' The German bottom-strength report for lateral
                                                                        ' method 11.
                                                                        If Sprache = True Then
                                                                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die undränierte Scherfestigkeit-Unten!", MsgBoxStyle.Critical)
                                                                        Else
                                                                            ' The English bottom-strength report for lateral
                                                                            ' method 11.
                                                                            AnalyseBeschreibung(EingabeForm, "Check the undrained shear strenght at bottom of soil layer!", MsgBoxStyle.Critical)
                                                                        End If
                                                                        ' This clears the bottom strength for lateral method
                                                                        ' 11. It is the last possible action of the method.
                                                                        EingabeForm.DataGridView4.Item(14, SchichtNummer).Value = ""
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
