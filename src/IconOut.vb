''' <summary>
''' Handles the previous and next graphic commands for the axial and lateral result pages. Each sub
''' first checks that a project is loaded, then picks the first branch whose calculation flag is set
''' and whose output tab is selected. It steps that page's own counter in its output module with
''' wraparound, clears the page and redraws it at the new position. The two subs mirror each other
''' and must keep the same branch order and ranges, because both read and write the same counters.
''' The icon border is Fixed3D while the work runs and FixedSingle afterward, giving a pressed look.
''' </summary>
Module IconOut

    ''' <summary>
    ''' Steps backward: a counter above 0 is decremented and a counter at 0 jumps to the last
    ''' position, so repeated presses cycle through all positions in reverse.
    ''' </summary>
    Sub MenuPreviousGrafik(ByVal Eingabeform As ProjektMaske)
        Eingabeform.PictureIcon13.BorderStyle = Windows.Forms.BorderStyle.Fixed3D

        ' Without a loaded project no counter is touched and only the English message below is
        ' shown.
        If PROJEKTNEW Is Nothing = False Then
            Dim BERECHNUNGNEW As Berechnung = PROJEKTNEW.Berechnung
            ' The depth vector is read before the Try and sets the range for the capacity
            ' reduction page only; the other pages are bounded by anzahlLoadNachBerechnung
            ' instead.
            Dim TIEFEZNEW As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector
            Try
                ' And and Or here do not short-circuit, so every flag and tab comparison is
                ' evaluated. The ElseIf order decides which page wins when several flags are set,
                ' and nothing happens when no branch matches.
                If (BERECHNUNGNEW.SATragfaehigkeitsabminderungExecute Or BERECHNUNGNEW.EAPTragfaehigkeitsabminderungExecute) And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageAXIOUTPUT2 Then
                    If AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind > 0 Then
                        AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind = AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind - 1
                    Else
                        ' Wraps from 0 to the last depth index, so a depth vector of length 5
                        ' makes the counter 4.
                        AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind = TIEFEZNEW.length - 1
                        ' An empty depth vector gives length - 1 = -1, which is clamped to 0 so
                        ' the counter never goes negative.
                        If AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind = -1 Then AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektAxialTragfaehigkeitAbminderungSauber(Eingabeform)
                    ' The overall reduction graphic is redrawn without an index; only the table
                    ' below depends on the selected depth position.
                    AxialTragfaehigkeitAbminderungOut.TragAbmindErgebnisDarstellung(Eingabeform)
                    ' The table receives the updated counter, so it shows the depth position just
                    ' selected.
                    AxialTragfaehigkeitAbminderungOut.TragAbmindErgebnisTabelleDarstellung(Eingabeform, AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind)

                ElseIf BERECHNUNGNEW.axialNachweisGEO2Execute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageAXIOUTPUT3 Then

                    ' Here the range is 0 through anzahlLoadNachBerechnung inclusive. With
                    ' anzahlLoadNachBerechnung = 3, positions 0, 1, 2 and 3 are cycled, and 0
                    ' wraps to 3.
                    If AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand > 0 Then
                        AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand = AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand - 1
                    Else
                        AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand = PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung
                        ' The -1 check mirrors the depth case, turning a value of -1 for
                        ' anzahlLoadNachBerechnung into 0.
                        If AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand = -1 Then AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektAxialGrenzzustandSauber(Eingabeform)
                    AxialGrenzzustandOut.AxialeGrenzzustandErgebnisDarstellung(Eingabeform, AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand)

                ElseIf BERECHNUNGNEW.VerschiebungExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageAXIOUTPUT4 Then

                    ' The axial deformation page keeps its own counter, so moving here does not
                    ' change the position shown on the other pages.
                    If AxialVerformungOut.NummerGrafikAxialVerformung > 0 Then
                        AxialVerformungOut.NummerGrafikAxialVerformung = AxialVerformungOut.NummerGrafikAxialVerformung - 1
                    Else
                        ' Wraps from 0 to anzahlLoadNachBerechnung itself, which is the last
                        ' inclusive position.
                        AxialVerformungOut.NummerGrafikAxialVerformung = PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung
                        If AxialVerformungOut.NummerGrafikAxialVerformung = -1 Then AxialVerformungOut.NummerGrafikAxialVerformung = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektAxialVerformungSauber(Eingabeform)
                    AxialVerformungOut.AxialeVerformungErgebnisDarstellung(Eingabeform, AxialVerformungOut.NummerGrafikAxialVerformung)

                ElseIf BERECHNUNGNEW.tzKurvenExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageAXIOUTPUT5 And _
                Eingabeform.TabControlTZQZKurven.SelectedTab Is Eingabeform.TabPageAXIOUTPUT5_1 Then

                    ' The t-z and q-z curves share one tab page and are told apart by the selected
                    ' inner tab of TabControlTZQZKurven; each inner tab has its own counter.
                    If Axialtz_Qz_KurvenOut.NummerGrafikTZKurven > 0 Then
                        Axialtz_Qz_KurvenOut.NummerGrafikTZKurven = Axialtz_Qz_KurvenOut.NummerGrafikTZKurven - 1
                    Else
                        Axialtz_Qz_KurvenOut.NummerGrafikTZKurven = PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung
                        If Axialtz_Qz_KurvenOut.NummerGrafikTZKurven = -1 Then Axialtz_Qz_KurvenOut.NummerGrafikTZKurven = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektTZKurvenSauber(Eingabeform)
                    Axialtz_Qz_KurvenOut.TZKurvenErgebnisDarstellung(Eingabeform, Axialtz_Qz_KurvenOut.NummerGrafikTZKurven)

                ElseIf BERECHNUNGNEW.QzKurvenExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageAXIOUTPUT5 And _
                Eingabeform.TabControlTZQZKurven.SelectedTab Is Eingabeform.TabPageAXIOUTPUT5_2 Then

                    ' The q-z counter is stepped separately from the t-z counter.
                    If Axialtz_Qz_KurvenOut.NummerGrafikQZKurven > 0 Then
                        Axialtz_Qz_KurvenOut.NummerGrafikQZKurven = Axialtz_Qz_KurvenOut.NummerGrafikQZKurven - 1
                    Else
                        Axialtz_Qz_KurvenOut.NummerGrafikQZKurven = PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung
                        If Axialtz_Qz_KurvenOut.NummerGrafikQZKurven = -1 Then Axialtz_Qz_KurvenOut.NummerGrafikQZKurven = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektQZKurvenSauber(Eingabeform)
                    Axialtz_Qz_KurvenOut.QZKurvenErgebnisDarstellung(Eingabeform, Axialtz_Qz_KurvenOut.NummerGrafikQZKurven)


                ElseIf BERECHNUNGNEW.VerschiebungExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageLATOUTPUT1 Then

                    ' Two branches serve TabPageLATOUTPUT1, and when VerschiebungExecute is set
                    ' this one is taken and the lateral load branch below is skipped.
                    If LateralVerformungOut.NummerGrafikLateralVerformung > 0 Then
                        LateralVerformungOut.NummerGrafikLateralVerformung = LateralVerformungOut.NummerGrafikLateralVerformung - 1
                    Else
                        LateralVerformungOut.NummerGrafikLateralVerformung = PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung
                        If LateralVerformungOut.NummerGrafikLateralVerformung = -1 Then LateralVerformungOut.NummerGrafikLateralVerformung = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektLateralVerformungSauber(Eingabeform)
                    LateralVerformungOut.LateralVerformungErgebnisDarstellung(Eingabeform, LateralVerformungOut.NummerGrafikLateralVerformung)

                ElseIf BERECHNUNGNEW.LateralLastExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageLATOUTPUT1 Then

                    ' This branch is reached only when VerschiebungExecute is off. It steps the
                    ' same NummerGrafikLateralVerformung counter as the branch above, so both
                    ' views of this tab share one position.
                    If LateralVerformungOut.NummerGrafikLateralVerformung > 0 Then
                        LateralVerformungOut.NummerGrafikLateralVerformung = LateralVerformungOut.NummerGrafikLateralVerformung - 1
                    Else
                        LateralVerformungOut.NummerGrafikLateralVerformung = PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung
                        If LateralVerformungOut.NummerGrafikLateralVerformung = -1 Then LateralVerformungOut.NummerGrafikLateralVerformung = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektLateralVerformungSauber(Eingabeform)
                    ' The lateral load output is drawn at the shared lateral deformation position,
                    ' after the lateral deformation clearing routine has run.
                    LateralLastOut.LateralLastErgebnisDarstellung(Eingabeform, LateralVerformungOut.NummerGrafikLateralVerformung)


                ElseIf BERECHNUNGNEW.PYKurvenExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageLATOUTPUT2 Then

                    ' The p-y curves step through the same 0..anzahlLoadNachBerechnung range as
                    ' the other lateral pages.
                    If LateralPY_KurvenOut.NummerGrafikPYKurven > 0 Then
                        LateralPY_KurvenOut.NummerGrafikPYKurven = LateralPY_KurvenOut.NummerGrafikPYKurven - 1
                    Else
                        LateralPY_KurvenOut.NummerGrafikPYKurven = PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung
                        If LateralPY_KurvenOut.NummerGrafikPYKurven = -1 Then LateralPY_KurvenOut.NummerGrafikPYKurven = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektPYKurvenSauber(Eingabeform)
                    LateralPY_KurvenOut.PYKurvenErgebnisDarstellung(Eingabeform, LateralPY_KurvenOut.NummerGrafikPYKurven)


                ElseIf BERECHNUNGNEW.LateralNachweisGEO2Execute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageLATOUTPUT3 Then

                    ' The lateral limit state page has its own counter and is cleared before every
                    ' backward step.
                    If LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand > 0 Then
                        LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand = LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand - 1
                    Else
                        LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand = PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung
                        If LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand = -1 Then LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektLateralGrenzzustandSauber(Eingabeform)
                    LateralGrenzzustandOut.LateralGrenzzustandErgebnisDarstellung(Eingabeform, LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand)

                ElseIf BERECHNUNGNEW.PfahlkopfverdrehungExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageLATOUTPUT4 Then

                    ' The pile-head rotation page follows the same backward wrap rule with its own
                    ' counter.
                    If LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung > 0 Then
                        LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung = LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung - 1
                    Else
                        LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung = PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung
                        If LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung = -1 Then LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektPfahlkopfverdrehungSauber(Eingabeform)
                    LateralPfahlkopfverdrehungOut.PfahlkopfverdrehungErgebnisDarstellung(Eingabeform, LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung)

                End If

            Catch ex As Exception
                ' Any exception raised while stepping or drawing ends here. The Sprache flag
                ' selects the German message when true and the English one otherwise.
                If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache Then
                    AnalyseBeschreibung(Eingabeform, "Ein Fehler ist bei Grafikdarstellung aufgetreten!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(Eingabeform, "An error has occurred in graphics display!", MsgBoxStyle.Critical)
                End If
            End Try

        Else
            ' This message is always in English, since no project is available to read the
            ' language setting from.
            AnalyseBeschreibung(Eingabeform, "A new data file must be opened!", MsgBoxStyle.Critical)
        End If
        ' Restores the unpressed border after the branch or message, including when an error was
        ' caught.
        Eingabeform.PictureIcon13.BorderStyle = Windows.Forms.BorderStyle.FixedSingle

    End Sub

    ''' <summary>
    ''' Steps forward: a counter below the last position is incremented and the last position wraps
    ''' to 0. With anzahlLoadNachBerechnung = 3, the sequence is 0, 1, 2, 3, 0.
    ''' </summary>
    Sub MenuNextGrafik(ByVal Eingabeform As ProjektMaske)
        ' Shows a pressed border while the forward step runs.
        Eingabeform.PictureIcon14.BorderStyle = Windows.Forms.BorderStyle.Fixed3D

        If PROJEKTNEW Is Nothing = False Then
            Dim BERECHNUNGNEW As Berechnung = PROJEKTNEW.Berechnung
            ' This is the same depth vector as in MenuPreviousGrafik, so both directions cycle
            ' over identical depth positions.
            Dim TIEFEZNEW As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector

            Try
                If (BERECHNUNGNEW.SATragfaehigkeitsabminderungExecute Or BERECHNUNGNEW.EAPTragfaehigkeitsabminderungExecute) And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageAXIOUTPUT2 Then
                    ' For a depth vector of length 5 the counter runs 0 to 4, and pressing next at
                    ' 4 gives 0. An empty vector also lands on 0 through the Else branch, since 0
                    ' < -1 fails.
                    If AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind < TIEFEZNEW.length - 1 Then
                        AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind = AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind + 1
                    Else
                        AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektAxialTragfaehigkeitAbminderungSauber(Eingabeform)
                    AxialTragfaehigkeitAbminderungOut.TragAbmindErgebnisDarstellung(Eingabeform)
                    AxialTragfaehigkeitAbminderungOut.TragAbmindErgebnisTabelleDarstellung(Eingabeform, AxialTragfaehigkeitAbminderungOut.NummerGrafikAxialTragAbmind)

                ElseIf BERECHNUNGNEW.axialNachweisGEO2Execute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageAXIOUTPUT3 Then

                    ' Forward and backward use the same inclusive upper bound
                    ' anzahlLoadNachBerechnung, so a next followed by a previous returns to the
                    ' starting position.
                    If AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand < PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung Then
                        AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand = AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand + 1
                    Else
                        AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektAxialGrenzzustandSauber(Eingabeform)
                    AxialGrenzzustandOut.AxialeGrenzzustandErgebnisDarstellung(Eingabeform, AxialGrenzzustandOut.NummerGrafikAxialGrenzzustand)

                ElseIf BERECHNUNGNEW.VerschiebungExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageAXIOUTPUT4 Then

                    ' Unlike the backward command, this branch calls the clearing routine only
                    ' when wrapping to 0. On ordinary steps it draws without clearing first.
                    If AxialVerformungOut.NummerGrafikAxialVerformung < PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung Then
                        AxialVerformungOut.NummerGrafikAxialVerformung = AxialVerformungOut.NummerGrafikAxialVerformung + 1
                    Else
                        AxialVerformungOut.NummerGrafikAxialVerformung = 0
                        projektAxialVerformungSauber(Eingabeform)
                    End If
                    ' Drawing runs for both outcomes of the If, so the page is redrawn on each
                    ' press.
                    AxialVerformungOut.AxialeVerformungErgebnisDarstellung(Eingabeform, AxialVerformungOut.NummerGrafikAxialVerformung)


                ElseIf BERECHNUNGNEW.tzKurvenExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageAXIOUTPUT5 And _
                Eingabeform.TabControlTZQZKurven.SelectedTab Is Eingabeform.TabPageAXIOUTPUT5_1 Then

                    ' The t-z page is cleared before each draw, as in the backward direction.
                    If Axialtz_Qz_KurvenOut.NummerGrafikTZKurven < PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung Then
                        Axialtz_Qz_KurvenOut.NummerGrafikTZKurven = Axialtz_Qz_KurvenOut.NummerGrafikTZKurven + 1
                    Else
                        Axialtz_Qz_KurvenOut.NummerGrafikTZKurven = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektTZKurvenSauber(Eingabeform)
                    Axialtz_Qz_KurvenOut.TZKurvenErgebnisDarstellung(Eingabeform, Axialtz_Qz_KurvenOut.NummerGrafikTZKurven)

                ElseIf BERECHNUNGNEW.QzKurvenExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageAXIOUTPUT5 And _
                Eingabeform.TabControlTZQZKurven.SelectedTab Is Eingabeform.TabPageAXIOUTPUT5_2 Then

                    ' The q-z counter advances independently of the t-z counter, even though both
                    ' pages sit on the same outer tab.
                    If Axialtz_Qz_KurvenOut.NummerGrafikQZKurven < PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung Then
                        Axialtz_Qz_KurvenOut.NummerGrafikQZKurven = Axialtz_Qz_KurvenOut.NummerGrafikQZKurven + 1
                    Else
                        Axialtz_Qz_KurvenOut.NummerGrafikQZKurven = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektQZKurvenSauber(Eingabeform)
                    Axialtz_Qz_KurvenOut.QZKurvenErgebnisDarstellung(Eingabeform, Axialtz_Qz_KurvenOut.NummerGrafikQZKurven)


                ElseIf BERECHNUNGNEW.VerschiebungExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageLATOUTPUT1 Then

                    ' As on the axial deformation page, the clearing routine runs only on the wrap
                    ' to 0.
                    If LateralVerformungOut.NummerGrafikLateralVerformung < PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung Then
                        LateralVerformungOut.NummerGrafikLateralVerformung = LateralVerformungOut.NummerGrafikLateralVerformung + 1
                    Else
                        LateralVerformungOut.NummerGrafikLateralVerformung = 0
                        projektLateralVerformungSauber(Eingabeform)
                    End If
                    LateralVerformungOut.LateralVerformungErgebnisDarstellung(Eingabeform, LateralVerformungOut.NummerGrafikLateralVerformung)

                ElseIf BERECHNUNGNEW.LateralLastExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageLATOUTPUT1 Then

                    ' The lateral load view clears through the lateral deformation routine, and
                    ' only on the wrap to 0.
                    If LateralVerformungOut.NummerGrafikLateralVerformung < PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung Then
                        LateralVerformungOut.NummerGrafikLateralVerformung = LateralVerformungOut.NummerGrafikLateralVerformung + 1
                    Else
                        LateralVerformungOut.NummerGrafikLateralVerformung = 0
                        projektLateralVerformungSauber(Eingabeform)
                    End If
                    LateralLastOut.LateralLastErgebnisDarstellung(Eingabeform, LateralVerformungOut.NummerGrafikLateralVerformung)


                ElseIf BERECHNUNGNEW.PYKurvenExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageLATOUTPUT2 Then

                    ' The p-y curves are cleared on every forward step, like the t-z and q-z
                    ' pages.
                    If LateralPY_KurvenOut.NummerGrafikPYKurven < PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung Then
                        LateralPY_KurvenOut.NummerGrafikPYKurven = LateralPY_KurvenOut.NummerGrafikPYKurven + 1
                    Else
                        LateralPY_KurvenOut.NummerGrafikPYKurven = 0
                    End If

                    'Before new displaying - screen should be clean
                    projektPYKurvenSauber(Eingabeform)
                    LateralPY_KurvenOut.PYKurvenErgebnisDarstellung(Eingabeform, LateralPY_KurvenOut.NummerGrafikPYKurven)

                ElseIf BERECHNUNGNEW.LateralNachweisGEO2Execute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageLATOUTPUT3 Then

                    ' The lateral limit state page is cleared here only on the wrap to 0, while
                    ' MenuPreviousGrafik clears it on every step.
                    If LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand < PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung Then
                        LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand = LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand + 1
                    Else
                        LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand = 0
                        projektLateralGrenzzustandSauber(Eingabeform)
                    End If

                    LateralGrenzzustandOut.LateralGrenzzustandErgebnisDarstellung(Eingabeform, LateralGrenzzustandOut.NummerGrafikLateralGrenzzustand)

                ElseIf BERECHNUNGNEW.PfahlkopfverdrehungExecute And Eingabeform.TabControlProjekt.SelectedTab Is Eingabeform.TabPageLATOUTPUT4 Then

                    ' The same forward rule applies to pile-head rotation: increment up to
                    ' anzahlLoadNachBerechnung, then go back to 0 with a clear.
                    If LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung < PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung Then
                        LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung = LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung + 1
                    Else
                        LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung = 0
                        projektPfahlkopfverdrehungSauber(Eingabeform)
                    End If
                    LateralPfahlkopfverdrehungOut.PfahlkopfverdrehungErgebnisDarstellung(Eingabeform, LateralPfahlkopfverdrehungOut.NummerGrafikPfahlkopfverdrehung)

                End If

            Catch ex As Exception
                ' Error handling matches MenuPreviousGrafik, with the language chosen by the
                ' Sprache flag and the text shown as a critical message.
                If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache Then
                    AnalyseBeschreibung(Eingabeform, "Ein Fehler ist bei Grafikdarstellung aufgetreten!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(Eingabeform, "An error has occurred in graphics display!", MsgBoxStyle.Critical)
                End If
            End Try

        Else
            AnalyseBeschreibung(Eingabeform, "A new data file must be opened!", MsgBoxStyle.Critical)
        End If
        ' Returns PictureIcon14 to its unpressed border once the work or message is done.
        Eingabeform.PictureIcon14.BorderStyle = Windows.Forms.BorderStyle.FixedSingle

    End Sub


End Module
