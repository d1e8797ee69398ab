' Connects the project form's menus, icons, check boxes, text boxes and grids to the shared
' project object PROJEKTNEW, so each user action writes into PROJEKTNEW.Eingabedaten and redraws
' the affected controls. Field handlers pass the whole form to methods of the input classes in a
' fixed order: check, store, then refresh. Grid edits also recompute and redraw the supplement
' cells of related lists. Method check boxes set a flag in Berechnungsverfahren, switch dependent
' boxes on or off, and then clear and rebuild the input and output tab pages. The calculation item
' validates and saves the form, resets the output pages and runs MenuBerechnungStarten on a new
' thread; the other handlers read PROJEKTNEW directly, so it has to be set before they run.
Imports SytaTia.DorvotraModule
Imports SytaTia.Input
Imports SytaTia.Output

Partial Public Class ProjektMaske
    Inherits System.Windows.Forms.Form

#Region "Berechnung"
    ''' <summary>
    ''' Runs only with a project open; otherwise it shows the critical message and starts nothing.
    ''' The steps before the thread run on the UI thread in a fixed order: check the form input,
    ''' store it, clear the output tab pages and show them again. The worker therefore starts from
    ''' freshly stored data and empty output pages.
    ''' </summary>
    Private Sub BerechnungMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungMenuItem.Click
        If PROJEKTNEW IsNot Nothing Then
            ' While a calculation runs the menu starts none, as the calculate icon is disabled then.
            If Ausfuehrungsberechnung IsNot Nothing AndAlso Ausfuehrungsberechnung.IsAlive Then Return
            ' Nothing in this method turns the icon back on. Setting the progress bar to 1 needs
            ' Minimum at most 1 and Maximum at least 1, otherwise WinForms throws
            ' ArgumentOutOfRangeException.
            PictureIcon6.Enabled = False
            ProgressBar1.Value = 1
            ' The check runs before the store, so only input that has been through
            ' MaskeInputUeberpruefen is saved. Neither call is wrapped in a Try here, so an
            ' exception from either ends the handler before a thread is created.
            MaskeInputUeberpruefen(Me)
            MaskeInputSpeichern(Me)
            TabPageOutLoeschen(Me)
            TabPageOutShow(Me)

            ' A new thread is created on every such click and replaces the reference held in
            ' Ausfuehrungsberechnung. IsBackground stays False, so the process keeps running until
            ' MenuBerechnungStarten returns, even after the form is closed. WinForms controls may
            ' only be touched from the UI thread, so code on this thread has to marshal any
            ' control access through the form.
            Ausfuehrungsberechnung = New System.Threading.Thread(AddressOf MenuBerechnungStarten)
            ' Start returns at once, so this handler finishes while MenuBerechnungStarten is still
            ' running. A second click while the thread IsAlive returns at the guard above.
            Ausfuehrungsberechnung.Start()
        Else
            AnalyseBeschreibung(Me, "A new data file must be opened!", MsgBoxStyle.Critical)
        End If
    End Sub

#End Region

#Region "Menubar"

#Region "Start"
#End Region

#Region "Exit File"
#End Region

#Region "Bearbeiten Unterpunkt:Neue Linie erzeugen"
    ''' <summary>
    ''' Each of the two new-line menu items has its own module routine, MenuneueLinieErzeugen1 or
    ''' MenuneueLinieErzeugen2. Both receive the form and do all the work there.
    ''' </summary>
    Private Sub NeueLinieErzeugenMenuItem_Click(sender As Object, e As EventArgs) Handles NeueLinieErzeugenMenuItem.Click
        MenuneueLinieErzeugen1(Me)
    End Sub

    Private Sub NeueLinieErzeugenMenuItem1_Click(sender As Object, e As EventArgs) Handles NeueLinieErzeugenMenuItem1.Click
        MenuneueLinieErzeugen2(Me)
    End Sub
#End Region

