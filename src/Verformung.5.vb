Imports System.Math
Partial Public Class Verformung



    '*********************************************** Speichern die Parameter für Lateral zeilenweise
    Public Sub speichernBodenLateralZeile(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer)
        ' Reads the lateral soil parameters of one layer from DataGridView4 into the layer arrays.
        ' SchichtNummer is used both as the grid row and as the array index, so row i of the grid
        ' must belong to layer i. Which columns are read depends on PYKurvenOption and on
        ' bodenLateralMethode of the layer. The language flag is read once, and every error
        ' message below uses it: True gives the German text, False the English text.
        Dim Sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Only options 0 and 1 are handled. For any other option value this sub writes nothing,
        ' and the arrays keep whatever they held before.
        Select Case PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption
            ' Every read in this sub addresses DataGridView4.Item(column, SchichtNummer). The
            ' indexer takes the column index first and the row index second, so with SchichtNummer
            ' = 2 the first read below takes the cell in column 6 of row 2.
            Case 0
                ' NaN means no lateral method is set for the layer, and then all nine lateral
                ' columns are read. Under option 0 a layer with a method set gets nothing read at
                ' all. Only option 1 reads the subsets for a set method.
                If Double.IsNaN(bodenLateralMethode(SchichtNummer)) Then
                    ' A failed save does not stop the sub. Each following column is still tried,
                    ' so a single row can report several messages.
                    If Not Input.speichernFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        ' Output.AnalyseBeschreibung receives the form together with the text.
                        ' Each message is therefore shown against the same ProjektMaske whose grid
                        ' was just read, and every one is sent with MsgBoxStyle.Critical.
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Column 7 goes to bodenEsref here and in every branch below. The pairing of
                    ' column to array is the same in all branches, and the branches differ only in
                    ' which of these pairs they read.
                    If Not Input.speichernFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Column 8 feeds bodenLambEsref, the exponent that goes with the column 7
                    ' value. Every branch that reads column 7 also reads column 8. Method 4 is the
                    ' one branch that reads column 8 without column 7.
                    If Not Input.speichernFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Column 9 into bodenG0ref and column 10 into bodenLambG0ref form a second
                    ' pair of reference value and exponent. Only the full read and methods 8 and 9
                    ' take them.
                    If Not Input.speichernFormat1(bodenG0ref, EingabeForm.DataGridView4.Item(9, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Column 10 is always read together with column 9, never on its own, so the
                    ' two arrays are refreshed as a pair for a layer.
                    If Not Input.speichernFormat1(bodenLambG0ref, EingabeForm.DataGridView4.Item(10, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent des dynamischen Schubmoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of dynamic shear modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Column 11 into bodenPoisson is read only in the full read, here and under
                    ' option 1, and in methods 8 and 9.
                    If Not Input.speichernFormat1(bodenPoisson, EingabeForm.DataGridView4.Item(11, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Poissonzahl wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The poisson's ratio was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Column 12 into bodenPref is read by the full read and by methods 1, 6, 8 and
                    ' 9, each time as the last of the modulus-related cells.
                    If Not Input.speichernFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Columns 13 and 14 are never read by this sub. The column numbers jump from
                    ' 12 (reference stress) to 15 (ε50).
                    If Not Input.speichernFormat1(bodenEpsilon50, EingabeForm.DataGridView4.Item(15, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Dehnung bei 50% der Bruchspannung (ԑ50) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The stain of 50% of failure stress (ԑ50) was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Column 16 into bodenJ is the last read of this branch. If all nine reads
                    ' succeed, the sub ends with no message. If two fail, for example columns 7
                    ' and 16, two messages appear in that column order.
                    If Not Input.speichernFormat1(bodenJ, EingabeForm.DataGridView4.Item(16, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der empirische J-Wert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The empirical coefficient J was not correctly saved!", MsgBoxStyle.Critical)
                    End If
                End If

            ' The no-method case is tested with Double.IsNaN because NaN compared with = to any
            ' number, NaN included, gives False. None of the ElseIf tests below could ever match
            ' it, which is why this test has to come first.
            Case 1
                ' This is the same full read as under option 0 when no method is set. The two
                ' blocks must stay in step if a column is added or moved.
                If Double.IsNaN(bodenLateralMethode(SchichtNummer)) Then
                    ' Example: option 1, layer 3, bodenLateralMethode(3) is NaN. Cells (6,3)
                    ' through (12,3) and then (15,3) and (16,3) are read, nine calls in all, and
                    ' none of the ElseIf branches below is reached.
                    If Not Input.speichernFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenG0ref, EingabeForm.DataGridView4.Item(9, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenLambG0ref, EingabeForm.DataGridView4.Item(10, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent des dynamischen Schubmoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of dynamic shear modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenPoisson, EingabeForm.DataGridView4.Item(11, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Poissonzahl wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The poisson's ratio was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' As under option 0, ε50 is read from column 15 after column 12, so the
                    ' messages of the full read always come out in increasing column order.
                    If Not Input.speichernFormat1(bodenEpsilon50, EingabeForm.DataGridView4.Item(15, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Dehnung bei 50% der Bruchspannung (ԑ50) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The stain of 50% of failure stress (ԑ50) was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' This read of column 16 ends the no-method path. Control then skips the whole
                    ' ElseIf chain and leaves the Select Case.
                    If Not Input.speichernFormat1(bodenJ, EingabeForm.DataGridView4.Item(16, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der empirische J-Wert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The empirical coefficient J was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 0 Then
                    ' The methods are told apart by exact equality on a Double. Any value other
                    ' than NaN or the whole numbers 0 to 11 (for example 2.5 or 12) matches no
                    ' branch and reads nothing. Method 0 needs only the initial stiffness from
                    ' column 6.
                    If Not Input.speichernFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        ' The column 6 message here is word for word the one used for column 6 in
                        ' every other branch, so the text alone does not show which method the
                        ' layer had.
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 1 Then
                    ' Method 1 reads the stiffness modulus reference (column 7), its exponent
                    ' (column 8) and the reference stress (column 12), but not the initial
                    ' stiffness.
                    If Not Input.speichernFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Example: option 1, layer 4, method 1. Cells (7,4), (8,4) and (12,4) are read
                    ' into bodenEsref(4), bodenLambEsref(4) and bodenPref(4), while bodenApiK(4),
                    ' bodenG0ref(4) and the other arrays for layer 4 keep their earlier values.
                    If Not Input.speichernFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Reading column 12 after columns 7 and 8 keeps the same left-to-right order
                    ' as the full read, so a layer with method 1 reports its failures in column
                    ' order too.
                    If Not Input.speichernFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 2 Then
                    ' Methods 2, 3 and 7 read exactly what method 0 reads: column 6 alone.
                    If Not Input.speichernFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        ' The = test compares a Double with an Integer constant, which is widened
                        ' to Double first. A stored 2.0 matches this branch, while a value such as
                        ' 2.0000001 matches none.
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 3 Then
                    ' The ElseIf chain stops at the first test that holds, so for a given layer
                    ' only one branch runs per call, even where two branches have identical
                    ' bodies.
                    If Not Input.speichernFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 4 Then
                    ' Method 4 reads column 6 first and column 8 second and skips column 7, so
                    ' bodenEsref for this layer is left as it was.
                    If Not Input.speichernFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' For method 4 the column 8 value is the Wiemann exponent aw, yet it is stored
                    ' in bodenLambEsref. Code that reads that array has to check the layer's
                    ' method to know which quantity it holds.
                    If Not Input.speichernFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent der Methode Wiemann aw wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of Wiemann method aw was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 5 Then

                ElseIf bodenLateralMethode(SchichtNummer) = 6 Then
                    ' Method 5, the empty branch above, writes none of the arrays. Method 6 reads
                    ' columns 7, 8 and 12 into the same arrays as method 1. For column 7 its
                    ' message names the dynamic shear modulus reference rather than the stiffness
                    ' modulus.
                    If Not Input.speichernFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Method 6 reads the same three cells into the same arrays as method 1, in the
                    ' same order. Only some of its message texts differ from those of method 1.
                    If Not Input.speichernFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of mean principal stress was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 7 Then
                    ' With a single read in this branch, a layer with method 7 produces at most
                    ' one message per call.
                    If Not Input.speichernFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 8 Then
                    ' Methods 8 and 9 both read the six modulus columns 7 to 12. They leave out
                    ' the initial stiffness (column 6) and the ε50 and J columns (15, 16).
                    If Not Input.speichernFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                        ' Example: method 8, layer 1. Cells (7,1) to (12,1) are read in column
                        ' order into bodenEsref, bodenLambEsref, bodenG0ref, bodenLambG0ref,
                        ' bodenPoisson and bodenPref at index 1, six calls in all.
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenG0ref, EingabeForm.DataGridView4.Item(9, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenLambG0ref, EingabeForm.DataGridView4.Item(10, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent des dynamischen Schubmoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of dynamic shear modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenPoisson, EingabeForm.DataGridView4.Item(11, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Poissonzahl wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The poisson's ratio was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 9 Then
                    ' Method 9 reads the same columns into the same arrays as method 8.
                    If Not Input.speichernFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                        ' Methods 8 and 9 share this body line for line. A change made to one of
                        ' them has to be copied into the other for the two methods to keep reading
                        ' the same cells.
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenG0ref, EingabeForm.DataGridView4.Item(9, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenLambG0ref, EingabeForm.DataGridView4.Item(10, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Exponent des dynamischen Schubmoduls wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The exponent of dynamic shear modulus was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenPoisson, EingabeForm.DataGridView4.Item(11, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Poissonzahl wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The poisson's ratio was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    If Not Input.speichernFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 10 Then
                    ' Method 10 reads only ε50 and J (columns 15 and 16) and none of the stiffness
                    ' or modulus columns.
                    If Not Input.speichernFormat1(bodenEpsilon50, EingabeForm.DataGridView4.Item(15, SchichtNummer), SchichtNummer) Then
                        ' Example: method 10, layer 5. Only cells (15,5) and (16,5) are read, into
                        ' bodenEpsilon50(5) and bodenJ(5), while bodenApiK(5) and all the modulus
                        ' arrays for layer 5 keep their earlier values.
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Dehnung bei 50% der Bruchspannung (ԑ50) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The stain of 50% of failure stress (ԑ50) was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Column 16 into bodenJ is read only here and in the full read. No other
                    ' method branch refreshes it.
                    If Not Input.speichernFormat1(bodenJ, EingabeForm.DataGridView4.Item(16, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Der empirische J-Wert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The empirical coefficient J was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 11 Then
                    ' Method 11 reads the initial stiffness (column 6) together with ε50 (column
                    ' 15), but not J.
                    If Not Input.speichernFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        ' Method 11 is the only numbered method that reads the initial stiffness
                        ' together with a strain column. Its two reads run in column order, 6 then
                        ' 15.
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                    ' Column 15 into bodenEpsilon50 is read on three paths: the full read, method
                    ' 10 and method 11. Each time it uses the same layer index as the other reads
                    ' of that call.
                    If Not Input.speichernFormat1(bodenEpsilon50, EingabeForm.DataGridView4.Item(15, SchichtNummer), SchichtNummer) Then
                        If Sprache Then Output.AnalyseBeschreibung(EingabeForm, "Die Dehnung bei 50% der Bruchspannung (ԑ50) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical) Else Output.AnalyseBeschreibung(EingabeForm, "The stain of 50% of failure stress (ԑ50) was not correctly saved!", MsgBoxStyle.Critical)
                    End If

                End If

        End Select
    End Sub


End Class
