Imports System.Reflection
Imports System.Runtime.Serialization
Imports SytaTia

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Builds the main window as the licensed branch of ProjektMaske.New does, without the licence
''' check, and closes the program's modal message boxes so that no test blocks on one.
''' </summary>
Public Module Hauptfenster

    Private ReadOnly Alle As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>The texts of the message boxes closed since the last ErstelleProjektMaske.</summary>
    Public Meldungen As New List(Of String)

    Private WithEvents MeldungenSchliessen As Timer

    ''' <summary>
    ''' The form object with its base Form constructor, the handlers that the compiler joins in
    ''' ProjektMaske.New for the form's own events, InitializeComponent and the lines that follow
    ''' it in the licensed branch. It becomes My.Forms.ProjektMaske of this thread, the instance
    ''' that the non-form code reaches.
    ''' </summary>
    Public Function ErstelleProjektMaske() As ProjektMaske
        Dim anwendung = Global.SytaTia.My.MyProject.Application
        If anwendung.Fonts.Families.Length = 0 Then anwendung.Fonts.AddMemoryFont(Global.SytaTia.My.Resources.DejaVuSans)
        Meldungen.Clear()
        PROJEKTNEW = Nothing
        If MeldungenSchliessen Is Nothing Then
            MeldungenSchliessen = New Timer With {.Interval = 50}
            MeldungenSchliessen.Start()
        End If

        Dim form As ProjektMaske = FormatterServices.GetUninitializedObject(GetType(ProjektMaske))
        GetType(Form).GetConstructor(Type.EmptyTypes).Invoke(form, Nothing)
        For Each paar In {({"Load", "Form1_Load"}), ({"Resize", "EingabeForm_Resize"}), ({"Closing", "Form_Closing"}), ({"ThreadComplete", "AusfuehrungEventHandler"})}
            Dim ereignis = GetType(ProjektMaske).GetEvent(paar(0), Alle)
            ereignis.GetAddMethod(True).Invoke(form, {[Delegate].CreateDelegate(ereignis.EventHandlerType, form, GetType(ProjektMaske).GetMethod(paar(1), Alle))})
        Next
        form.SaveFileDialog = New SaveFileDialog
        form.OpenFileDialog = New OpenFileDialog
        Control.CheckForIllegalCrossThreadCalls = False
        GetType(ProjektMaske).GetMethod("InitializeComponent", Alle).Invoke(form, Nothing)
        form.TabControlAxialeVerformung.TabPages.Remove(form.TabPageAXIOUTPUT4_3)
        form.TabControlLateraleVerformung.TabPages.Remove(form.TabPageLATOUTPUT1_5)
        TabPageInLoeschen(form)
        TabPageOutLoeschen(form)

        Dim formulare = GetType(Global.SytaTia.My.MyProject).GetProperty("Forms", Alle).GetValue(Nothing)
        formulare.GetType().GetField("m_ProjektMaske", Alle).SetValue(formulare, form)
        form.Show()
        Return form
    End Function

    ''' <summary>Raises the Click handler of a toolbar icon or button by its name.</summary>
    Public Sub Klicken(form As Form, handler As String)
        form.GetType().GetMethod(handler, Alle).Invoke(form, {form, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Starts the calculation as the calculate icon does and lets the message boxes be closed
    ''' until its thread has ended. The main window is hidden meanwhile: the calculation thread
    ''' writes controls (progress bar, icons, result pages) while the test thread would paint
    ''' them, and under Mono that race now and
    ''' then throws, on the calculation thread (the calculation then ends "not successfully
    ''' completed") or in painting on the test thread (without a ThreadException handler Mono
    ''' answers with Application.Exit, which disposes every open form). Garbage fonts are finalized
    ''' first, so that the finalizer thread does not free fonts while the calculation thread lays
    ''' out text (libgdiplus is not safe for that). An exception from painting is still tolerated,
    ''' any other one fails the test. The calculation ends as in the program (ThreadComplete): its
    ''' closing message, which is taken off the list, and the calculate icon enabled again.
    ''' </summary>
    Public Sub Berechnen(form As ProjektMaske)
        Dim fehler As New List(Of Exception)
        Dim behandeln As Threading.ThreadExceptionEventHandler = Sub(sender, e) fehler.Add(e.Exception)
        AddHandler Application.ThreadException, behandeln
        GC.Collect()
        GC.WaitForPendingFinalizers()
        form.Hide()
        Try
            Klicken(form, "PictureIcon6_Click")
            Do While Ausfuehrungsberechnung IsNot Nothing AndAlso Ausfuehrungsberechnung.IsAlive
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Application.DoEvents()
        Finally
            RemoveHandler Application.ThreadException, behandeln
            form.Show()
        End Try
        Assert.All(fehler, Sub(f) Assert.Contains("WmPaint", f.StackTrace))
        Assert.False(form.IsDisposed)
        Assert.Contains(Meldungen.LastOrDefault(), {"See information box!", "Siehe Informationsfeld!"})
        Meldungen.RemoveAt(Meldungen.Count - 1)
        Assert.True(form.PictureIcon6.Enabled)
    End Sub

    ''' <summary>Lets the message boxes of a background thread be closed until it has ended.</summary>
    Public Sub Abwarten(faden As Threading.Thread, sekunden As Integer)
        Dim ende = DateTime.Now.AddSeconds(sekunden)
        Do While faden.IsAlive AndAlso DateTime.Now < ende
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        For i = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
        Assert.False(faden.IsAlive, "the calculation did not end within " & sekunden & " s")
    End Sub

    ''' <summary>
    ''' Puts a value into a grid cell and ends its edit, which runs the grid's CellEndEdit chain
    ''' (check, store, refresh) as a typed value does.
    ''' </summary>
    Public Sub Eintragen(grid As DataGridView, spalte As Integer, zeile As Integer, text As String)
        grid.CurrentCell = grid.Item(spalte, zeile)
        grid.Item(spalte, zeile).Value = text
        GetType(DataGridView).GetMethod("OnCellEndEdit", Alle).Invoke(grid, {New DataGridViewCellEventArgs(spalte, zeile)})
    End Sub

    ''' <summary>Types into a text box and leaves it, which checks and stores the value.</summary>
    Public Sub Eintragen(feld As TextBox, text As String)
        feld.Text = text
        GetType(Control).GetMethod("OnLeave", Alle).Invoke(feld, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Picks item <paramref name="index"/> in the method combo box (column 1) of soil layer
    ''' <paramref name="zeile"/>: the cell goes into edit mode, the grid shows its combo box
    ''' (EditingControlShowing), the item is chosen and committed (SelectionChangeCommitted), and
    ''' the edit ends. Under Mono the first BindingContext access, made by the combo cell inside
    ''' BeginEdit, rebinds the grid and may end the first edit at once, so the context is made
    ''' first and the edit is started again until the combo box shows.
    ''' </summary>
    Public Sub MethodeWaehlen(grid As DataGridView, zeile As Integer, index As Integer)
        Dim bindung = grid.BindingContext
        grid.Focus()
        Application.DoEvents()
        For versuch = 1 To 3
            grid.CurrentCell = grid.Item(1, zeile)
            grid.BeginEdit(True)
            If TypeOf grid.EditingControl Is ComboBox Then Exit For
        Next
        Dim auswahl = Assert.IsAssignableFrom(Of ComboBox)(grid.EditingControl)
        auswahl.SelectedIndex = index
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Alle).Invoke(auswahl, {EventArgs.Empty})
        grid.EndEdit()
    End Sub

    ''' <summary>Brings a page of the main tab control to the front, as a click on its tab does.</summary>
    Public Sub Zeigen(form As ProjektMaske, seite As TabPage)
        Assert.Contains(seite, form.TabControlProjekt.TabPages.Cast(Of TabPage))
        form.TabControlProjekt.SelectedTab = seite
        Application.DoEvents()
    End Sub

    ''' <summary>The rows of a result grid, without its new-row placeholder.</summary>
    Public Function Zeilen(grid As DataGridView) As Integer
        Return grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
    End Function

    Public Function Zahl(grid As DataGridView, spalte As Integer, zeile As Integer) As Double
        Return CDbl(grid.Item(spalte, zeile).Value)
    End Function

    ''' <summary>Closes every open message box and keeps its text.</summary>
    Private Sub MeldungenSchliessen_Tick(sender As Object, e As EventArgs) Handles MeldungenSchliessen.Tick
        For Each offen As Form In Application.OpenForms.Cast(Of Form).ToList()
            If offen.GetType().Name = "MessageBoxForm" Then
                Meldungen.Add(offen.GetType().GetField("msgbox_text", Alle)?.GetValue(offen))
                offen.Close()
            End If
        Next
    End Sub

End Module