#Region "Bearbeiten Unterpunkt:Eine Linie loschen"
    ''' <summary>
    ''' As with new lines, the two delete items go to separate routines, MenuLinieLoeschen1 and
    ''' MenuLinieLoeschen2.
    ''' </summary>
    Private Sub EineLinieLöschenMenuItem_Click(sender As Object, e As EventArgs) Handles EineLinieLöschenMenuItem.Click
        MenuLinieLoeschen1(Me)
    End Sub

    Private Sub EineLinieLöschenMenuItem1_Click(sender As Object, e As EventArgs) Handles EineLinieLöschenMenuItem1.Click
        MenuLinieLoeschen2(Me)
    End Sub
#End Region

#Region "Bearbeiten Unterpunkt:Alle Linie loschen"
    Private Sub AlleLinieLöschenMenuItem_Click(sender As Object, e As EventArgs) Handles AlleLinieLöschenMenuItem.Click
        MenualleLinieLoschen(Me)
    End Sub

#End Region

#Region "Weitere "
    ''' <summary>
    ''' The icons PictureIcon13 and PictureIcon14 step backward and forward through the graphics.
    ''' These handlers only hand the form to MenuPreviousGrafik and MenuNextGrafik.
    ''' </summary>
    Private Sub PreviousGrafik_Click(sender As Object, e As EventArgs) Handles PictureIcon13.Click
        MenuPreviousGrafik(Me)
    End Sub
    Private Sub NextGrafik_Click(sender As Object, e As EventArgs) Handles PictureIcon14.Click
        MenuNextGrafik(Me)
    End Sub
#End Region

#Region "Datei: Menu milleu"

    Private Sub CSVDateiSpeichernMenuItem_Click(sender As Object, e As EventArgs) Handles CSVDateiSpeichernMenuItem.Click

    End Sub
    Private Sub CSVDateiLesenMenuItem_Click(sender As Object, e As EventArgs) Handles CSVDateiLesenMenuItem.Click

    End Sub

#End Region

#End Region

