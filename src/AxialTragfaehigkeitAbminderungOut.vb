' Shows the results of the axial pile resistance degradation under cyclic loading on the project
' form. It draws curves into the chart TemplateATA1 and fills the result grids
' DataGridViewErgebnisATA1 to ATA10. TragAbmindErgebnisDarstellung checks the project flags and
' then runs the chart routine before the overall table routine.
' TragAbmindErgebnisTabelleDarstellung takes an index i and picks either the EAP or the SA family
' of detail tables. Every value is read from the shared PROJEKTNEW calculation results, so those
' results must already exist. Both families write into the same grids: ATA2 to ATA4 for tension
' plugged, ATA5 to ATA7 for compression plugged, and ATA8 to ATA10 for compression unplugged.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SytaTia.GrafikFormat
Imports ZedGraph
Imports SytaTia.IO_Data

Module AxialTragfaehigkeitAbminderungOut

    Public NummerGrafikAxialTragAbmind As Integer       'Nummerierung der grafischen Ergebnisausgabe



#Region "All"

    ''' <summary>
    ''' Resets the output by calling GraphikSauber on TemplateATA1 and then removing the column
    ''' definitions of all ten result grids. The next fill therefore starts from grids with no
    ''' columns.
    ''' </summary>
    Sub projektAxialTragfaehigkeitAbminderungSauber(ByVal Eingabeform As ProjektMaske)
        Call GraphikSauber(Eingabeform.TemplateATA1)
        Eingabeform.DataGridViewErgebnisATA1.Columns.Clear()
        Eingabeform.DataGridViewErgebnisATA2.Columns.Clear()
        Eingabeform.DataGridViewErgebnisATA3.Columns.Clear()
        Eingabeform.DataGridViewErgebnisATA4.Columns.Clear()
        Eingabeform.DataGridViewErgebnisATA5.Columns.Clear()
        Eingabeform.DataGridViewErgebnisATA6.Columns.Clear()
        Eingabeform.DataGridViewErgebnisATA7.Columns.Clear()
        Eingabeform.DataGridViewErgebnisATA8.Columns.Clear()
        Eingabeform.DataGridViewErgebnisATA9.Columns.Clear()
        Eingabeform.DataGridViewErgebnisATA10.Columns.Clear()
    End Sub

    Sub TragAbmindErgebnisDarstellung(ByVal Eingabeform As ProjektMaske)
        ' VB's And/Or do not short-circuit, so every flag is evaluated. The parentheses require
        ' degradation to be selected and at least one of EAP or SA to have executed. For example,
        ' Tragfaehigkeitsabminderung True, EAP False and SA True still displays both chart and
        ' table. The chart is drawn before the overall table.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Tragfaehigkeitsabminderung = True And (PROJEKTNEW.Berechnung.EAPTragfaehigkeitsabminderungExecute = True Or PROJEKTNEW.Berechnung.SATragfaehigkeitsabminderungExecute = True) Then
            AxialeTragAbminderungErgebnisGrafikDarstellung(Eingabeform)
            AxialeTragAbminderungErgebnisTabelleDarstellung(Eingabeform)
        End If
    End Sub
#End Region


#Region "Grafik"
    ''' <summary>
    ''' Makes eight plotting calls into the same pane TemplateATA1, all sharing one title and one
    ''' pair of axis labels. Three calls draw the design resistances, three draw the cyclically
    ''' degraded resistances and two draw the design loads.
    ''' </summary>
    Sub AxialeTragAbminderungErgebnisGrafikDarstellung(ByVal Eingabeform As ProjektMaske)

        ' Shared depth vector from the axial capacity calculation, passed as the second argument
        ' to every FormatGraphik1 call. The value vector comes first.
        Dim TiefeZ As Vector = PROJEKTNEW.Berechnung.AxialTragfaehigkeitsBerechnung.TiefeZVector

#Region "Vector"
        Dim DesignAxialeTragZugPlugged = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.DesignAxialeTragZugPlugged
        Dim DesignAxialeTragDruckPlugged = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.DesignAxialeTragDruckPlugged
        Dim DesignAxialeTragDruckUnplugged = PROJEKTNEW.Berechnung.AxialGrenzzustandBerechnung.DesignAxialeTragDruckUnplugged
        ' The reduction matrix supplies the degraded curves from its own columns. Its column 1
        ' takes the place that TiefeZ has in the other calls, so these three curves use the
        ' matrix's own coordinate column rather than TiefeZ.
        Dim Tragfaehigkeitsreduktion As MatrixTragReduktionBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion
        Dim DruckBeanspruchung As Vector = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.DruckBeanspruchung
        Dim ZugBeanspruchung As Vector = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.ZugBeanspruchung
