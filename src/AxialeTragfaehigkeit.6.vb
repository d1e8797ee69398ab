Imports System.Math
Partial Public Class AxialeTragfaehigkeit
#Region "Allgemeine Subroutinen zum speichern der Eingaben - CheckBox einzelner Bodenschicht (Allgemein)"
    ''' <summary>
    ''' Saves one soil layer row of DataGridView3 into the per-layer parameter arrays, reading only
    ''' the columns that the layer's axial method needs. SchichtNummer is used twice. It is the grid
    ''' row index (the second argument of the DataGridView indexer; the first is the column). It is
    ''' also the index passed with each array. Grid rows and array entries must therefore stay in
    ''' the same layer order. Columns per method: undefined (NaN) takes 6 to 12 and 15 to 18. Method
    ''' 0 takes 10, 11, 17 and 18. Methods 1 to 6 take 6, 7, 8, 9, 17 and 18. Methods 7, 8 and 9
    ''' take 10, 11 and 12. Methods 10 and 11 take 10 and 11. Method 12 takes 17 and 18. Method 13
    ''' takes 10, 11, 12, 15 and 16. No branch reads columns 13 or 14. Example: a layer in row 3
    ''' with method 12 passes only cells (17, 3) and (18, 3), with bodenTenCom and bodenInOut and
    ''' index 3. This call leaves every other array entry of that layer untouched.
    ''' </summary>
    Sub speichernBodenAxialZeile(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer)
        ' The language flag is read once per call. True selects the German texts and False selects
        ' English. Every message below therefore exists twice, and a column added to any branch
        ' needs both texts.
        Dim DE As Boolean = Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Axiale Methode  = "nicht definiert": 
        If (Double.IsNaN(bodenAxialeMethode(SchichtNummer))) = True Then
            ' This branch runs when the layer has no axial method yet (NaN). It saves every column
            ' that any numbered method below can use: 6 to 12 and 15 to 18. Keep this as a
            ' separate test ahead of the ElseIf chain. NaN compares unequal to every number, so
            ' without it such a row would drop past all the method tests and nothing would be
            ' saved. When a numbered method gains a column, add that column here too so this set
            ' stays the union of all branches.
            If (Input.speichernFormat1(bodenBeta, EingabeForm.DataGridView3(6, SchichtNummer), SchichtNummer)) = False Then
                ' A failed save does not end the method. The remaining columns of the branch are
                ' still attempted, and each failure is reported on its own. One row can therefore
                ' produce several messages, one per column that returned False.
                If DE = True Then
                    ' Output.AnalyseBeschreibung gets the form passed in by the caller, the text
                    ' and MsgBoxStyle.Critical. Every message in this method is sent with that
                    ' same style, whatever the column or the language.
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    ' This English text for column 6 is the same, word for word, in all seven
                    ' branches that read the column: the undefined one and methods 1 to 6.
                    ' Changing it means editing seven lines if the messages are to stay alike.
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 7 belongs to the coefficient group 6 to 9. The branches read these four
            ' together or not at all.
            If (Input.speichernFormat1(bodenfriction_lim, EingabeForm.DataGridView3(7, SchichtNummer), SchichtNummer)) = False Then
                ' DE is the local copy read at the start of the call. Every message of one call
                ' therefore uses the same language, even if the project setting changes while the
                ' row is being saved.
                If DE = True Then
                    ' Each message must name the quantity held by the array passed as first
                    ' argument, here bodenfriction_lim for column 7. If a branch is changed so
                    ' that a column fills another array, both of its texts have to change with it.
                    ' Otherwise the user is told about the wrong value.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    ' Worked example: in the undefined branch, say the cells in columns 7 and 9
                    ' both make speichernFormat1 return False. The user sees this text first and
                    ' the column 9 text second. The other nine columns are still passed on,
                    ' between and after those two.
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 8 goes to bodenNq. The save runs inside the If condition, so it is attempted
            ' whatever happened to columns 6 and 7. Its Boolean result only decides whether to
            ' report and is not stored anywhere.
            If (Input.speichernFormat1(bodenNq, EingabeForm.DataGridView3(8, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    ' The same German text for column 8 appears in methods 1 to 6, so the seven
                    ' copies have to be kept in step.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 9 fills bodenQb_lim and ends the coefficient group. The next save moves to
            ' the cone tip columns, which are also read by methods 0, 7, 8, 9, 10, 11 and 13.
            If (Input.speichernFormat1(bodenQb_lim, EingabeForm.DataGridView3(9, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    ' Worked example: if all four coefficient cells 6 to 9 fail, this branch has
                    ' reported four times by this point. The messages come one per column in
                    ' ascending order, before any cone tip column is tried.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Columns 10 and 11 form a pair, top and bottom of the layer. Every branch that reads
            ' one also reads the other, in this order.
            If (Input.speichernFormat1(bodenqcOben, EingabeForm.DataGridView3(10, SchichtNummer), SchichtNummer)) = False Then
                ' Column 10 fills bodenqcOben. Its German and English texts are the same in all
                ' eight branches that read it: undefined, 0, 7, 8, 9, 10, 11 and 13.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 11 fills bodenqcUnten at the same index that column 10 used for bodenqcOben.
            ' The top and bottom cone tip values of one layer therefore sit at one index in two
            ' separate arrays.
            If (Input.speichernFormat1(bodenqcUnten, EingabeForm.DataGridView3(11, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 12 fills bodenDelta. Apart from this branch, only methods 7, 8, 9 and 13 read
            ' it.
            If (Input.speichernFormat1(bodenDelta, EingabeForm.DataGridView3(12, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der kritische Wandreibungswinkel wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    ' This English text says "internal friction", while methods 7, 8, 9 and 13 say
                    ' "interface friction" for the same column and array. The German texts agree
                    ' in all five branches. A search for one English wording does not find the
                    ' other.
                    Output.AnalyseBeschreibung(EingabeForm, "The critical-state angle of internal friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 15 follows column 12 directly. Columns 13 and 14 are not part of the
            ' undefined-method set either.
            If (Input.speichernFormat1(bodenOCR, EingabeForm.DataGridView3(15, SchichtNummer), SchichtNummer)) = False Then
                ' Column 15 fills bodenOCR. Only this branch and method 13 take it from the row.
                If DE = True Then
                    ' Here the German wording puts OCR before the noun, while the method 13 branch
                    ' writes "Die Überkonsolidierungsrate OCR". The English texts are identical,
                    ' so the same failure reads slightly differently in German depending on which
                    ' branch ran.
                    Output.AnalyseBeschreibung(EingabeForm, "Die OCR-Überkonsolidierungsrate wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The over consolidation ratio OCR was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 16 fills bodenSen and is read only here and in method 13. Both branches use
            ' the same German and English texts for it.
            If (Input.speichernFormat1(bodenSen, EingabeForm.DataGridView3(16, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Die ΔIvy-Parameter (Ton) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The parameter ΔIvy (clay) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Columns 17 and 18 also always appear together, and each branch saves 17 before 18.
            If (Input.speichernFormat1(bodenTenCom, EingabeForm.DataGridView3(17, SchichtNummer), SchichtNummer)) = False Then
                ' This German text for column 17 is repeated in nine branches: undefined, 0, 1 to
                ' 6 and 12. Any edit must be carried to all of them.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 18 is the last save of the undefined branch. Worked example: if all eleven
            ' cells of a row fail, the user gets eleven messages, from column 6 up to this one, in
            ' ascending column order.
            If (Input.speichernFormat1(bodenInOut, EingabeForm.DataGridView3(18, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    ' This German text for column 18 is the same in all nine branches that read
                    ' the column.
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "Deutsch GOK": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 0) Then
            ' Method 0 saves only the cone tip values at the top and bottom of the layer (10, 11)
            ' and the two shaft friction reduction factors (17, 18). The coefficient and limit
            ' columns 6 to 9 are not read for this method, so whatever those arrays hold for the
            ' layer stays as it is.
            If (Input.speichernFormat1(bodenqcOben, EingabeForm.DataGridView3(10, SchichtNummer), SchichtNummer)) = False Then
                ' Method 0 gives at most four messages per call, one each for columns 10, 11, 17
                ' and 18.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' SchichtNummer serves as both the grid row and the array index. A value outside the
            ' grid's rows makes the DataGridView indexer throw ArgumentOutOfRangeException.
            ' Nothing here catches it, so the remaining columns of the row are then not saved.
            If (Input.speichernFormat1(bodenqcUnten, EingabeForm.DataGridView3(11, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' In method 0, column 17 follows column 11 directly and columns 12 to 16 are skipped.
            ' The order is still ascending, as it is in every branch of this method.
            If (Input.speichernFormat1(bodenTenCom, EingabeForm.DataGridView3(17, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' This is the last save for method 0. Once a branch of the ElseIf chain has matched,
            ' no later test is evaluated, and control goes straight to End Sub after this block.
            If (Input.speichernFormat1(bodenInOut, EingabeForm.DataGridView3(18, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "Französich Clay": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 1) Then
            ' Methods 1 to 6 save the same six columns in the same order: 6, 7, 8, 9, 17 and 18. A
            ' change to the column set of one of these branches usually has to be repeated in the
            ' other five and in the undefined branch.
            If (Input.speichernFormat1(bodenBeta, EingabeForm.DataGridView3(6, SchichtNummer), SchichtNummer)) = False Then
                ' Method 1 is reached only after the NaN test and the test for 0 have both failed.
                ' bodenAxialeMethode(SchichtNummer) is read again for each ElseIf test.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Methods 1 to 6 give at most six messages per call, one for each of columns 6, 7, 8,
            ' 9, 17 and 18.
            If (Input.speichernFormat1(bodenfriction_lim, EingabeForm.DataGridView3(7, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 8 here fills the same bodenNq entry as in the undefined branch and methods 2
            ' to 6. Which branch runs changes only which other columns are saved with it.
            If (Input.speichernFormat1(bodenNq, EingabeForm.DataGridView3(8, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenQb_lim, EingabeForm.DataGridView3(9, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' In methods 1 to 6, column 17 follows column 9 directly. Cone tip columns 10 and 11,
            ' and columns 12 to 16, are not read for these methods.
            If (Input.speichernFormat1(bodenTenCom, EingabeForm.DataGridView3(17, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenInOut, EingabeForm.DataGridView3(18, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "Französich Sand": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 2) Then
            ' Same columns and order as method 1: 6, 7, 8, 9, 17 and 18.
            If (Input.speichernFormat1(bodenBeta, EingabeForm.DataGridView3(6, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    ' This German text reads "ß-Beiwerte", while the other six branches write
                    ' "ß-Beiwert". The English text matches theirs.
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwerte wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Method 2 saves the same six columns in the same order as method 1. The two branches
            ' differ only in the value they test.
            If (Input.speichernFormat1(bodenfriction_lim, EingabeForm.DataGridView3(7, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenNq, EingabeForm.DataGridView3(8, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenQb_lim, EingabeForm.DataGridView3(9, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenTenCom, EingabeForm.DataGridView3(17, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenInOut, EingabeForm.DataGridView3(18, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "إtat أ l'Heure": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 3) Then
            ' Same columns and order as method 1: 6, 7, 8, 9, 17 and 18.
            If (Input.speichernFormat1(bodenBeta, EingabeForm.DataGridView3(6, SchichtNummer), SchichtNummer)) = False Then
                ' Method 3 follows the six-column pattern of method 1 unchanged, with the same
                ' array for each column.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenfriction_lim, EingabeForm.DataGridView3(7, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenNq, EingabeForm.DataGridView3(8, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenQb_lim, EingabeForm.DataGridView3(9, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenTenCom, EingabeForm.DataGridView3(17, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenInOut, EingabeForm.DataGridView3(18, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "إtat أ l'Heure": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 4) Then
            ' Same columns and order as method 1. Methods 3 and 4 carry the same label comment,
            ' but the code tests them as separate values.
            If (Input.speichernFormat1(bodenBeta, EingabeForm.DataGridView3(6, SchichtNummer), SchichtNummer)) = False Then
                ' Worked example: a stored value of 4 fails the NaN test and the comparisons with
                ' 0 to 3. bodenAxialeMethode(SchichtNummer) is therefore read six times in all
                ' before this branch runs, the last read being the match.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenfriction_lim, EingabeForm.DataGridView3(7, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenNq, EingabeForm.DataGridView3(8, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenQb_lim, EingabeForm.DataGridView3(9, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenTenCom, EingabeForm.DataGridView3(17, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenInOut, EingabeForm.DataGridView3(18, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "Dutch formula (Koppejan)": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 5) Then
            ' Same columns and order as method 1: 6, 7, 8, 9, 17 and 18.
            If (Input.speichernFormat1(bodenBeta, EingabeForm.DataGridView3(6, SchichtNummer), SchichtNummer)) = False Then
                ' Method 5 uses the same arrays, columns and texts as methods 1 to 4.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenfriction_lim, EingabeForm.DataGridView3(7, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenNq, EingabeForm.DataGridView3(8, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenQb_lim, EingabeForm.DataGridView3(9, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenTenCom, EingabeForm.DataGridView3(17, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenInOut, EingabeForm.DataGridView3(18, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "Dutch formula (Bustamante)": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 6) Then
            ' Same columns and order as method 1. This is the last branch that reads the
            ' coefficient columns 6 to 9.
            If (Input.speichernFormat1(bodenBeta, EingabeForm.DataGridView3(6, SchichtNummer), SchichtNummer)) = False Then
                ' Worked example: a stored value of 6 passes through the NaN test and the tests
                ' for 0 to 6. That is eight reads of bodenAxialeMethode(SchichtNummer) before the
                ' first save of this branch.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der ß-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient ß was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenfriction_lim, EingabeForm.DataGridView3(7, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert der Mantelreibung wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenNq, EingabeForm.DataGridView3(8, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Nq-Beiwert wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The coefficient Nq was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenQb_lim, EingabeForm.DataGridView3(9, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Grenzwert des Spitzendruckes wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The limit value of end bearing capacity was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenTenCom, EingabeForm.DataGridView3(17, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' This is the last save of method 6. After it, no later branch of the chain reads
            ' columns 6 to 9 again.
            If (Input.speichernFormat1(bodenInOut, EingabeForm.DataGridView3(18, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "Discrete Methode (Tergoed)": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 7) Then
            ' Methods 7, 8 and 9 save the cone tip pair (10, 11) and column 12 only. The reduction
            ' factors 17 and 18 are not read for them.
            If (Input.speichernFormat1(bodenqcOben, EingabeForm.DataGridView3(10, SchichtNummer), SchichtNummer)) = False Then
                ' Methods 7, 8 and 9 give at most three messages per call, one each for columns
                ' 10, 11 and 12.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenqcUnten, EingabeForm.DataGridView3(11, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 12 is shared by methods 7, 8, 9 and 13 and by the undefined branch. Keep its
            ' cell index in step across all of them.
            If (Input.speichernFormat1(bodenDelta, EingabeForm.DataGridView3(12, SchichtNummer), SchichtNummer)) = False Then
                ' This German text for column 12 is the same in all five branches that read the
                ' column.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der kritische Wandreibungswinkel wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    ' This "interface friction" English text is shared by methods 7, 8, 9 and 13.
                    ' Only the undefined branch words it differently.
                    Output.AnalyseBeschreibung(EingabeForm, "The critical-state angle of interface friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "Discrete Methode OCR (Tergoed)": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 8) Then
            ' Same three columns as method 7: 10, 11 and 12. Columns 15 and 16 are not read in
            ' this branch.
            If (Input.speichernFormat1(bodenqcOben, EingabeForm.DataGridView3(10, SchichtNummer), SchichtNummer)) = False Then
                ' The code in the method 8 branch is the same as in method 7. Only the value test
                ' separates them.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenqcUnten, EingabeForm.DataGridView3(11, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenDelta, EingabeForm.DataGridView3(12, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der kritische Wandreibungswinkel wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The critical-state angle of interface friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "Fugro Method": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 9) Then
            ' Same three columns as method 7: 10, 11 and 12.
            If (Input.speichernFormat1(bodenqcOben, EingabeForm.DataGridView3(10, SchichtNummer), SchichtNummer)) = False Then
                ' Method 9 saves the same three columns into the same three arrays as methods 7
                ' and 8.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenqcUnten, EingabeForm.DataGridView3(11, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenDelta, EingabeForm.DataGridView3(12, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der kritische Wandreibungswinkel wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The critical-state angle of interface friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "Schellmann's Method": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 10) Then
            ' Methods 10 and 11 save only the cone tip pair (10, 11). No other column of the row
            ' is read for them.
            If (Input.speichernFormat1(bodenqcOben, EingabeForm.DataGridView3(10, SchichtNummer), SchichtNummer)) = False Then
                ' Methods 10 and 11 give at most two messages per call.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenqcUnten, EingabeForm.DataGridView3(11, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
        ElseIf (bodenAxialeMethode(SchichtNummer) = 11) Then
            ' Same two columns as method 10. This value has no label comment of its own here.
            If (Input.speichernFormat1(bodenqcOben, EingabeForm.DataGridView3(10, SchichtNummer), SchichtNummer)) = False Then
                ' For method 11, columns 10 and 11 go to bodenqcOben and bodenqcUnten exactly as
                ' for method 10.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenqcUnten, EingabeForm.DataGridView3(11, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "TenCom und InOut": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 12) Then
            ' Method 12 saves only the two reduction factors, columns 17 (tension/compression) and
            ' 18 (inside/outside). All cone tip and coefficient columns are left untouched.
            If (Input.speichernFormat1(bodenTenCom, EingabeForm.DataGridView3(17, SchichtNummer), SchichtNummer)) = False Then
                ' Method 12 gives at most two messages. Its texts match the column 17 and 18 texts
                ' used in the other branches.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Zug/Druck) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Tension/Compression) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenInOut, EingabeForm.DataGridView3(18, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Abminderungsfaktor der Mantelreibung (Innen/Außen) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The reduction factor of shaft friction (Inside/Outside) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Axiale Methode  = "ECP13-Sand": 
        ElseIf (bodenAxialeMethode(SchichtNummer) = 13) Then
            ' Method 13 is the only numbered method that saves columns 15 and 16 (bodenOCR,
            ' bodenSen). Apart from the undefined branch, it is the only place here where these
            ' two are taken from the row. A value of bodenAxialeMethode that is neither NaN nor
            ' exactly one of 0 to 13 matches no branch. Examples are 14, -1 or 2.5. For such a
            ' value nothing from the row is saved and no message is given.
            If (Input.speichernFormat1(bodenqcOben, EingabeForm.DataGridView3(10, SchichtNummer), SchichtNummer)) = False Then
                ' Method 13 gives at most five messages per call, for columns 10, 11, 12, 15 and
                ' 16, in that order.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Oben wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the top depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            If (Input.speichernFormat1(bodenqcUnten, EingabeForm.DataGridView3(11, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der Sondierungsspitzendruck-Unten wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The cone tip at the bottom depth was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 12 fills bodenDelta here as it does in methods 7 to 9. Its texts are the same
            ' as theirs.
            If (Input.speichernFormat1(bodenDelta, EingabeForm.DataGridView3(12, SchichtNummer), SchichtNummer)) = False Then
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Der kritische Wandreibungswinkel wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The critical-state angle of interface friction was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 15 follows column 12 directly here as well. Columns 13 and 14 are skipped.
            If (Input.speichernFormat1(bodenOCR, EingabeForm.DataGridView3(15, SchichtNummer), SchichtNummer)) = False Then
                ' The German text here differs in word order from the column 15 text in the
                ' undefined branch. The English texts are the same.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Die Überkonsolidierungsrate OCR wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    Output.AnalyseBeschreibung(EingabeForm, "The over consolidation ratio OCR was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
            ' Column 16 is the last column this method reads. Method 13 does not save the
            ' reduction factors 17 and 18.
            If (Input.speichernFormat1(bodenSen, EingabeForm.DataGridView3(16, SchichtNummer), SchichtNummer)) = False Then
                ' Worked example: 13 is the last value tested, so a layer with method 13 needs
                ' fifteen reads of bodenAxialeMethode(SchichtNummer): the NaN test plus the tests
                ' for 0 to 13.
                If DE = True Then
                    Output.AnalyseBeschreibung(EingabeForm, "Die ΔIvy-Parameter (Ton) wurde nicht richtig gespeichert!", MsgBoxStyle.Critical)
                Else
                    ' After this block the If chain ends. For a value that matched no branch, the
                    ' method reaches End Sub having read only DE and the method value.
                    Output.AnalyseBeschreibung(EingabeForm, "The parameter ΔIvy (clay) was not correctly saved!", MsgBoxStyle.Critical)
                End If
            End If
        End If
    End Sub

#End Region
End Class