#Region "Import/Export"

    'Export als 
    Private Sub ExportierenMenuItem_Click(sender As Object, e As EventArgs) Handles ExportierenMenuItem.Click
        ' Every input section of PROJEKTNEW.Eingabedaten is passed separately to build one text.
        ' Any exception from building the text, saving it or using the console ends in the same
        ' message asking to check the entered data.
        Try
            Dim output As String = ExportierenEingabedaten(PROJEKTNEW.Eingabedaten.Berechnungsverfahren,
                                                                 PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion, PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial,
                                                                  PROJEKTNEW.Eingabedaten.Bodenschicht, PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit,
                                                                  PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung,
                                                                   PROJEKTNEW.Eingabedaten.FaelleBelastung, PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast, PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast)
            ' Because of AndAlso, a console is allocated only when ProjektExportierenOpen returns
            ' True. AllocConsole returns nonzero on success, which Convert.ToBoolean turns into
            ' True. If the process already has a console, the call fails and the text is not
            ' printed.
            If ProjektExportierenOpen(output) AndAlso Convert.ToBoolean(AllocConsole()) Then
                Console.Write(output)
                Console.WriteLine("Press any key to close console")
                ' ReadKey blocks the UI thread until a key is pressed in the console, so the form
                ' does not respond until then. FreeConsole afterwards detaches the console again.
                Console.ReadKey()
                FreeConsole()
            End If
        Catch ex As Exception
            AnalyseBeschreibung(Me, "Überprüfen Sie die eingegebenen Daten", MsgBoxStyle.Critical)
        End Try
    End Sub

    'Importiere von Mustereingabe 
    Private Sub ImportierenMenuItem_Click(sender As Object, e As EventArgs) Handles ImportierenMenuItem.Click
        ' MenuNeu runs outside the Try, so the project is reset before any file is read. An
        ' exception from MenuNeu is not turned into the message below.
        MenuNeu(Me)
        Try
            ' ProjektImportierenOpen fills PROJEKTNEW.Eingabedaten. MaskeInputLaden copies the
            ' values into the controls only on a True result; a False result leaves the form as
            ' MenuNeu left it. An exception in either call shows the wrong-file message, and by
            ' then the project has already been reset.
            If ProjektImportierenOpen(Me, PROJEKTNEW.Eingabedaten) Then
                MaskeInputLaden(Me)
            End If
        Catch ex As Exception
            AnalyseBeschreibung(Me, "Die ausgewählte Datei ist nicht richtig", MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region
#Region "Eingabedaten"
    'Berechnungsverfahren 

#Region "Projektdaten"
    ''' <summary>
    ''' All six project-data boxes run the same store-then-refresh pair. They pass the whole form
    ''' rather than the box that lost focus, so the called methods decide which fields they read.
    ''' </summary>
    Private Sub TextBoxP1_Leave(sender As Object, e As EventArgs) Handles TextBoxP1.Leave
        PROJEKTNEW.Eingabedaten.Projektdaten.speichernProjektdaten(Me)
        PROJEKTNEW.Eingabedaten.Projektdaten.aktualisierenProjektdaten(Me)

    End Sub

    Private Sub TextBoxP2_Leave(sender As Object, e As EventArgs) Handles TextBoxP2.Leave
        PROJEKTNEW.Eingabedaten.Projektdaten.speichernProjektdaten(Me)
        PROJEKTNEW.Eingabedaten.Projektdaten.aktualisierenProjektdaten(Me)

    End Sub
    Private Sub TextBoxP3_Leave(sender As Object, e As EventArgs) Handles TextBoxP3.Leave
        PROJEKTNEW.Eingabedaten.Projektdaten.speichernProjektdaten(Me)
        PROJEKTNEW.Eingabedaten.Projektdaten.aktualisierenProjektdaten(Me)

    End Sub

    Private Sub TextBoxP4_Leave(sender As Object, e As EventArgs) Handles TextBoxP4.Leave
        PROJEKTNEW.Eingabedaten.Projektdaten.speichernProjektdaten(Me)
        PROJEKTNEW.Eingabedaten.Projektdaten.aktualisierenProjektdaten(Me)

    End Sub

    Private Sub TextBoxP5_Leave(sender As Object, e As EventArgs) Handles TextBoxP5.Leave
        PROJEKTNEW.Eingabedaten.Projektdaten.speichernProjektdaten(Me)
        PROJEKTNEW.Eingabedaten.Projektdaten.aktualisierenProjektdaten(Me)

    End Sub

    Private Sub TextBoxP6_Leave(sender As Object, e As EventArgs) Handles TextBoxP6.Leave
        PROJEKTNEW.Eingabedaten.Projektdaten.speichernProjektdaten(Me)
        PROJEKTNEW.Eingabedaten.Projektdaten.aktualisierenProjektdaten(Me)

    End Sub


#End Region

#Region "axiale Traglast"
#Region "AP1"
    ''' <summary>
    ''' Unchecking AP1 clears AP2, AP4, AP5 and AP6, and each of those sets AP1 again when checked,
    ''' so none of them stays on without AP1. Setting Checked in code raises that box's own
    ''' CheckedChanged, which resets its flag and rebuilds the pages too. AP1 and AP3 exclude each
    ''' other. The event fires only on a change, and unchecking either box does not touch the other,
    ''' so the chain ends.
    ''' </summary>
    Private Sub CheckBoxAP1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAP1.CheckedChanged


        If CheckBoxAP1.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit = True
            CheckBoxAP3.Checked = False


        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit = False
            CheckBoxAP2.Checked = False
            CheckBoxAP4.Checked = False
            CheckBoxAP5.Checked = False
            CheckBoxAP6.Checked = False

        End If
        ' Only AP1 also refreshes the lateral soil cells through Verformung, and it does so before
        ' the pages are rebuilt. Clearing the output pages on every method change drops results
        ' computed with the earlier choice.
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell4(Me)
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)


    End Sub
#End Region
#Region "AP2"
    ''' <summary>
    ''' Example: with AP1 and AP4 checked, checking AP2 sets Tragfaehigkeitsabminderung and leaves
    ''' AP1 as it is, since it is already checked. It then unchecks AP4, whose handler sets
    ''' axialeVerformung to False and rebuilds the pages before this handler rebuilds them once
    ''' more. Checking AP4 does not clear AP2.
    ''' </summary>
    Private Sub CheckBoxAP2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAP2.CheckedChanged

        If CheckBoxAP2.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Tragfaehigkeitsabminderung = True
            CheckBoxAP1.Checked = True
            CheckBoxAP4.Checked = False

        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Tragfaehigkeitsabminderung = False

        End If

        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)


    End Sub
#End Region
#Region "AP3"
    ''' <summary>
    ''' Checking AP3 unchecks AP1. AP1's handler then clears axialeTragfaehigkeit and unchecks AP2,
    ''' AP4, AP5 and AP6, each of which rebuilds the pages in turn. Choosing AP3 therefore leaves
    ''' only AP3 checked among the axial boxes.
    ''' </summary>
    Private Sub CheckBoxAP3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAP3.CheckedChanged

        If CheckBoxAP3.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = True
            CheckBoxAP1.Checked = False

        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialNachweisGEO2 = False

        End If

        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)

    End Sub
