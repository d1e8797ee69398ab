Imports System.IO
''' <summary>
''' Module-level state and helpers that move project data between the ProjektMaske form and the
''' shared PROJEKTNEW object graph. They create, check, store, show, serialize and deserialize that
''' graph. PROJEKTNEW is the single project that every routine below reads from or writes to.
''' </summary>
Module Input

    Public Ausfuehrungsberechnung As Threading.Thread

#Region " INI Datei Projektdaten "
    ''' <summary>
    ''' Passes the same form to each initializer in a fixed sequence: project, pile sections, pile
    ''' material, axial soil, lateral soil, static load, limit-state load and deformation tables,
    ''' then the cyclic tension and compression tables. A new table initializer has to be added here
    ''' to take effect.
    ''' </summary>
    Sub MaskeProjektInitialize(ByVal EingabeForm As ProjektMaske)
        ProjektInINI.ProjektInitialisierungKomponente(EingabeForm)
        PfahlsektionInINI.PfahlabschnitteInitialisierungKomponente(EingabeForm)
        PfahlMaterialInINI.PfahlMaterialInitialisierungKomponente(EingabeForm)
        AxialTragfaehigkeitInINI.AxialBodenInitialisierungKomponente1(EingabeForm)
        AxialTragfaehigkeitInINI.AxialBodenInitialisierungKomponente2(EingabeForm)
        LateralVerformungInINI.LateralBodenInitialisierungKomponente1(EingabeForm)
        LateralVerformungInINI.LateralBodenInitialisierungKomponente2(EingabeForm)
        statischLastVerformungInINI.AxialLastInitialisierungKomponente(EingabeForm)
        statischLastVerformungInINI.LateralLastInitialisierungKomponente(EingabeForm)
        statischLastVerformungInINI.LastInitialisierungKomponente2(EingabeForm)
        statischLastVerformungInINI.GrenzzustandAxialLastInitialisierungKomponente(EingabeForm)
        statischLastVerformungInINI.GrenzzustandLateralLastInitialisierungKomponente(EingabeForm)
        statischLastVerformungInINI.GrenzzustandLastInitialisierungKomponente2(EingabeForm)
        statischLastVerformungInINI.AxialVerformungInitialisierungKomponente(EingabeForm)
        statischLastVerformungInINI.LateralVerformungInitialisierungKomponente(EingabeForm)
        statischLastVerformungInINI.VerformungInitialisierungKomponente2(EingabeForm)
        zyklischLastInINI.AxialZyklischLastZugInitialisierungKomponente(EingabeForm)
        zyklischLastInINI.AxialZyklischLastDruckInitialisierungKomponente(EingabeForm)
    End Sub
#End Region

#Region "Neues Objekt Projekt erzeugen"

    ''' <summary>
    ''' The current project shared by every save, load and check routine in this module. It is
    ''' Nothing until ObjektProjektNew or a successful ProjektLaden assigns it. Only
    ''' SpeichernSerialize and SpeichernFenster test it for Nothing; the tab routines dereference it
    ''' directly.
    ''' </summary>
    Public PROJEKTNEW As Projekt

    ''' <summary>
    ''' Builds a fresh, empty object graph and makes it the current project, replacing any project
    ''' held before. It also gives the project a default file path, so that a plain save works
    ''' before the user has picked a location.
    ''' </summary>
    Sub ObjektProjektNew(ByVal EingabeForm As ProjektMaske)
        Dim Pfad As String

        ' This is the directory of the running application, not the process's current directory,
        ' which the file dialogs use as their starting folder.
        Pfad = My.Application.Info.DirectoryPath

        'Created new Objekt Eingabedaten
        Dim ProjektdatenNew As Projektdaten = New Projektdaten
        Dim PfahleigenschaftenNew As Pfahleigenschaften = New Pfahleigenschaften
        Dim BodenschichtNew As Bodenschicht = New Bodenschicht
        Dim BerechnungsverfahrenNew As Berechnungsverfahren = New Berechnungsverfahren
        Dim FaelleBelastungNew As FaelleBelastung = New FaelleBelastung
        Dim FaelleGrenzzustandNew As FaelleGrenzzustand = New FaelleGrenzzustand
        Dim FaelleVerformungNew As FaelleVerformung = New FaelleVerformung
        Dim AxialZyklischLastNew As AxialZyklischLast = New AxialZyklischLast
        Dim BenutzerdefiniertePYKurvenNew As BenutzerdefiniertePYKurven = New BenutzerdefiniertePYKurven
        ' The arguments are positional. Their order, with Berechnungsverfahren second, must follow
        ' the Eingabedaten constructor's parameter list, not the order in which the parts are
        ' declared above.
        Dim Eingabedatennew As Eingabedaten = New Eingabedaten(ProjektdatenNew, _
                                                            BerechnungsverfahrenNew, _
                                                            PfahleigenschaftenNew, _
                                                            BodenschichtNew, _
                                                            FaelleBelastungNew, _
                                                            FaelleGrenzzustandNew, _
                                                            FaelleVerformungNew, _
                                                            AxialZyklischLastNew, _
                                                            BenutzerdefiniertePYKurvenNew)


        'Created new Objekt Berechnung
        Dim Berechnungnew As Berechnung = New Berechnung

        'Create new Objekt Projekt
        PROJEKTNEW = New Projekt(Eingabedatennew, Berechnungnew)
        ' ProjektSpeichern writes to this path without asking. So saving a new project that has
        ' never gone through the dialog creates ProjectNew.DorvoTra in the application directory.
        PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath = Pfad & "\ProjectNew.DorvoTra"

    End Sub