#End Region

#Region "Layout"
        Dim Titel As String = "Degradation of the axial Pile Resistance (Due to cyclic axial Loading)"
        Dim labelY As String = "Axial Pile Resistance [kN]"
        Dim labelX As String = "Depth below Mudline [m]"
        Dim Legende As String
        ' Set once here and again at each design curve. The degraded and load curves do not reset
        ' it and reuse the last value, which is SymbolType.None.
        Dim LegendenSymbol As ZedGraph.SymbolType = SymbolType.None
        Dim Farbe As Drawing.Color
        Dim LinienStyle As Drawing2D.DashStyle
        Dim Strichstaerke As Double
        ' Assigned only once, before the first call, and reused by every FormatGraphik1 call.
        ' FormatGraphik7 takes no grid switch.
        Dim gridschalter As Boolean
#End Region

        ' The style variables are reassigned before each call. Any property left unassigned
        ' carries over from the previous curve, so the order of these blocks matters when a style
        ' is changed.
        Legende = "Rt,d (Plugged) [kN]"
        Farbe = Color.Green
        LegendenSymbol = SymbolType.None
        LinienStyle = Drawing2D.DashStyle.Solid
        Strichstaerke = 2.0
        gridschalter = True
        Call FormatGraphik1(DesignAxialeTragZugPlugged, TiefeZ, Titel, Legende, labelY, labelX, Farbe, LegendenSymbol, LinienStyle, Strichstaerke, gridschalter, LegendPos.InsideTopRight, Eingabeform.TemplateATA1)

        Legende = "Rc,d (Plugged) [kN]"
        Farbe = Color.Blue
        LegendenSymbol = SymbolType.None
        LinienStyle = Drawing2D.DashStyle.Solid
        Strichstaerke = 2.0
        Call FormatGraphik1(DesignAxialeTragDruckPlugged, TiefeZ, Titel, Legende, labelY, labelX, Farbe, LegendenSymbol, LinienStyle, Strichstaerke, gridschalter, LegendPos.InsideTopRight, Eingabeform.TemplateATA1)

        Legende = "Rc,d (Unplugged) [kN]"
        Farbe = Color.Red
        LegendenSymbol = SymbolType.None
        LinienStyle = Drawing2D.DashStyle.Solid
        Strichstaerke = 2.0
        Call FormatGraphik1(DesignAxialeTragDruckUnplugged, TiefeZ, Titel, Legende, labelY, labelX, Farbe, LegendenSymbol, LinienStyle, Strichstaerke, gridschalter, LegendPos.InsideTopRight, Eingabeform.TemplateATA1)

        ' Degraded curves use matrix columns 3, 5 and 7 against column 1. Their dark green, dark
        ' blue and dark red match the green, blue and red design curves for tension plugged,
        ' compression plugged and compression unplugged.
        Legende = "Rt,d (Cyclic Degradation)"
        Farbe = Color.DarkGreen
        LinienStyle = Drawing2D.DashStyle.Solid
        Strichstaerke = 2.0
        Call FormatGraphik7(Tragfaehigkeitsreduktion.getColumn(3), Tragfaehigkeitsreduktion.getColumn(1), Titel, Legende, labelY, labelX, Farbe, LegendenSymbol, LinienStyle, Strichstaerke, Eingabeform.TemplateATA1)

        ' This legend text is identical to the next curve's, so only the colour (dark blue versus
        ' dark red) tells the two degraded compression curves apart.
        Legende = "Rc,d (Cyclic Degradation)"
        Farbe = Color.DarkBlue
        LinienStyle = Drawing2D.DashStyle.Solid
        Strichstaerke = 2.0
        Call FormatGraphik7(Tragfaehigkeitsreduktion.getColumn(5), Tragfaehigkeitsreduktion.getColumn(1), Titel, Legende, labelY, labelX, Farbe, LegendenSymbol, LinienStyle, Strichstaerke, Eingabeform.TemplateATA1)

        Legende = "Rc,d (Cyclic Degradation)"
        Farbe = Color.DarkRed
        LinienStyle = Drawing2D.DashStyle.Solid
        Strichstaerke = 2.0
        Call FormatGraphik7(Tragfaehigkeitsreduktion.getColumn(7), Tragfaehigkeitsreduktion.getColumn(1), Titel, Legende, labelY, labelX, Farbe, LegendenSymbol, LinienStyle, Strichstaerke, Eingabeform.TemplateATA1)


        ' Loads are drawn dotted and 3.0 wide, so they stand apart from the solid resistance lines
        ' that are 2.0 wide. Tension load uses dark green like the tension resistance.
        Legende = "Et,d [kN]"
        Farbe = Color.DarkGreen
        LinienStyle = Drawing2D.DashStyle.Dot
        Strichstaerke = 3.0
        Call FormatGraphik1(ZugBeanspruchung, TiefeZ, Titel, Legende, labelY, labelX, Farbe, LegendenSymbol, LinienStyle, Strichstaerke, gridschalter, LegendPos.InsideTopRight, Eingabeform.TemplateATA1)

        ' The compression load shares dark red with the unplugged compression curves.
        Legende = "Ec,d [kN]"
        Farbe = Color.DarkRed
        LinienStyle = Drawing2D.DashStyle.Dot
        Strichstaerke = 3.0
        Call FormatGraphik1(DruckBeanspruchung, TiefeZ, Titel, Legende, labelY, labelX, Farbe, LegendenSymbol, LinienStyle, Strichstaerke, gridschalter, LegendPos.InsideTopRight, Eingabeform.TemplateATA1)

    End Sub

#End Region


#Region "Tabelle"
    ''' <summary>
    ''' Fills ATA1 from the overall reduction matrix, passing the grid's current DataSource. The
    ''' component formatting in AxialTragfaehigkeitAbminderungOutINI then runs on the filled grid,
    ''' so the fill must come first.
    ''' </summary>
    Sub AxialeTragAbminderungErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske)
        Dim TragfaehigkeitsReduktion As MatrixTragReduktionBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.Tragfaehigkeitsreduktion


        TragfaehigkeitsReduktion.getPrintTabelle(Eingabeform, Eingabeform.DataGridViewErgebnisATA1.DataSource)

        Call AxialTragfaehigkeitAbminderungOutINI.AxialeTragAbminderungErgebnisTabelleKomponente(Eingabeform)
    End Sub

    ''' <summary>
    ''' The flag AxialZyklischMethod chooses the branch: True gives EAP and False gives SA, so at
    ''' most one branch runs per call. Each branch also needs its own Execute flag. For example,
    ''' with the method True but only SA executed, nothing is shown. The index i goes to the
    ''' per-load-package tables, but the three EAP reduction tables receive no index.
    ''' </summary>
    Sub TragAbmindErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Tragfaehigkeitsabminderung = True And PROJEKTNEW.Berechnung.EAPTragfaehigkeitsabminderungExecute = True _
        And PROJEKTNEW.Eingabedaten.AxialZyklischLast.AxialZyklischMethod = True Then

            Call EAPDruckPlugErgebnisTabelleDarstellung(Eingabeform, i)

            Call EAPDruckUnplugErgebnisTabelleDarstellung(Eingabeform, i)

            Call EAPZugPlugErgebnisTabelleDarstellung(Eingabeform, i)

            Call EAPDruckTragfaehigkeitsreduktionPlugErgebnisTabelleDarstellung(Eingabeform)

            Call EAPDruckTragfaehigkeitsreduktionUnplugErgebnisTabelleDarstellung(Eingabeform)

            Call EAPZugTragfaehigkeitsreduktionPlugErgebnisTabelleDarstellung(Eingabeform)
        End If


        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Tragfaehigkeitsabminderung = True And PROJEKTNEW.Berechnung.SATragfaehigkeitsabminderungExecute = True _
        And PROJEKTNEW.Eingabedaten.AxialZyklischLast.AxialZyklischMethod = False Then

            Call SADruckPlugErgebnisTabelleDarstellung(Eingabeform, i)

            Call SADruckUnplugErgebnisTabelleDarstellung(Eingabeform, i)

            Call SAZugPlugErgebnisTabelleDarstellung(Eingabeform, i)

            Call SADruckTragfaehigkeitsreduktionPlugErgebnisTabelleDarstellung(Eingabeform, i)

            Call SADruckTragfaehigkeitsreduktionUnplugErgebnisTabelleDarstellung(Eingabeform, i)

            Call SAZugTragfaehigkeitsreduktionPlugErgebnisTabelleDarstellung(Eingabeform, i)
        End If

    End Sub

#Region "EAP"

    ''' <summary>
    ''' EAP compression plugged: the reduction factors go to ATA5 and the equivalent cycle counts to
    ''' ATA6. Headers are hidden directly here instead of through
    ''' AxialTragfaehigkeitAbminderungOutINI.
    ''' </summary>
    Sub EAPDruckPlugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        Dim FakReduktionMA As EAPDruckMatrix3DReduktionFakBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.EAPTragfaehigkeitsreduktionBerechnung.DruckFakRed3DLastPacketPlug
        Dim AeqMA As EAPDruckMatrix3DAeqZyklenanzahlBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.EAPTragfaehigkeitsreduktionBerechnung.DruckAeqZyk3DLastPacketPlug

        FakReduktionMA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA5.DataSource)
        AeqMA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA6.DataSource)

        Eingabeform.DataGridViewErgebnisATA5.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA6.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA5.RowHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA6.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' Same pattern as the plugged case, writing to ATA8 (reduction factors) and ATA9 (equivalent
    ''' cycle counts) for the unplugged compression results.
    ''' </summary>
    Sub EAPDruckUnplugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        Dim FakReduktionMA As EAPDruckMatrix3DReduktionFakBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.EAPTragfaehigkeitsreduktionBerechnung.DruckFakRed3DLastPacketUnplug
        Dim AeqMA As EAPDruckMatrix3DAeqZyklenanzahlBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.EAPTragfaehigkeitsreduktionBerechnung.DruckAeqZyk3DLastPacketUnplug

        FakReduktionMA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA8.DataSource)
        AeqMA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA9.DataSource)

        Eingabeform.DataGridViewErgebnisATA8.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA9.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA8.RowHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA9.RowHeadersVisible = False

    End Sub

    ''' <summary>
    ''' Tension plugged uses ATA2 for reduction factors and ATA3 for equivalent cycle counts, with
    ''' headers hidden inline.
    ''' </summary>
    Sub EAPZugPlugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        Dim FakReduktionMA As EAPZugMatrix3DReduktionFakBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.EAPTragfaehigkeitsreduktionBerechnung.ZugFakRed3DLastPacketPlug
        Dim AeqMA As EAPZugMatrix3DAeqZyklenanzahlBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.EAPTragfaehigkeitsreduktionBerechnung.ZugAeqZyk3DLastPacketPlug

        FakReduktionMA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA2.DataSource)
        AeqMA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA3.DataSource)

        Eingabeform.DataGridViewErgebnisATA2.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA3.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA2.RowHeadersVisible = False
        Eingabeform.DataGridViewErgebnisATA3.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' Fills ATA7 with the plugged compression reduction matrix. No index is passed, so the table
    ''' does not depend on i. The OutINI component formatting follows the fill.
    ''' </summary>
    Sub EAPDruckTragfaehigkeitsreduktionPlugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske)
        Dim TragreduktionEA As EAPDruckMatrixTragReduktionBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.EAPTragfaehigkeitsreduktionBerechnung.DruckTragfaehigkeitsreduktionPlug

        TragreduktionEA.getPrintTabelle(Eingabeform, Eingabeform.DataGridViewErgebnisATA7.DataSource)

        Call AxialTragfaehigkeitAbminderungOutINI.EAPDruckTragfaehigkeitsreduktionPlugErgebnisTabelleKomponente(Eingabeform)
    End Sub

    ''' <summary>
    ''' Unplugged compression reduction goes to ATA10, followed by its OutINI formatting.
    ''' </summary>
    Sub EAPDruckTragfaehigkeitsreduktionUnplugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske)
        Dim TragreduktionEA As EAPDruckMatrixTragReduktionBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.EAPTragfaehigkeitsreduktionBerechnung.DruckTragfaehigkeitsreduktionUnplug

        TragreduktionEA.getPrintTabelle(Eingabeform, Eingabeform.DataGridViewErgebnisATA10.DataSource)

        Call AxialTragfaehigkeitAbminderungOutINI.EAPDruckTragfaehigkeitsreduktionUnplugErgebnisTabelleKomponente(Eingabeform)
    End Sub

    ''' <summary>
    ''' Tension plugged reduction goes to ATA4, the last grid of the tension group ATA2 to ATA4.
    ''' </summary>
    Sub EAPZugTragfaehigkeitsreduktionPlugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske)
        Dim TragreduktionEA As EAPZugMatrixTragReduktionBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.EAPTragfaehigkeitsreduktionBerechnung.ZugTragfaehigkeitsreduktionPlug

        TragreduktionEA.getPrintTabelle(Eingabeform, Eingabeform.DataGridViewErgebnisATA4.DataSource)

        Call AxialTragfaehigkeitAbminderungOutINI.EAPZugTragfaehigkeitsreduktionPlugErgebnisTabelleKomponente(Eingabeform)
    End Sub