#End Region
#Region "AP4"
    ''' <summary>
    ''' Like AP5 and AP6, checking AP4 forces AP1 on. If AP1 was off and AP3 on, AP1's handler then
    ''' unchecks AP3, so these options also end AP3.
    ''' </summary>
    Private Sub CheckBoxAP4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAP4.CheckedChanged

        If CheckBoxAP4.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = True
            CheckBoxAP1.Checked = True
        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)

    End Sub
#End Region
#Region "AP5"
    ''' <summary>
    ''' TZKurven follows the box. Checking also requires AP1, while unchecking leaves AP1 as it is.
    ''' </summary>
    Private Sub CheckBoxAP5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAP5.CheckedChanged
        If CheckBoxAP5.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.TZKurven = True
            CheckBoxAP1.Checked = True
        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.TZKurven = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)
    End Sub
#End Region
#Region "AP6"
    ''' <summary>
    ''' Same pattern for QZKurven: checking forces AP1 on, and unchecking touches no other box.
    ''' </summary>
    Private Sub CheckBoxAP6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAP6.CheckedChanged
        If CheckBoxAP6.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.QZKurven = True
            CheckBoxAP1.Checked = True
        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.QZKurven = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)

        TabPageInShow(Me)
    End Sub
#End Region
#End Region

#Region "laterale Traglast"

#Region "LP1"
    ''' <summary>
    ''' Among the lateral boxes, LP1 and LP2 exclude each other and both exclude LP4. LP4 excludes
    ''' every lateral box except LP3, and LP5 to LP8 each clear only LP4. Unchecking any of them
    ''' changes no other box, and each box cleared in code runs its own handler.
    ''' </summary>
    Private Sub CheckBoxLP1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLP1.CheckedChanged
        If CheckBoxLP1.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = True
            CheckBoxLP2.Checked = False
            CheckBoxLP4.Checked = False

        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)
    End Sub

#End Region
#Region "LP2"
    Private Sub CheckBoxLP2_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBoxLP2.CheckedChanged
        If CheckBoxLP2.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = True
            CheckBoxLP1.Checked = False
            CheckBoxLP4.Checked = False

        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleLastMoment = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)
    End Sub

#End Region
#Region "LP3"
    ''' <summary>
    ''' LP3 neither clears nor is cleared by another box, so PYKurven can be combined with any
    ''' lateral option.
    ''' </summary>
    Private Sub CheckBoxLP3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLP3.CheckedChanged
        If CheckBoxLP3.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven = True
        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurven = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)

    End Sub

#End Region
#Region "LP4"
    ''' <summary>
    ''' Example: with LP1, LP5 and LP7 checked, checking LP4 unchecks all three through their
    ''' handlers. Among the lateral flags this leaves lateralNachweisGEO2 and, if it was set,
    ''' PYKurven.
    ''' </summary>
    Private Sub CheckBoxLP4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLP4.CheckedChanged
        If CheckBoxLP4.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = True
            CheckBoxLP1.Checked = False
            CheckBoxLP2.Checked = False
            CheckBoxLP5.Checked = False
            CheckBoxLP6.Checked = False
            CheckBoxLP7.Checked = False
            CheckBoxLP8.Checked = False

        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralNachweisGEO2 = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)
    End Sub