#End Region

#Region "Speichern der Projektdaten (Serialization)"
    ''' <summary>
    ''' Quick save. It first checks the fields of the currently selected tab and then copies them
    ''' into PROJEKTNEW. Only then does it serialize to the stored path. Data on other tabs is saved
    ''' as it was last copied into the model. The Boolean result is ProjektSpeichern's result.
    ''' </summary>
    Function SpeichernSerialize(ByVal Eingabeform As ProjektMaske) As Boolean

        If Not PROJEKTNEW Is Nothing Then

            MaskeInputUeberpruefen(Eingabeform)
            MaskeInputSpeichern(Eingabeform)
            Return ProjektSpeichern(PROJEKTNEW)
        Else
            ' The message is in English only because PROJEKTNEW is Nothing here, so its language
            ' flag cannot be read.
            Analysebeschreibung(Eingabeform, "A new data file must be opened!", MsgBoxStyle.Critical)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same check-then-copy sequence as SpeichernSerialize. The difference is that the target path
    ''' comes from a save dialog, so the user can choose a new file.
    ''' </summary>
    Function SpeichernFenster(ByVal Eingabeform As ProjektMaske) As Boolean
        If Not PROJEKTNEW Is Nothing Then

            MaskeInputUeberpruefen(Eingabeform)
            MaskeInputSpeichern(Eingabeform)
            Return ProjektSpeichernFenster(PROJEKTNEW)
        Else
            Analysebeschreibung(Eingabeform, "A new data file must be opened!", MsgBoxStyle.Critical)
            Return False
        End If
    End Function

    ''' <summary>
    ''' The chosen path is written into the Projekt parameter, while the messages and dialog
    ''' defaults read PROJEKTNEW. They agree because SpeichernFenster passes PROJEKTNEW itself. The
    ''' dialog is reached through the ProjektMaske default form instance, not through a form
    ''' parameter.
    ''' </summary>
    Function ProjektSpeichernFenster(ByVal Projekt As Projekt) As Boolean

        ' ChrW(34) is the double-quote character, used to wrap the project name in the status
        ' message.
        Dim q As Char = ChrW(34)
        ' BinaryFormatter writes the whole object graph reachable from Projekt. Every type in that
        ' graph must be marked serializable, or Serialize throws.
        Dim Formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter


        ' The dialog starts in the process's current directory, but FileName is preset to the full
        ' stored path, which may point elsewhere.
        ProjektMaske.SaveFileDialog.InitialDirectory = System.IO.Directory.GetCurrentDirectory()
        ProjektMaske.SaveFileDialog.FileName = PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath
        ProjektMaske.SaveFileDialog.Filter = "Project (*.DorvoTra)|*.DorvoTra| All Files (*.*)|*.*"

        ' Sprache = True selects German texts and False selects English texts, here and in the
        ' messages below.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache Then
            ProjektMaske.SaveFileDialog.Title = "Wählen Sie eine Datei zum Speichern aus"
        Else
            ProjektMaske.SaveFileDialog.Title = "Select a file to save"
        End If

        ' The two negations cancel out, so the block runs only when the dialog returns OK. Cancel
        ' or closing the dialog goes to the Else branch and returns False.
        If Not ProjektMaske.SaveFileDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then

            ' Projektdaten von FileStream beziehen 
            Dim fs As FileStream
            ' File.Create overwrites an existing file; the 2 is the stream's buffer size.
            ' Exceptions from creating or serializing are not caught in this function. The Finally
            ' only closes the stream, and the exception goes to the caller.
            fs = File.Create(ProjektMaske.SaveFileDialog.FileName, 2)
            ' The path is set before serializing, so the stored project carries the location it
            ' was saved to. On load, ProjektLadenFenster replaces it with the path actually
            ' opened.
            Projekt.Eingabedaten.Projektdaten.FileNameFullpath = ProjektMaske.SaveFileDialog.FileName

            Try
                Formatter.Serialize(fs, Projekt)
            Finally
                fs.Close()
            End Try

            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache Then
                Analysebeschreibung(ProjektMaske, "Projekt " & q & PROJEKTNEW.Eingabedaten.Projektdaten.Name & q & " wurde gespeichert unter: " & PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath, MsgBoxStyle.Information)
            Else
                Analysebeschreibung(ProjektMaske, "Project " & q & PROJEKTNEW.Eingabedaten.Projektdaten.Name & q & " was saved under: " & PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath, MsgBoxStyle.Information)
            End If

            Return True
        Else
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache Then
                Analysebeschreibung(ProjektMaske, "Das Projekt wurde nicht gespeichert!", MsgBoxStyle.Critical)
            Else
                Analysebeschreibung(ProjektMaske, "The project is not saved!", MsgBoxStyle.Critical)
            End If
            Return False
        End If

    End Function

    ''' <summary>
    ''' Saves to the stored FileNameFullpath without a dialog. Any exception from creating or
    ''' writing the file is caught and shown as "not saved", and the result is False. On success the
    ''' result is True.
    ''' </summary>
    Function ProjektSpeichern(ByVal Projekt As Projekt) As Boolean
        Dim q As Char = ChrW(34)
        Dim Formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

        Try
            ' Projektdaten von FileStream beziehen 
            Dim fs As FileStream
            ' An empty, invalid or inaccessible path makes File.Create throw, which lands in the
            ' Catch below.
            fs = File.Create(PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath, 2)
            Try
                Formatter.Serialize(fs, Projekt)
            Finally
                fs.Close()
            End Try

            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache Then
                Analysebeschreibung(ProjektMaske, "Projekt " & q & PROJEKTNEW.Eingabedaten.Projektdaten.Name & q & " wurde gespeichert unter: " & PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath, MsgBoxStyle.Information)
            Else
                Analysebeschreibung(ProjektMaske, "Project " & q & PROJEKTNEW.Eingabedaten.Projektdaten.Name & q & " was saved under: " & PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath, MsgBoxStyle.Information)
            End If

            Return True
        Catch ex As Exception
            ' This branch still reads PROJEKTNEW, so it assumes the project itself is set;
            ' SpeichernSerialize has checked that before calling.
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache Then
                Analysebeschreibung(ProjektMaske, "Das Projekt wurde nicht gespeichert!", MsgBoxStyle.Critical)
            Else
                Analysebeschreibung(ProjektMaske, "The project is not saved!", MsgBoxStyle.Critical)
            End If
            Return False
        End Try

    End Function
