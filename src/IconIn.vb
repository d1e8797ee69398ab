''' <summary>
''' Runs the toolbar commands of the ProjektMaske form: making, loading, saving and closing a
''' project, adding, inserting and deleting grid rows, importing PYKurven data, exporting and
''' importing text files, and placing a caption label. Each Menu routine takes the form, draws its
''' icon with Fixed3D while it works and sets FixedSingle again at the end. Nearly all of them read
''' and change the shared PROJEKTNEW object. The row commands pick a data object from the selected
''' input tab, from the radio buttons on the first tab and, for some tabs, from calculation flags.
''' They commit pending grid edits, change the data object, then call aktualisieren routines that
''' write the data back to the grids. Dialog text is German when Berechnungsverfahren.Sprache is
''' True and English otherwise.
''' </summary>
Module IconIn

    ''' <summary>
    ''' A single label created once with the module and shared by every IconLabeln call; each call
    ''' moves and rewrites this same object, so at most one such caption is on the form at a time.
    ''' </summary>
    Public lbl As New Label

    ''' <summary>
    ''' Starts a fresh project. With a project open, the user is asked whether to save: Cancel keeps
    ''' everything, No discards and rebuilds, and Yes rebuilds only when SpeichernSerialize reports
    ''' success, so a failed save leaves the old project in place. Without a project it rebuilds at
    ''' once. The rebuild is always ObjektProjektNew, then MaskeProjektInitialize, then
    ''' MaskeInputLaden.
    ''' </summary>
    Sub MenuNeu(ByVal EingabeForm As ProjektMaske)
        ' Shows the icon as pressed while the prompt is open; both branches below set FixedSingle
        ' again when they finish.
        EingabeForm.PictureIcon1.BorderStyle = BorderStyle.Fixed3D
        ' Switches to the first input tab before anything else, so the form shows the input page
        ' whatever answer follows.
        EingabeForm.TabControlProjekt.SelectedTab = EingabeForm.TabPageINPUT1

        If Not PROJEKTNEW Is Nothing Then
            Dim result2 As DialogResult
            Dim res As Boolean
            ' Sprache True picks the German prompt and False the English one; the buttons and icon
            ' are the same in both.
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                result2 = MessageBox.Show("Wollen Sie das aktuelle Projekt speichern?", "Exit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            Else
                result2 = MessageBox.Show("Do you want to save the current project?", "Exit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            End If

            ' Cancel changes neither the project nor the data, and falls through to the icon reset
            ' and title update.
            If result2 = DialogResult.Cancel Then
                ' Do Nothing
            ElseIf result2 = DialogResult.No Then
                ' Discarding needs no save; the three rebuild calls run in the same fixed order as
                ' in every other rebuild path of this routine.
                ObjektProjektNew(EingabeForm)
                MaskeProjektInitialize(EingabeForm)
                MaskeInputLaden(EingabeForm)
            ElseIf result2 = DialogResult.Yes Then
                res = False
                ' res mirrors the Boolean from SpeichernSerialize; a False result skips the
                ' rebuild, so the current project is not thrown away when saving did not complete.
                If SpeichernSerialize(EingabeForm) Then
                    res = True
                Else
                    res = False
                End If
                If res = True Then
                    ObjektProjektNew(EingabeForm)
                    MaskeProjektInitialize(EingabeForm)
                    MaskeInputLaden(EingabeForm)
                End If

            End If
            ' Reached after any of the three answers, including Cancel.
            EingabeForm.PictureIcon1.BorderStyle = BorderStyle.FixedSingle

            ' The title shows the full path of whatever project is current now: the new one after
            ' No or a successful Yes, the unchanged one after Cancel or a failed save.
            EingabeForm.Text = PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath

        Else
            ' No project exists, so nothing can be lost and the new project is built without
            ' asking.
            ObjektProjektNew(EingabeForm)
            MaskeProjektInitialize(EingabeForm)
            MaskeInputLaden(EingabeForm)
            EingabeForm.PictureIcon1.BorderStyle = BorderStyle.FixedSingle

            ' PROJEKTNEW was Nothing when this branch began, so this read relies on the rebuild
            ' calls above having set it.
            EingabeForm.Text = PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath

        End If


    End Sub

    ''' <summary>
    ''' Loads a project file, with the same save prompt as MenuNeu. ProjektLaden returns a Boolean;
    ''' only on True are the form re-initialised, the input grids filled, the output tab pages
    ''' cleared and rebuilt, and the title set. On False the form and title stay as they were.
    ''' </summary>
    Sub MenuLaden(ByVal EingabeForm As ProjektMaske)
        EingabeForm.PictureIcon2.BorderStyle = BorderStyle.Fixed3D
        ' Switches to the first input tab before the prompt, as MenuNeu does.
        EingabeForm.TabControlProjekt.SelectedTab = EingabeForm.TabPageINPUT1

        If Not PROJEKTNEW Is Nothing Then
            Dim result2 As DialogResult
            Dim res As Boolean
            ' German or English prompt depending on Sprache of the project that is still current.
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                result2 = MessageBox.Show("Wollen Sie das aktuelle Projekt speichern?", "Exit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            Else
                result2 = MessageBox.Show("Do you want to save the current project?", "Exit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            End If


            ' Cancel leaves project, form and title unchanged; only the icon is reset below.
            If result2 = DialogResult.Cancel Then
                ' Do Nothing
            ElseIf result2 = DialogResult.No Then
                ' Gib es eine Lade ?
                res = ProjektLaden(EingabeForm)
                ' Everything in this block runs only after a successful load, since it reads the
                ' newly loaded PROJEKTNEW for the title.
                If res = True Then
                    ' Ja , es gibt eine Lade
                    MaskeProjektInitialize(EingabeForm)
                    MaskeInputLaden(EingabeForm)
                    ' Old output pages are removed before TabPageOutShow builds them again, so
                    ' pages of the previous project do not stay next to the new ones.
                    TabPageOutLoeschen(EingabeForm)
                    TabPageOutShow(EingabeForm)

                    ' Title set from the path stored in the loaded project.
                    EingabeForm.Text = PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath
                End If

            ElseIf result2 = DialogResult.Yes Then

                res = False
                ' Save first; a failed save ends the command here, so the load dialog never opens
                ' and the current project is not replaced.
                If SpeichernSerialize(EingabeForm) Then
                    res = True
                Else
                    res = False
                End If
                If res = True Then
                    ' Gib es eine Lade ?
                    res = ProjektLaden(EingabeForm)
                    ' Both the save and the load succeeded; the refresh is the same four calls as
                    ' in the No branch.
                    If res = True Then
                        ' Ja , es gibt eine Speicher und eine Lade
                        MaskeProjektInitialize(EingabeForm)
                        MaskeInputLaden(EingabeForm)
                        TabPageOutLoeschen(EingabeForm)
                        TabPageOutShow(EingabeForm)

                        EingabeForm.Text = PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath

                    End If
                End If
            End If
            ' Reset after all three answers; the no-project branch below resets the icon itself.
            EingabeForm.PictureIcon2.BorderStyle = BorderStyle.FixedSingle

        Else
            ' Gib es eine Lade ?
            Dim res As Boolean = ProjektLaden(EingabeForm)
            ' No project to save, so load directly and refresh the form only when ProjektLaden
            ' reports True.
            If res = True Then
                MaskeProjektInitialize(EingabeForm)
                MaskeInputLaden(EingabeForm)
                TabPageOutLoeschen(EingabeForm)
                TabPageOutShow(EingabeForm)

                EingabeForm.Text = PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath

            End If
            EingabeForm.PictureIcon2.BorderStyle = BorderStyle.FixedSingle

        End If


    End Sub

    ''' <summary>
    ''' Saves through SpeichernSerialize and rewrites the title only when it returns True, so the
    ''' title shows the path the save stored in Projektdaten.
    ''' </summary>
    Sub MenuSpeichern(ByVal EingabeForm As ProjektMaske)
        EingabeForm.PictureIcon3.BorderStyle = BorderStyle.Fixed3D

        ' On False the title is left as it was.
        If SpeichernSerialize(EingabeForm) Then

            EingabeForm.Text = PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath

        End If


        ' Reset in both cases.
        EingabeForm.PictureIcon3.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Same pattern as MenuSpeichern but through SpeichernFenster; on True the title shows the path
    ''' now held in Projektdaten.FileNameFullpath.
    ''' </summary>
    Sub MenuSpeichernUnter(ByVal EingabeForm As ProjektMaske)
        EingabeForm.PictureIcon4.BorderStyle = BorderStyle.Fixed3D

        ' A False result leaves the title unchanged.
        If SpeichernFenster(EingabeForm) Then

            EingabeForm.Text = PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath

        End If


        EingabeForm.PictureIcon4.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Closes the form after the save prompt. No closes at once; Yes closes only after
    ''' SpeichernSerialize succeeds; Cancel keeps the form open. Before either close,
    ''' Ausfuehrungsberechnung is stopped with Abort when it is not Nothing. Without a project the
    ''' form closes with no prompt and no Abort call.
    ''' </summary>
    Sub MenuBeenden(ByVal EingabeForm As ProjektMaske)
        EingabeForm.PictureIcon5.BorderStyle = BorderStyle.Fixed3D

        If Not PROJEKTNEW Is Nothing Then
            Dim result2 As DialogResult
            ' German or English prompt, chosen by Sprache.
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                result2 = MessageBox.Show("Wollen Sie das aktuelle Projekt speichern?", "Exit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            Else
                result2 = MessageBox.Show("Do you want to save the current project?", "Exit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            End If


            ' Cancel keeps the form open and the calculation object untouched.
            If result2 = DialogResult.Cancel Then
                ' Do Nothing
            ElseIf result2 = DialogResult.No Then
                ' Abort is called only when the reference exists, and before Close, so the
                ' calculation object is stopped before the form goes away.
                If Not Ausfuehrungsberechnung Is Nothing Then
                    Ausfuehrungsberechnung.Abort()
                End If
                EingabeForm.Close()
            ElseIf result2 = DialogResult.Yes Then

                ' A failed save keeps the form open and skips Abort, so the work in memory and any
                ' running calculation stay as they are.
                If SpeichernSerialize(EingabeForm) Then
                    If Not Ausfuehrungsberechnung Is Nothing Then
                        Ausfuehrungsberechnung.Abort()
                    End If
                    EingabeForm.Close()
                End If


            End If
            ' Reached when the form stays open or after Close has returned; sets the icon back.
            EingabeForm.PictureIcon5.BorderStyle = BorderStyle.FixedSingle
        Else
            ' With no project there is nothing to save, so the form closes without a prompt and
            ' without calling Abort.
            EingabeForm.Close()
        End If


    End Sub

    ''' <summary>
    ''' Appends one row to the table behind the selected tab. On the first tab RadioButtonP1 selects
    ''' the section grid and RadioButtonP2 the material grid; each other tab maps to one data
    ''' object. Every branch commits pending edits with EndEdit, calls the data object's add
    ''' routine, then the matching aktualisieren routine to redraw. Any exception becomes a critical
    ''' message; with no project only a message appears.
    ''' </summary>
    Sub MenuneueLinieErzeugen1(ByVal EingabeForm As ProjektMaske)
        EingabeForm.PictureIcon8.BorderStyle = BorderStyle.Fixed3D

        If Not PROJEKTNEW Is Nothing Then

            Try
                ' If the first tab is shown but neither radio button is checked, no branch matches
                ' and nothing is added.
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 And EingabeForm.RadioButtonP1.Checked Then
                    ' Pfahl Section
                    EingabeForm.DataGridView1.EndEdit()
                    ' EndEdit just above commits a cell still being typed into, so the add and the
                    ' redraw after it work from the grid's committed values.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.addPfahlSektionZeile(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 And EingabeForm.RadioButtonP2.Checked Then
                    ' Pfahl Material
                    EingabeForm.DataGridView2.EndEdit()
                    ' Material rows are appended and redrawn the same way as section rows.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.addPfahlMaterialZeile(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then
                    ' Boden
                    EingabeForm.DataGridView3.EndEdit()
                    ' Soil rows live in three objects: the axial table, the lateral table and
                    ' Bodenschicht itself. All three get a row, so their row counts stay in step;
                    ' every soil branch in this module touches the same three.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.addBodenAxialZeile(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.addBodenLateralZeile(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.addBodenZeile()

                    ' From the soil tab only the axial grid and its combobox are redrawn;
                    ' aktualisierenBodenCell1 then refreshes the Bodenschicht cells, which both
                    ' soil tabs call after their changes.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCombobox(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
                    ' zyklischeBodenEigenschaft
                    EingabeForm.DataGridView4.EndEdit()
                    ' The cyclic soil tab makes the same three adds in the same order as the soil
                    ' tab.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.addBodenAxialZeile(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.addBodenLateralZeile(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.addBodenZeile()

                    ' Here the lateral grid and its combobox are redrawn instead of the axial
                    ' ones.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCombobox(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 Then
                    ' Last
                    EingabeForm.DataGridView6.EndEdit()
                    ' The load tab holds two grids; both are committed before the single
                    ' addLastZeile call, whichever of them was being edited.
                    EingabeForm.DataGridView5.EndEdit()
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.addLastZeile(EingabeForm)

                    PROJEKTNEW.Eingabedaten.FaelleBelastung.aktualisierenLastCell2(EingabeForm)
                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 Then
                    ' Grenzzustand
                    EingabeForm.DataGridView8.EndEdit()
                    EingabeForm.DataGridView7.EndEdit()
                    ' The limit-state tab also has two grids; both are committed before its single
                    ' add call.
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.addGrenzzustandLastZeile(EingabeForm)

                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.aktualisierenGrenzzustandLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 Then
                    ' Verformung
                    EingabeForm.DataGridView10.EndEdit()
                    EingabeForm.DataGridView9.EndEdit()
                    ' Same two-grid commit for the deformation tab.
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.addVerformungZeile(EingabeForm)

                    PROJEKTNEW.Eingabedaten.FaelleVerformung.aktualisierenVerformungCell2(EingabeForm)
                End If

            Catch ex As Exception
                ' Any exception from the branches above, whether from a grid or a data routine,
                ' ends here and is shown as a critical message; the icon reset still runs.
                If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die eingegebene Datei!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Check the input file!", MsgBoxStyle.Critical)
                End If
            End Try


        Else
            ' The language flag lives on PROJEKTNEW, which is Nothing here, so this text is always
            ' English.
            AnalyseBeschreibung(EingabeForm, "A new data file must be opened!", MsgBoxStyle.Critical)
        End If

        ' Reset whether the add worked, failed or was refused.
        EingabeForm.PictureIcon8.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Inserts a row at the current cell's row index instead of appending. On the load, limit-state
    ''' and deformation tabs the grid is chosen by calculation flags as well as by the tab. When no
    ''' cell is current, CurrentCell is Nothing, reading RowIndex throws, and the Catch shows the
    ''' selection message.
    ''' </summary>
    Sub MenuneueLinieErzeugen2(ByVal EingabeForm As ProjektMaske)
        EingabeForm.PictureIcon9.BorderStyle = BorderStyle.Fixed3D


        If Not PROJEKTNEW Is Nothing Then

            Try
                ' As in the append command, the first tab with neither radio button checked
                ' matches no branch.
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 And EingabeForm.RadioButtonP1.Checked Then
                    ' Pfahl Section
                    EingabeForm.DataGridView1.EndEdit()
                    ' The row index is read after EndEdit and passed to the data routine, which
                    ' decides where the new row lands relative to it.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.insertPfahlSektionZeile(EingabeForm, EingabeForm.DataGridView1.CurrentCell.RowIndex)

                    ' The section grid is redrawn before the Ergaenzung pair below runs.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCell2(EingabeForm)

                    ' ErgaenzungPfahlSektionCell takes no form, so it works on the data alone; the
                    ' call after it receives the form and writes to the grid, so the two must stay
                    ' in this order. The append command does not run this pair.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.ErgaenzungPfahlSektionCell()
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCellErgaenzung(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 And EingabeForm.RadioButtonP2.Checked Then
                    ' Pfahl Material
                    EingabeForm.DataGridView2.EndEdit()
                    ' Material insert follows the same pattern, with its own Ergaenzung pair
                    ' below.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.insertPfahlMaterialZeile(EingabeForm, EingabeForm.DataGridView2.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCell2(EingabeForm)

                    ' Data-only Ergaenzung call first, then the call that writes to the grid.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.ErgaenzungPfahlMaterialCell()
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCellErgaenzung(EingabeForm)


                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then
                    ' Boden
                    EingabeForm.DataGridView3.EndEdit()
                    ' Bodenschicht gets the insert first, then the lateral and then the axial
                    ' table at the same current row, keeping the three row lists aligned.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.insertBodenZeile(EingabeForm.DataGridView3.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.insertBodenLateralZeile(EingabeForm, EingabeForm.DataGridView3.CurrentCell.RowIndex)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.insertBodenAxialZeile(EingabeForm, EingabeForm.DataGridView3.CurrentCell.RowIndex)

                    ' The soil tab redraws the axial side and the shared Bodenschicht cells.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCombobox(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)

                    ' Soil inserts also run the Bodenschicht Ergaenzung pair, which the append and
                    ' delete-last commands do not.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.ErgaenzungBodenCell()
                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCellErgaenzung(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
                    ' zyklischeBodenEigenschaft
                    EingabeForm.DataGridView4.EndEdit()
                    ' Same three inserts from the cyclic grid's current row, but with the axial
                    ' table before the lateral one.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.insertBodenZeile(EingabeForm.DataGridView4.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.insertBodenAxialZeile(EingabeForm, EingabeForm.DataGridView4.CurrentCell.RowIndex)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.insertBodenLateralZeile(EingabeForm, EingabeForm.DataGridView4.CurrentCell.RowIndex)

                    ' The cyclic tab redraws the lateral grid and combobox instead of the axial
                    ' ones.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCombobox(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)

                    ' Same Bodenschicht Ergaenzung pair as the soil tab.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.ErgaenzungBodenCell()
                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCellErgaenzung(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = False Then
                    ' Last

                    EingabeForm.DataGridView5.EndEdit()
                    ' Load tab, axialeVerformung True and lateraleVerformungVerdrehung False:
                    ' DataGridView5 supplies the index. Pfahlkopfverdrehung is not tested in this
                    ' branch, so axial True, lateral False and head rotation True also lands here,
                    ' as this branch is checked first.
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.insertLastZeile(EingabeForm, EingabeForm.DataGridView5.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleBelastung.aktualisierenLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = False And (PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = True) Then
                    ' Last

                    EingabeForm.DataGridView6.EndEdit()
                    ' axialeVerformung False with either lateraleVerformungVerdrehung or
                    ' Pfahlkopfverdrehung True: only DataGridView6 is committed and supplies the
                    ' index.
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.insertLastZeile(EingabeForm, EingabeForm.DataGridView6.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleBelastung.aktualisierenLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Then
                    ' Last

                    EingabeForm.DataGridView6.EndEdit()
                    EingabeForm.DataGridView5.EndEdit()
                    ' Both flags True: both grids are committed, but the index comes from
                    ' DataGridView5. With axialeVerformung False and both lateral flags False no
                    ' branch matches and nothing is inserted.
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.insertLastZeile(EingabeForm, EingabeForm.DataGridView5.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleBelastung.aktualisierenLastCell2(EingabeForm)


                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = False Then
                    ' Grenzzustand
                    EingabeForm.DataGridView7.EndEdit()
                    ' Limit-state tab with only axialNachweisGEO2 True: DataGridView7 supplies the
                    ' index.
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.insertGrenzzustandLastZeile(EingabeForm, EingabeForm.DataGridView7.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.aktualisierenGrenzzustandLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = False And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = True Then
                    ' Grenzzustand
                    EingabeForm.DataGridView8.EndEdit()
                    ' Only lateralNachweisGEO2 True: DataGridView8 supplies the index.
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.insertGrenzzustandLastZeile(EingabeForm, EingabeForm.DataGridView8.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.aktualisierenGrenzzustandLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = True Then
                    ' Grenzzustand
                    EingabeForm.DataGridView8.EndEdit()
                    EingabeForm.DataGridView7.EndEdit()
                    ' Both checks True: both grids committed, index from DataGridView7. With both
                    ' flags False no branch matches and nothing is inserted.
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.insertGrenzzustandLastZeile(EingabeForm, EingabeForm.DataGridView7.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.aktualisierenGrenzzustandLastCell2(EingabeForm)

                    ' verformung
                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = False Then
                    ' Verformung
                    EingabeForm.DataGridView9.EndEdit()
                    ' Deformation tab with axialeLast True and lateraleLastMoment False:
                    ' DataGridView9 supplies the index; Pfahlkopfverdrehung is not tested in this
                    ' branch.
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.insertVerformungZeile(EingabeForm, EingabeForm.DataGridView9.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleVerformung.aktualisierenVerformungCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = False And (PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = True) Then
                    ' Verformung
                    EingabeForm.DataGridView10.EndEdit()
                    ' axialeLast False with a lateral moment or head rotation: only DataGridView10
                    ' is committed and supplies the index.
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.insertVerformungZeile(EingabeForm, EingabeForm.DataGridView10.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleVerformung.aktualisierenVerformungCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True Then
                    ' Verformung
                    EingabeForm.DataGridView10.EndEdit()
                    EingabeForm.DataGridView9.EndEdit()
                    ' Both True: both grids committed, index from DataGridView9; with all three
                    ' flags False nothing happens.
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.insertVerformungZeile(EingabeForm, EingabeForm.DataGridView9.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleVerformung.aktualisierenVerformungCell2(EingabeForm)

                End If

            Catch ex As Exception
                ' Every exception from the branches gets this selection message, including ones
                ' raised inside the data routines.
                If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                    AnalyseBeschreibung(EingabeForm, "Eine Linie muss selectiert werden!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "A line must be selectiert!", MsgBoxStyle.Critical)
                End If
            End Try

        Else
            ' English only, because Sprache cannot be read while PROJEKTNEW is Nothing.
            AnalyseBeschreibung(EingabeForm, "A new data file must be opened!", MsgBoxStyle.Critical)
        End If

        EingabeForm.PictureIcon9.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Removes the last row of the table behind the selected tab, choosing it by tab and radio
    ''' button as the append command does, then redraws. Pending grid edits are committed first. Any
    ''' exception is shown as a "cannot be deleted" message.
    ''' </summary>
    Sub MenuLinieLoeschen1(ByVal EingabeForm As ProjektMaske)
        EingabeForm.PictureIcon10.BorderStyle = BorderStyle.Fixed3D

        If Not PROJEKTNEW Is Nothing Then

            Try
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 And EingabeForm.RadioButtonP1.Checked Then
                    ' Pfahl Section
                    EingabeForm.DataGridView1.EndEdit()
                    ' Last-row delete; no current cell is needed, so an empty selection does not
                    ' matter here.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.loeschenPfahlSektionLetzteZeil(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 And EingabeForm.RadioButtonP2.Checked Then
                    ' Pfahl Material
                    EingabeForm.DataGridView2.EndEdit()
                    ' Material last-row delete, then its grid is redrawn.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.loeschenPfahlMaterialLetzteZeil(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCell2(EingabeForm)

                    ' Deleting a material row also runs the section's Ergaenzung pair and then the
                    ' material's, so both pile grids are refreshed.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.ErgaenzungPfahlSektionCell()
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCellErgaenzung(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.ErgaenzungPfahlMaterialCell()
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCellErgaenzung(EingabeForm)


                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then
                    ' Boden
                    EingabeForm.DataGridView3.EndEdit()
                    ' The last row leaves the axial table, the lateral table and Bodenschicht, the
                    ' same three objects the append fills, so the lists stay the same length.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.loeschenBodenAxialLetzteZeil(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.loeschenBodenLateralLetzteZeil(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.loeschenBodenLetzteZeil()


                    ' The soil tab redraws the axial side and the shared Bodenschicht cells.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCombobox(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)


                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
                    ' zyklischeBodenEigenschaft
                    EingabeForm.DataGridView4.EndEdit()
                    ' The cyclic tab deletes from the same three objects in the same order.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.loeschenBodenAxialLetzteZeil(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.loeschenBodenLateralLetzteZeil(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.loeschenBodenLetzteZeil()

                    ' Then it redraws the lateral grid, its combobox and the Bodenschicht cells.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCombobox(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 Then
                    ' Last
                    EingabeForm.DataGridView6.EndEdit()
                    EingabeForm.DataGridView5.EndEdit()
                    ' Both load grids are committed, then one last-row delete on FaelleBelastung
                    ' runs, with no flag-based choice of grid.
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.loeschenLastLetzteZeil(EingabeForm)

                    PROJEKTNEW.Eingabedaten.FaelleBelastung.aktualisierenLastCell2(EingabeForm)
                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 Then
                    ' Grenzzustand
                    EingabeForm.DataGridView8.EndEdit()
                    EingabeForm.DataGridView7.EndEdit()
                    ' Same two-grid commit and single delete for the limit-state cases.
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.loeschenGrenzzustandLastLetzteZeil(EingabeForm)

                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.aktualisierenGrenzzustandLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 Then
                    ' Verformung
                    EingabeForm.DataGridView10.EndEdit()
                    EingabeForm.DataGridView9.EndEdit()
                    ' Same for the deformation cases.
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.loeschenVerformungLetzteZeil(EingabeForm)

                    PROJEKTNEW.Eingabedaten.FaelleVerformung.aktualisierenVerformungCell2(EingabeForm)
                End If

            Catch ex As Exception
                ' German or English failure text depending on Sprache.
                If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                    AnalyseBeschreibung(EingabeForm, "Die Linie kann nicht gelöscht werden!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "The line can not be deleted!", MsgBoxStyle.Critical)
                End If

            End Try

        Else
            ' English only, for the same reason as in the other row commands.
            AnalyseBeschreibung(EingabeForm, "A new data file must be opened!", MsgBoxStyle.Critical)
        End If


        EingabeForm.PictureIcon10.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Deletes the row at the current cell of the relevant grid, with the same tab, radio-button
    ''' and flag choices as the insert command. Without a current cell, reading RowIndex throws and
    ''' the selection message appears.
    ''' </summary>
    Sub MenuLinieLoeschen2(ByVal EingabeForm As ProjektMaske)
        EingabeForm.PictureIcon11.BorderStyle = BorderStyle.Fixed3D

        If Not PROJEKTNEW Is Nothing Then

            Try
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 And EingabeForm.RadioButtonP1.Checked Then
                    ' Pfahl Section
                    EingabeForm.DataGridView1.EndEdit()
                    ' The index is read after EndEdit and passed to the section delete.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.loeschenPfahlSektionZeil(EingabeForm, EingabeForm.DataGridView1.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCell2(EingabeForm)

                    ' A section delete runs both Ergaenzung pairs, section then material, so both
                    ' pile grids are refreshed.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.ErgaenzungPfahlSektionCell()
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCellErgaenzung(EingabeForm)


                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.ErgaenzungPfahlMaterialCell()
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCellErgaenzung(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 And EingabeForm.RadioButtonP2.Checked Then
                    ' Pfahl Material
                    EingabeForm.DataGridView2.EndEdit()
                    ' Material delete at the current row, then redraw.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.loeschenPfahlMaterialZeil(EingabeForm, EingabeForm.DataGridView2.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCell2(EingabeForm)


                    ' Same two Ergaenzung pairs, section first, as after a section delete.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.ErgaenzungPfahlSektionCell()
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCellErgaenzung(EingabeForm)


                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.ErgaenzungPfahlMaterialCell()
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCellErgaenzung(EingabeForm)


                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then
                    ' Boden
                    EingabeForm.DataGridView3.EndEdit()
                    ' Each of the three soil deletes reads CurrentCell.RowIndex at the moment it
                    ' is called, in the order Bodenschicht, lateral, axial.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.loeschenBodenZeil(EingabeForm.DataGridView3.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.loeschenBodenLateralZeil(EingabeForm, EingabeForm.DataGridView3.CurrentCell.RowIndex)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.loeschenBodenAxialZeil(EingabeForm, EingabeForm.DataGridView3.CurrentCell.RowIndex)

                    ' Axial grid, combobox and Bodenschicht cells are redrawn from the soil tab.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCombobox(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)

                    ' Bodenschicht Ergaenzung pair, as after a soil insert.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.ErgaenzungBodenCell()
                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCellErgaenzung(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
                    ' zyklischeBodenEigenschaft
                    EingabeForm.DataGridView4.EndEdit()
                    ' On the cyclic tab the order is Bodenschicht, axial, lateral, each reading
                    ' the index from DataGridView4.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.loeschenBodenZeil(EingabeForm.DataGridView4.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.loeschenBodenAxialZeil(EingabeForm, EingabeForm.DataGridView4.CurrentCell.RowIndex)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.loeschenBodenLateralZeil(EingabeForm, EingabeForm.DataGridView4.CurrentCell.RowIndex)

                    ' The cyclic tab redraws the lateral side instead.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCombobox(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)


                    ' Same Bodenschicht Ergaenzung pair.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.ErgaenzungBodenCell()
                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCellErgaenzung(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = False Then
                    ' Last

                    EingabeForm.DataGridView5.EndEdit()
                    ' Load tab, axial only: the delete index comes from DataGridView5; the flag
                    ' logic matches the insert command.
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.loeschenLastZeil(EingabeForm, EingabeForm.DataGridView5.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleBelastung.aktualisierenLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = False And (PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = True) Then
                    ' Last

                    EingabeForm.DataGridView6.EndEdit()
                    ' No axial deformation with either lateral flag: DataGridView6 supplies the
                    ' index.
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.loeschenLastZeil(EingabeForm, EingabeForm.DataGridView6.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleBelastung.aktualisierenLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True Then
                    ' Last

                    EingabeForm.DataGridView6.EndEdit()
                    EingabeForm.DataGridView5.EndEdit()
                    ' Both True: both grids committed, index from DataGridView5.
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.loeschenLastZeil(EingabeForm, EingabeForm.DataGridView5.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleBelastung.aktualisierenLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = False Then
                    ' Grenzzustand
                    EingabeForm.DataGridView7.EndEdit()
                    ' Axial check only: DataGridView7 supplies the index.
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.loeschenGrenzzustandLastZeil(EingabeForm, EingabeForm.DataGridView7.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.aktualisierenGrenzzustandLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = False And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = True Then
                    ' Grenzzustand
                    EingabeForm.DataGridView8.EndEdit()
                    ' Lateral check only: DataGridView8 supplies the index.
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.loeschenGrenzzustandLastZeil(EingabeForm, EingabeForm.DataGridView8.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.aktualisierenGrenzzustandLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = True Then
                    ' Grenzzustand
                    EingabeForm.DataGridView8.EndEdit()
                    EingabeForm.DataGridView7.EndEdit()
                    ' Both checks True: index from DataGridView7.
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.loeschenGrenzzustandLastZeil(EingabeForm, EingabeForm.DataGridView7.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.aktualisierenGrenzzustandLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = False Then
                    ' Verformung
                    EingabeForm.DataGridView9.EndEdit()
                    ' Axial load only: DataGridView9 supplies the index.
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.loeschenVerformungZeil(EingabeForm, EingabeForm.DataGridView9.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleVerformung.aktualisierenVerformungCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = False And (PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True Or PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = True) Then
                    ' Verformung
                    EingabeForm.DataGridView10.EndEdit()
                    ' No axial load, lateral moment or head rotation: DataGridView10 supplies the
                    ' index.
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.loeschenVerformungZeil(EingabeForm, EingabeForm.DataGridView10.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleVerformung.aktualisierenVerformungCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 And _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeLast = True And PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True Then
                    ' Verformung
                    EingabeForm.DataGridView10.EndEdit()
                    EingabeForm.DataGridView9.EndEdit()
                    ' Both True: index from DataGridView9.
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.loeschenVerformungZeil(EingabeForm, EingabeForm.DataGridView9.CurrentCell.RowIndex)

                    PROJEKTNEW.Eingabedaten.FaelleVerformung.aktualisierenVerformungCell2(EingabeForm)

                End If

            Catch ex As Exception

                ' Every exception from the branches gets this selection message.
                If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                    AnalyseBeschreibung(EingabeForm, "Eine Linie muss selectiert werden!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "A line must be selectiert!", MsgBoxStyle.Critical)
                End If
            End Try
        Else
            ' English only, as PROJEKTNEW is Nothing.
            AnalyseBeschreibung(EingabeForm, "A new data file must be opened!", MsgBoxStyle.Critical)
        End If

        EingabeForm.PictureIcon11.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Clears every row of the table behind the selected tab. The soil and cyclic soil tabs share
    ''' one branch that empties all three soil objects. On the load, limit-state and deformation
    ''' tabs the whole case set is cleared, then the axial and lateral sub-grids are redrawn
    ''' separately rather than through the combined aktualisieren routine the other commands use.
    ''' </summary>
    Sub MenualleLinieLoschen(ByVal EingabeForm As ProjektMaske)
        EingabeForm.PictureIcon12.BorderStyle = BorderStyle.Fixed3D

        If Not PROJEKTNEW Is Nothing Then

            Try
                If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 And EingabeForm.RadioButtonP1.Checked Then
                    ' Pfahl Section
                    EingabeForm.DataGridView1.EndEdit()
                    ' The section table's clear call takes no row index; the grid is redrawn right
                    ' after.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.loeschenPfahlSektion(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 And EingabeForm.RadioButtonP2.Checked Then
                    ' Pfahl Material
                    EingabeForm.DataGridView2.EndEdit()
                    ' Same for the material table.
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.loeschenPfahlMaterial(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCell2(EingabeForm)


                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Or _
                    EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
                    ' Boden  /  ' zyklischeBodenEigenschaft
                    EingabeForm.DataGridView3.EndEdit()
                    ' EndEdit is called on DataGridView3 whichever of the two soil tabs is shown;
                    ' then the axial and lateral tables are cleared before Bodenschicht.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.loeschenBodenAxial(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.loeschenBodenLateral(EingabeForm)

                    ' Bodenschicht is cleared last, matching the order of the append and last-row
                    ' delete.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.loeschenBoden()

                    ' On either soil tab only the axial grid and combobox are redrawn, plus the
                    ' Bodenschicht cells.
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCombobox(EingabeForm)

                    PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 Then
                    ' Last
                    EingabeForm.DataGridView6.EndEdit()
                    EingabeForm.DataGridView5.EndEdit()
                    ' One clear for all load cases after both grids are committed.
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.loeschenLast(EingabeForm)

                    ' The axial and lateral static load grids are redrawn one after the other.
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.aktualisierenAxialLastCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.aktualisierenLateralLastCell2(EingabeForm)


                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 Then
                    ' Grenzzustand
                    EingabeForm.DataGridView8.EndEdit()
                    EingabeForm.DataGridView7.EndEdit()
                    ' One clear for all limit-state cases.
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.loeschenGrenzzustandLast(EingabeForm)

                    ' The axial and lateral limit-state grids are redrawn separately.
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandAxialStatischLast.aktualisierenGrenzzustandAxialLastCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.GrenzzustandLateralStatischLast.aktualisierenGrenzzustandLateralLastCell2(EingabeForm)

                ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 Then
                    ' Verformung
                    EingabeForm.DataGridView10.EndEdit()
                    EingabeForm.DataGridView9.EndEdit()
                    ' One clear for all deformation cases.
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.loeschenVerformung(EingabeForm)

                    ' The axial and lateral deformation grids are redrawn separately.
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.AxialStatischVerformung.aktualisierenAxialVerformungCell2(EingabeForm)
                    PROJEKTNEW.Eingabedaten.FaelleVerformung.LateralStatischVerformung.aktualisierenLateralVerformungCell2(EingabeForm)
                End If

            Catch ex As Exception
                ' Any failure shows the "check the input file" message.
                If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                    AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die eingegebene Datei!", MsgBoxStyle.Critical)
                Else
                    AnalyseBeschreibung(EingabeForm, "Check the input file!", MsgBoxStyle.Critical)
                End If
            End Try

        Else
            ' English only, as PROJEKTNEW is Nothing.
            AnalyseBeschreibung(EingabeForm, "A new data file must be opened!", MsgBoxStyle.Critical)
        End If

        ' Reset in every case.
        EingabeForm.PictureIcon12.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Imports PYKurven data from a text file and adapts the calculation settings to it. It reads
    ''' PROJEKTNEW at once, so a project must exist before it is called. PYKurvenExecute becomes
    ''' False first, so it stays False whether the import succeeds, is cancelled or throws. On
    ''' success the axial options are switched off, their checkboxes disabled, the increment count
    ''' set to 1, and the form refreshed.
    ''' </summary>
    Sub MenuPYKurvenImportieren(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Berechnung.PYKurvenExecute = False
        Try
            ' res is False when the file dialog is not confirmed; then no setting changes.
            Dim res As Boolean = DatenImportierenPYKurven()
            If res = True Then

                ' Axial capacity is switched off in the data, and its checkbox is disabled so it
                ' cannot be turned back on from the form.
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit = False
                EingabeForm.CheckBoxAP1.Enabled = False

                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = False
                ' AP3 to AP6 are disabled together with clearing axialNachweisGEO2; only Enabled
                ' changes here, Checked is not touched.
                EingabeForm.CheckBoxAP3.Enabled = False
                EingabeForm.CheckBoxAP4.Enabled = False
                EingabeForm.CheckBoxAP5.Enabled = False
                EingabeForm.CheckBoxAP6.Enabled = False


                ' Set to exactly one increment after a successful import.
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.anzahlInkremente = 1

                ' Pushes the changed flags and increment count into the form; it must come after
                ' the assignments above so the form shows the new values.
                PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(EingabeForm)


                ' The two PY refresh calls run only after the settings are updated, in this order.
                PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.aktualisierenPYKurvenImportieren1(EingabeForm)
                PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.aktualisierenPYKurvenImportieren2(EingabeForm)

            End If
        Catch ex As Exception
            ' Also catches exceptions thrown inside DatenImportierenPYKurven and
            ' ImportierenDATENPYKurven, since that function has no handler of its own.
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                AnalyseBeschreibung(EingabeForm, "Überprüfen Sie die eingegebene Datei!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(EingabeForm, "Check the input file!", MsgBoxStyle.Critical)
            End If
        End Try


    End Sub


    ''' <summary>
    ''' Writes the text the caller built in temp to a file picked in a save dialog. temp is ByRef,
    ''' so the appended trailer changes the caller's string too. Example: temp "X" and file
    ''' Lauf1.txt give "X* Lauf1" followed by two line breaks. Returns True after writing and False
    ''' when the dialog is cancelled; messages are always German.
    ''' </summary>
    Function ProjektExportierenOpen(ByRef temp As String) As Boolean

        Dim lang As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim saveFileProjektDialog As New SaveFileDialog()
        ' The dialog opens in the process's current working directory.
        saveFileProjektDialog.InitialDirectory = IO.Directory.GetCurrentDirectory
        saveFileProjektDialog.FileName = "DatenExport.txt"
        ' First filter entry shows .txt files, the second all files.
        saveFileProjektDialog.Filter = "Projekt (*.txt)|*.txt| Alle Dateien (*.*)|*.*"
        saveFileProjektDialog.Title = "Wählen Sie eine Datei zum Exportieren aus"

        If saveFileProjektDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The file name without its extension, whatever its length. For example,
            ' "DatenExport.txt" gives "DatenExport".
            Dim File_Name As String = IO.Path.GetFileNameWithoutExtension(saveFileProjektDialog.FileName)

            ' Appends "* " and the file name without extension to the caller's text.
            temp = temp & "* " & File_Name
            temp = temp + vbNewLine + vbNewLine

            ' WriteAllText with the system default encoding replaces any existing file of that
            ' name.
            IO.File.WriteAllText(saveFileProjektDialog.FileName, temp, System.Text.Encoding.Default)
            ' ProjektMaske here is the form's VB default instance, not a form passed in by the
            ' caller.
            AnalyseBeschreibung(ProjektMaske, "Das Projekt wurde erfolgreich exportiert unter: " & saveFileProjektDialog.FileName, _
                                            MsgBoxStyle.Information)
            Return True
        Else
            ' Cancelling writes nothing and leaves temp unchanged.
            AnalyseBeschreibung(ProjektMaske, "Das Projekt wurde nicht exportiert!", MsgBoxStyle.Critical)
            Return False


        End If

    End Function

    ''' <summary>
    ''' Reads a chosen text file into the Eingabedaten passed in, through
    ''' ExpImpModuleOut.lese_aus_file. Returns True once a file is chosen and the reader returns,
    ''' False on cancel. There is no Try here, so an exception from the reader reaches the caller
    ''' and the success message is skipped.
    ''' </summary>
    Function ProjektImportierenOpen(ByVal EingabeForm As ProjektMaske, ByVal Eingabedaten As Eingabedaten) As Boolean
        Dim lang As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim openFileProjektDialog As New OpenFileDialog()

        openFileProjektDialog.InitialDirectory = IO.Directory.GetCurrentDirectory
        ' Same filter as the export dialog.
        openFileProjektDialog.Filter = "Projekt (*.txt)|*.txt| Alle Dateien (*.*)|*.*"
        openFileProjektDialog.Title = "Wählen Sie eine Datei zum Importieren aus"

        If openFileProjektDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The reader gets the settings, section, material, soil with its axial and lateral
            ' parts, and the load cases with their axial and lateral static loads; the limit-state
            ' and deformation case sets are not passed.
            ExpImpModuleOut.lese_aus_file(EingabeForm, openFileProjektDialog.FileName, Eingabedaten.Berechnungsverfahren, _
                                Eingabedaten.Pfahleigenschaften.Pfahlsektion, Eingabedaten.Pfahleigenschaften.PfahlMaterial, _
                                Eingabedaten.Bodenschicht, Eingabedaten.Bodenschicht.AxialeTragfaehigkeit, Eingabedaten.Bodenschicht.Verformung, _
                                Eingabedaten.FaelleBelastung, Eingabedaten.FaelleBelastung.AxialStatischLast, Eingabedaten.FaelleBelastung.LateralStatischLast)

            ' Shown after the reader returns, in German only.
            AnalyseBeschreibung(ProjektMaske, "Das Projekt wurde erfolgreich importiert unter: " & openFileProjektDialog.FileName, _
                                MsgBoxStyle.Information)


            Return True

        Else
            ' Cancel loads nothing and returns False.
            AnalyseBeschreibung(ProjektMaske, "Das Projekt wurde nicht geladen!", MsgBoxStyle.Critical)
            Return False

        End If

    End Function

    ''' <summary>
    ''' Lets the user pick a text file and passes its path to ImportierenDATENPYKurven on
    ''' PROJEKTNEW. True means a file was chosen and the import call returned; False means the
    ''' dialog was cancelled. Exceptions from the import are not caught here and reach the caller.
    ''' </summary>
    Function DatenImportierenPYKurven() As Boolean
        Dim lang As Boolean = PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
        Dim openFileProjektDialog As New OpenFileDialog()

        openFileProjektDialog.InitialDirectory = IO.Directory.GetCurrentDirectory
        openFileProjektDialog.Filter = "Projekt (*.txt)|*.txt| Alle Dateien (*.*)|*.*"

        ' Dialog title follows Sprache, as do both messages below.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
            openFileProjektDialog.Title = "Wählen Sie eine Datei zum Importieren aus"
        Else
            openFileProjektDialog.Title = "Select a file to import"
        End If

        If openFileProjektDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The import works on the PROJEKTNEW data directly; nothing is returned from it.
            PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.ImportierenDATENPYKurven(openFileProjektDialog.FileName)
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                AnalyseBeschreibung(ProjektMaske, "Das Projekt wurde erfolgreich importiert!", _
                                    MsgBoxStyle.Information)
            Else
                AnalyseBeschreibung(ProjektMaske, "The project was successfully imported!", _
                                    MsgBoxStyle.Information)

            End If

            ' Reported as success as soon as the import call returns without an exception.
            Return True
        Else
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then
                AnalyseBeschreibung(ProjektMaske, "Das Projekt wurde nicht geladen!", MsgBoxStyle.Critical)
            Else
                AnalyseBeschreibung(ProjektMaske, "The project was not loaded!", MsgBoxStyle.Critical)

            End If

            ' Cancel imports nothing, so the caller leaves every setting untouched.
            Return False

        End If

    End Function


    ''' <summary>
    ''' Positions and styles the shared lbl and adds it to ProjektMaske. DataPropertyName becomes
    ''' the label's Name, TextName its text, the coordinates are in the form's client area, and
    ''' FontStyle sets the style. Because lbl is one object, a second call moves and rewrites the
    ''' existing caption instead of making another.
    ''' </summary>
    Sub IconLabeln(ByVal DataPropertyName As String, ByVal TextName As String, ByVal LocationX As Integer, ByVal LocationY As Integer, ByVal FontStyle As FontStyle)

        ' Shown again in case an earlier caller hid it.
        lbl.Visible = True

        With lbl
            .Location = New Point(LocationX, LocationY)
            .Name = DataPropertyName
            .Text = TextName
            .Font = New Font(lbl.Font.Size, 11)
            ' This Font is built from the one just set, so it keeps that family and size and
            ' changes only the style.
            .Font = New Font(lbl.Font, FontStyle)
            ' AutoSize lets the label grow or shrink to fit TextName.
            .AutoSize = True
            .ForeColor = Color.Black
            .BackColor = Color.SkyBlue
            .BorderStyle = BorderStyle.FixedSingle
        End With

        ' Added to the Controls of the default ProjektMaske instance, not of a form passed in.
        ProjektMaske.Controls.Add(lbl)

    End Sub

End Module