#End Region
#Region "LP5"
    ''' <summary>
    ''' LP5 to LP8 follow one pattern: checking sets the flag and clears LP4. They can be combined
    ''' with each other and with LP1, LP2 or LP3.
    ''' </summary>
    Private Sub CheckBoxLP5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLP5.CheckedChanged
        If CheckBoxLP5.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = True
            CheckBoxLP4.Checked = False

        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Pfahlkopfverdrehung = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)
    End Sub

#End Region
#Region "LP6"
    Private Sub CheckBoxLP6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLP6.CheckedChanged
        If CheckBoxLP6.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast = True
            CheckBoxLP4.Checked = False

        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralGrenzlast = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)
    End Sub
#End Region
#Region "LP7"
    Private Sub CheckBoxLP7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLP7.CheckedChanged
        If CheckBoxLP7.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle = True
            CheckBoxLP4.Checked = False

        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixSingle = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)
    End Sub
#End Region
#Region "LP8"
    Private Sub CheckBoxLP8_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxLP8.CheckedChanged
        If CheckBoxLP8.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld = True
            CheckBoxLP4.Checked = False

        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)
    End Sub
#End Region
#End Region

#Region "Allgemeine Daten"
#Region "ALP1"
    ''' <summary>
    ''' Kolkeffekt changes no other box, but switching it still clears and rebuilds both tab pages.
    ''' </summary>
    Private Sub CheckBoxALP1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxALP1.CheckedChanged
        If CheckBoxALP1.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt = True
        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)
    End Sub
#End Region

#Region "ALP2"
    ''' <summary>
    ''' TextBoxALP1 can be used only while MaxKopfverschiebung is on. Switching it off disables the
    ''' box without clearing its text.
    ''' </summary>
    Private Sub CheckBoxALP2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxALP2.CheckedChanged
        If CheckBoxALP2.Checked = True Then
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.MaxKopfverschiebung = True
            TextBoxALP1.Enabled = True
        Else
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.MaxKopfverschiebung = False
            TextBoxALP1.Enabled = False
        End If
        TabPageInLoeschen(Me)
        TabPageOutLoeschen(Me)
        TabPageInShow(Me)
    End Sub
#End Region

#Region "ALP3"
    ''' <summary>
    ''' Unlike the check boxes above, the four general-data boxes leave the tab pages in place. They
    ''' only validate, store and redisplay through Berechnungsverfahren.
    ''' </summary>
    Private Sub TextBoxALP1_Leave(sender As Object, e As EventArgs) Handles TextBoxALP1.Leave
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.ueberpruefenBerechnungsverfahren(Me)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.speichernBerechnungsverfahren(Me)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(Me)
    End Sub

#End Region

#Region "ALP4"
    Private Sub TextBoxALP2_Leave(sender As Object, e As EventArgs) Handles TextBoxALP2.Leave

        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.ueberpruefenBerechnungsverfahren(Me)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.speichernBerechnungsverfahren(Me)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(Me)
    End Sub

#End Region


#Region "ALP5"

    Private Sub TextBoxALP3_Leave(sender As Object, e As EventArgs) Handles TextBoxALP3.Leave
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.ueberpruefenBerechnungsverfahren(Me)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.speichernBerechnungsverfahren(Me)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(Me)
    End Sub
#End Region

#Region "ALP6"

    Private Sub TextBoxALP4_Leave(sender As Object, e As EventArgs) Handles TextBoxALP4.Leave
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.ueberpruefenBerechnungsverfahren(Me)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.speichernBerechnungsverfahren(Me)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(Me)
    End Sub
#End Region


#End Region

#End Region

    'Pfahleigenschaften 

#Region "Pfahlherstellungsweise"

#End Region

#Region "Pfahlabschnitt"

#Region "P1-allgemeine Information"
    ''' <summary>
    ''' Despite its name, this handler is wired to CellClick, so a click anywhere in a cell, header
    ''' cells included, selects RadioButtonP1.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        RadioButtonP1.Checked = True
    End Sub

    ''' <summary>
    ''' After the section row is checked, stored and redrawn, the supplement values of both the
    ''' section list and the material list are recomputed and shown again, so both supplement areas
    ''' reflect the edit. Each Ergaenzung call runs before its matching redraw, so the grid shows
    ''' the new values.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        'Eingabedaten überprüfen 
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.ueberpruefenPfahlSektion(Me)
        'Eingabedaten bei PROJEKTNEW der Klasse PfahlSektion spritzen.Liste von Pfählen
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.speichernPfahlSektion(Me)
        'Datengrid aktualisieren
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCell2(Me)
        'Ergänzung bei PROJEKTNEW der Klasse PfahlSektion spritzen.Liste von Pfählen
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.ErgaenzungPfahlSektionCell()
        ''Ergänzung in Datengrid aktualisieren
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCellErgaenzung(Me)
        ''Ergänzung bei PROJEKTNEW der Klasse PfahlMaterial spritzen.Liste von Pfählen
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.ErgaenzungPfahlMaterialCell()
        ''Ergänzung in Datengrid aktualisieren
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCellErgaenzung(Me)

    End Sub

#End Region

#Region "P2-Material"

    ''' <summary>
    ''' Same as DataGridView1: any cell click, including a header click, selects RadioButtonP2.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        RadioButtonP2.Checked = True
    End Sub

    ''' <summary>
    ''' Mirrors the section grid. After a material edit, the supplements of both lists are
    ''' recomputed in the same order, section first and then material, and each is redrawn right
    ''' after it is computed.
    ''' </summary>
    Private Sub DataGridView2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        'Eingabedaten überprüfen 
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.ueberpruefenPfahlMaterial(Me)
        'Eingabedaten bei PROJEKTNEW der Klasse PfalMaterial spritzen.Liste von Pfählen
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.speichernPfahlMaterial(Me)
        ''Anzeige in Datengrid aktualisieren
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCell2(Me)
        'Ergänzung bei PROJEKTNEW der Klasse PfahlSektion spritzen.Liste von Pfählen
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.ErgaenzungPfahlSektionCell()
        ''Ergänzung in Datengrid aktualisieren
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCellErgaenzung(Me)
        ''Ergänzung bei PROJEKTNEW der Klasse PfahlMaterial spritzen.Liste von Pfählen
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.ErgaenzungPfahlMaterialCell()
        ''Ergänzung in Datengrid aktualisieren
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCellErgaenzung(Me)

    End Sub