#End Region

#Region "Laden der Projektdaten (Serialization)"
    ''' <summary>
    ''' Replaces the current project with one read from a user-chosen file. PROJEKTNEW is assigned
    ''' only if ProjektLadenFenster returns, so on cancel or read failure the previous project stays
    ''' current. The result is then False. These messages are always German.
    ''' </summary>
    Public Function ProjektLaden(ByVal EingabeForm As ProjektMaske) As Boolean
        Dim q As Char = ChrW(34)
        Try

            PROJEKTNEW = ProjektLadenFenster(EingabeForm)

            ' "3.01" is the string MaskeInputSpeichern writes before every save. A file from
            ' another version is still kept as PROJEKTNEW; it only produces a warning, and the
            ' result is still True.
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Version = "3.01" Then

                Analysebeschreibung(EingabeForm, "Projekt " & q & PROJEKTNEW.Eingabedaten.Projektdaten.Name & q & " wurde richtig geladen!", MsgBoxStyle.Information)

            Else
                Analysebeschreibung(EingabeForm, "Die vorhandene Datei gehört zu anderer Version!", MsgBoxStyle.Exclamation)
            End If

            Return True
        Catch ex As Exception
            ' MsgBox is used here directly instead of Analysebeschreibung, so the failure message
            ' does not go through the form.
            MsgBox("Das Projekt wurde nicht geladen!", MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows the open dialog and returns the deserialized project. Cancelling is reported by
    ''' throwing FileNotFoundException, so callers must treat an exception as "nothing loaded". The
    ''' formatter's Binder is set to ProjektdateiBinder, which resolves the type names stored in the
    ''' file while they are read.
    ''' </summary>
    Public Function ProjektLadenFenster(ByVal EingabeForm As ProjektMaske) As Projekt
        ' Serializable TO Formatter erzeugen 
        Dim Formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = New ProjektdateiBinder}

        EingabeForm.OpenFileDialog.InitialDirectory = System.IO.Directory.GetCurrentDirectory()
        ' FileName is cleared so that no earlier file is preselected. The title is set in German
        ' only, whatever the language flag.
        EingabeForm.OpenFileDialog.FileName = ""
        EingabeForm.OpenFileDialog.Filter = "Project (*.DorvoTra)|*.DorvoTra| All Files (*.*)|*.*"
        EingabeForm.OpenFileDialog.Title = "Wählen Sie eine Datei zum Öffnen aus"
        If EingabeForm.OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim fs As FileStream
            ' FileMode.Open throws if the file does not exist. That exception, like any
            ' deserialization error, reaches ProjektLaden's Catch.
            fs = New System.IO.FileStream(EingabeForm.OpenFileDialog.FileName, System.IO.FileMode.Open)
            Dim myObj As Projekt
            Try
                ' Deserialize returns Object, and the assignment converts it implicitly to
                ' Projekt. A file whose root object is of another type throws here.
                myObj = Formatter.Deserialize(fs)
            Finally
                fs.Close()
            End Try
            Dim ProjektB As Projekt = myObj
            ' The stored path is replaced by the path actually opened, so a later ProjektSpeichern
            ' writes back to this file even if the file was moved or renamed.
            ProjektB.Eingabedaten.Projektdaten.FileNameFullpath = EingabeForm.OpenFileDialog.FileName
            Return ProjektB
        Else
            Throw New System.IO.FileNotFoundException
        End If
    End Function

#End Region

#Region "Überprüfen der Eingabedateien"

    ''' <summary>
    ''' Full check of every input section before a calculation. AndAlso stops at the first check
    ''' that returns False, so later sections are not checked in that call. The order runs: method,
    ''' pile section, material, axial soil, lateral soil, soil, loads, limit state, deformation,
    ''' cyclic compression, cyclic tension. The cyclic checks get the grids' DataSource objects as
    ''' their data.
    ''' </summary>
    Function MaskeUeberpruefenBerechnung(ByVal EingabeForm As ProjektMaske) As Boolean

        If _
         (PROJEKTNEW.Eingabedaten.Berechnungsverfahren.ueberpruefenBerechnungsverfahrenBerechnung(EingabeForm)) AndAlso _
         (PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.ueberpruefenPfahlSektionBerechnung(EingabeForm)) AndAlso _
         (PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.ueberpruefenPfahlMaterialBerechnung(EingabeForm)) AndAlso _
         (PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxialBerechnung(EingabeForm)) AndAlso _
         (PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateralBerechnung(EingabeForm)) AndAlso _
         (PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBodenBerechnung(EingabeForm)) AndAlso _
         (PROJEKTNEW.Eingabedaten.FaelleBelastung.ueberpruefenLastBerechnung(EingabeForm)) AndAlso _
         (PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.ueberpruefenGrenzzustandLastBerechnung(EingabeForm)) AndAlso _
         (PROJEKTNEW.Eingabedaten.FaelleVerformung.ueberpruefenVerformungBerechnung(EingabeForm)) AndAlso _
         (PROJEKTNEW.Eingabedaten.AxialZyklischLast.ueberpruefenAxialZyklischDruckLastBerechnung(EingabeForm, EingabeForm.DataGridViewZLD1.DataSource)) AndAlso _
         (PROJEKTNEW.Eingabedaten.AxialZyklischLast.ueberpruefenAxialZyklischZugLastBerechnung(EingabeForm, EingabeForm.DataGridViewZLZ1.DataSource)) Then

            Return True
        Else

            Return False
        End If

    End Function

    ''' <summary>
    ''' Checks only the tab that is selected at the moment; if none of the seven input tabs is
    ''' selected, nothing is checked. MaskeInputSpeichern and MaskeInputLaden dispatch on the same
    ''' seven tabs, so a new tab has to be added to all three.
    ''' </summary>
    Sub MaskeInputUeberpruefen(ByVal EingabeForm As ProjektMaske)

        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 Then
            MaskeInputUeberpruefenTabPageINPUT1(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then
            MaskeInputUeberpruefenTabPageINPUT2(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            MaskeInputUeberpruefenTabPageINPUT3(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 Then
            MaskeInputUeberpruefenTabPageINPUT4(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 Then
            MaskeInputUeberpruefenTabPageINPUT5(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 Then
            MaskeInputUeberpruefenTabPageINPUT6(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT7 Then
            MaskeInputUeberpruefenTabPageINPUT7(EingabeForm)
        End If
    End Sub

    Sub MaskeInputUeberpruefenTabPageINPUT1(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.ueberpruefenBerechnungsverfahren(EingabeForm)
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.ueberpruefenPfahlSektion(EingabeForm)
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.ueberpruefenPfahlMaterial(EingabeForm)
    End Sub

    Sub MaskeInputUeberpruefenTabPageINPUT2(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial2(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden2(EingabeForm)
    End Sub

    Sub MaskeInputUeberpruefenTabPageINPUT3(ByVal EingabeForm As ProjektMaske)
        ' Or evaluates both comparisons; either recommended-curve option takes the full path. A
        ' PYKurvenOption that is none of the three values checks nothing on this tab.
        If _
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = pyKurvenOptionen.empfohleneNormPYKurven Or _
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = pyKurvenOptionen.empfohleneBodenPYKurven Then
            MaskeInputUeberpruefenTabPageINPUT3_1(EingabeForm)
        ElseIf PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = pyKurvenOptionen.BenutzerdefiniertePYKurven Then
            MaskeInputUeberpruefenTabPageINPUT3_2(EingabeForm)
        End If
    End Sub

    Sub MaskeInputUeberpruefenTabPageINPUT3_1(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral3(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral4(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden2(EingabeForm)
    End Sub

    ''' <summary>
    ''' The user-defined curve path leaves out the Lateral1 and Boden1 checks that the
    ''' recommended-curve path runs.
    ''' </summary>
    Sub MaskeInputUeberpruefenTabPageINPUT3_2(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral3(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral4(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.ueberpruefenBoden2(EingabeForm)
    End Sub

    Sub MaskeInputUeberpruefenTabPageINPUT4(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.FaelleBelastung.ueberpruefenLast(EingabeForm)
    End Sub

    ''' <summary>
    ''' Tab 5 mixes the limit-state load check with the third axial and second lateral soil checks.
    ''' The same pairing is used when storing and when loading this tab.
    ''' </summary>
    Sub MaskeInputUeberpruefenTabPageINPUT5(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.ueberpruefenGrenzzustandLast(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.ueberpruefenBodenAxial3(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.ueberpruefenBodenLateral2(EingabeForm)
    End Sub

    Sub MaskeInputUeberpruefenTabPageINPUT6(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.FaelleVerformung.ueberpruefenVerformung(EingabeForm)
    End Sub

    ''' <summary>
    ''' Only sub-tabs 7_1 (compression grid) and 7_3 (tension grid) are checked. The other two
    ''' sub-tabs, which MaskeInputLaden uses for the histogram displays, fall through with no check.
    ''' </summary>
    Sub MaskeInputUeberpruefenTabPageINPUT7(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlZyklischeLast.SelectedTab Is EingabeForm.TabPageINPUT7_1 Then
            MaskeInputUeberpruefenTabPageINPUT7_1(EingabeForm)
        ElseIf EingabeForm.TabControlZyklischeLast.SelectedTab Is EingabeForm.TabPageINPUT7_3 Then
            MaskeInputUeberpruefenTabPageINPUT7_3(EingabeForm)
        End If
    End Sub

    Sub MaskeInputUeberpruefenTabPageINPUT7_1(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.ueberpruefenAxialZyklischDruckLastTotal(EingabeForm, EingabeForm.DataGridViewZLD1.DataSource)
    End Sub

    Sub MaskeInputUeberpruefenTabPageINPUT7_3(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.ueberpruefenAxialZyklischZugLastTotal(EingabeForm, EingabeForm.DataGridViewZLZ1.DataSource)
    End Sub

#End Region

#Region "Speichern der Projektdaten"

    ''' <summary>
    ''' Copies the selected tab's controls into PROJEKTNEW and then stamps the version. This is the
    ''' model-side half of the pair whose other half is MaskeInputLaden.
    ''' </summary>
    Sub MaskeInputSpeichern(ByVal EingabeForm As ProjektMaske)

        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 Then
            MaskeInputSpeichernTabPageINPUT1(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then
            MaskeInputSpeichernTabPageINPUT2(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            MaskeInputSpeichernTabPageINPUT3(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 Then
            MaskeInputSpeichernTabPageINPUT4(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 Then
            MaskeInputSpeichernTabPageINPUT5(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 Then
            MaskeInputSpeichernTabPageINPUT6(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT7 Then
            MaskeInputSpeichernTabPageINPUT7(EingabeForm)
        End If

        ' The stamp is written on every save, whichever tab was stored. It is the string
        ' ProjektLaden compares against when a file is opened.
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Version = "3.01"
    End Sub

    ''' <summary>
    ''' Tab 1 also stores Projektdaten, which MaskeInputUeberpruefenTabPageINPUT1 does not check.
    ''' </summary>
    Sub MaskeInputSpeichernTabPageINPUT1(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Projektdaten.speichernProjektdaten(EingabeForm)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.speichernBerechnungsverfahren(EingabeForm)
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.speichernPfahlSektion(EingabeForm)
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.speichernPfahlMaterial(EingabeForm)
    End Sub

    Sub MaskeInputSpeichernTabPageINPUT2(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial2(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden2(EingabeForm)
    End Sub

    Sub MaskeInputSpeichernTabPageINPUT3(ByVal EingabeForm As ProjektMaske)
        If _
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = pyKurvenOptionen.empfohleneNormPYKurven Or _
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = pyKurvenOptionen.empfohleneBodenPYKurven Then
            MaskeInputSpeichernTabPageINPUT3_1(EingabeForm)
        ElseIf PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = pyKurvenOptionen.BenutzerdefiniertePYKurven Then
            MaskeInputSpeichernTabPageINPUT3_2(EingabeForm)
        End If
    End Sub

    Sub MaskeInputSpeichernTabPageINPUT3_1(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral3(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral4(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden2(EingabeForm)
    End Sub

    ''' <summary>
    ''' As on the check side, the user-defined curve path stores neither Lateral1 nor Boden1.
    ''' </summary>
    Sub MaskeInputSpeichernTabPageINPUT3_2(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral3(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral4(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.speichernBoden2(EingabeForm)
    End Sub

    Sub MaskeInputSpeichernTabPageINPUT4(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.FaelleBelastung.speichernLast(EingabeForm)
    End Sub

    Sub MaskeInputSpeichernTabPageINPUT5(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.speichernGrenzzustandLast(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.speichernBodenAxial3(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.speichernBodenLateral2(EingabeForm)
    End Sub

    Sub MaskeInputSpeichernTabPageINPUT6(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.FaelleVerformung.speichernVerformung(EingabeForm)
    End Sub

    ''' <summary>
    ''' Only the two grid sub-tabs are stored; the histogram sub-tabs hold no input of their own
    ''' here.
    ''' </summary>
    Sub MaskeInputSpeichernTabPageINPUT7(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlZyklischeLast.SelectedTab Is EingabeForm.TabPageINPUT7_1 Then
            MaskeInputSpeichernTabPageINPUT7_1(EingabeForm)
        ElseIf EingabeForm.TabControlZyklischeLast.SelectedTab Is EingabeForm.TabPageINPUT7_3 Then
            MaskeInputSpeichernTabPageINPUT7_3(EingabeForm)
        End If
    End Sub

    Sub MaskeInputSpeichernTabPageINPUT7_1(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.speichernAxialZyklischDruckLastTotal(EingabeForm, EingabeForm.DataGridViewZLD1.DataSource)
    End Sub

    Sub MaskeInputSpeichernTabPageINPUT7_3(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.speichernAxialZyklischZugLastTotal(EingabeForm, EingabeForm.DataGridViewZLZ1.DataSource)
    End Sub
#End Region

#Region "Laden der Projektdaten"

    ''' <summary>
    ''' Reverse direction: it writes the values held in PROJEKTNEW back into the controls of the
    ''' selected tab. Most tab loaders refresh Berechnungsverfahren first, ahead of that tab's own
    ''' fields.
    ''' </summary>
    Sub MaskeInputLaden(ByVal EingabeForm As ProjektMaske)

        If EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT1 Then
            MaskeInputLadenTabPageINPUT1(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT2 Then
            MaskeInputLadenTabPageINPUT2(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT3 Then
            MaskeInputLadenTabPageINPUT3(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT4 Then
            MaskeInputLadenTabPageINPUT4(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT5 Then
            MaskeInputLadenTabPageINPUT5(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT6 Then
            MaskeInputLadenTabPageINPUT6(EingabeForm)
        ElseIf EingabeForm.TabControlProjekt.SelectedTab Is EingabeForm.TabPageINPUT7 Then
            MaskeInputLadenTabPageINPUT7(EingabeForm)
        End If

    End Sub

    ''' <summary>
    ''' Tab 1 is refreshed in pairs: the base cells of each table and then its supplementary cells.
    ''' </summary>
    Sub MaskeInputLadenTabPageINPUT1(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Projektdaten.aktualisierenProjektdaten(EingabeForm)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(EingabeForm)

        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCell1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion.aktualisierenPfahlSektionCellErgaenzung(EingabeForm)

        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCell1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial.aktualisierenPfahlMaterialCellErgaenzung(EingabeForm)
    End Sub

    Sub MaskeInputLadenTabPageINPUT2(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(EingabeForm)

        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell3(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCombobox(EingabeForm)

        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell2(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCellErgaenzung(EingabeForm)
    End Sub

    Sub MaskeInputLadenTabPageINPUT3(ByVal EingabeForm As ProjektMaske)
        If _
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = pyKurvenOptionen.empfohleneNormPYKurven Or _
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = pyKurvenOptionen.empfohleneBodenPYKurven Then
            MaskeInputLadenTabPageINPUT3_1(EingabeForm)
        ElseIf PROJEKTNEW.Eingabedaten.Berechnungsverfahren.PYKurvenOption = pyKurvenOptionen.BenutzerdefiniertePYKurven Then
            MaskeInputLadenTabPageINPUT3_2(EingabeForm)
        End If
    End Sub

    Sub MaskeInputLadenTabPageINPUT3_1(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(EingabeForm)

        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell4(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell5(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCombobox(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCellErgaenzung(EingabeForm)

        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell1(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell2(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCellErgaenzung(EingabeForm)
    End Sub

    ''' <summary>
    ''' With user-defined curves the imported curve data from BenutzerdefiniertePYKurven is shown
    ''' instead of the first lateral cell set.
    ''' </summary>
    Sub MaskeInputLadenTabPageINPUT3_2(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(EingabeForm)

        PROJEKTNEW.Eingabedaten.BenutzerdefiniertePYKurven.aktualisierenPYKurvenImportieren2(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell4(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell5(EingabeForm)

        PROJEKTNEW.Eingabedaten.Bodenschicht.aktualisierenBodenCell2(EingabeForm)
    End Sub

    Sub MaskeInputLadenTabPageINPUT4(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(EingabeForm)

        PROJEKTNEW.Eingabedaten.FaelleBelastung.aktualisierenLastCell1(EingabeForm)
    End Sub

    Sub MaskeInputLadenTabPageINPUT5(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(EingabeForm)

        PROJEKTNEW.Eingabedaten.FaelleGrenzzustand.aktualisierenGrenzzustandLastCell1(EingabeForm)

        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.aktualisierenBodenAxialCell4(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.aktualisierenBodenLateralCell3(EingabeForm)
    End Sub

    Sub MaskeInputLadenTabPageINPUT6(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(EingabeForm)

        PROJEKTNEW.Eingabedaten.FaelleVerformung.aktualisierenVerformungCell1(EingabeForm)
    End Sub

    ''' <summary>
    ''' Unlike the check and store routines, loading covers all four sub-tabs. Sub-tabs 7_1 and 7_3
    ''' refill their grids, and 7_2 and 7_4 draw histograms.
    ''' </summary>
    Sub MaskeInputLadenTabPageINPUT7(ByVal EingabeForm As ProjektMaske)
        If EingabeForm.TabControlZyklischeLast.SelectedTab Is EingabeForm.TabPageINPUT7_1 Then
            MaskeInputLadenTabPageINPUT7_1(EingabeForm)
        ElseIf EingabeForm.TabControlZyklischeLast.SelectedTab Is EingabeForm.TabPageINPUT7_2 Then
            MaskeInputLadenTabPageINPUT7_2(EingabeForm)
        ElseIf EingabeForm.TabControlZyklischeLast.SelectedTab Is EingabeForm.TabPageINPUT7_3 Then
            MaskeInputLadenTabPageINPUT7_3(EingabeForm)
        ElseIf EingabeForm.TabControlZyklischeLast.SelectedTab Is EingabeForm.TabPageINPUT7_4 Then
            MaskeInputLadenTabPageINPUT7_4(EingabeForm)
        End If
    End Sub

    Sub MaskeInputLadenTabPageINPUT7_1(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(EingabeForm)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.aktualisierenAxialZyklischDruckLastTotal(EingabeForm, EingabeForm.DataGridViewZLD1.DataSource)
        ' DruckHeaderColor is applied after the grid has been refilled, so it acts on the new
        ' contents. The tension grid in 7_3 uses the same routine.
        zyklischLastInINI.DruckHeaderColor(EingabeForm, EingabeForm.DataGridViewZLD1)
    End Sub

    Sub MaskeInputLadenTabPageINPUT7_2(ByVal EingabeForm As ProjektMaske)
        ' The current horizontal and vertical scroll bar positions are passed to the histogram
        ' drawing. Each histogram sub-tab has its own pair of scroll bars.
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.GrafikDruck3dHistogramm(EingabeForm, EingabeForm.HScrollBar1.Value, EingabeForm.VScrollBar1.Value)
    End Sub

    Sub MaskeInputLadenTabPageINPUT7_3(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.aktualisierenBerechnungsverfahren(EingabeForm)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.aktualisierenAxialZyklischZugLastTotal(EingabeForm, EingabeForm.DataGridViewZLZ1.DataSource)
        zyklischLastInINI.DruckHeaderColor(EingabeForm, EingabeForm.DataGridViewZLZ1)
    End Sub

    Sub MaskeInputLadenTabPageINPUT7_4(ByVal EingabeForm As ProjektMaske)
        PROJEKTNEW.Eingabedaten.AxialZyklischLast.GrafikZug3dHistogramm(EingabeForm, EingabeForm.HScrollBar2.Value, EingabeForm.VScrollBar2.Value)
    End Sub

#End Region

#Region "Arbeiten mit Input"
    '-------------------------------------------------------------
    '--------------------------- Inputformat----------------------
    '-------------------------------------------------------------

    Function ueberpruefenFormat1(ByVal Wert As String) As Boolean

        'Überprüfen der bekomenen Wert
        If String.IsNullOrEmpty(Wert) OrElse IsNumeric(Wert) Then
            ' An empty or Nothing value counts as valid, so fields may be left blank. The
            ' speichern helpers below store a blank as NaN. IsNumeric decides the rest using the
            ' current culture.
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Converts a single decimal separator to the current culture's separator, but only if the
    ''' culture's separator is absent from the text. Example with a "." culture: "1,5" becomes
    ''' "1.5", while "1.234,5" stays unchanged. Text under any other culture separator is returned
    ''' as it is.
    ''' </summary>
    Function ueberpruefenFormat2(ByVal Wert As String) As String


        If System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator = "." Then
            'Überprüfen der bekomenen Wert
            If String.IsNullOrEmpty(Wert) Then
                ' Nothing is turned into "", so callers always get a String back.
                Wert = ""
            ElseIf Wert.IndexOf(",") > -1 And Wert.IndexOf(".") = -1 Then
                ' Only the last comma is replaced. For "1,2,3", LastIndexOf gives 3, so the result
                ' is "1,2" & "." & "3" = "1,2.3".
                Wert = Wert.Substring(0, Wert.LastIndexOf(",")) & "." & Wert.Substring(Wert.LastIndexOf(",") + 1)
            End If
        ElseIf System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator = "," Then
            If String.IsNullOrEmpty(Wert) Then
                Wert = ""
            ElseIf Wert.IndexOf(".") > -1 And Wert.IndexOf(",") = -1 Then
                Wert = Wert.Substring(0, Wert.LastIndexOf(".")) & "," & Wert.Substring(Wert.LastIndexOf(".") + 1)
            End If
        End If

        Return Wert
    End Function

    'Der Rückgabewert ist True, wenn alle Daten richtig gespeichert sind.
    Function speichernFormat1(ByVal Wert As List(Of Double), ByVal DataGridViewTextBoxCell As DataGridViewTextBoxCell, ByVal Nummer As Integer) As Boolean
        ' Returns True once the cell is stored and False on any error. On failure Wert(Nummer)
        ' keeps its old value, for example when the text cannot be converted to Double or Nummer
        ' is outside the list.
        Try
            If String.IsNullOrEmpty(DataGridViewTextBoxCell.Value) Then
                ' NaN marks an empty field in the model. aktualisierenFormat1 turns NaN back into
                ' an empty cell, so blanks survive a save and reload.
                Wert(Nummer) = Double.NaN
            Else
                ' The cell's Object value is converted implicitly to Double with VB conversion
                ' rules, which read strings in the current culture.
                Wert(Nummer) = DataGridViewTextBoxCell.Value
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Wert is ByRef and is changed only when the conversion succeeds. An empty text gives NaN, and
    ''' text such as "abc" throws inside the Try and returns False, leaving Wert as it was.
    ''' </summary>
    Function speichernFormat2(ByRef Wert As Double, ByVal TextBox As TextBox) As Boolean
        Try
            If TextBox.Text = "" Then
                Wert = Double.NaN
            Else
                Wert = TextBox.Text
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same behaviour as speichernFormat2.
    ''' </summary>
    Function speichernFormat3(ByRef Wert As Double, ByVal TextBox As TextBox) As Boolean
        Try
            If TextBox.Text = "" Then
                Wert = Double.NaN
            Else
                Wert = TextBox.Text
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    'Verwendung für zyklische Last
    Function speichernFormat4(ByVal Wert As Double(,), ByVal DataGridViewTextBoxCell As DataGridViewTextBoxCell, ByVal ZyklenzahlenX As Integer, ByVal ZyklenzahlenY As Integer) As Boolean
        ' Two-dimensional version of speichernFormat1 for cycle tables, indexed by ZyklenzahlenX
        ' and ZyklenzahlenY. An index outside the array bounds returns False.
        Try

            If String.IsNullOrEmpty(DataGridViewTextBoxCell.Value) Then
                Wert(ZyklenzahlenX, ZyklenzahlenY) = Double.NaN
            Else
                Wert(ZyklenzahlenX, ZyklenzahlenY) = DataGridViewTextBoxCell.Value
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    'Verwendung für zyklische Last
    Function speichernFormat5(ByVal Wert As Double(,), ByVal DataGridViewTextBoxCell As DataGridViewTextBoxCell, ByVal ZyklenzahlenX As Integer, ByVal ZyklenzahlenY As Integer) As Boolean
        Try

            If String.IsNullOrEmpty(DataGridViewTextBoxCell.Value) Then
                Wert(ZyklenzahlenX, ZyklenzahlenY) = Double.NaN
            Else
                ' Stores the absolute value, so the sign typed by the user is dropped: "-250" is
                ' stored as 250. CDbl throws for text that is not numeric, which gives False.
                Wert(ZyklenzahlenX, ZyklenzahlenY) = Math.Abs(CDbl(DataGridViewTextBoxCell.Value))
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Inverse of speichernFormat1. NaN shows as an empty cell, and any other value is put into the
    ''' cell as a Double. It returns False if Nummer is outside the list.
    ''' </summary>
    Function aktualisierenFormat1(ByVal Wert As List(Of Double), ByVal DataGridViewTextBoxCell As DataGridViewTextBoxCell, ByVal Nummer As Integer) As Boolean
        Try
            If Double.IsNaN(Wert(Nummer)) Then
                DataGridViewTextBoxCell.Value = ""
            Else
                DataGridViewTextBoxCell.Value = Wert(Nummer)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The Double is converted to text implicitly. aktualisierenFormat3 calls ToString instead;
    ''' both format in the current culture.
    ''' </summary>
    Function aktualisierenFormat2(ByVal Wert As Double, ByVal TextBox As TextBox) As Boolean
        Try
            If Double.IsNaN(Wert) Then
                TextBox.Text = ""
            Else
                TextBox.Text = Wert
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Function aktualisierenFormat3(ByVal Wert As Double, ByVal TextBox As TextBox) As Boolean
        Try
            If Double.IsNaN(Wert) Then
                TextBox.Text = ""
            Else
                TextBox.Text = Wert.ToString
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Function aktualisierenFormat4(ByVal Wert As Double(,), ByVal DataGridViewTextBoxCell As DataGridViewTextBoxCell, ByVal ZyklenzahlenX As Integer, ByVal ZyklenzahlenY As Integer) As Boolean
        Try
            If Double.IsNaN(Wert(ZyklenzahlenX, ZyklenzahlenY)) Then
                DataGridViewTextBoxCell.Value = ""
            Else
                DataGridViewTextBoxCell.Value = Wert(ZyklenzahlenX, ZyklenzahlenY)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    'Verwendung für zyklische Last
    Function aktualisierenFormat5(ByVal Wert As Double(,), ByVal DataGridViewTextBoxCell As DataGridViewTextBoxCell, ByVal ZyklenzahlenX As Integer, ByVal ZyklenzahlenY As Integer) As Boolean
        ' Display counterpart of speichernFormat5. Values are shown as absolute values, so a
        ' negative number already held in the array also appears without its sign.
        Try

            If Double.IsNaN(Wert(ZyklenzahlenX, ZyklenzahlenY)) Then
                DataGridViewTextBoxCell.Value = ""
            Else
                DataGridViewTextBoxCell.Value = Math.Abs(Wert(ZyklenzahlenX, ZyklenzahlenY))
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region


End Module
