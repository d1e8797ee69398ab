Imports System.Math
Imports ZedGraph
Imports System.Data.OleDb
Partial Public Class Bodenschicht
    ''' <summary>
    ''' aktualisieren einer Zeile von Böden 
    ''' </summary>
    ''' <param name="EingabeForm"></param>
    ''' <param name="SchichtNummer"></param>
    ''' <remarks></remarks>
    Public Sub aktualisierenBodenCellZeile(ByVal EingabeForm As ProjektMaske, ByVal SchichtNummer As Integer)
        ' Oi and Oj are locals filled once from PROJEKTNEW.Eingabedaten.Berechnungsverfahren.
        ' Every branch decision and every message in one call therefore works from the same
        ' snapshot of these two settings.
        Dim Oi As Boolean
        ' Oj is declared Integer and is compared only with the literals 0 and 1, and only inside
        ' the INPUT3 block. While INPUT2 is the selected tab, this option has no effect at all.
        Dim Oj As Integer

        ' Sprache is read into Oi once, before any reload, so every message raised by one call is
        ' in the same language. True selects the German text and False the English one, in every
        ' failure branch below.
        Oi = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        ' Oj only matters on INPUT3. A value of 0 reloads a row only when its lateral method is
        ' NaN, and 1 also dispatches on lateral methods 0 to 11. Any other value reloads nothing
        ' on that tab.
        Oj = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption

        '!!!!!!!!!!!!!!*****************************INPUT2
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then

            ' The method value is compared as a Double, and NaN is equal to no number, so it is
            ' tested first. Otherwise a NaN layer would fall through every numeric branch. A NaN
            ' method reloads all five cells: depth (column 3), unit weight (4), friction angle
            ' (5), Cuk top (13) and Cuk bottom (14). SchichtNummer is used both as the layer index
            ' and as the grid row, so grid row order must match layer order. A row index outside
            ' the grid makes DataGridView.Item throw.
            If Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer)) = True Then
                'Boden UT aktualisieren----------------------------------------
                If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                    ' Each field is checked on its own, and a failed reload does not stop the ones
                    ' that follow. One row can therefore raise up to five messages, always in the
                    ' order depth, unit weight, friction angle, Cuk top, Cuk bottom.
                    If Oi = True Then
                        ' The failure is only reported, as Critical, through AnalyseBeschreibung.
                        ' The Sub returns nothing, so a caller learns of a bad cell only through
                        ' these messages.
                        AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                'Boden Gamma aktualisieren-------------------------------------- 
                If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                    ' Unit weight is column 4 here. The same column indexes are used on
                    ' DataGridView4 for INPUT3, so both grids must keep this column layout for the
                    ' reloads to read the right cells.
                    If Oi = True Then
                        ' This is reached for a NaN axial method when the unit weight reload from
                        ' column 4 returns False. The depth check above has already run, whatever
                        ' its result, and the friction angle check still follows.
                        AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                'Phi aktualisieren--------------------------------------------- 
                If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView3.Item(5, SchichtNummer), SchichtNummer) = False Then

                    ' Apart from the NaN case, INPUT2 reloads the friction angle only for axial
                    ' method 0.
                    If Oi = True Then
                        ' German text for a failed friction angle reload from column 5 of
                        ' DataGridView3 on a NaN layer. With Oi False the English line below is
                        ' raised in its place, and the two are never both raised.
                        AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                'Cuk Oben aktualisieren-------------------------------------------- 
                If aktualisierenFormat1(bodenCukOben, EingabeForm.DataGridView3.Item(13, SchichtNummer), SchichtNummer) = False Then

                    ' Cuk top and bottom sit in columns 13 and 14, and columns 6 to 12 are never
                    ' read by this routine. Apart from the NaN case, INPUT2 reloads the Cuk values
                    ' only for axial method 12.
                    If Oi = True Then
                        ' German text for a failed Cuk top reload from column 13 of DataGridView3.
                        ' The Cuk bottom reload below is still attempted after this message.
                        AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at top of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
                'Cuk Unten aktualisieren-------------------------------------------- 
                If aktualisierenFormat1(bodenCukUnten, EingabeForm.DataGridView3.Item(14, SchichtNummer), SchichtNummer) = False Then

                    ' This is the last of the five checks in the NaN set, so by the time it runs
                    ' the four reloads above have all been attempted. A row whose five cells all
                    ' fail shows this message fifth.
                    If Oi = True Then
                        ' Example: with Oi True and only column 14 failing on a NaN layer, the
                        ' call raises a single Critical message, this German one.
                        AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                    Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at bottom of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                    End If
                End If
            Else

                ' This is the branch map for a numeric axial method. Method 0 reloads depth, unit
                ' weight and friction angle. Methods 1 to 11 and 13 reload depth and unit weight
                ' only. Method 12 reloads depth, unit weight, Cuk top and Cuk bottom. Any other
                ' value, such as 14, a negative number or a fraction like 2.5, matches no branch
                ' and reloads nothing, without any message.
                If PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 0 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' First check of the method 0 set. The language test uses the Oi value
                        ' read at the top, not a new read of Sprache.
                        If Oi = True Then
                            ' Same German depth text as in the NaN branch, so the message alone
                            ' does not show which axial method the row had.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Second check of method 0. It runs even when the depth reload above
                        ' returned False.
                        If Oi = True Then
                            ' German unit weight text for method 0, raised after any depth message
                            ' from the same call.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Phi aktualisieren--------------------------------------------- 
                    If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView3.Item(5, SchichtNummer), SchichtNummer) = False Then

                        ' Method 0 is the only numeric axial method that reloads the friction
                        ' angle.
                        If Oi = True Then
                            ' A method 0 row can raise at most three messages, and none of them
                            ' concerns Cuk, because columns 13 and 14 are not read in this branch.
                            AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------

                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 1 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Methods 1 to 11 and 13 all use this two-field set. Their friction angle
                        ' and Cuk cells are not reloaded by this call.
                        If Oi = True Then
                            ' German depth text for axial method 1. A row with method 1 can raise
                            ' at most two messages in one call.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Second and last check for method 1. Once it finishes, the ElseIf chain
                        ' is left and no later method value is compared.
                        If Oi = True Then
                            ' German unit weight text for method 1, belonging to column 4 of
                            ' DataGridView3.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 2 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Method 2 is matched by exact Double equality. A stored 2.0 lands in this
                        ' branch, while 1.999 or 2.001 falls through every ElseIf and reloads
                        ' nothing.
                        If Oi = True Then
                            ' German depth text for method 2. This branch differs from methods 1
                            ' and 3 to 11 only in the value it tests.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 2, run whether or not the depth reload
                        ' succeeded.
                        If Oi = True Then
                            ' German unit weight text for method 2. The friction angle cell in
                            ' column 5 is left as it stands for this method.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 3 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Depth check for method 3. To get here, the stored value has already been
                        ' compared with 0, 1 and 2 without a match.
                        If Oi = True Then
                            ' German depth text for method 3, passed with MsgBoxStyle.Critical
                            ' like every other failure message in this routine.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 3, the last reload of its branch.
                        If Oi = True Then
                            ' German unit weight text for method 3.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 4 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Depth check for method 4. Each ElseIf indexes
                        ' bodenAxialeMethode(SchichtNummer) again, so method 4 is found on the
                        ' fifth equality test after the NaN test.
                        If Oi = True Then
                            ' German depth text for method 4.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 4, whose cell is column 4 at row
                        ' SchichtNummer. DataGridView.Item takes the column index first and the
                        ' row index second.
                        If Oi = True Then
                            ' German unit weight text for method 4.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 5 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Depth check for method 5. SchichtNummer is also passed to
                        ' aktualisierenFormat1 as its third argument, besides serving as the grid
                        ' row.
                        If Oi = True Then
                            ' German depth text for method 5.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 5. After this check, control leaves the
                        ' axial chain.
                        If Oi = True Then
                            ' German unit weight text for method 5.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 6 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Depth check for method 6. Nothing in this routine catches exceptions, so
                        ' an exception from the reload or the cell lookup ends the call and skips
                        ' the unit weight check below.
                        If Oi = True Then
                            ' German depth text for method 6.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 6.
                        If Oi = True Then
                            ' Example: a method 6 row with a good depth cell and a failing unit
                            ' weight cell raises only this one message when Oi is True.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 7 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Depth check for method 7.
                        If Oi = True Then
                            ' German depth text for method 7.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 7. As everywhere in this routine, the
                        ' result is tested with = False, so only a False return raises a message.
                        If Oi = True Then
                            ' German unit weight text for method 7.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 8 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Depth check for method 8, reached after nine unmatched equality tests
                        ' for the values 0 to 7 and the NaN test.
                        If Oi = True Then
                            ' German depth text for method 8.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 8.
                        If Oi = True Then
                            ' German unit weight text for method 8, the second of at most two
                            ' messages this branch can raise.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 9 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Depth check for method 9. Reaching it takes ten equality tests after the
                        ' NaN test, one for each value from 0 through 9.
                        If Oi = True Then
                            ' German depth text for method 9.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 9.
                        If Oi = True Then
                            ' German unit weight text for method 9.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 10 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Depth check for method 10.
                        If Oi = True Then
                            ' German depth text for method 10.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 10.
                        If Oi = True Then
                            ' German unit weight text for method 10.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 11 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Depth check for method 11, the last of the two-field branches before the
                        ' four-field branch for 12.
                        If Oi = True Then
                            ' German depth text for method 11.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 11.
                        If Oi = True Then
                            ' German unit weight text for method 11.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 12 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Method 12 begins with the same depth and unit weight pair as methods 1
                        ' to 11 and then adds the two Cuk cells, for four reloads in all.
                        If Oi = True Then
                            ' German depth text for method 12.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 12. A failure here does not prevent the two
                        ' Cuk reloads below.
                        If Oi = True Then
                            ' German unit weight text for method 12.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Cuk Oben aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenCukOben, EingabeForm.DataGridView3.Item(13, SchichtNummer), SchichtNummer) = False Then

                        ' Method 12 is the only numeric axial method that reloads the Cuk values,
                        ' and it skips the friction angle.
                        If Oi = True Then
                            ' German Cuk top text for method 12, read from column 13 of
                            ' DataGridView3. Example: a method 12 row where only the two Cuk cells
                            ' fail raises this message and then the Cuk bottom one, two in total.
                            AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at top of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Cuk Unten aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenCukUnten, EingabeForm.DataGridView3.Item(14, SchichtNummer), SchichtNummer) = False Then

                        ' Final check of method 12, run regardless of the Cuk top result.
                        If Oi = True Then
                            ' German Cuk bottom text for method 12, the fourth and last message
                            ' this branch can raise.
                            AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at bottom of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenAxialeMethode(SchichtNummer) = 13 Then
                    'Boden UT aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView3.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' Method 13 is the last value in the axial chain and reloads the same two
                        ' cells as methods 1 to 11. A stored 14 fails this test, and no branch
                        ' follows it.
                        If Oi = True Then
                            ' German depth text for method 13.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Gamma_eff aktualisieren -------------------------------------------------------------------------------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView3.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check for method 13.
                        If Oi = True Then
                            ' German unit weight text for method 13, the last message the INPUT2
                            ' block can raise.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'ENDE-----------------------------------------------------------------------------------------------------------------------------------------------------
                End If

            End If

        End If

        '!!!!!!!!!!!!!!*****************************INPUT3
        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            ' This block is a separate If from the INPUT2 one, but SelectedTab holds a single
            ' page, so at most one block does any work per call. On any other tab the Sub does
            ' nothing. Oj is tested before the lateral method, so when Oj is neither 0 nor 1 the
            ' lateral method is never consulted.
            If Oj = 0 Then
                ' With Oj 0, only a NaN lateral method leads to a reload, and a numeric lateral
                ' method leaves the row untouched on this tab. The NaN set is the same five cells
                ' as on INPUT2, read from DataGridView4 instead of DataGridView3.
                If Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer)) = True Then
                    'Boden UT aktualisieren----------------------------------------
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' First check of the NaN set under Oj 0. It reads column 3 of
                        ' DataGridView4 rather than DataGridView3.
                        If Oi = True Then
                            ' The German depth text on INPUT3 is the same string as on INPUT2, so
                            ' the message does not show which tab raised it.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Boden Gamma aktualisieren-------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check under Oj 0, attempted even if the depth reload failed.
                        If Oi = True Then
                            ' German unit weight text for a NaN lateral layer under Oj 0.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Phi aktualisieren--------------------------------------------- 
                    If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                        ' Friction angle check from column 5 of DataGridView4. Under Oj 0, this
                        ' cell is reloaded only when the lateral method is NaN.
                        If Oi = True Then
                            ' German friction angle text under Oj 0.
                            AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Cuk Oben aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenCukOben, EingabeForm.DataGridView4.Item(13, SchichtNummer), SchichtNummer) = False Then

                        ' Cuk top check from column 13 of DataGridView4.
                        If Oi = True Then
                            ' German Cuk top text under Oj 0.
                            AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at top of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Cuk Unten aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenCukUnten, EingabeForm.DataGridView4.Item(14, SchichtNummer), SchichtNummer) = False Then

                        ' Last check of the Oj 0 NaN set. Example: with Oj 0 and a lateral method
                        ' of 3, this line is never reached and no message is raised, while a NaN
                        ' method goes through all five checks.
                        If Oi = True Then
                            ' German Cuk bottom text under Oj 0. After it the Oj chain ends and
                            ' the Sub returns.
                            AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at bottom of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                End If

            ElseIf Oj = 1 Then
                ' The NaN case under Oj 1 reloads the same five cells as under Oj 0. Only the
                ' numeric lateral methods in the Else part differ between the two options.
                If Double.IsNaN(PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer)) = True Then
                    'Boden UT aktualisieren----------------------------------------
                    If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                        ' First check of the NaN set under Oj 1. The five checks below match the
                        ' Oj 0 set line for line, with the same columns and the same messages.
                        If Oi = True Then
                            ' German depth text for a NaN lateral layer under Oj 1.
                            AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Boden Gamma aktualisieren-------------------------------------- 
                    If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                        ' Unit weight check under Oj 1, NaN case, run whatever the depth result
                        ' was.
                        If Oi = True Then
                            ' German unit weight text under Oj 1.
                            AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Phi aktualisieren--------------------------------------------- 
                    If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                        ' Friction angle check under Oj 1, NaN case.
                        If Oi = True Then
                            ' German friction angle text under Oj 1, NaN case.
                            AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Cuk Oben aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenCukOben, EingabeForm.DataGridView4.Item(13, SchichtNummer), SchichtNummer) = False Then

                        ' Cuk top check under Oj 1, NaN case.
                        If Oi = True Then
                            ' German Cuk top text under Oj 1.
                            AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at top of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                    'Cuk Unten aktualisieren-------------------------------------------- 
                    If aktualisierenFormat1(bodenCukUnten, EingabeForm.DataGridView4.Item(14, SchichtNummer), SchichtNummer) = False Then

                        ' Cuk bottom check under Oj 1, NaN case, the fifth and last reload of this
                        ' set.
                        If Oi = True Then
                            ' German Cuk bottom text under Oj 1, NaN case. A NaN row can therefore
                            ' raise up to five messages on either tab.
                            AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                        Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at bottom of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                        End If
                    End If
                Else

                    ' This is the lateral branch map under Oj 1. Method 0 reloads depth only.
                    ' Methods 1 to 9 reload depth, unit weight and friction angle. Methods 10 and
                    ' 11 reload depth, unit weight, Cuk top and Cuk bottom. Values above 11,
                    ' negative values and fractions match nothing and reload nothing, without a
                    ' message. The lateral list ends at 11, while the axial list on INPUT2 goes up
                    ' to 13.
                    If PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 0 Then
                        ' Lateral method 0 reads only the lower boundary depth, whereas axial
                        ' method 0 also reads unit weight and friction angle.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' This is the only message lateral method 0 can raise, so a method 0
                            ' row gives at most one message per call.
                            If Oi = True Then
                                ' German depth text for lateral method 0.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If

                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 1 Then
                        ' Lateral methods 1 to 9 all repeat this three-field set of depth, unit
                        ' weight and friction angle.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 1. The unit weight and friction
                            ' angle checks below still run after it.
                            If Oi = True Then
                                ' German depth text for lateral method 1.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Language choice for a failed unit weight reload from column 4 of
                            ' DataGridView4 in lateral method 1.
                            If Oi = True Then
                                ' German unit weight text for lateral method 1.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Phi aktualisieren--------------------------------------------- 
                        If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                            ' Friction angle failure for lateral method 1, the third and last
                            ' possible message of this branch.
                            If Oi = True Then
                                ' German friction angle text for lateral method 1.
                                AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 2 Then
                        ' Lateral method 2 starts with the depth reload. The lateral value is
                        ' matched by exact Double equality, so 2.0 lands here and 2.5 lands
                        ' nowhere.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 2.
                            If Oi = True Then
                                ' German depth text for lateral method 2.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Unit weight failure for lateral method 2, reached even after a depth
                            ' failure.
                            If Oi = True Then
                                ' German unit weight text for lateral method 2.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Phi aktualisieren--------------------------------------------- 
                        If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                            ' Friction angle failure for lateral method 2.
                            If Oi = True Then
                                ' German friction angle text for lateral method 2.
                                AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 3 Then
                        ' Depth reload for lateral method 3, reached after the values 0, 1 and 2
                        ' failed to match.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 3.
                            If Oi = True Then
                                ' German depth text for lateral method 3.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Unit weight failure for lateral method 3.
                            If Oi = True Then
                                ' German unit weight text for lateral method 3.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Phi aktualisieren--------------------------------------------- 
                        If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                            ' Friction angle failure for lateral method 3.
                            If Oi = True Then
                                ' German friction angle text for lateral method 3.
                                AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 4 Then
                        ' Depth reload for lateral method 4. Each ElseIf indexes
                        ' bodenLateralMethode(SchichtNummer) afresh, so this branch is found on
                        ' the fifth equality test after the NaN test.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 4.
                            If Oi = True Then
                                ' German depth text for lateral method 4.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Unit weight failure for lateral method 4.
                            If Oi = True Then
                                ' German unit weight text for lateral method 4.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Phi aktualisieren--------------------------------------------- 
                        If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                            ' Friction angle failure for lateral method 4.
                            If Oi = True Then
                                ' German friction angle text for lateral method 4.
                                AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 5 Then
                        ' Depth reload for lateral method 5. An exception from the lookup or the
                        ' reload ends the call here, because nothing in the routine catches it.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 5.
                            If Oi = True Then
                                ' German depth text for lateral method 5.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Unit weight failure for lateral method 5.
                            If Oi = True Then
                                ' German unit weight text for lateral method 5.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Phi aktualisieren--------------------------------------------- 
                        If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                            ' Friction angle failure for lateral method 5.
                            If Oi = True Then
                                ' German friction angle text for lateral method 5.
                                AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 6 Then
                        ' Depth reload for lateral method 6, passing SchichtNummer both as the
                        ' DataGridView4 row and as the layer argument.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 6.
                            If Oi = True Then
                                ' German depth text for lateral method 6.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Unit weight failure for lateral method 6.
                            If Oi = True Then
                                ' German unit weight text for lateral method 6.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Phi aktualisieren--------------------------------------------- 
                        If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                            ' Friction angle failure for lateral method 6.
                            If Oi = True Then
                                ' Example: a lateral method 6 row where all three cells fail
                                ' raises three messages here, in German, in the order depth, unit
                                ' weight, friction angle, when Oi is True.
                                AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 7 Then
                        ' Depth reload for lateral method 7.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 7.
                            If Oi = True Then
                                ' German depth text for lateral method 7.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Unit weight failure for lateral method 7.
                            If Oi = True Then
                                ' German unit weight text for lateral method 7.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Phi aktualisieren--------------------------------------------- 
                        If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                            ' Friction angle failure for lateral method 7.
                            If Oi = True Then
                                ' German friction angle text for lateral method 7.
                                AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 8 Then
                        ' Depth reload for lateral method 8.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 8.
                            If Oi = True Then
                                ' German depth text for lateral method 8.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Unit weight failure for lateral method 8.
                            If Oi = True Then
                                ' German unit weight text for lateral method 8.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Phi aktualisieren--------------------------------------------- 
                        If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                            ' Friction angle failure for lateral method 8.
                            If Oi = True Then
                                ' German friction angle text for lateral method 8.
                                AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 9 Then
                        ' Depth reload for lateral method 9, the last of the three-field branches.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 9.
                            If Oi = True Then
                                ' German depth text for lateral method 9.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Unit weight failure for lateral method 9.
                            If Oi = True Then
                                ' German unit weight text for lateral method 9.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Phi aktualisieren--------------------------------------------- 
                        If aktualisierenFormat1(bodenPhi, EingabeForm.DataGridView4.Item(5, SchichtNummer), SchichtNummer) = False Then

                            ' Friction angle failure for lateral method 9. After this check,
                            ' control leaves the lateral chain.
                            If Oi = True Then
                                ' German friction angle text for lateral method 9.
                                AnalyseBeschreibung(EingabeForm, "Der Reibungswinkel wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The internal friction angle was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 10 Then
                        ' Lateral methods 10 and 11 reload Cuk top and bottom in place of the
                        ' friction angle.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 10. The unit weight and both Cuk
                            ' checks still follow.
                            If Oi = True Then
                                ' German depth text for lateral method 10.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Unit weight failure for lateral method 10.
                            If Oi = True Then
                                ' German unit weight text for lateral method 10.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Cuk Oben aktualisieren-------------------------------------------- 
                        If aktualisierenFormat1(bodenCukOben, EingabeForm.DataGridView4.Item(13, SchichtNummer), SchichtNummer) = False Then

                            ' Cuk top failure for lateral method 10, read from column 13 of
                            ' DataGridView4.
                            If Oi = True Then
                                ' German Cuk top text for lateral method 10.
                                AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at top of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Cuk Unten aktualisieren-------------------------------------------- 
                        If aktualisierenFormat1(bodenCukUnten, EingabeForm.DataGridView4.Item(14, SchichtNummer), SchichtNummer) = False Then

                            ' Cuk bottom failure for lateral method 10, read from column 14, the
                            ' fourth and last check of this branch.
                            If Oi = True Then
                                ' German Cuk bottom text for lateral method 10.
                                AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at bottom of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    ElseIf PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(SchichtNummer) = 11 Then
                        ' Method 11 reloads the same four cells as method 10.
                        If aktualisierenFormat1(bodenUT, EingabeForm.DataGridView4.Item(3, SchichtNummer), SchichtNummer) = False Then

                            ' Depth failure for lateral method 11, reached only after twelve
                            ' unmatched equality tests for the values 0 through 10 and the NaN
                            ' test.
                            If Oi = True Then
                                ' German depth text for lateral method 11.
                                AnalyseBeschreibung(EingabeForm, "Die Tiefe untere Schichtgrenze wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The lower layer boundary was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Boden Gamma aktualisieren-------------------------------------- 
                        If aktualisierenFormat1(bodenGamma, EingabeForm.DataGridView4.Item(4, SchichtNummer), SchichtNummer) = False Then

                            ' Unit weight failure for lateral method 11.
                            If Oi = True Then
                                ' German unit weight text for lateral method 11.
                                AnalyseBeschreibung(EingabeForm, "Die effektive Bodenwichte wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The effective unit weight was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Cuk Oben aktualisieren-------------------------------------------- 
                        If aktualisierenFormat1(bodenCukOben, EingabeForm.DataGridView4.Item(13, SchichtNummer), SchichtNummer) = False Then

                            ' Cuk top failure for lateral method 11.
                            If Oi = True Then
                                ' German Cuk top text for lateral method 11.
                                AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Oben wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at top of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                        'Cuk Unten aktualisieren-------------------------------------------- 
                        If aktualisierenFormat1(bodenCukUnten, EingabeForm.DataGridView4.Item(14, SchichtNummer), SchichtNummer) = False Then

                            ' Cuk bottom failure for lateral method 11. A lateral value of 12 or
                            ' more never reaches this check, and such a value raises no message.
                            If Oi = True Then
                                ' German Cuk bottom text for lateral method 11, the last message
                                ' the routine can raise before it returns.
                                AnalyseBeschreibung(EingabeForm, "Die undränierte Scherfestigkeit-Unten wurde nicht richtig geladen!", MsgBoxStyle.Critical)
                            Else : AnalyseBeschreibung(EingabeForm, "The undrained shear strenght at bottom of soil layer was not correctly loaded!", MsgBoxStyle.Critical)
                            End If
                        End If
                    End If
                End If

            End If

        End If
    End Sub

End Class