#End Region

#End Region

    'Bodeneigenschaften

#Region "Boden"
#Region "B1-Schichtenaufbau"
    ' The combo box of the method column stores each choice through the current soil object.
    Private Sub dataGridView3_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView3.EditingControlShowing
        ' DataGridView reuses its editing control across edits, so the handler is removed before
        ' it is added again. Removing a handler that is not attached does nothing, and the pair
        ' leaves exactly one subscription, so each committed choice triggers one call.
        If TypeOf e.Control Is ComboBox Then
            RemoveHandler CType(e.Control, ComboBox).SelectionChangeCommitted, AddressOf bodenAxialComboBox_SelectionChangeCommitted
            AddHandler CType(e.Control, ComboBox).SelectionChangeCommitted, AddressOf bodenAxialComboBox_SelectionChangeCommitted
        End If
    End Sub
    Private Sub bodenAxialComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        ' sender is the editing ComboBox and is handed on unchanged to
        ' selectedIndexChangedBodenAxialComboBox.
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.selectedIndexChangedBodenAxialComboBox(sender, e)
    End Sub
    Private Sub dataGridView3_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellEndEdit

        ' CurrentCellAddress.X is the column index of the current cell. When an edit ends in
        ' column 1, none of the steps below run; any other column goes through the whole chain.
        ' The layer data is checked and stored before the axial values of the same grid, and
        ' ErgaenzungBodenCell runs before its redraw.
        If DataGridView3.CurrentCellAddress.X <> 1 Then

            ''Eingabedaten überprüfen B1
            PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden1(Me)
            ''Eingabedaten bei PROJEKTNEW der KlasseBoden spritzen.Liste von Böden
            PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden1(Me)
            'Anzeige der Eigenschaften der Böden in Datengrid aktualisieren
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial1(Me)
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial1(Me)
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell2(Me)
            'Ergänzung bei PROJEKTNEW der Klasse KlasseBoden spritzen.Li
            PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(Me)
            PROJEKTNEW.Eingabedaten.Bodenschicht.ErgaenzungBodenCell()
            ''Ergänzung in Datengrid aktualisieren
            PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCellErgaenzung(Me)

        End If
    End Sub
