Partial Public Class AxialeTragfaehigkeit

    ''' <summary>
    ''' Checks the method-dependent input cells of one soil layer row in DataGridView3. Each cell is
    ''' either rewritten with its reformatted value or emptied after a warning. SchichtNummer is
    ''' both the index into bodenAxialeMethode and the grid row index, so layer numbers and grid
    ''' rows have to stay aligned. A number outside the grid's rows makes the Item indexer throw.
    ''' Nothing is returned: the caller sees the outcome only in the cell contents and the warnings.
    ''' Columns 0 to 5, 13, 14 and anything above 18 are never read or written here.
    ''' </summary>
    Public Sub ueberpruefenBodenAxialZeile(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer)
        ' Read once per call. Every warning below picks its language from this flag, and any value
        ' other than True gives the English text. A language change made while this runs only
        ' takes effect on the next call.
        Dim DeutscheSprache As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' The NaN test has to come first. NaN compares unequal to every number, so a NaN method
        ' value would otherwise fall through every ElseIf below and no cell would be checked. Here
        ' it selects the widest set of checks instead: columns 6 to 12 and 15 to 18. The other
        ' branches compare for exact equality with the whole numbers 0 to 13. Any other value,
        ' such as 14, -1 or 2.5, matches no branch, so the row is left as typed and no warning is
        ' shown.
        If Double.IsNaN(bodenAxialeMethode(SchichtNummer)) Then
            ' EditedFormattedValue is read rather than Value, so text still open in a cell editor
            ' is checked as typed, before the grid commits it. The test and the conversion both
            ' read this same property, so the written value comes from exactly the text that
            ' passed the test. Column 6 is checked only in this branch and for methods 1 to 6.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue) = True Then
                ' A valid entry is not kept as typed. It is replaced by the result of
                ' ueberpruefenFormat2, so after this call the cell holds that converted form.
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue)
            Else
                ' Both arms of this language test pass the same form and MsgBoxStyle.Critical to
                ' AnalyseBeschreibung, so the German and English warnings differ only in their
                ' text. Because the flag is a Boolean, each warning has exactly two texts. Every
                ' cell check below repeats this same two-way choice inside its own Else part, so a
                ' change to how warnings are raised has to be made in each of them.
                If DeutscheSprache = True Then
                    ' The warning comes before the cell is cleared, and the checks then go on with
                    ' the next column instead of stopping. Each invalid cell therefore produces
                    ' its own warning. Example: a layer with method 3, an unreadable ß in column 6
                    ' and an unreadable Nq in column 8 gets two warnings and two emptied cells.
                    ' Columns 7, 9, 17 and 18 are still reformatted if valid.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den ß-Beiwert!", MsgBoxStyle.Critical)
                Else
                    ' This English text for column 6 is worded identically in all seven branches
                    ' that check the column, the NaN branch and methods 1 to 6. One exact-text
                    ' search therefore finds every copy.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient ß!", MsgBoxStyle.Critical)
                End If
                ' The rejected text is replaced by an empty string, not by an earlier value. The
                ' user's entry for this cell is lost and has to be typed again.
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = ""
            End If
            ' Warnings within one branch appear in ascending column order, because the checks run
            ' from the lowest column to the highest. The NaN branch can raise up to eleven
            ' warnings for a single row.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue) = True Then
                ' As with column 6, a passing entry is overwritten by the ueberpruefenFormat2
                ' result even when it was already in that form. EditedFormattedValue is read once
                ' for the test and again here for the conversion. A valid cell costs two helper
                ' calls, ueberpruefenFormat1 and ueberpruefenFormat2. An invalid cell costs
                ' ueberpruefenFormat1 and one AnalyseBeschreibung call.
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue)
            Else
                ' Column 7 has a single German and a single English wording, repeated unchanged in
                ' the NaN branch and in methods 1 to 6. A search for either exact string finds all
                ' seven copies.
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert der Mantelreibung!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of friction!", MsgBoxStyle.Critical)
                End If
                ' Emptying column 7 has no effect on the tests that follow. Each later column is
                ' read on its own, and no test in this method looks at any cell other than the one
                ' it is about to rewrite or clear.
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = ""
            End If
            ' Columns 6 to 9 always appear together: every branch that checks one of them checks
            ' all four.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue) = True Then
                ' Column 8 is written back before column 9 is tested, and nothing later in this
                ' method reads column 8 again. The order of these writes within the row therefore
                ' cannot change any test result.
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Nq-Beiwert!", MsgBoxStyle.Critical)
                Else
                    ' This English text for column 8 is spelled differently from the copies in
                    ' methods 1 to 6, which all share one form. An exact search on either spelling
                    ' finds either this copy or those six, never all seven.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cofficient Nq!", MsgBoxStyle.Critical)
                End If
                ' After this line the cell holds an empty string, the same value that every
                ' failing check in this method writes, whatever column or method it belongs to.
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = ""
            End If
            ' Example for column 9 under NaN: text that ueberpruefenFormat1 accepts leads to a
            ' write of the converted value and no message. Text it rejects leads to one critical
            ' warning and then an empty cell. No third outcome exists, since the If has only these
            ' two arms.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue)
            Else
                ' This message text is written out separately in each of the seven branches that
                ' check column 9. A wording change has to be made in every copy.
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert des Spitzendrucks!", MsgBoxStyle.Critical)
                Else
                    ' Unlike its German counterpart, the English column 9 warning is worded
                    ' identically in all seven copies, including the one under method 4.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = ""
            End If
            ' Columns 10 and 11 always appear as a pair: in this branch and for methods 0, 7 to 11
            ' and 13. Methods 10 and 11 check only these two.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue) = True Then
                ' Column 10 is tested before column 11 in every branch that checks the pair. A row
                ' with both cone tip cells invalid therefore always shows the top warning first
                ' and the bottom warning second.
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    ' The top and bottom cone tip values are tested independently. Nothing here
                    ' compares column 10 with column 11, so a bottom value below the top value
                    ' passes as long as both pass ueberpruefenFormat1.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Oben!", MsgBoxStyle.Critical)
                Else
                    ' The English top cone tip text is identical in all eight branches that check
                    ' column 10, while the German text exists in two spellings.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                ' Clearing column 10 leaves column 11 as it is, and the column 11 test below runs
                ' whatever happened here. A row can therefore end with only one cone tip cell
                ' filled, for example an empty top value next to a rewritten bottom value.
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Unten!", MsgBoxStyle.Critical)
                Else
                    ' Both the German and the English text for column 11 are identical in all
                    ' eight branches that check it, so either string can be searched for as one
                    ' exact phrase.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = ""
            End If
            ' Column 12 is checked only together with columns 10 and 11: here and for methods 7,
            ' 8, 9 and 13. Methods 0, 10 and 11 check columns 10 and 11 without it.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(12, SchichtNummer).EditedFormattedValue) = True Then
                ' A passing angle goes through ueberpruefenFormat2 like any coefficient, so column
                ' 12 ends up in the same converted form as the other checked columns.
                EingabeForm.DataGridView3.Item(12, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(12, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    ' An angle gets no range check of its own. It is accepted or rejected by the
                    ' same ueberpruefenFormat1 test as every other column.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den kritischen Wandreibungswinkel!", MsgBoxStyle.Critical)
                Else
                    ' The column 12 texts in both languages are the same in all five branches that
                    ' check the column: the NaN branch and methods 7, 8, 9 and 13.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the critical-state angle of interface friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(12, SchichtNummer).Value = ""
            End If
            ' Columns 15 and 16 are checked only in this branch and for method 13. For every other
            ' method they stay as typed, even if they hold text that would fail here.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(15, SchichtNummer).EditedFormattedValue) = True Then
                ' A passing overconsolidation ratio is written back in converted form. Nothing in
                ' this method relates it to any other cell of the row, such as the cone tip values
                ' in columns 10 and 11.
                EingabeForm.DataGridView3.Item(15, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(15, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    ' The German and English texts for column 15 are the same here and under
                    ' method 13, the only other branch that checks this column.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Überkonsolidierungsrate!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the over consolidation ratio!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(15, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(16, SchichtNummer).EditedFormattedValue) = True Then
                ' Column 16 is converted and written independently of column 15. A valid ΔIvy
                ' entry is kept in converted form even when the overconsolidation ratio beside it
                ' has just been cleared.
                EingabeForm.DataGridView3.Item(16, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(16, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    ' The German column 16 text is identical here and under method 13. Only the
                    ' English copies of this warning differ.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die ΔIvy-Parameter (Ton)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the paramter ΔIvy (clay)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(16, SchichtNummer).Value = ""
            End If
            ' Columns 17 and 18 are checked by nine branches: this one, methods 0 to 6 and method
            ' 12. A change to their handling has to be repeated in each of them.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue) = True Then
                ' Column 17 is judged only on its own contents. A reduction factor that passes
                ' ueberpruefenFormat1 is kept even if every other cell of the row has failed and
                ' been cleared, because no check looks back at earlier results.
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    ' The two reduction factors are tested one by one. A row can end with the
                    ' tension/compression factor cleared and the inside/outside factor kept, or
                    ' the reverse.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck)!", MsgBoxStyle.Critical)
                Else
                    ' The German and English texts for column 17, and likewise those for column
                    ' 18, are worded the same in all nine branches that check these columns. One
                    ' exact search per text finds every copy.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                ' Example: under NaN, if only this cell fails, the call ends after one warning.
                ' Columns 6 to 12 and 15 to 17, ten cells in all, are rewritten in converted form,
                ' and column 18 is empty.
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 0 Then
            ' Method 0 checks two groups: the cone tip pair in columns 10 and 11 and the reduction
            ' factors in columns 17 and 18. Columns 6 to 9 and 12 are left as typed under this
            ' method, even if they hold text that fails ueberpruefenFormat1.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue) = True Then
                ' The comparison with 0 is a floating-point equality test. A stored -0.0 also
                ' equals 0 and takes this branch. A small non-zero value such as 0.0000001 equals
                ' none of 0 to 13, so the row is left unchecked.
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Oben!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Unten!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = ""
            End If
            ' Under method 0 the reduction factors follow the cone tip pair, so their warnings
            ' come after any cone tip warnings for the same row.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                ' Example: under method 0, take a row with a valid column 10, an invalid column
                ' 11, an invalid column 17 and a valid column 18. It gets the bottom cone tip
                ' warning and then the tension/compression warning. Columns 10 and 18 end in
                ' converted form, and columns 11 and 17 end empty.
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 1 Then
            ' Methods 1 to 6 check the same six columns: 6 to 9, 17 and 18, in the same order.
            ' Columns 10 to 12, 15 and 16 are not checked for these methods. A change to this
            ' group has to be repeated in all six branches.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue) = True Then
                ' Each ElseIf reads bodenAxialeMethode(SchichtNummer) again, and the first equal
                ' value wins. A value of 1 stops here, so the comparisons for 2 to 13 are never
                ' made. Because every tested value is distinct, reordering the ElseIf branches
                ' would not change which branch runs.
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den ß-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient ß!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert der Mantelreibung!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Nq-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert des Spitzendrucks!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = ""
            End If
            ' Example: under method 1, a row with all six checked cells valid produces no warning
            ' and six rewritten cells. Any text in columns 10 to 16 stays exactly as typed,
            ' whether or not it would pass ueberpruefenFormat1.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 2 Then
            ' Method 2 runs the same checks as method 1, so switching a layer between methods 1
            ' and 2 does not change which cells are validated.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue) = True Then
                ' Method 2's messages match method 1's word for word. The warnings alone do not
                ' show the user which of the two methods the layer uses.
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den ß-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient ß!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert der Mantelreibung!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Nq-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert des Spitzendrucks!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 3 Then
            ' Method 3 repeats the column set of methods 1 and 2. A cone tip value left in columns
            ' 10 or 11 from another method is neither checked nor cleared here.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue) = True Then
                ' This column 6 check is one of seven identical copies, in the NaN branch and
                ' methods 1 to 6. Each copy reads the same cell with the same helpers and shows
                ' the same texts.
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den ß-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient ß!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert der Mantelreibung!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Nq-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert des Spitzendrucks!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 4 Then

            ' Method 4 checks the same six columns as methods 1 to 3, 5 and 6, in the same order
            ' and with the same helpers. Only its German column 9 text differs from theirs.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den ß-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient ß!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert der Mantelreibung!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Nq-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    ' The German text for column 9 in this branch is worded slightly differently
                    ' from the copies in the other branches. A search for one exact German message
                    ' string does not find this copy.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert des Spitzendruck!", MsgBoxStyle.Critical)
                Else
                    ' The English column 9 text under method 4 matches the other six copies, so
                    ' only the German side of this warning needs a separate search.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = ""
            End If

            ' Under method 4, column 17 follows column 9 directly. Any reduction-factor warnings
            ' come straight after any end bearing warning.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 5 Then

            ' Method 5 has the same column set as methods 1 to 4 and 6, so the six branches must
            ' be kept in step when a column is added or removed for this group.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue) = True Then
                ' Example: under method 5, a row whose column 6 passes and whose column 7 fails
                ' gets exactly one warning, about the friction limit. Column 6 then holds the
                ' ueberpruefenFormat2 result and column 7 is empty. Columns 8, 9, 17 and 18 are
                ' still checked afterwards.
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den ß-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient ß!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert der Mantelreibung!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Nq-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert des Spitzendrucks!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 6 Then

            ' Method 6 is the last branch of the group that checks columns 6 to 9, 17 and 18.
            ' Method 7 switches to the cone tip group.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue) = True Then
                ' Only a value that equals 6 exactly reaches this branch. A value of 6.5 fails all
                ' fourteen comparisons from 0 to 13, so the method returns with the row untouched
                ' and no warning.
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(6, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den ß-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient ß!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(6, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(7, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert der Mantelreibung!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(7, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(8, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Nq-Beiwert!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the coefficient Nq!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(8, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(9, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Grenzwert des Spitzendrucks!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the limit value of end bearing capacity!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(9, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 7 Then
            ' Methods 7, 8 and 9 check the cone tip pair and column 12 only. Columns 6 to 9 and 15
            ' to 18 are not validated for these methods.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue) = True Then
                ' Method 7's three checks run in this order: top cone tip, bottom cone tip, then
                ' angle. A row with all three cells invalid gets three warnings in that order and
                ' ends with columns 10, 11 and 12 empty.
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Oben!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Unten!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(12, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(12, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(12, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den kritischen Wandreibungswinkel!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the critical-state angle of interface friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(12, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 8 Then
            ' Method 8 runs exactly the checks of method 7.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue) = True Then
                ' Method 8's message texts are also the same as method 7's. That includes the
                ' German top cone tip text without the extra space used by methods 10 and 11.
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Oben!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Unten!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(12, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(12, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(12, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den kritischen Wandreibungswinkel!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the critical-state angle of interface friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(12, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 9 Then
            ' Method 9 runs exactly the checks of methods 7 and 8. Adding column 12 to or dropping
            ' it from this group means editing all three branches.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue) = True Then
                ' The branches for methods 7, 8 and 9 are separate copies. A value of 9 is read
                ' for the NaN test and the comparisons for 0 to 8 before this comparison matches,
                ' eleven reads of the array element in all.
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Oben!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Unten!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(12, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(12, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(12, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den kritischen Wandreibungswinkel!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the critical-state angle of interface friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(12, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 10 Then
            ' Methods 10 and 11 check only the cone tip pair. Column 12 is not tested here, unlike
            ' methods 7 to 9 and 13.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    ' The German text here has a space before -Oben that the other copies of this
                    ' warning do not have. Matching on the exact message text has to allow for
                    ' both forms.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck -Oben!", MsgBoxStyle.Critical)
                Else
                    ' The English text here is the same as in the other seven branches that check
                    ' column 10. Only the German side carries the second spelling.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Unten!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 11 Then
            ' Method 11 runs exactly the checks of method 10.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    ' This German text has the same extra space as under method 10. The eight
                    ' copies of the top cone tip warning therefore split six to two between the
                    ' two spellings.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck -Oben!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Unten!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                ' Method 11 ends here without reading column 12. Any angle value already in that
                ' cell stays there unvalidated for as long as the layer uses method 10 or 11.
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = ""
            End If

        ElseIf bodenAxialeMethode(SchichtNummer) = 12 Then
            ' Method 12 checks only the reduction factors in columns 17 and 18. Every other
            ' method-dependent cell in the row stays as typed.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue) = True Then
                ' Example: under method 12, a row with an invalid column 17 and a valid column 18
                ' gets one tension/compression warning. Column 17 is emptied and column 18 is
                ' rewritten in converted form.
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(17, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Zug/Druck)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Tension/Compression)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(17, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue) = True Then
                ' Column 18 is the highest column any branch touches. Under method 12 it is also
                ' the second of only two checks, so a row can raise at most two warnings for this
                ' method.
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(18, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Abminderungsfaktor der Mantelreibung (Innen/Außen)!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the reduction factor of shaft friction (Inside/Outside)!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(18, SchichtNummer).Value = ""
            End If
        ElseIf bodenAxialeMethode(SchichtNummer) = 13 Then

            ' Method 13 is the only numbered method that checks columns 15 and 16. Its set,
            ' columns 10, 11, 12, 15 and 16, is the NaN set without columns 6 to 9, 17 and 18.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue) = True Then
                ' For method 13 the array element is read fifteen times before any cell is
                ' touched: once for the NaN test and once for each comparison from 0 to 13.
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(10, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Oben!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the top depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(10, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(11, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Sondierungsspitzendruck-Unten!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the cone tip at the bottom depth!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(11, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(12, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(12, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(12, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den kritischen Wandreibungswinkel!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the critical-state angle of interface friction!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(12, SchichtNummer).Value = ""
            End If
            ' Under method 13 the overconsolidation ratio is checked after the cone tip and angle
            ' cells, so its warning comes after theirs.
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(15, SchichtNummer).EditedFormattedValue) = True Then
                ' Column 15 is accepted here solely on the result of ueberpruefenFormat1, as in
                ' the NaN branch. Nothing in this method applies a range test of its own to the
                ' overconsolidation ratio.
                EingabeForm.DataGridView3.Item(15, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(15, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Überkonsolidierungsrate!", MsgBoxStyle.Critical)
                Else
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the over consolidation ratio!", MsgBoxStyle.Critical)
                End If
                EingabeForm.DataGridView3.Item(15, SchichtNummer).Value = ""
            End If
            If Input.ueberpruefenFormat1(EingabeForm.DataGridView3.Item(16, SchichtNummer).EditedFormattedValue) = True Then
                EingabeForm.DataGridView3.Item(16, SchichtNummer).Value = Input.ueberpruefenFormat2(EingabeForm.DataGridView3.Item(16, SchichtNummer).EditedFormattedValue)
            Else
                If DeutscheSprache = True Then
                    Call Output.AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die ΔIvy-Parameter (Ton)!", MsgBoxStyle.Critical)
                Else
                    ' The English text for column 16 here is worded slightly differently from the
                    ' NaN branch's copy of the same warning. Matching on the exact English message
                    ' has to allow for both forms.
                    Call Output.AnalyseBeschreibung(EingabeForm, "Check the parameter ΔIvy (clay)!", MsgBoxStyle.Critical)
                End If
                ' After this final clear the If chain ends. Columns 15 and 16 can be emptied only
                ' here and in the NaN branch, so for methods 0 to 12 an entry in them that would
                ' fail the test stays through every call.
                EingabeForm.DataGridView3.Item(16, SchichtNummer).Value = ""
            End If
        End If
    End Sub

End Class
