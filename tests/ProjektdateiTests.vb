Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary
Imports SytaTia

''' <summary>
''' Project files (save, save as, load, command line), the language switch, rows in the input
''' grids and stepping through the load cases of a result page.
''' </summary>
Public Class ProjektdateiTests
    Implements IDisposable

    Private Shared ReadOnly Alle As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private ReadOnly Ordner As String = IO.Path.Combine(IO.Path.GetTempPath(), "SytaTiaProjektdatei_" & Guid.NewGuid().ToString("N"))

    ''' <summary>Titles of the file dialogs that were answered by MitDateiDialog.</summary>
    Private ReadOnly DialogTitel As New List(Of String)

    Public Sub New()
        IO.Directory.CreateDirectory(Ordner)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(Ordner, True)
        ' The program leaves many Font and FontFamily objects as garbage. libgdiplus frees them on
        ' the finalizer thread, which under Mono corrupts its heap when the test thread draws at
        ' the same time; finalizing them here, while the test thread waits, keeps the two apart.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

#Region "Hilfen"

    ''' <summary>
    ''' Chooses a lateral soil method in row zeile of DataGridView4. Under Mono the grid gives no
    ''' editing control for the combo box column after BeginEdit, so a combo box with the column's
    ''' items and the chosen index is handed to the form's SelectionChangeCommitted handler, the one
    ''' EditingControlShowing attaches to the editing control.
    ''' </summary>
    Private Shared Sub LateraleMethodeWaehlen(form As ProjektMaske, zeile As Integer, index As Integer)
        form.DataGridView4.CurrentCell = form.DataGridView4(1, zeile)
        Dim auswahl As New ComboBox
        For Each eintrag In CType(form.DataGridView4.Columns(1), DataGridViewComboBoxColumn).Items
            auswahl.Items.Add(eintrag)
        Next
        auswahl.SelectedIndex = index
        GetType(ProjektMaske).GetMethod("bodenLateralComboBox_SelectionChangeCommitted", Alle).Invoke(form, {auswahl, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Selects a page of the main tab control and raises its Enter handler, which fills the page
    ''' from PROJEKTNEW. Under Xvfb the focus does not reliably move into the selected page, so
    ''' the selection alone does not always raise Enter.
    ''' </summary>
    Private Shared Sub SeiteWaehlen(form As ProjektMaske, seite As TabPage)
        form.TabControlProjekt.SelectedTab = seite
        Application.DoEvents()
        GetType(ProjektMaske).GetMethod(seite.Name & "_Enter", Alle Or BindingFlags.IgnoreCase).Invoke(form, {seite, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' New project with lateral deformation (load given): one pile section 10 m long (D = 1 m,
    ''' t = 0.02 m), one linear elastic soil layer down to 20 m and two lateral load cases
    ''' (100 kN and 200 kN, no moment), with 10 elements. The input tab is left selected.
    ''' </summary>
    Private Shared Function LateralesProjekt(name As String) As ProjektMaske
        Dim form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")
        form.CheckBoxLP1.Checked = True
        Eintragen(form.DataGridView1, 3, 0, "10")
        Eintragen(form.DataGridView1, 4, 0, "1")
        Eintragen(form.DataGridView1, 5, 0, "0.02")

        SeiteWaehlen(form, form.TabPageINPUT3)
        LateraleMethodeWaehlen(form, 0, 0)
        Eintragen(form.DataGridView4, 3, 0, "20")
        Eintragen(form.DataGridView4, 6, 0, "10000")

        SeiteWaehlen(form, form.TabPageINPUT4)
        Klicken(form, "PictureIcon8_Click")
        Eintragen(form.DataGridView6, 1, 0, "100")
        Eintragen(form.DataGridView6, 2, 0, "0")
        Eintragen(form.DataGridView6, 1, 1, "200")
        Eintragen(form.DataGridView6, 2, 1, "0")

        SeiteWaehlen(form, form.TabPageINPUT1)
        form.TextBoxP1.Text = name
        form.TextBoxALP3.Text = "10"
        Return form
    End Function

    ''' <summary>
    ''' Runs aktion while a timer answers the file dialog it opens: under Mono a FileDialog is shown
    ''' as a modal form, whose file name box gets pfad and whose Open/Save button is clicked; with
    ''' pfad Nothing its Cancel button is clicked.
    ''' </summary>
    Private Sub MitDateiDialog(pfad As String, aktion As Action)
        Dim zeitgeber As New Timer With {.Interval = 50}
        AddHandler zeitgeber.Tick,
            Sub()
                For Each offen As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If offen.GetType().Name <> "DialogForm" Then Continue For
                    Dim dialog = TryCast(offen.GetType().GetField("owner", Alle).GetValue(offen), FileDialog)
                    If dialog Is Nothing Then Continue For
                    DialogTitel.Add(dialog.Title)
                    If pfad Is Nothing Then
                        GetType(FileDialog).GetMethod("OnClickCancelButton", Alle).Invoke(dialog, {Nothing, EventArgs.Empty})
                    Else
                        CType(GetType(FileDialog).GetField("fileNameComboBox", Alle).GetValue(dialog), ComboBox).Text = pfad
                        GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Alle).Invoke(dialog, {Nothing, EventArgs.Empty})
                    End If
                Next
            End Sub
        zeitgeber.Start()
        Try
            aktion()
        Finally
            zeitgeber.Dispose()
        End Try
    End Sub

    ''' <summary>Lateral head deflection of load case fall, as computed.</summary>
    Private Shared Function Kopfverschiebung(fall As Integer) As Double
        Return PROJEKTNEW.Berechnung.VerformungsBerechnung.y(fall).getElement(0)
    End Function

    Private Shared Sub KeinAbbruch()
        Assert.DoesNotContain(Meldungen, Function(m) m.Contains("not successfully completed"))
    End Sub

#End Region

#Region "Speichern und Laden"

    <Fact>
    Public Sub SpeichernUnterSpeichernUndLadenGebenEingabeUndErgebnisZurueck()
        Dim datei = IO.Path.Combine(Ordner, "Pfahl.DorvoTra")
        Dim form = LateralesProjekt("Erster Name")
        Berechnen(form)
        KeinAbbruch()
        Dim verschiebung1 = Kopfverschiebung(1)
        Assert.True(verschiebung1 > 0)

        ' Save as: the dialog gives the file name, which becomes the project's path and title.
        MitDateiDialog(datei, Sub() Klicken(form, "PictureIcon4_Click"))
        Assert.Equal({"Select a file to save"}, DialogTitel)
        Assert.True(IO.File.Exists(datei))
        Assert.Equal(datei, PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath)
        Assert.Equal(datei, form.Text)

        ' Save: no dialog, the file of the project is written again with the form's input.
        form.TextBoxP1.Text = "Zweiter Name"
        Klicken(form, "SpeichernMenuItem_Click")
        Assert.Single(DialogTitel)
        Assert.Equal("Project ""Zweiter Name"" was saved under: " & datei, Meldungen.Last())
        form.Close()

        Dim neu = ErstelleProjektMaske()
        MitDateiDialog(datei, Sub() Klicken(neu, "PictureIcon2_Click"))
        Assert.Equal("Wählen Sie eine Datei zum Öffnen aus", DialogTitel.Last())
        Assert.Equal({"Projekt ""Zweiter Name"" wurde richtig geladen!"}, Meldungen)
        Assert.Equal(datei, neu.Text)
        Assert.Equal(datei, PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath)

        ' The input is back in the form.
        Assert.Equal("Zweiter Name", neu.TextBoxP1.Text)
        Assert.True(neu.CheckBoxLP1.Checked)
        Assert.Equal("10", CStr(neu.DataGridView1(3, 0).Value))
        Assert.Equal("1", CStr(neu.DataGridView1(4, 0).Value))
        Assert.Equal("0.02", CStr(neu.DataGridView1(5, 0).Value))
        Assert.Equal("10", neu.TextBoxALP3.Text)
        Assert.Equal({100.0, 200.0}, PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast.Hload)
        Assert.Equal(10000.0, PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenApiK(0))

        ' The results are back and shown on their page.
        Assert.True(PROJEKTNEW.Berechnung.VerschiebungExecute)
        Assert.Equal(verschiebung1, Kopfverschiebung(1))
        Assert.Contains(neu.TabPageLATOUTPUT1, neu.TabControlProjekt.TabPages.Cast(Of TabPage))
        SeiteWaehlen(neu, neu.TabPageLATOUTPUT1)
        Assert.Equal(Kopfverschiebung(0).ToString(), CStr(neu.DataGridViewErgebnisLV1(2, 0).Value))
    End Sub

    ''' <summary>
    ''' A project file named on the command line is loaded by ProjektMaske.New after the licence
    ''' check, from Environment.GetCommandLineArgs(); neither can run in a test. So this test takes
    ''' the same steps as that branch, in its order: deserialize the file with a BinaryFormatter
    ''' and the program's ProjektdateiBinder, set FileNameFullpath, then MaskeProjektInitialize,
    ''' MaskeInputLaden and TabPageOutShow.
    ''' </summary>
    <Fact>
    Public Sub ProjektdateiVonDerKommandozeileWirdInDieMaskeGeladen()
        Dim datei = IO.Path.Combine(Ordner, "Kommandozeile.DorvoTra")
        Dim form = LateralesProjekt("Kommandozeile")
        Berechnen(form)
        KeinAbbruch()
        MitDateiDialog(datei, Sub() Klicken(form, "PictureIcon4_Click"))
        Dim verschiebung0 = Kopfverschiebung(0)
        form.Close()

        Dim neu = ErstelleProjektMaske()
        Dim formatter As New BinaryFormatter With {.Binder = New ProjektdateiBinder}
        Dim fsDeserialize As New IO.FileStream(datei, IO.FileMode.Open)
        PROJEKTNEW = formatter.Deserialize(fsDeserialize)
        fsDeserialize.Close()
        PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath = datei
        MaskeProjektInitialize(neu)
        MaskeInputLaden(neu)
        TabPageOutShow(neu)

        Assert.Empty(Meldungen)
        Assert.Equal("Kommandozeile", neu.TextBoxP1.Text)
        Assert.True(neu.CheckBoxLP1.Checked)
        Assert.Equal("10", CStr(neu.DataGridView1(3, 0).Value))
        Assert.Equal({"TabPageINPUT1", "TabPageINPUT3", "TabPageINPUT4", "TabPageLATOUTPUT1", "TabPageOUTPUT1"},
                     neu.TabControlProjekt.TabPages.Cast(Of TabPage).Select(Function(t) t.Name))
        SeiteWaehlen(neu, neu.TabPageLATOUTPUT1)
        Assert.Equal(verschiebung0.ToString(), CStr(neu.DataGridViewErgebnisLV1(2, 0).Value))
    End Sub

    <Fact>
    Public Sub OhneGeoeffnetesProjektMeldenDieAktionenEinNeuesProjekt()
        Dim form = ErstelleProjektMaske()
        Dim berechnung = Ausfuehrungsberechnung
        Klicken(form, "PictureIcon6_Click")     ' calculate
        Klicken(form, "PictureIcon3_Click")     ' save
        Klicken(form, "PictureIcon4_Click")     ' save as
        Klicken(form, "PictureIcon8_Click")     ' new row
        Klicken(form, "NextGrafik_Click")       ' next graphic

        Assert.Null(PROJEKTNEW)
        Assert.Equal(Enumerable.Repeat("A new data file must be opened!", 5), Meldungen)
        Assert.Empty(DialogTitel)
        Assert.Same(berechnung, Ausfuehrungsberechnung)
    End Sub

    <Fact>
    Public Sub NichtGespeichertWennDerDialogAbgebrochenOderDieDateiNichtSchreibbarIst()
        Dim form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")
        Dim titel = form.Text

        MitDateiDialog(Nothing, Sub() Klicken(form, "PictureIcon4_Click"))
        Assert.Equal({"The project is not saved!"}, Meldungen)
        Assert.Equal(titel, form.Text)

        Dim unerreichbar = IO.Path.Combine(Ordner, "fehlt", "Pfahl.DorvoTra")
        PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath = unerreichbar
        Klicken(form, "PictureIcon3_Click")
        Assert.Equal({"The project is not saved!", "The project is not saved!"}, Meldungen)
        Assert.False(IO.File.Exists(unerreichbar))
        Assert.Equal(titel, form.Text)
        Assert.Empty(IO.Directory.GetFiles(Ordner, "*", IO.SearchOption.AllDirectories))
    End Sub

    <Fact>
    Public Sub KeinProjektWirdGeladenAusFremderDateiOderOhneAuswahl()
        Dim fremd = IO.Path.Combine(Ordner, "Notiz.DorvoTra")
        IO.File.WriteAllText(fremd, "Dies ist keine Projektdatei.")
        Dim form = ErstelleProjektMaske()
        Dim titel = form.Text

        MitDateiDialog(fremd, Sub() Klicken(form, "PictureIcon2_Click"))
        MitDateiDialog(Nothing, Sub() Klicken(form, "LadenMenuItem_Click"))
        ' A file that holds a type no project holds is not read: none of that type's code runs.
        Dim typDatei = IO.Path.Combine(Ordner, "FremderTyp.DorvoTra")
        Using strom = IO.File.Create(typDatei)
            Call New BinaryFormatter().Serialize(strom, New FremderTyp)
        End Using
        MitDateiDialog(typDatei, Sub() Klicken(form, "PictureIcon2_Click"))
        Assert.False(FremderTyp.Gelesen)
        Assert.Equal(3, DialogTitel.Count)
        Assert.Equal(Enumerable.Repeat("Das Projekt wurde nicht geladen!", 3), Meldungen)
        Assert.Null(PROJEKTNEW)
        Assert.Equal(titel, form.Text)

        ' With a project open, loading first asks whether to save it; the answer Cancel keeps the
        ' project and opens no file dialog.
        Klicken(form, "PictureIcon1_Click")
        Dim offen = PROJEKTNEW
        MitDateiDialog(fremd, Sub() Klicken(form, "PictureIcon2_Click"))
        Assert.Equal("Do you want to save the current project?", Meldungen.Last())
        Assert.Same(offen, PROJEKTNEW)
        Assert.Equal(3, DialogTitel.Count)
    End Sub

    <Fact>
    Public Sub DateiEinerAnderenVersionWirdMitHinweisGeladen()
        Dim datei = IO.Path.Combine(Ordner, "Alt.DorvoTra")
        Dim form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")
        ' A project file as another version writes it: the same object graph with its version.
        PROJEKTNEW.Eingabedaten.Projektdaten.Name = "Altprojekt"
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Version = "2.00"
        Using strom = IO.File.Create(datei)
            Call New BinaryFormatter().Serialize(strom, PROJEKTNEW)
        End Using
        form.Close()

        Dim neu = ErstelleProjektMaske()
        MitDateiDialog(datei, Sub() Klicken(neu, "PictureIcon2_Click"))
        Assert.Equal({"Die vorhandene Datei gehört zu anderer Version!"}, Meldungen)
        Assert.Equal("2.00", PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Version)
        Assert.Equal("Altprojekt", neu.TextBoxP1.Text)
        Assert.Equal(datei, neu.Text)
    End Sub

#End Region

#Region "Sprache"

    <Fact>
    Public Sub SprachumschaltungWechseltTexteUndMeldungen()
        Dim form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")
        Assert.Equal("Project", form.TabPageINPUT1.Text)

        Klicken(form, "LabelDe_Click")
        Assert.True(PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache)
        Assert.True(form.DeutschMenuItem.Checked)
        Assert.Equal("Projekt", form.TabPageINPUT1.Text)
        Assert.Equal("Neu", form.NeueMenuItem.Text)
        Assert.Equal("Projektname:", form.LabelP1.Text)
        Eintragen(form.DataGridView1, 4, 0, "dick")
        Assert.Equal({"Überprüfen Sie den Durchmesser!"}, Meldungen)

        Klicken(form, "EnglischMenuItem_Click")
        Assert.False(PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache)
        Assert.False(form.DeutschMenuItem.Checked)
        Assert.Equal("Project", form.TabPageINPUT1.Text)
        Assert.Equal("New", form.NeueMenuItem.Text)
        Eintragen(form.DataGridView1, 4, 0, "dick")
        Assert.Equal({"Überprüfen Sie den Durchmesser!", "Check the diameter!"}, Meldungen)
    End Sub

#End Region

#Region "Zeilen und Blättern"

    <Fact>
    Public Sub ZeilenAnfuegenEinfuegenUndLoeschenAendernDiePfahlabschnitte()
        Dim form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")
        Dim sektion = PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion
        Eintragen(form.DataGridView1, 3, 0, "10")

        Klicken(form, "PictureIcon8_Click")     ' append
        Eintragen(form.DataGridView1, 3, 1, "20")
        Assert.Equal({10.0, 20.0}, sektion.pfahlUT)
        Assert.Equal({0.0, 10.0}, sektion.pfahlOT)

        form.DataGridView1.CurrentCell = form.DataGridView1(3, 1)
        Klicken(form, "PictureIcon9_Click")     ' insert before the selected row
        Assert.Equal(2, sektion.anzahlPfahlabschnitte)
        Assert.Equal(3, form.DataGridView1.Rows.Count)
        Assert.Equal({10.0, Double.NaN, 20.0}, sektion.pfahlUT)
        Assert.Equal({1.0, 1.0, 1.0}, sektion.pfahlMN)
        Assert.Equal("20", CStr(form.DataGridView1(3, 2).Value))

        form.DataGridView1.CurrentCell = form.DataGridView1(3, 0)
        Klicken(form, "PictureIcon11_Click")    ' delete the selected row
        Assert.Equal({Double.NaN, 20.0}, sektion.pfahlUT)
        Assert.Equal(0.0, sektion.pfahlOT(0))

        Klicken(form, "PictureIcon10_Click")    ' delete the last row
        Assert.Equal(0, sektion.anzahlPfahlabschnitte)
        Assert.Equal(1, form.DataGridView1.Rows.Count)
        Assert.Equal(1, sektion.pfahlD.Count)
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub BodenschichtZeilenAendernSchichtenAxialeUndLateraleListenGemeinsam()
        Dim form = ErstelleProjektMaske()
        Klicken(form, "PictureIcon1_Click")
        form.CheckBoxLP1.Checked = True
        SeiteWaehlen(form, form.TabPageINPUT3)
        Dim boden = PROJEKTNEW.Eingabedaten.Bodenschicht
        Eintragen(form.DataGridView4, 3, 0, "5")

        Klicken(form, "PictureIcon8_Click")
        Eintragen(form.DataGridView4, 3, 1, "12")
        Assert.Equal(2, form.DataGridView4.Rows.Count)
        Assert.Equal({5.0, 12.0}, boden.bodenUT)
        Assert.Equal({0.0, 5.0}, boden.bodenOT)
        Assert.Equal(2, boden.AxialeTragfaehigkeit.bodenAxialeMethode.Count)
        Assert.Equal(2, boden.Verformung.bodenLateralMethode.Count)

        form.DataGridView4.CurrentCell = form.DataGridView4(3, 0)
        Klicken(form, "PictureIcon11_Click")
        Assert.Equal(1, form.DataGridView4.Rows.Count)
        Assert.Equal({12.0}, boden.bodenUT)
        Assert.Equal({0.0}, boden.bodenOT)
        Assert.Single(boden.AxialeTragfaehigkeit.bodenAxialeMethode)
        Assert.Single(boden.Verformung.bodenLateralMethode)
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub VorherigeUndNaechsteGrafikBlaetternDurchDieLastfaelle()
        Dim form = LateralesProjekt("Blättern")
        Assert.Equal(2, PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast.Vload.Count)
        Berechnen(form)
        KeinAbbruch()
        Assert.Equal(1, PROJEKTNEW.Eingabedaten.anzahlLoadNachBerechnung)
        SeiteWaehlen(form, form.TabPageLATOUTPUT1)
        Dim kopf = Function() CStr(form.DataGridViewErgebnisLV1(2, 0).Value)
        Dim zeilen = form.DataGridViewErgebnisLV1.Rows.Count
        Assert.Equal(0, LateralVerformungOut.NummerGrafikLateralVerformung)
        Assert.Equal(Kopfverschiebung(0).ToString(), kopf())
        ' Linear elastic soil: twice the load gives twice the deflection.
        Assert.Equal(2 * Kopfverschiebung(0), Kopfverschiebung(1), 12)

        Klicken(form, "NextGrafik_Click")
        Assert.Equal(1, LateralVerformungOut.NummerGrafikLateralVerformung)
        Assert.Equal(Kopfverschiebung(1).ToString(), kopf())

        Klicken(form, "NextGrafik_Click")       ' wraps to the first load case
        Assert.Equal(0, LateralVerformungOut.NummerGrafikLateralVerformung)
        Assert.Equal(Kopfverschiebung(0).ToString(), kopf())

        Klicken(form, "PreviousGrafik_Click")   ' wraps to the last load case
        Assert.Equal(1, LateralVerformungOut.NummerGrafikLateralVerformung)
        Assert.Equal(Kopfverschiebung(1).ToString(), kopf())
        Assert.Equal(zeilen, form.DataGridViewErgebnisLV1.Rows.Count)
        KeinAbbruch()
    End Sub

#End Region

End Class

''' <summary>A type that no project file holds; it notes when a formatter has read it.</summary>
<Serializable>
Public Class FremderTyp
    Public Shared Gelesen As Boolean

    <Runtime.Serialization.OnDeserialized>
    Private Sub NachDemLesen(context As Runtime.Serialization.StreamingContext)
        Gelesen = True
    End Sub
End Class