#End Region


#Region "SA"
    ''' <summary>
    ''' SA compression plugged: Fmax goes to ATA5 and the load order (Reihenfolge) to ATA6, the same
    ''' grids the EAP branch uses. Formatting is done by AxialTragfaehigkeitAbminderungOutINI with
    ''' the index i, not inline.
    ''' </summary>
    Sub SADruckPlugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Dim TragreduktionSA As SADruckMatrix3DFmaxBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.SATragfaehigkeitsreduktionBerechnung.Druck3DFmaxLastPacketPlug
        Dim ReihenfolgeSA As SADruckMatrix3DReihenfolgeBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.SATragfaehigkeitsreduktionBerechnung.Druck3DReihenfolgePlug

        TragreduktionSA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA5.DataSource)
        ReihenfolgeSA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA6.DataSource)

        Call AxialTragfaehigkeitAbminderungOutINI.SADruckPlugErgebnisTabelleKomponente(Eingabeform, i)
    End Sub

    ''' <summary>
    ''' SA compression unplugged writes Fmax to ATA8 and the order to ATA9, then calls the matching
    ''' OutINI formatting with i.
    ''' </summary>
    Sub SADruckUnplugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Dim TragreduktionSA As SADruckMatrix3DFmaxBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.SATragfaehigkeitsreduktionBerechnung.Druck3DFmaxLastPacketUnplug
        Dim ReihenfolgeSA As SADruckMatrix3DReihenfolgeBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.SATragfaehigkeitsreduktionBerechnung.Druck3DReihenfolgeUnplug
        TragreduktionSA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA8.DataSource)
        ReihenfolgeSA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA9.DataSource)
        Call AxialTragfaehigkeitAbminderungOutINI.SADruckUnplugErgebnisTabelleKomponente(Eingabeform, i)

    End Sub


    ''' <summary>
    ''' SA tension plugged writes Fmax to ATA2 and the order to ATA3, mirroring the EAP tension
    ''' grids.
    ''' </summary>
    Sub SAZugPlugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)

        Dim TragreduktionSA As SAZugMatrix3DFmaxBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.SATragfaehigkeitsreduktionBerechnung.Zug3DFmaxLastPacketPlug
        Dim ReihenfolgeSA As SAZugMatrix3DReihenfolgeBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.SATragfaehigkeitsreduktionBerechnung.Zug3DReihenfolgePlug

        TragreduktionSA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA2.DataSource)
        ReihenfolgeSA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA3.DataSource)

        Call AxialTragfaehigkeitAbminderungOutINI.SAZugPlugErgebnisTabelleKomponente(Eingabeform, i)
    End Sub
    ''' <summary>
    ''' Accumulated damage for plugged compression at index i goes to ATA7. Unlike the EAP reduction
    ''' tables, the SA ones are indexed by i.
    ''' </summary>
    Sub SADruckTragfaehigkeitsreduktionPlugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        Dim TragreduktionSA As SADruckMatrix3DSchadenAkkumulationBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.SATragfaehigkeitsreduktionBerechnung.Druck3DSchadenAkkPlug

        TragreduktionSA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA7.DataSource)

        Call AxialTragfaehigkeitAbminderungOutINI.SADruckTragfaehigkeitsreduktionPlugErgebnisTabelleKomponente(Eingabeform, i)
    End Sub
    ''' <summary>
    ''' Accumulated damage for unplugged compression at index i goes to ATA10, followed by its
    ''' OutINI formatting with i.
    ''' </summary>
    Sub SADruckTragfaehigkeitsreduktionUnplugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        Dim TragreduktionSA As SADruckMatrix3DSchadenAkkumulationBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.SATragfaehigkeitsreduktionBerechnung.Druck3DSchadenAkkUnplug

        TragreduktionSA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA10.DataSource)

        Call AxialTragfaehigkeitAbminderungOutINI.SADruckTragfaehigkeitsreduktionUnplugErgebnisTabelleKomponente(Eingabeform, i)

    End Sub

    ''' <summary>
    ''' Accumulated damage for plugged tension at index i goes to ATA4, completing the SA
    ''' counterparts of the six EAP tables.
    ''' </summary>
    Sub SAZugTragfaehigkeitsreduktionPlugErgebnisTabelleDarstellung(ByVal Eingabeform As ProjektMaske, ByVal i As Integer)
        Dim TragreduktionSA As SAZugMatrix3DSchadenAkkumulationBerechnung = PROJEKTNEW.Berechnung.TragfaehigkeitsreduktionBerechnung.SATragfaehigkeitsreduktionBerechnung.Zug3DSchadenAkkPlug

        TragreduktionSA.getPrintTabelle(Eingabeform, i, Eingabeform.DataGridViewErgebnisATA4.DataSource)

        Call AxialTragfaehigkeitAbminderungOutINI.SAZugTragfaehigkeitsreduktionPlugErgebnisTabelleKomponente(Eingabeform, i)
    End Sub

#End Region

#End Region

End Module
