Imports SytaTia.BodenSchicht
Imports SytaTia.Bemessung.Berechnung
Imports SytaTia.ProjektInputOutput.GrafikAnzeige
Imports System.Threading
Imports SytaTia.Ausfuehrung


Partial Public Class ProjektMaske
    Inherits System.Windows.Forms.Form

    Public Sub New()

        'The variable for save
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        'The variable for open
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog

        'User Login
        Dim UserLogin As Anmeldung
        'The serial number is read from the system directly
        getSerialNumber()
        If String.Compare(ActiveCode, My.Settings.ActiveCode) <> 0 Then
            'If the code is not activated the login is shown
            UserLogin = New Anmeldung
            UserLogin.ShowDialog()
        End If
        If String.Compare(ActiveCode, My.Settings.ActiveCode) = 0 Then
            Control.CheckForIllegalCrossThreadCalls = False

            'Wird aufgerufen wenn die Funktion initialisiert wird.
            'Runs every time the function is initialized
            InitializeComponent()
            'Delete tab page
            Me.TabControlAxialeVerformung.TabPages.Remove(Me.TabPageAXIOUTPUT4_3)
            Me.TabControlLateraleVerformung.TabPages.Remove(Me.TabPageLATOUTPUT1_5)
            TabPageInLoeschen(Me)
            TabPageOutLoeschen(Me)

            '#####################################################################################
            'This sub decides whether the programm will import an input file or load a project file
            'Start - General command line: DorvoTra-PILE.exe (window mode for a *.pile file: "DorvoTra-PILE.exe *.pile")
            'Start - Import command line: DorvoTra-PILE.exe -i InputFileFullName.pile.xml
            'Start - Import-export command line: DorvoTra-PILE.exe -i InputFileFullName.pile.xml Yes (export to console)

            '-----------------------------------------------------------------------------------
            'Äquivalent to the menu "Neu"

            'Runs in import mode (Example: DorvoTra-PILE.exe -i test.pile.xml or DorvoTra-PILE.exe -i test.pile.xml Yes)
            Dim commandLineArgs() As String = System.Environment.GetCommandLineArgs()
            If commandLineArgs.Length > 1 Then
                If commandLineArgs(1) = "-i" Then
                    Try
                        'proj wird initialisiert
                        ObjektProjektNew(Me)
                        'Daten wird importiert
                        ExpImpModuleOut.lese_aus_file(Me, commandLineArgs(2), _
                        PROJEKTNEW.Eingabedaten.Berechnungsverfahren, _
                        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion, _
                        PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial, _
                        PROJEKTNEW.Eingabedaten.Bodenschicht, _
                        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit, _
                        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung, _
                        PROJEKTNEW.Eingabedaten.FaelleBelastung, _
                        PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast, _
                        PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast)
                        'Daten wird exportiert
                        If commandLineArgs.Count = 4 AndAlso commandLineArgs(3) = "Yes" AndAlso Convert.ToBoolean(AllocConsole()) Then
                            Console.Write(ExportierenEingabedaten(PROJEKTNEW.Eingabedaten.Berechnungsverfahren, _
                            PROJEKTNEW.Eingabedaten.Pfahleigenschaften.Pfahlsektion, _
                            PROJEKTNEW.Eingabedaten.Pfahleigenschaften.PfahlMaterial, _
                            PROJEKTNEW.Eingabedaten.Bodenschicht, _
                            PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit, _
                            PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung, _
                            PROJEKTNEW.Eingabedaten.FaelleBelastung, _
                            PROJEKTNEW.Eingabedaten.FaelleBelastung.AxialStatischLast, _
                            PROJEKTNEW.Eingabedaten.FaelleBelastung.LateralStatischLast))
                            Console.WriteLine("Press any key to close console")
                            Console.ReadKey()
                            FreeConsole()
                        End If

                        MaskeProjektInitialize(Me)
                        'Daten wird aufgezeichnet
                        MaskeInputLaden(Me)
                        TabPageOutShow(Me)
                        'Start to run calculation
                        Ausfuehrungsberechnung = New System.Threading.Thread(New ThreadStart(AddressOf MenuBerechnungStarten))
                        Ausfuehrungsberechnung.Start()
                    Catch ex As Exception
                        MessageBox.Show("Input-File nicht gefunden:" + vbCrLf + If(commandLineArgs.Length > 2, commandLineArgs(2), ""), "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    'Runs in normal window mode
                    Try
                        'For Auswertung
                        'Binary Data Stream wird erzeugt
                        Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = New ProjektdateiBinder}

                        'Werden die Daten aus dem User-File geladen
                        Using fsDeserialize As New System.IO.FileStream(commandLineArgs(1), IO.FileMode.Open)

                            PROJEKTNEW = formatter.Deserialize(fsDeserialize)
                        End Using
                        PROJEKTNEW.Eingabedaten.Projektdaten.FileNameFullpath = commandLineArgs(1)
                        MaskeProjektInitialize(Me)
                        MaskeInputLaden(Me)
                        TabPageOutShow(Me)
                    Catch ex As Exception
                        MessageBox.Show("Unbekannter Parameter:" + vbCrLf + commandLineArgs(1), "Unbekannt", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Try
                End If
            End If

        Else
            ' Without activation nothing was built: the program ends here, and no empty main window
            ' is left open.
            End
        End If
    End Sub

    '#####################################################################################
    'Resizes the form and reloads the data when the size of the form changed
    Private Sub EingabeForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        getResize(Me)

        If Not PROJEKTNEW Is Nothing Then
            MaskeInputLaden(Me)
            MaskeOutputLaden(Me)
        End If



    End Sub


    '---------------------------------------------------------------------------------------------------------------------------------------
    'Äquivalent to calculation menu
    Private Sub PictureIcon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon1.Click
        'Neue Werte
        MenuNeu(Me)

    End Sub

    Private Sub PictureIcon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon2.Click
        'Laden Menü
        MenuLaden(Me)

    End Sub
    Private Sub PictureIcon3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon3.Click
        'Speichern Menü
        MenuSpeichern(Me)

    End Sub

    Private Sub PictureIcon4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon4.Click
        'Save as Menü
        MenuSpeichernUnter(Me)

    End Sub
    Private Sub PictureIcon5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon5.Click
        'Beenden Menü
        MenuBeenden(Me)

    End Sub


    ''' <summary>
    ''' Calculate the axial and lateral step.
    ''' Berechnet die axiale und laterale Belastung.
    ''' </summary>
    Private Sub PictureIcon6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon6.Click
        'For Auswertung
        If Not PROJEKTNEW Is Nothing Then
            'Direct before calculation
            'Button disabled
            PictureIcon6.Enabled = False
            ProgressBar1.Value = 1

            'Daten wird geprüft
            MaskeInputUeberpruefen(Me)

            'Data wird gespeichert
            MaskeInputSpeichern(Me)

            'Alle TabPage von Ausgabe werden gelöscht
            TabPageOutLoeschen(Me)
            TabPageOutShow(Me)


            'Berechnung wird gestartet
            Ausfuehrungsberechnung = New System.Threading.Thread(New ThreadStart(AddressOf MenuBerechnungStarten))
            Ausfuehrungsberechnung.Start()
        Else
            'First new or load a data
            AnalyseBeschreibung(Me, "A new data file must be opened!", _
                                    MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' This subroutine helps to calculate the lateral and axial loading
    ''' Dieser Code hilft die laterale und axiale Belastung zu berechnen
    ''' </summary>
    Public Sub MenuBerechnungStarten()
        Dim axialTragfaehigkeit As Boolean = _
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeTragfaehigkeit
        Dim axialVerformung As Boolean = _
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.axialeVerformung
        Dim lateralVerformung As Boolean = _
            PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateraleVerformungVerdrehung


        Dim calculate As Berechnung = PROJEKTNEW.Berechnung

        Try
            ProgressBar1.Value = 50
            'Berechnungsvariablen werden anfangs auf false gestellt 
            calculate.FalseBerechnung()

            'Die einzugebenden Daten werden überprüft
            If MaskeUeberpruefenBerechnung(Me) Then
                'If alle Daten erfolgreich überpfrüft sind, Abarbeitung durchführen
                calculate.Ausfuehrung(Me)
            End If

        Catch ex As Exception
            '#####################################################################################
            'Falls Fehlermeldung auftritt
            calculate = New Berechnung
            'Sprachumschalter
            If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache Then
                'If deustch is selected
                AnalyseBeschreibung(Me, "Die ausgeführte Berechnung ist nicht erfolgreich beendet!", _
                                    MsgBoxStyle.Critical)
            Else
                'If eng is selected
                AnalyseBeschreibung(Me, "The current calculation is not successfully completed!", _
                                    MsgBoxStyle.Critical)
            End If

            '#####################################################################################
            ProgressBar1.Value = 0
            'Button enabled
            PictureIcon6.Enabled = True
        End Try

        '#####################################################################################
        'The event handler is informed that the calculation has finished
        RaiseEvent ThreadComplete()
    End Sub

    'Declare the event: ThreadComplete

#Region "Events to inform the event handler when the running calculation has been completed"
    ''' <summary>
    ''' This sub-routine (event handler) is called when the ThreadComplete event is raised.
    ''' </summary>
    Public Sub AusfuehrungEventHandler() Handles Me.ThreadComplete
        ' The event is raised on the calculation thread; the form's controls are set on its own.
        If InvokeRequired Then
            Invoke(New Action(AddressOf AusfuehrungEventHandler))
            Return
        End If

        '#####################################################################################
        'Progress bar shows the finishing of the calculation
        ProgressBar1.Value = 100
        'If calculation correct and run
        'Sprachumschalter
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache Then
            'If deustch is selected
            AnalyseBeschreibung(Me, "Siehe Informationsfeld!", _
                                MsgBoxStyle.Information)
        Else
            'If eng is selected
            AnalyseBeschreibung(Me, "See information box!", _
                                MsgBoxStyle.Information)
        End If

        '#####################################################################################
        ProgressBar1.Value = 0

        'Data konnte gerechnet werden
        'Button enabled
        PictureIcon6.Enabled = True
    End Sub
#End Region


    'This subroutine is executed by the cancel button 'PictureIcon7' and stops the calculation by using the Abort method
    'Button Abbrechen
    Private Sub PictureIcon7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon7.Click
        If Not Ausfuehrungsberechnung Is Nothing Then
            'Aborts the running calculation thread
            Ausfuehrungsberechnung.Abort()
            'Error during calculation
            PROJEKTNEW.Berechnung.TrueBerechnung()
        End If

    End Sub


    '---------------------------------------------------------------------------------------------------------------------------------------
    'Neuen Lateral Last Diagrammverlauf erzeugen
    Private Sub PictureIcon8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon8.Click
        MenuneueLinieErzeugen1(Me)
    End Sub
    'Neuen lateralen Pfahlkopfverschiebung Diagrammverlauf erzeugen
    Private Sub PictureIcon9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon9.Click
        MenuneueLinieErzeugen2(Me)
    End Sub

    'Markierte laterale Last Diagrammverlauf löschen
    Private Sub PictureIcon10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon10.Click
        MenuLinieLoeschen1(Me)
    End Sub
    'Markierte Pfahlkopfverschiebung Diagrammverlauf löschen
    Private Sub PictureIcon11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon11.Click
        MenuLinieLoeschen2(Me)
    End Sub
    'Sämtliche Diagrammverläufe löschen
    Private Sub PictureIcon12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon12.Click
        MenualleLinieLoschen(Me)
    End Sub


    '*****************************************************************************************************************************************
    '*****************************************************************************************************************************************
    'Main menu functions
    '---------------------------------------------------------------------------------------------------------------------------------------
    'Option->Neu 1-------------------------------------------------------------------------------
    Private Sub NeueMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeueMenuItem.Click
        'Neue Werte
        MenuNeu(Me)

    End Sub

    'Option->Laden 1-------------------------------------------------------------------------------
    Private Sub LadenMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LadenMenuItem.Click
        'Laden Menü
        MenuLaden(Me)

    End Sub

    'Option->Speichern 2-------------------------------------------------------------------------------
    Private Sub SpeichernMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernMenuItem.Click
        'Speichern Menü
        MenuSpeichern(Me)

    End Sub

    'Option->Speichern unter 2-------------------------------------------------------------------------------
    Private Sub SpeichernUnterMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterMenuItem.Click
        'Save as Menü
        MenuSpeichernUnter(Me)

    End Sub

    'Option->Beenden 1-------------------------------------------------------------------------------
    Private Sub BeendenMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenMenuItem.Click
        'Beenden Menü
        MenuBeenden(Me)

    End Sub


End Class
