Partial Public Class Verformung

    ''' <summary>
    ''' Validates the lateral soil parameters of one layer. SchichtNummer is used both as the index
    ''' into bodenLateralMethode and as the row index of DataGridView4, so layer n must be in grid
    ''' row n and within range of both. Only cells of that row are written, and neither
    ''' bodenLateralMethode nor the project input data is changed here.
    ''' </summary>
    Sub ueberpruefenBodenLateralZeile(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer)

        ' True selects the German text and False the English text. The value is read once at the
        ' start, so all messages from one call use the same language.
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache

        ' Only options 0 and 1 are handled. Any other PYKurvenOption value returns without
        ' checking or changing any cell.
        Select Case PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption

            ' Under option 0 only a layer whose method value is NaN is checked. A layer with any
            ' numeric method value is left as it is.
            Case 0
                ' With a NaN method every one of columns 6 to 12, 15 and 16 is checked. These are
                ' all the columns that any of the per-method blocks under option 1 checks.
                If Double.IsNaN(Me.bodenLateralMethode(SchichtNummer)) Then
                    ' Item takes the column index first and the row index second.
                    ' EditedFormattedValue is read rather than Value, so text that is still being
                    ' edited in the cell is checked, not only the last committed value.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue) Then
                        ' The cell is given the result of ueberpruefenFormat2, not the typed text.
                        ' The stored value can therefore differ from what was entered.
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue)
                    Else
                        ' Every failed check follows this pattern. The message is shown in the
                        ' language chosen by Sprache with MsgBoxStyle.Critical, and then the cell
                        ' is cleared.
                        If Sprache Then
                            ' The German text is used when Sprache is True. DataGridView column
                            ' indices start at zero, so index 6 is the seventh grid column. The
                            ' initial stiffness must therefore stay at that position in
                            ' DataGridView4.
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Anfangssteifigkeit!", MsgBoxStyle.Critical)
                        Else
                            ' Both branches pass MsgBoxStyle.Critical, and only the text depends
                            ' on Sprache. A change to the style has to be made in both calls of
                            ' every pair.
                            AnalyseBeschreibung(EingabeForm, "Check the initial stiffness!", MsgBoxStyle.Critical)
                        End If
                        ' An invalid entry is replaced by an empty string rather than kept, so it
                        ' has to be typed again. The remaining columns of the row are still
                        ' checked.
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ""
                    End If

                    ' Column 7 holds the reference soil stiffness modulus. It follows column 6
                    ' here, so when both fail the initial stiffness message comes first and the
                    ' stiffness modulus message second.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue) Then
                        ' EditedFormattedValue is read a second time here, as the argument to
                        ' ueberpruefenFormat2. Nothing between the check and this read writes to
                        ' the cell, so both reads see the same text.
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            ' The same pair of column 7 strings is used wherever this column is
                            ' checked: in the option 1 NaN block and under methods 1, 6, 8 and 9.
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of soil stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        ' Only the failing cell is emptied. A row can therefore end up partly
                        ' cleared, for example with column 7 empty while columns 6 and 8 hold
                        ' their reformatted values.
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ""
                    End If

                    ' In the NaN block column 8 always gets the stiffness-modulus exponent
                    ' message. The Wiemann aw message appears only under method 4.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue) Then
                        ' Column 8 is validated by the NaN blocks and by methods 1, 4, 6, 8 and 9.
                        ' On success each of them writes back the ueberpruefenFormat2 result in
                        ' the same way.
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            ' In this block the text for column 8 cannot depend on the method,
                            ' because the method value here is NaN and no method number applies.
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        ' Each of the nine checks in the NaN block stands on its own. One call for
                        ' a NaN layer can therefore show up to nine messages, one per failing
                        ' column, in column order.
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ""
                    End If

                    ' Column 9 holds the reference dynamic shear modulus. It is checked only by
                    ' the NaN blocks and by methods 8 and 9, and under any other method its text
                    ' is left as it is, valid or not.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(9, SchichtNummer).EditedFormattedValue) Then
                        ' On success the cell receives the ueberpruefenFormat2 result of the same
                        ' text that ueberpruefenFormat1 has just accepted.
                        EingabeForm.DataGridView4.Item(9, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(9, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            ' The German text names the reference value of the dynamic shear
                            ' modulus, and the English text below carries the same meaning.
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert des dynamischen Schubmoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of dynamic shear modulus!", MsgBoxStyle.Critical)
                        End If
                        ' Example: a NaN method with invalid text only in columns 9 and 10. The
                        ' call shows the shear modulus reference message and clears column 9, then
                        ' shows the shear modulus exponent message and clears column 10. The other
                        ' seven cells receive reformatted values.
                        EingabeForm.DataGridView4.Item(9, SchichtNummer).Value = ""
                    End If

                    ' Column 10 holds the exponent that belongs to the reference value in column
                    ' 9, as column 8 does for column 7. It is checked by the same blocks as column
                    ' 9: the NaN blocks and methods 8 and 9.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(10, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(10, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(10, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent des dynamischen Schubmoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of dynamic shear modulus!", MsgBoxStyle.Critical)
                        End If
                        ' Emptying column 10 leaves column 9 alone. The reference value can stay
                        ' while its exponent is cleared, so the layer ends up with only one value
                        ' of the pair filled.
                        EingabeForm.DataGridView4.Item(10, SchichtNummer).Value = ""
                    End If

                    ' Column 11 holds the Poisson's ratio. Like columns 9 and 10 it is checked
                    ' only by the NaN blocks and by methods 8 and 9, so methods 1, 4 and 6 never
                    ' validate it.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(11, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(11, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(11, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Poissonzahl!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the poisson's ratio!", MsgBoxStyle.Critical)
                        End If
                        ' No default is written in place of the Poisson's ratio, so the cell holds
                        ' the empty string when the call returns.
                        EingabeForm.DataGridView4.Item(11, SchichtNummer).Value = ""
                    End If
                    ' Column 12 holds the reference mean principal stress. It is checked by the
                    ' NaN blocks and by methods 1, 6, 8 and 9, which is the same set of blocks as
                    ' for column 7.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert der Vergleichsspannung!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of mean principal stress!", MsgBoxStyle.Critical)
                        End If
                        ' This is the seventh failure path of the NaN block. If columns 6 to 12
                        ' are all invalid, seven messages have been shown by this point.
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ""
                    End If
                    ' Columns 13 and 14 are skipped. No option or method in this routine checks
                    ' them.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(15, SchichtNummer).EditedFormattedValue) Then
                        ' Column 15 holds the ε50 strain. Apart from the NaN blocks, only methods
                        ' 10 and 11 check it.
                        EingabeForm.DataGridView4.Item(15, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(15, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            ' Both language variants put the ε50 symbol in parentheses, so the
                            ' symbol appears in the message whichever language is selected.
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Dehnung bei 50% der Bruchspannung (ԑ50)!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the stain of 50% of failure stress (ԑ50)!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(15, SchichtNummer).Value = ""
                    End If
                    ' Column 16 holds the empirical J coefficient. It is the last check of the NaN
                    ' block, and among the method blocks only method 10 checks it.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(16, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(16, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(16, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den empirischen J-Wert!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the empirical coefficient J!", MsgBoxStyle.Critical)
                        End If
                        ' With this write the option 0 branch is done. Select Case runs only one
                        ' Case, so for option 0 nothing under Case 1 is reached.
                        EingabeForm.DataGridView4.Item(16, SchichtNummer).Value = ""
                    End If
                End If

            ' Option 1 first runs the same full check as option 0 for a NaN method, then the
            ' method blocks for a numeric method. The two parts never both act on one call,
            ' because NaN compares unequal to every number, so no method block matches it.
            Case 1
                ' This block is identical to the one under option 0. A change to the full check
                ' has to be made in both places to keep the options consistent.
                If Double.IsNaN(Me.bodenLateralMethode(SchichtNummer)) Then
                    ' The column indices in this block match the option 0 block one for one. If a
                    ' column of DataGridView4 moves, both NaN blocks and every method block that
                    ' uses that column need the new index.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Anfangssteifigkeit!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the initial stiffness!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ""
                    End If

                    ' Under option 1 a NaN layer gets exactly the checks and messages it would get
                    ' under option 0, so PYKurvenOption makes no difference for such a layer.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of soil stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ""
                    End If

                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ""
                    End If

                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(9, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(9, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(9, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert des dynamischen Schubmoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of dynamic shear modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(9, SchichtNummer).Value = ""
                    End If

                    ' Columns 9 and 10 are checked back to back in both NaN blocks and in methods
                    ' 8 and 9. When both fail, their messages therefore always appear in the order
                    ' 9, then 10.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(10, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(10, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(10, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent des dynamischen Schubmoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of dynamic shear modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(10, SchichtNummer).Value = ""
                    End If

                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(11, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(11, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(11, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Poissonzahl!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the poisson's ratio!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(11, SchichtNummer).Value = ""
                    End If
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert der Vergleichsspannung!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of mean principal stress!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ""
                    End If
                    ' As under option 0, column 15 is reached only after columns 6 to 12 have been
                    ' checked and possibly cleared. The order of the messages does not depend on
                    ' the option.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(15, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(15, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(15, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Dehnung bei 50% der Bruchspannung (ԑ50)!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the stain of 50% of failure stress (ԑ50)!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(15, SchichtNummer).Value = ""
                    End If
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(16, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(16, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(16, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den empirischen J-Wert!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the empirical coefficient J!", MsgBoxStyle.Critical)
                        End If
                        ' This is the last statement of the NaN part. Control then reaches the
                        ' test for method 0, which reads bodenLateralMethode again rather than a
                        ' saved copy.
                        EingabeForm.DataGridView4.Item(16, SchichtNummer).Value = ""
                    End If
                End If

                ' The comparison is exact. A method value that is not exactly one of the integers
                ' tested, for example 0.5 or 12, matches no block and the row is left unchecked.
                If Me.bodenLateralMethode(SchichtNummer) = 0 Then
                    ' Example: method 0 with invalid text in columns 6 and 7. Only the initial
                    ' stiffness message is shown and only column 6 is cleared, because method 0
                    ' does not look at column 7, so that cell keeps its invalid text.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Anfangssteifigkeit!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the initial stiffness!", MsgBoxStyle.Critical)
                        End If
                        ' Column 6 is the only check under method 0, so this method shows at most
                        ' one message per call.
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ""
                    End If
                End If

                ' Method 1 checks the reference stiffness modulus (7), its exponent (8) and the
                ' reference mean principal stress (12). The initial stiffness in column 6 is not
                ' checked for this method.
                If Me.bodenLateralMethode(SchichtNummer) = 1 Then
                    ' Under method 1 any text in column 6 stays as it is, valid or not, and column
                    ' 7 is the first cell checked.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of soil stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ""
                    End If

                    ' Method 1 uses the stiffness-modulus exponent wording for column 8, not the
                    ' Wiemann aw wording of method 4, even though the cell is the same.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ""
                    End If

                    ' Column 12 is the last of method 1's three checks. With all three cells
                    ' invalid, three messages appear in the order 7, 8, 12 and all three cells are
                    ' emptied.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert der Vergleichsspannung!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of mean principal stress!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ""
                    End If
                End If

                ' Methods 2, 3 and 7 perform the same single check as method 0, on column 6 only.
                If Me.bodenLateralMethode(SchichtNummer) = 2 Then
                    ' Method 2 validates column 6 with the same code as method 0. A change to the
                    ' initial stiffness check has to be repeated in both NaN blocks and in the
                    ' blocks for methods 0, 2, 3, 4, 7 and 11.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Anfangssteifigkeit!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the initial stiffness!", MsgBoxStyle.Critical)
                        End If
                        ' The remaining method tests still run after this line. Each test is a
                        ' separate If rather than an ElseIf, so the method value is still compared
                        ' with 3, 4 and the numbers after them.
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ""
                    End If
                End If

                ' This is the same check as for methods 0, 2 and 7.
                If Me.bodenLateralMethode(SchichtNummer) = 3 Then
                    ' Method 3 reads column 6 in exactly the same way as method 2. Under method 3,
                    ' columns 7 to 16 are not examined.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Anfangssteifigkeit!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the initial stiffness!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ""
                    End If
                End If

                ' Method 4 checks columns 6 and 8. Column 7 is not checked for this method.
                If Me.bodenLateralMethode(SchichtNummer) = 4 Then
                    ' Method 4 begins with column 6, as methods 0, 2, 3 and 7 do, and then adds
                    ' column 8. A layer with method 4 can therefore show at most two messages.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Anfangssteifigkeit!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the initial stiffness!", MsgBoxStyle.Critical)
                        End If
                        ' Clearing column 6 here does not stop the column 8 check that follows.
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ""
                    End If

                    ' Column 8 is shared. For method 4 the message names the Wiemann exponent aw,
                    ' and for methods 1, 6, 8 and 9 it names the stiffness-modulus exponent. Only
                    ' the text differs; the format check is the same.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue) Then
                        ' On success column 8 receives the ueberpruefenFormat2 result, just as
                        ' under the other methods. The Wiemann wording affects only the failure
                        ' message.
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            ' This pair is the only message pair in the routine that belongs to a
                            ' single method. Every other pair also appears in the NaN blocks.
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent der Methode Wiemann aw!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of Wiemann method aw!", MsgBoxStyle.Critical)
                        End If
                        ' Clearing column 8 under method 4 empties the same cell that methods 1,
                        ' 6, 8 and 9 read. The grid has no separate cell per method, so one row
                        ' cannot hold an aw value and a stiffness exponent side by side.
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ""
                    End If
                End If

                If Me.bodenLateralMethode(SchichtNummer) = 5 Then
                End If

                ' Method 6 checks the same three columns as method 1: 7, 8 and 12.
                If Me.bodenLateralMethode(SchichtNummer) = 6 Then
                    ' The texts used here for columns 7, 8 and 12 are word for word those of
                    ' method 1. The messages alone therefore do not show whether method 1 or
                    ' method 6 is set.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of soil stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ""
                    End If

                    ' Column 8 under method 6 uses the stiffness-modulus exponent wording, as
                    ' under method 1.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ""
                    End If

                    ' Example: method 6 with a valid column 7 and invalid columns 8 and 12. Two
                    ' messages are shown, the exponent message and then the mean principal stress
                    ' message, and of these three cells only column 7 stays filled.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert der Vergleichsspannung!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of mean principal stress!", MsgBoxStyle.Critical)
                        End If
                        ' As under method 1, columns 6, 9, 10, 11, 15 and 16 are not looked at for
                        ' method 6.
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ""
                    End If
                End If

                ' This is the same single check on column 6 as for methods 0, 2 and 3.
                If Me.bodenLateralMethode(SchichtNummer) = 7 Then
                    ' Method 7 is the last of the four methods whose only check is column 6.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Anfangssteifigkeit!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the initial stiffness!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ""
                    End If
                End If

                ' Method 8 checks columns 7 to 12. That is the full NaN check without columns 6,
                ' 15 and 16.
                If Me.bodenLateralMethode(SchichtNummer) = 8 Then
                    ' Method 8 checks six columns, more than any other numeric method, so it can
                    ' show up to six messages in one call.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of soil stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ""
                    End If

                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ""
                    End If

                    ' Among the numeric methods, only 8 and 9 reach column 9. The dynamic shear
                    ' modulus values are ignored under all the others.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(9, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(9, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(9, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert des dynamischen Schubmoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of dynamic shear modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(9, SchichtNummer).Value = ""
                    End If

                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(10, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(10, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(10, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent des dynamischen Schubmoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of dynamic shear modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(10, SchichtNummer).Value = ""
                    End If

                    ' Under method 8 the Poisson's ratio is checked after both shear modulus
                    ' columns, so its message follows theirs when several cells fail.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(11, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(11, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(11, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Poissonzahl!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the poisson's ratio!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(11, SchichtNummer).Value = ""
                    End If
                    ' Column 12 is the last check of method 8, as it is for methods 1 and 6.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert der Vergleichsspannung!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of mean principal stress!", MsgBoxStyle.Critical)
                        End If
                        ' After method 8's last check, the tests for 9, 10 and 11 still run, and
                        ' each compares the array element with its own number.
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ""
                    End If
                End If

                ' Method 9 checks exactly the same columns as method 8, in the same order, with
                ' the same messages.
                If Me.bodenLateralMethode(SchichtNummer) = 9 Then
                    ' Method 9 begins with column 7, exactly as method 8 does. A change to either
                    ' of these two blocks has to be copied into the other to keep them alike.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(7, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of soil stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(7, SchichtNummer).Value = ""
                    End If

                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(8, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent des Steifemoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of stiffness modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(8, SchichtNummer).Value = ""
                    End If

                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(9, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(9, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(9, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert des dynamischen Schubmoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of dynamic shear modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(9, SchichtNummer).Value = ""
                    End If

                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(10, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(10, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(10, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Exponent des dynamischen Schubmoduls!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the exponent of dynamic shear modulus!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(10, SchichtNummer).Value = ""
                    End If

                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(11, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(11, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(11, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Poissonzahl!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the poisson's ratio!", MsgBoxStyle.Critical)
                        End If
                        ' Example: method 9 with invalid text only in column 11. One Poisson's
                        ' ratio message is shown and column 11 is cleared, while columns 7 to 10
                        ' and column 12 receive their reformatted values.
                        EingabeForm.DataGridView4.Item(11, SchichtNummer).Value = ""
                    End If
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(12, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den Referenzwert der Vergleichsspannung!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the reference value of mean principal stress!", MsgBoxStyle.Critical)
                        End If
                        EingabeForm.DataGridView4.Item(12, SchichtNummer).Value = ""
                    End If
                End If

                ' Method 10 checks only columns 15 and 16, the ε50 strain and the J coefficient.
                ' No stiffness column is checked.
                If Me.bodenLateralMethode(SchichtNummer) = 10 Then
                    ' Method 10 is the only numeric method that reaches column 16. Its first check
                    ' is column 15.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(15, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(15, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(15, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Dehnung bei 50% der Bruchspannung (ԑ50)!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the stain of 50% of failure stress (ԑ50)!", MsgBoxStyle.Critical)
                        End If
                        ' Example: method 10 with column 15 invalid and column 16 valid. The ε50
                        ' message is shown and column 15 is cleared, and the reformatted J value
                        ' is still written into column 16.
                        EingabeForm.DataGridView4.Item(15, SchichtNummer).Value = ""
                    End If
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(16, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(16, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(16, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie den empirischen J-Wert!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the empirical coefficient J!", MsgBoxStyle.Critical)
                        End If
                        ' Method 10 shows at most two messages per call, one for each of its two
                        ' columns.
                        EingabeForm.DataGridView4.Item(16, SchichtNummer).Value = ""
                    End If
                End If

                ' Method 11 checks column 6 together with column 15 but not column 16. Method 10,
                ' by contrast, checks both 15 and 16.
                If Me.bodenLateralMethode(SchichtNummer) = 11 Then
                    ' Method 11 starts with column 6 and uses the same initial stiffness texts as
                    ' methods 0, 2, 3, 4 and 7.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(6, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Anfangssteifigkeit!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "Check the initial stiffness!", MsgBoxStyle.Critical)
                        End If
                        ' Clearing column 6 here does not stop the column 15 check below.
                        EingabeForm.DataGridView4.Item(6, SchichtNummer).Value = ""
                    End If
                    ' Column 15 uses the same ε50 message here as in the NaN block and under
                    ' method 10.
                    If ueberpruefenFormat1(EingabeForm.DataGridView4.Item(15, SchichtNummer).EditedFormattedValue) Then
                        EingabeForm.DataGridView4.Item(15, SchichtNummer).Value = ueberpruefenFormat2(EingabeForm.DataGridView4.Item(15, SchichtNummer).EditedFormattedValue)
                    Else
                        If Sprache Then
                            AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die Dehnung bei 50% der Bruchspannung (ԑ50)!", MsgBoxStyle.Critical)
                        Else
                            ' This English text is the same string used in both NaN blocks and
                            ' under method 10. A change to the wording has to be made in all four
                            ' places.
                            AnalyseBeschreibung(EingabeForm, "Check the stain of 50% of failure stress (ԑ50)!", MsgBoxStyle.Critical)
                        End If
                        ' This is the last check in the routine. A method value of 11 leaves
                        ' columns 7 to 12 and column 16 as they are, and after this block the
                        ' Select Case ends and the Sub returns.
                        EingabeForm.DataGridView4.Item(15, SchichtNummer).Value = ""
                    End If
                End If

        End Select

    End Sub


End Class
