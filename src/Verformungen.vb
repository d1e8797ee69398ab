Imports System.Math
Imports System.Object
Imports System.Data.OleDb
Imports ZedGraph
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports SytaTia.Constants

Partial Public Class Verformung

    ''' <summary>
    ''' Fills one row of DataGridView4 for the soil layer at zero-based index SchichtNummer. That
    ''' row and every per-layer array used below must already hold this index. PYKurvenOption and
    ''' the layer's bodenLateralMethode decide which parameter columns are loaded. A value that
    ''' fails to load is reported but does not stop the remaining loads, so one row can raise
    ''' several critical messages.
    ''' </summary>
    Public Sub aktualisierenBodenLateralCellZeile(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer)
        ' True selects the German message texts and False the English ones. The flag is read once,
        ' so every message raised for this row is in the same language.
        Dim sprache As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Only 0 and 1 are handled below. For any other value, only the layer number in column 0
        ' is written.
        Dim option_ As Integer = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption
        ' Column 0 shows the layer number one-based, so index 0 appears as 1 and index 4 as 5.
        EingabeForm.DataGridView4.Rows(SchichtNummer).Cells(0).Value = SchichtNummer + 1
        ' With option 0, parameters are loaded only for a layer whose method is NaN. A layer with
        ' a method keeps whatever its cells already hold, apart from column 0.
        If option_ = 0 Then
            ' NaN marks a layer with no lateral method chosen. Such a layer gets every parameter
            ' column this table fills: 6 to 12 plus 15 and 16. Columns 13 and 14 are never written
            ' here.
            If Double.IsNaN(bodenLateralMethode(SchichtNummer)) Then
                ' Called before any parameter is loaded, with 2 and the layer index passed as they
                ' stand.
                markierungBodenLateralDisenableZeile2(EingabeForm, 2, SchichtNummer)
                ' Each check pairs one parameter array with a fixed column: bodenApiK 6,
                ' bodenEsref 7, bodenLambEsref 8, bodenG0ref 9, bodenLambG0ref 10, bodenPoisson
                ' 11, bodenPref 12, bodenEpsilon50 15, bodenJ 16. A False result from
                ' aktualisierenFormat1 only raises the message, and the next parameter is still
                ' tried. These pairs are repeated in every branch, so moving a column means
                ' changing each of them.
                If Not aktualisierenFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        ' Every message in this routine passes MsgBoxStyle.Critical, so a failed
                        ' load is always reported with the critical style, whichever value or
                        ' branch raised it.
                        AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        ' The English text is written separately from its German partner in each
                        ' branch that loads this value, so editing one text means finding and
                        ' editing every copy of the other as well.
                        AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' aktualisierenFormat1 receives the whole bodenEsref array, the cell in column 7
                ' of this row and the layer index. It answers with a Boolean. Cell and array entry
                ' are both picked by SchichtNummer, so they refer to the same layer.
                If Not aktualisierenFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                    ' This check is independent of the one on column 6. If both loads fail for the
                    ' same row, both messages appear, one after the other.
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' bodenLambEsref goes to column 8. The English text here says soil stiffness. The
                ' option 1 branches say stiffness modulus for the same value, and code 4 uses a
                ' third text. A search for one message text therefore finds only some of the
                ' places that load this value.
                If Not aktualisierenFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The exponent of soil stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Column 9 takes bodenG0ref and column 10 takes bodenLambG0ref. Apart from this
                ' block, they are loaded only in the option 1 NaN case and by codes 8 and 9.
                If Not aktualisierenFormat1(bodenG0ref, EingabeForm.DataGridView4.Item(9, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' The dynamic shear modulus exponent is checked right after its reference value. A
                ' failure on column 9 does not skip this load, so column 10 can still be updated.
                If Not aktualisierenFormat1(bodenLambG0ref, EingabeForm.DataGridView4.Item(10, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent des dynamischen Schubmoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The exponent of dynamic shear modulus was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Poisson's ratio in column 11 follows the pattern of columns 9 and 10. It is
                ' loaded for a layer without method and, under option 1, by codes 8 and 9 only.
                If Not aktualisierenFormat1(bodenPoisson, EingabeForm.DataGridView4.Item(11, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Die Poissonzahl wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The poisson's ratio was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Reference mean stress in column 12 is loaded by more cases than any other value
                ' except the initial stiffness: the NaN cases and codes 1, 6, 8 and 9.
                If Not aktualisierenFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Columns 13 and 14 are skipped, so epsilon50 and J always sit in 15 and 16.
                If Not aktualisierenFormat1(bodenEpsilon50, EingabeForm.DataGridView4.Item(15, SchichtNummer), SchichtNummer) Then
                    ' Epsilon50 in column 15 is loaded here and in the option 1 NaN case. Among
                    ' the method codes, only 10 and 11 load it.
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Die Dehnung bei 50% der Bruchspannung (ԑ50) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The stain of 50% of failure stress (ԑ50) was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' J in column 16 is the last value of the full load. If every check in this block
                ' fails, the row raises nine critical messages in this fixed order, and this one
                ' comes last.
                If Not aktualisierenFormat1(bodenJ, EingabeForm.DataGridView4.Item(16, SchichtNummer), SchichtNummer) Then
                    ' With sprache True, the whole sequence of messages for this row is German.
                    ' With False, it is English. The flag never changes between two checks.
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der empirische J-Wert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The empirical coefficient J was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If

            End If

        ElseIf option_ = 1 Then
            ' This test must come before the method comparisons below. NaN compares unequal to
            ' every number, so without it a layer with no method would fall through all ElseIf
            ' branches and load nothing. For such a layer this block repeats the full load of
            ' option 0.
            If Double.IsNaN(bodenLateralMethode(SchichtNummer)) Then
                ' Under option 1, this call is made only for a layer without method. None of the
                ' method-code branches below calls it, so a layer with code 8, for example, has
                ' its row filled without this step.
                markierungBodenLateralDisenableZeile2(EingabeForm, 2, SchichtNummer)

                ' Same column pairing and the same continue-after-failure behaviour as the option
                ' 0 block.
                If Not aktualisierenFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                    ' A failed load here is reported exactly as under option 0, with the same
                    ' German and English texts for the initial stiffness.
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' As in the option 0 block, column 7 is tried even when column 6 has just failed,
                ' so one row can report both values.
                If Not aktualisierenFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' This block's English text for the stiffness exponent differs from the option 0
                ' block. The loaded array and column are the same.
                If Not aktualisierenFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        ' The same English text is used by codes 1, 6, 8 and 9 below, so this
                        ' wording appears in five places.
                        AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' From here to column 12, the values are loaded in the same order as under option
                ' 0. The messages therefore appear in the same sequence for a layer without
                ' method, whichever option is set.
                If Not aktualisierenFormat1(bodenG0ref, EingabeForm.DataGridView4.Item(9, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Column 10 failing does not affect column 11 or later values. Each check stands
                ' alone.
                If Not aktualisierenFormat1(bodenLambG0ref, EingabeForm.DataGridView4.Item(10, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der Exponent des dynamischen Schubmoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The exponent of dynamic shear modulus was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Poisson's ratio, column 11. Among the method codes below, only 8 and 9 load it
                ' again.
                If Not aktualisierenFormat1(bodenPoisson, EingabeForm.DataGridView4.Item(11, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Die Poissonzahl wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The poisson's ratio was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Column 12 closes the run of consecutive columns. The next check jumps to 15, and
                ' columns 13 and 14 stay as they are.
                If Not aktualisierenFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        ' This English text is shared with codes 1, 6, 8 and 9 in this option 1
                        ' block. The option 0 block uses its own copy.
                        AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress  was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Epsilon50 for a layer without method. Codes 10 and 11 load the same array and
                ' column with the same texts.
                If Not aktualisierenFormat1(bodenEpsilon50, EingabeForm.DataGridView4.Item(15, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Die Dehnung bei 50% der Bruchspannung (ԑ50) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The stain of 50% of failure stress (ԑ50) was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                ' Last load of the option 1 NaN case. After it, control leaves the method without
                ' reaching the method-code chain, because that chain sits in the Else branch.
                If Not aktualisierenFormat1(bodenJ, EingabeForm.DataGridView4.Item(16, SchichtNummer), SchichtNummer) Then
                    If sprache Then
                        AnalyseBeschreibung(EingabeForm, "Der empirische J-Wert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else
                        AnalyseBeschreibung(EingabeForm, "The empirical coefficient J was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If

            Else
                ' From here each method code loads only the columns it uses. The Double is
                ' compared for exact equality, so a code outside 0 to 11, or a fractional one such
                ' as 2.5, loads nothing and raises no message. Code 5 also loads no parameter at
                ' all.
                If bodenLateralMethode(SchichtNummer) = 0 Then
                    ' Codes 0, 2 and 7 load only the initial stiffness in column 6.
                    If Not aktualisierenFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        ' The code 0 branch ends after this single check. Nothing else in the row
                        ' is touched except column 0, written at entry.
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                ElseIf bodenLateralMethode(SchichtNummer) = 1 Then
                    ' Codes 1 and 6 load the same three values: reference stiffness modulus, its
                    ' exponent and reference mean stress, in columns 7, 8 and 12.
                    If Not aktualisierenFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                        ' For code 1, a failure on column 7 still lets columns 8 and 12 load. Up
                        ' to three critical messages can come from this branch.
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Column 8 for code 1 is read as the stiffness modulus exponent. Code 4 reads
                    ' the same column as a different quantity.
                    If Not aktualisierenFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Column 12 is the third and last value for code 1. Columns 9 to 11 are
                    ' skipped, so they keep whatever values they held before this call.
                    If Not aktualisierenFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress  was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                ElseIf bodenLateralMethode(SchichtNummer) = 2 Then
                    ' Example: layer index 2 with code 2 under option 1 shows 3 in column 0, then
                    ' updates only column 6. Columns 7 to 16 keep their previous contents.
                    If Not aktualisierenFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                ElseIf bodenLateralMethode(SchichtNummer) = 3 Then
                    ' Code 3 also uses only bodenApiK and column 6. The value loaded and the texts
                    ' shown are the same as for codes 0, 2 and 7.
                    If Not aktualisierenFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' This is a second check of column 6 for code 3, with the same array, cell and
                    ' texts as the one above. If loading fails on both calls, the row shows the
                    ' same critical message twice.
                    If Not aktualisierenFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                ElseIf bodenLateralMethode(SchichtNummer) = 4 Then

                    ' Code 4 reads the initial stiffness from column 6 and an exponent from column
                    ' 8.
                    If Not aktualisierenFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        ' Code 4 starts with the initial stiffness. A failure here does not
                        ' prevent the exponent load from column 8 below.
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' For code 4, the message names the value in bodenLambEsref and column 8 as
                    ' the method's exponent aw, not the stiffness-modulus exponent used by codes
                    ' 1, 6, 8 and 9. Changes to bodenLambEsref or column 8 therefore affect both
                    ' meanings.
                    If Not aktualisierenFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        ' These texts are the only place where the Wiemann exponent aw is named.
                        ' Every other branch that reads column 8 reports it as the stiffness
                        ' exponent.
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Exponent der Methode Wiemann aw wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The exponent of Wiemann method aw was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 5 Then
                ElseIf bodenLateralMethode(SchichtNummer) = 6 Then
                    ' Same three columns as code 1: 7, 8 and 12.
                    If Not aktualisierenFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                        ' Code 6 checks columns 7, 8 and 12 in that order, so its messages appear
                        ' in the same sequence as those of code 1.
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' For code 6, column 8 carries the stiffness modulus exponent, as it does for
                    ' codes 1, 8 and 9.
                    If Not aktualisierenFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If

                    ' Column 12 ends the code 6 branch. Columns 6, 9 to 11, 15 and 16 are left
                    ' unchanged for this layer.
                    If Not aktualisierenFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress  was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 7 Then
                    ' Code 7 loads the initial stiffness once. A failure raises one message, and
                    ' the row is otherwise left as it was.
                    If Not aktualisierenFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 8 Then
                    ' Codes 8 and 9 load the same six values, columns 7 to 12. Unlike the NaN
                    ' case, they leave columns 6, 15 and 16 untouched.
                    If Not aktualisierenFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                        ' Code 8 starts at column 7. Column 6 is not loaded, so a previously shown
                        ' initial stiffness stays in the row.
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' A failure on column 7 does not stop this check. All six loads of code 8 are
                    ' attempted whatever happens to the earlier ones.
                    If Not aktualisierenFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' The dynamic shear modulus values in columns 9 and 10 are loaded only by
                    ' codes 8 and 9 among the method codes.
                    If Not aktualisierenFormat1(bodenG0ref, EingabeForm.DataGridView4.Item(9, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Example: under option 1, a layer with code 8 where only columns 9 and 10
                    ' fail raises two critical messages, shear modulus first and then its
                    ' exponent. Columns 7, 8, 11 and 12 still load.
                    If Not aktualisierenFormat1(bodenLambG0ref, EingabeForm.DataGridView4.Item(10, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Exponent des dynamischen Schubmoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The exponent of dynamic shear modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Poisson's ratio for code 8, with the same array, column and texts as in the
                    ' NaN load.
                    If Not aktualisierenFormat1(bodenPoisson, EingabeForm.DataGridView4.Item(11, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Poissonzahl wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The poisson's ratio was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Column 12 is the last load for code 8. Columns 15 and 16 are never reached
                    ' in this branch.
                    If Not aktualisierenFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress  was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 9 Then
                    ' Same six columns as code 8.
                    If Not aktualisierenFormat1(bodenEsref, EingabeForm.DataGridView4.Item(7, SchichtNummer), SchichtNummer) Then
                        ' Code 9 repeats the code 8 sequence exactly, from column 7 through column
                        ' 12, with identical texts. A change to one branch's columns has to be
                        ' copied into the other.
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Referenzwert des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The reference value of soil stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Second of six code 9 loads. Each one is attempted even when an earlier one
                    ' in this branch failed.
                    If Not aktualisierenFormat1(bodenLambEsref, EingabeForm.DataGridView4.Item(8, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Exponent des Steifemoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The exponent of stiffness modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Column 9 for code 9, as for code 8.
                    If Not aktualisierenFormat1(bodenG0ref, EingabeForm.DataGridView4.Item(9, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Referenzwert des dynamischen Schubmoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The reference value of dynamic shear modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Column 10 for code 9. Like each check in this branch, it raises at most one
                    ' message.
                    If Not aktualisierenFormat1(bodenLambG0ref, EingabeForm.DataGridView4.Item(10, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Exponent des dynamischen Schubmoduls wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The exponent of dynamic shear modulus was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Poisson's ratio for code 9. It is read from column 11, as in every other
                    ' place it is loaded.
                    If Not aktualisierenFormat1(bodenPoisson, EingabeForm.DataGridView4.Item(11, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Poissonzahl wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The poisson's ratio was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Last of the six code 9 loads. At most six messages can come from this
                    ' branch.
                    If Not aktualisierenFormat1(bodenPref, EingabeForm.DataGridView4.Item(12, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der Referenzwert der Vergleichsspannung wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The reference of mean principal stress  was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If

                ElseIf bodenLateralMethode(SchichtNummer) = 10 Then
                    ' Code 10 needs only epsilon50 and J, in columns 15 and 16.
                    If Not aktualisierenFormat1(bodenEpsilon50, EingabeForm.DataGridView4.Item(15, SchichtNummer), SchichtNummer) Then
                        ' Code 10 skips columns 6 to 12 entirely. Example: layer index 5 shows 6
                        ' in column 0, then only columns 15 and 16 are updated.
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Dehnung bei 50% der Bruchspannung (ԑ50) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The stain of 50% of failure stress (ԑ50) was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' J in column 16. Code 10 is the only method code that loads it, so a layer
                    ' with any other code keeps its old value in this column.
                    If Not aktualisierenFormat1(bodenJ, EingabeForm.DataGridView4.Item(16, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Der empirische J-Wert wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The empirical coefficient J was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                ElseIf bodenLateralMethode(SchichtNummer) = 11 Then
                    ' Code 11 loads the initial stiffness and epsilon50 but not J. Column 16
                    ' therefore stays as it was, unlike with code 10.
                    If Not aktualisierenFormat1(bodenApiK, EingabeForm.DataGridView4.Item(6, SchichtNummer), SchichtNummer) Then
                        ' Code 11 is the last value the ElseIf chain compares. A code of 12 or
                        ' above falls through every branch and writes only column 0.
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Anfangssteifigkeit wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The initial stiffness was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    ' Epsilon50 for code 11. Example: layer index 0 shows 1 in column 0, loads
                    ' columns 6 and 15, and raises at most two messages.
                    If Not aktualisierenFormat1(bodenEpsilon50, EingabeForm.DataGridView4.Item(15, SchichtNummer), SchichtNummer) Then
                        If sprache Then
                            AnalyseBeschreibung(EingabeForm, "Die Dehnung bei 50% der Bruchspannung (ԑ50) wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else
                            AnalyseBeschreibung(EingabeForm, "The stain of 50% of failure stress (ԑ50) was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                End If

            End If
        End If
    End Sub

End Class