#End Region

#Region "B2-1"
    ''' <summary>
    ''' TextBoxAB11 to AB13, and further down AB21 and AB22, all run the same second axial group:
    ''' ueberpruefenBodenAxial2, speichernBodenAxial2 and aktualisierenBodenAxialCell3.
    ''' </summary>
    Private Sub TextBoxAB11_Leave(sender As Object, e As EventArgs) Handles TextBoxAB11.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell3(Me)
    End Sub
#End Region

#Region "B2-2"
    Private Sub TextBoxAB12_Leave(sender As Object, e As EventArgs) Handles TextBoxAB12.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell3(Me)
    End Sub
#End Region

#Region "B2-2"
    Private Sub TextBoxAB13_Leave(sender As Object, e As EventArgs) Handles TextBoxAB13.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell3(Me)
    End Sub
    ''' <summary>
    ''' Index 0 stores Plugged and both unchecks and disables CheckBoxABV1; the uncheck raises that
    ''' box's CheckedChanged, which sets innereMantelreibung to False. Index 1 stores Unplugged and
    ''' enables the box again without checking it. Any other index, such as -1 after the selection
    ''' is cleared, changes nothing.
    ''' </summary>
    Private Sub ComboBoxAB11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxAB11.SelectedIndexChanged

        If ComboBoxAB11.SelectedIndex = 0 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialesTragverhalten = "Plugged"
            Me.CheckBoxABV1.Checked = False
            Me.CheckBoxABV1.Enabled = False

        ElseIf ComboBoxAB11.SelectedIndex = 1 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.axialesTragverhalten = "Unplugged"
            Me.CheckBoxABV1.Enabled = True

        End If
    End Sub
#End Region

#Region "B2-3"
    ''' <summary>
    ''' Only indexes 0 and 1 map to a condition, TenCom and InOut. Any other index leaves
    ''' ICPBedingung as it was.
    ''' </summary>
    Private Sub ComboBoxAB12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxAB12.SelectedIndexChanged
        If ComboBoxAB12.SelectedIndex = 0 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ICPBedingung = DefaultICPBedingungen.TenCom
        ElseIf ComboBoxAB12.SelectedIndex = 1 Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ICPBedingung = DefaultICPBedingungen.InOut
        End If

    End Sub
#End Region

#Region "B2-4"
    ''' <summary>
    ''' These soil flags only follow their box. Unlike the method boxes, they neither touch other
    ''' boxes nor rebuild the tab pages.
    ''' </summary>
    Private Sub CheckBoxABT1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxABT1.CheckedChanged
        If CheckBoxABT1.Checked = True Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.TenComGrenzMantel = True
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.TenComGrenzMantel = False
        End If
    End Sub
#End Region

#Region "B2-5"
    Private Sub CheckBoxABT2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxABT2.CheckedChanged
        If CheckBoxABT2.Checked = True Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.InOutGrenzMantel = True
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.InOutGrenzMantel = False
        End If
    End Sub
#End Region

#Region "B3-1"

    Private Sub CheckBoxABV1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxABV1.CheckedChanged

        If CheckBoxABV1.Checked = True Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.innereMantelreibung = True
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.innereMantelreibung = False
        End If
    End Sub
#End Region

#End Region

    'abzuziehender Betrag

#Region "abzuziehender Betrag"
#Region "B4-1"
    Private Sub CheckBoxAB1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAB1.CheckedChanged
        If CheckBoxAB1.Checked = True Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.Pfahlgewicht = True
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.Pfahlgewicht = False
        End If
    End Sub
#End Region

#Region "B4-2"
    ''' <summary>
    ''' AB2 controls whether CheckBoxAT01 can be used. Disabling AT01 does not uncheck it, so
    ''' BodengewichtEinwirkung keeps its last value while Bodengewicht is False.
    ''' </summary>
    Private Sub CheckBoxAB2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAB2.CheckedChanged
        If CheckBoxAB2.Checked = True Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.Bodengewicht = True
            CheckBoxAT01.Enabled = True
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.Bodengewicht = False
            CheckBoxAT01.Enabled = False
        End If
    End Sub
#End Region

#Region "B4-2"
    ''' <summary>
    ''' CheckBoxAS1 and CheckBoxAS2 each set their own flag and do not depend on each other.
    ''' </summary>
    Private Sub CheckBoxAS1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAS1.CheckedChanged
        If CheckBoxAS1.Checked = True Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenCBSpitabmO = True
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenCBSpitabmO = False
        End If
    End Sub
#End Region

#Region "B4-2"
    Private Sub CheckBoxAS2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAS2.CheckedChanged
        If CheckBoxAS2.Checked = True Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenCBSpitabmU = True
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.bodenCBSpitabmU = False
        End If
    End Sub
#End Region

#End Region

#Region "gleichmässig Belastung zusätzlich hinzufuegen"
#Region "B5-1"
    Private Sub TextBoxAB21_Leave(sender As Object, e As EventArgs) Handles TextBoxAB21.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell3(Me)
    End Sub
#End Region

#Region "B5-2"
    Private Sub TextBoxAB22_Leave(sender As Object, e As EventArgs) Handles TextBoxAB22.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell3(Me)
    End Sub

#End Region

#End Region

#Region "Tragfaktor Nq oder NT"
#Region "B6-1"
    ''' <summary>
    ''' TextBoxAT11 to AT15 use the third axial group: ueberpruefenBodenAxial3, speichernBodenAxial3
    ''' and aktualisierenBodenAxialCell4. This is separate from the AB boxes above.
    ''' </summary>
    Private Sub TextBoxAT11_Leave(sender As Object, e As EventArgs) Handles TextBoxAT11.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell4(Me)
    End Sub
#End Region
#Region "B6-2"
    Private Sub TextBoxAT12_Leave(sender As Object, e As EventArgs) Handles TextBoxAT12.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell4(Me)
    End Sub
#End Region
#Region "B6-3"

    Private Sub TextBoxAT13_Leave(sender As Object, e As EventArgs) Handles TextBoxAT13.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell4(Me)
    End Sub
#End Region
#Region "B6-4"
    Private Sub TextBoxAT14_Leave(sender As Object, e As EventArgs) Handles TextBoxAT14.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell4(Me)
    End Sub
#End Region
#Region "B6-5"
    Private Sub TextBoxAT15_Leave(sender As Object, e As EventArgs) Handles TextBoxAT15.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial3(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell4(Me)

    End Sub
#End Region


#End Region

#Region "abzuziehende Belastung zusätzlich hinzufügen"
#Region "B7-1"
    ''' <summary>
    ''' AT01 can be clicked only while AB2 is checked, because AB2's handler enables it. Its flag is
    ''' updated whenever its checked state changes.
    ''' </summary>
    Private Sub CheckBoxAT01_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAT01.CheckedChanged
        If CheckBoxAT01.Checked = True Then
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.BodengewichtEinwirkung = True
        Else
            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.BodengewichtEinwirkung = False
        End If
    End Sub
#End Region

#End Region

#Region "Tragfaktor Nq oder NT"
#Region "B6-1"
    ''' <summary>
    ''' TextBoxAB41 goes through the soil layer object itself rather than its AxialeTragfaehigkeit
    ''' part, using ueberpruefenBoden2, speichernBoden2 and aktualisierenBodenCell2.
    ''' </summary>
    Private Sub TextBoxAB41_Leave(sender As Object, e As EventArgs) Handles TextBoxAB41.Leave
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden2(Me)
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell2(Me)
    End Sub
#End Region
#End Region

End Class
