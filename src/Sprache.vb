''' <summary>
''' Switches the captions of the ProjektMaske input form between English and German. EnglischSprache
''' and DeutschSprache are the entry points: each sets the two menu check marks, highlights the
''' chosen language label, stores the choice in PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache
''' and then runs the matching ...SpracheIn sub, which calls one sub per area of the form in a fixed
''' sequence. Fixed controls get new Text, and some also get a new Location or Font so that text of
''' a different length still fits. Five panels are emptied by SauberControls and refilled: the
''' English path adds labels through the AddLabel helpers, while the German path hands each panel to
''' an initialisation routine. Every Location and Font that one language sets on a fixed control is
''' also set by the other, so switching back and forth leaves no position or font from the previous
''' language behind.
''' </summary>
Module Sprache
    ''' <summary>
    ''' Runs the English caption pass one form area at a time. Each callee writes its own group of
    ''' controls, and the five callees that own a rebuilt panel (PanelAB4, PanelLB5, PanelL2,
    ''' PanelG4, PanelV2) empty that panel before adding labels. Calling this sub again therefore
    ''' replaces those labels instead of stacking a second set on top of the first.
    ''' </summary>
    Public Sub EnglischSpracheIn(ByVal EingabeForm As ProjektMaske)
        ' Menu captions come first. The menu items are fixed controls, so only their Text changes
        ' and nothing is created or disposed.
        Call EnglischSpracheMenu(EingabeForm)
        Call EnglischSprachePages(EingabeForm)
        Call EnglischSpracheProjektIn(EingabeForm)
        ' The axial soil area is handled in two steps: In1 changes fixed labels, check boxes and
        ' radio buttons on the axial tab, and In2 clears PanelAB4 and fills it with a freshly
        ' built list of labels.
        Call EnglischSpracheAxialBodenkennwerteIn1(EingabeForm)
        Call EnglischSpracheAxialBodenkennwerteIn2(EingabeForm)
        ' The lateral soil area follows the same two-step split as the axial one, with PanelLB5 as
        ' the panel that is cleared and refilled.
        Call EnglischSpracheLateralBodenkennwerteIn1(EingabeForm)
        Call EnglischSpracheLateralBodenkennwerteIn2(EingabeForm)
        ' The load, limit-state load and displacement areas each clear one panel and add new
        ' labels to it, so these three calls create and dispose controls on every language switch.
        Call EnglischSpracheBelastung(EingabeForm)
        Call EnglischSpracheLastGEO(EingabeForm)
        Call EnglischSpracheVerschiebung(EingabeForm)
        ' The cyclic axial area is last and only changes the Text of fixed controls for the
        ' compression-pile and tension-pile sections.
        Call EnglischSpracheZyklischAxialBelastungIn(EingabeForm)
    End Sub
    ''' <summary>
    ''' Writes the English captions of the menu items. The German counterpart sets exactly the same
    ''' items, so the two subs stay interchangeable.
    ''' </summary>
    Public Sub EnglischSpracheMenu(ByVal Eingabeform As ProjektMaske)
        Eingabeform.NeueMenuItem.Text = "New"
        Eingabeform.LadenMenuItem.Text = "Load"
        Eingabeform.SpeichernMenuItem.Text = "Save"
        Eingabeform.SpeichernUnterMenuItem.Text = "Save under"
        ' The export and import items keep the *.txt file pattern in their caption in both
        ' languages.
        Eingabeform.ExportierenMenuItem.Text = "Export ASCII *.txt"
        Eingabeform.ImportierenMenuItem.Text = "Import ASCII *.txt"
        Eingabeform.DruckerMenuItem.Text = "Print Settings"
        Eingabeform.AlleDruckenMenuItem.Text = "All Print"
        Eingabeform.EinzelneDruckenMenuItem.Text = "Single Print"
        Eingabeform.BeendenMenuItem.Text = "End"
        Eingabeform.BerechnungMenuItem.Text = "Start Calculation"
        ' Two pairs of menu items (NeueLinieErzeugen and EineLinieLöschen, each with a "1" twin)
        ' get identical captions, so both members of each pair must be kept in step when a caption
        ' changes.
        Eingabeform.NeueLinieErzeugenMenuItem.Text = "Generate New Row"
        Eingabeform.NeueLinieErzeugenMenuItem1.Text = "Generate New Row"
        Eingabeform.EineLinieLöschenMenuItem.Text = "Delete Row"
        Eingabeform.EineLinieLöschenMenuItem1.Text = "Delete Row"
        Eingabeform.AlleLinieLöschenMenuItem.Text = "Delete all Row"
        ' The language menu itself is translated too, so under English the items read German and
        ' English, and under German they read Deutsch and Englisch.
        Eingabeform.SpracheMenuItem.Text = "Language"
        Eingabeform.DeutschMenuItem.Text = "German"
        Eingabeform.EnglischMenuItem.Text = "English"
        Eingabeform.CSVDateiSpeichernMenuItem.Text = "CSV-File Save"
        Eingabeform.CSVDateiLesenMenuItem.Text = "CSV-File Load"
    End Sub
    ''' <summary>
    ''' Writes the English Text of every tab page, the input tabs first, then the axial output tabs,
    ''' the lateral output tabs and the overburden tab, followed by their sub-tabs in the same
    ''' order.
    ''' </summary>
    Public Sub EnglischSprachePages(ByVal EingabeForm As ProjektMaske)
        EingabeForm.TabPageINPUT1.Text = "Project"
        EingabeForm.TabPageINPUT2.Text = "Axial Soil Parameters"
        EingabeForm.TabPageINPUT3.Text = "Lateral Soil Parameters"
        EingabeForm.TabPageINPUT4.Text = "Loading"
        EingabeForm.TabPageINPUT5.Text = "Load Cases (ULS-DIN 1054)"
        EingabeForm.TabPageINPUT6.Text = "Displacement"
        EingabeForm.TabPageINPUT7.Text = "Cyclic Loadcases"
        ' TabPageINPUT7_2 and TabPageINPUT7_4 share one caption, one under the compression tab and
        ' one under the tension tab.
        EingabeForm.TabPageINPUT7_1.Text = "Cyclic Axial Compression Load"
        EingabeForm.TabPageINPUT7_2.Text = "Multi-Stage Load Collective"
        EingabeForm.TabPageINPUT7_3.Text = "Cyclic axial Tension Load"
        EingabeForm.TabPageINPUT7_4.Text = "Multi-Stage Load Collective"
        ' The top-level axial output tabs are numbered 1 to 5, and their sub-tabs below follow the
        ' pattern TabPageAXIOUTPUT<tab>_<sub>, which is how each caption can be matched to its
        ' parent tab.
        EingabeForm.TabPageAXIOUTPUT1.Text = "Axial Capacity"
        EingabeForm.TabPageAXIOUTPUT2.Text = "Degradation of Pile Capacity"
        EingabeForm.TabPageAXIOUTPUT3.Text = "ULS Design Proof (DIN 1054)"
        EingabeForm.TabPageAXIOUTPUT4.Text = "Axial Calculation"
        EingabeForm.TabPageAXIOUTPUT5.Text = "t-z, Q-z - Curves"
        EingabeForm.TabPageLATOUTPUT1.Text = "Lateral Calculation"
        EingabeForm.TabPageLATOUTPUT2.Text = "p-y - Curves"
        EingabeForm.TabPageLATOUTPUT3.Text = "ULS Design Proof (DIN 1054)"
        EingabeForm.TabPageLATOUTPUT4.Text = "Minimum Pile Length"
        EingabeForm.TabPageLATOUTPUT5.Text = "Load-Deformation"
        EingabeForm.TabPageLATOUTPUT6.Text = "Stiffness Matrix (Single)"
        EingabeForm.TabPageLATOUTPUT7.Text = "Stiffness Matrix (Field)"
        EingabeForm.TabPageOUTPUT1.Text = "Overburden Pressure"
        EingabeForm.TabPageAXIOUTPUT1_1.Text = "Axial Capacity with Depth"
        EingabeForm.TabPageAXIOUTPUT1_2.Text = "Skin Friction with Depth"
        EingabeForm.TabPageAXIOUTPUT1_3.Text = "End Bearing Capacity with Depth"
        EingabeForm.TabPageAXIOUTPUT1_4.Text = "Skin Friction (Last Depth)"
        EingabeForm.TabPageAXIOUTPUT1_5.Text = "End Bearing (Last Depth)"
        EingabeForm.TabPageAXIOUTPUT2_1.Text = "Degradation of Pile Capacity (Design)"
        EingabeForm.TabPageAXIOUTPUT2_2.Text = "Tension Resistance (Plugged)"
        EingabeForm.TabPageAXIOUTPUT2_3.Text = "Compression Resistance (Plugged)"
        EingabeForm.TabPageAXIOUTPUT2_4.Text = "Compression Resistance (Unplugged)"
        EingabeForm.TabPageAXIOUTPUT3_1.Text = "ULS Design Proof (DIN 1054)"
        EingabeForm.TabPageAXIOUTPUT4_1.Text = "Axial Displacement"
        EingabeForm.TabPageAXIOUTPUT4_2.Text = "Normal Force"
        EingabeForm.TabPageAXIOUTPUT4_3.Text = "Support Reaction"
        EingabeForm.TabPageAXIOUTPUT4_4.Text = "Mobilized Skin Friction"
        EingabeForm.TabPageAXIOUTPUT5_1.Text = "T-Z - Curves"
        EingabeForm.TabPageAXIOUTPUT5_2.Text = "Q-Z - Curves"
        EingabeForm.TabPageLATOUTPUT1_1.Text = "Deflection"
        EingabeForm.TabPageLATOUTPUT1_2.Text = "Rotation"
        EingabeForm.TabPageLATOUTPUT1_3.Text = "Shear Force"
        EingabeForm.TabPageLATOUTPUT1_4.Text = "Bending Moment"
        EingabeForm.TabPageLATOUTPUT1_5.Text = "Support Reaction"
        EingabeForm.TabPageLATOUTPUT1_6.Text = "Subgrade Pressure"
        EingabeForm.TabPageLATOUTPUT1_7.Text = "Stretching Factor"
        EingabeForm.TabPageLATOUTPUT1_8.Text = "Stiffness Modulus"
        EingabeForm.TabPageLATOUTPUT1_9.Text = "Dynamic Shear Modulus"
        EingabeForm.TabPageLATOUTPUT1_10.Text = "Overview"
        EingabeForm.TabPageLATOUTPUT2_1.Text = "P-Y - Curves"
        EingabeForm.TabPageLATOUTPUT3_1.Text = "ULS Design Proof (DIN 1054)"
        EingabeForm.TabPageLATOUTPUT4_1.Text = "Lateral Head Displacement"
        EingabeForm.TabPageLATOUTPUT4_2.Text = "Head Rotation"
        EingabeForm.TabPageLATOUTPUT5_1.Text = "Load-Deflection"
        EingabeForm.TabPageLATOUTPUT5_2.Text = "Moment-Rotation"
        ' The stiffness-matrix sub-tabs combine "K" with two character codes taken from a pair of
        ' codes, giving the four ordered combinations. The same strings are set in both languages,
        ' so these captions do not depend on the language chosen.
        EingabeForm.TabPageLATOUTPUT6_1.Text = "K" & Chr(238) & Chr(238)
        EingabeForm.TabPageLATOUTPUT6_2.Text = "K" & Chr(238) & Chr(239)
        EingabeForm.TabPageLATOUTPUT6_3.Text = "K" & Chr(239) & Chr(238)
        EingabeForm.TabPageLATOUTPUT6_4.Text = "K" & Chr(239) & Chr(239)
        EingabeForm.TabPageLATOUTPUT6_5.Text = "Control (Load-Deflection)"
        EingabeForm.TabPageLATOUTPUT6_6.Text = "Control (Moment-Rotation)"
        EingabeForm.TabPageLATOUTPUT6_7.Text = "Overview"
        ' The field stiffness-matrix sub-tabs reuse the four captions of the single-pile matrix
        ' tabs. Of the field sub-tabs only 7_1 to 7_4 are captioned here.
        EingabeForm.TabPageLATOUTPUT7_1.Text = "K" & Chr(238) & Chr(238)
        EingabeForm.TabPageLATOUTPUT7_2.Text = "K" & Chr(238) & Chr(239)
        EingabeForm.TabPageLATOUTPUT7_3.Text = "K" & Chr(239) & Chr(238)
        EingabeForm.TabPageLATOUTPUT7_4.Text = "K" & Chr(239) & Chr(239)
        ' The overburden output sub-tab carries the same caption as its parent tab TabPageOUTPUT1.
        EingabeForm.TabPageOUTPUT1_1.Text = "Overburden Pressure"
    End Sub
    ''' <summary>
    ''' Writes the English captions of the project tab: project header labels, the top-level tool
    ''' strip menus, the axial and lateral calculation check boxes, and the calculation settings.
    ''' </summary>
    Public Sub EnglischSpracheProjektIn(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelP1.Text = "Project Name:"
        EingabeForm.LabelP2.Text = "Project Number:"
        EingabeForm.LabelP3.Text = "Location:"
        EingabeForm.LabelP4.Text = "Date:"
        EingabeForm.LabelP5.Text = "Editor:"
        EingabeForm.LabelP6.Text = "Comments:"
        ' The top-level tool strip menus (file, edit, option, result, about) are set here rather
        ' than in the menu sub, so a change to either group has to look in both places.
        EingabeForm.DateiToolStripMenuItem.Text = "File"
        EingabeForm.BearbeitenToolStripMenuItem.Text = "Edit"
        EingabeForm.OpStripMenuItem.Text = "Option"
        EingabeForm.ErToolStripMenuItem.Text = "Result"
        EingabeForm.AbToolStripMenuItem.Text = "About"
        ' The check boxes under "Axially Loaded Piles" run from CheckBoxAP1 to CheckBoxAP6. The
        ' German sub assigns the same check boxes in the same order.
        EingabeForm.LabelAP1.Text = "Axially Loaded Piles:"
        EingabeForm.CheckBoxAP1.Text = "Axial Capacity"
        EingabeForm.CheckBoxAP2.Text = "End Bearing Capacity" & vbNewLine & "(GL COWT 2012)"
        EingabeForm.CheckBoxAP2.Text = "Cyclic Capacity Degradation"
        EingabeForm.CheckBoxAP3.Text = "ULS Design Proof (DIN 1054)"
        EingabeForm.CheckBoxAP4.Text = "Load-Controlled Calculation"
        EingabeForm.CheckBoxAP5.Text = "Displacement-Controlled Calculation"
        EingabeForm.CheckBoxAP5.Text = "t-z - Curves"
        EingabeForm.CheckBoxAP6.Text = "Q-z - Curves"
        ' The lateral check boxes CheckBoxLP1 to CheckBoxLP8 line up one to one with the German
        ' captions of the same controls.
        EingabeForm.LabelLP1.Text = "Laterally Loaded Piles:"
        EingabeForm.CheckBoxLP1.Text = "Load-Controlled Calculation"
        EingabeForm.CheckBoxLP2.Text = "Displacement-Controlled Calculation"
        EingabeForm.CheckBoxLP3.Text = "p-y - Curves"
        EingabeForm.CheckBoxLP4.Text = "ULS Design Proof (DIN 1054)"
        EingabeForm.CheckBoxLP5.Text = "Minimum Pile Length"
        EingabeForm.CheckBoxLP6.Text = "Load-Displacement Curve"
        EingabeForm.CheckBoxLP7.Text = "Stiffness Matrix (Single)"
        EingabeForm.CheckBoxLP8.Text = "Stiffness Matrix (Field)"
        EingabeForm.LabelALP1.Text = "Settings:"
        EingabeForm.CheckBoxALP1.Text = "Scour"
        ' The deflection check box and the iterations label end with a character built by ChrW
        ' from a code point, so the caption reads as a bound next to the numeric input it
        ' accompanies.
        EingabeForm.CheckBoxALP2.Text = "Deflection " & "" & ChrW(8804)
        EingabeForm.LabelALP2.Text = "Iterations " & "" & ChrW(8804)
        EingabeForm.LabelALP3.Text = "Elements:"
        EingabeForm.LabelALP4.Text = "Tolerance:"
        ' The two radio buttons switch between pile section and pile material input. Only their
        ' captions are changed here; their checked state is left as it was.
        EingabeForm.RadioButtonP1.Text = "Pile Section"
        EingabeForm.RadioButtonP2.Text = "Pile Material"
    End Sub
    ''' <summary>
    ''' Writes the English captions of the fixed controls on the axial soil tab. Several of these
    ''' labels also get a new Location and Font, because the English text has a different length
    ''' from the German text.
    ''' </summary>
    Public Sub EnglischSpracheAxialBodenkennwerteIn1(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelABT1.Text = "Axial Capacity:"
        ' The x position is set per language: English places LabelABT5 at (12, 96) and German at
        ' (21, 96), with the y value the same in both.
        EingabeForm.LabelABT5.Location = New Point(12, 96)
        EingabeForm.LabelABT5.Text = "Roughness:"
        EingabeForm.LabelABT6.Text = "Limit Skin Friction:"
        EingabeForm.LabelABT7.Text = "End Bearing Capacity:"
        EingabeForm.LabelABV1.Text = "Axial Displacement:"
        EingabeForm.LabelABV2.Text = "API (Behaviour):"
        ' The font for labels whose text is built from character codes comes from
        ' My.Application.Fonts.Families(0). Each such assignment assumes that collection holds at
        ' least one family, and it is set before the Text that relies on it.
        EingabeForm.LabelABV3.Font = New Font(My.Application.Fonts.Families(0), 11, FontStyle.Regular)
        ' Chr maps codes above 127 through the system ANSI code page, so how these composed labels
        ' look depends on that code page together with the font set just before.
        EingabeForm.LabelABV3.Text = "API t" & Chr(207) & Chr(225) & Chr(209) & " :"
        EingabeForm.CheckBoxABV1.Font = New Font(My.Application.Fonts.Families(0), 11, FontStyle.Regular)
        EingabeForm.CheckBoxABV1.Text = "F" & Chr(221) & Chr(219) & Chr(211) & " in Q-z - Curves"
        EingabeForm.LabelAB1.Text = "Settings:"
        EingabeForm.CheckBoxAB1.Text = "Pile-Weight"
        EingabeForm.CheckBoxAB2.Text = "Soil-Weight"
        ' The scour labels and radio buttons on this tab mirror those on the lateral tab (LabelAK*
        ' here, LabelLK* there), and both are given identical English wording.
        EingabeForm.LabelAK1.Text = "Scour (API RP 2A):"
        EingabeForm.LabelAK2.Text = "Global Scour:"
        EingabeForm.LabelAK3.Text = "Local Scour:"
        EingabeForm.LabelAK6.Text = "Limit Depth:"
        EingabeForm.LabelAK7.Text = "[m] from"
        EingabeForm.RadioButtonAK1.Text = "Level (Global Scour)"
        EingabeForm.RadioButtonAK2.Text = "Level (Local Scour)"
        ' The two end-bearing check boxes share the same base caption and are told apart only by
        ' the suffixes Top and Bottom.
        EingabeForm.LabelAS1.Text = "End Bearing Capacity (GL COWT 2012):"
        EingabeForm.CheckBoxAS1.Text = "End Bearing Capacity-Top"
        EingabeForm.CheckBoxAS2.Text = "End Bearing Capacity-Bottom"
        ' The partial safety factor labels sit in a column at y 40, 105, 135 and 165, followed by
        ' the check box at y 200. Only their x offsets differ between the languages.
        EingabeForm.LabelAT1.Text = "Partial Safety Factors (GEO-2):"
        ' English puts LabelAT2 at x 92 and German at x 113. The German sub also sets this
        ' Location, so switching back from English restores the German position.
        EingabeForm.LabelAT2.Location = New Point(92, 40)
        EingabeForm.LabelAT2.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        ' Each safety factor label concatenates its words, a Greek letter from ChrW, code-page
        ' characters from Chr and the closing "):". The empty-string pieces add nothing to the
        ' result.
        EingabeForm.LabelAT2.Text = "Compression Resistance (" & "" & ChrW(947) & Chr(211) & "" & "):"
        EingabeForm.LabelAT3.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelAT3.Text = "Tension Resistance (" & "" & ChrW(947) & Chr(209) & Chr(219) & Chr(211) & "" & "):"
        EingabeForm.LabelAT12.Text = "Default Values: BS-P"
        ' LabelAT4 moves to x 134 in English and to x 115 in German.
        EingabeForm.LabelAT4.Location = New Point(134, 105)
        EingabeForm.LabelAT4.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelAT4.Text = "Permanent Effect (" & "" & ChrW(947) & Chr(222) & "" & "):"
        ' LabelAT5 is at x 47 in English against x 43 in German, a smaller shift than for the
        ' other labels in this column.
        EingabeForm.LabelAT5.Location = New Point(47, 135)
        EingabeForm.LabelAT5.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelAT5.Text = "Favourable Permanent Effect (" & "" & ChrW(947) & Chr(222) & Chr(219) & Chr(221) & Chr(201) & Chr(224) & "" & "):"
        ' LabelAT6 is at x 65 in English and at x 9 in German, the largest difference in this
        ' group of labels.
        EingabeForm.LabelAT6.Location = New Point(65, 165)
        EingabeForm.LabelAT6.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelAT6.Text = "Unfavourable Variable Effect (" & "" & ChrW(947) & Chr(206) & "" & "):"
        ' The soil-weight check box moves to x 140 in English and to x 90 in German. Its caption
        ' keeps trailing spaces in both languages.
        EingabeForm.CheckBoxAT01.Location = New Point(140, 200)
        EingabeForm.CheckBoxAT01.Text = "Soil-Weight (Effect):     "
    End Sub
    ''' <summary>
    ''' Rebuilds the list of axial soil labels in PanelAB4. The panel is emptied first and then
    ''' refilled one label at a time in a fixed order, so the order of the calls here is the order
    ''' of the rows.
    ''' </summary>
    Public Sub EnglischSpracheAxialBodenkennwerteIn2(ByVal EingabeForm As ProjektMaske)
        ' The panel is cleared first, so repeated language switches replace the previous labels
        ' instead of adding a second set. The old labels are disposed at this point and cannot be
        ' reused.
        SauberControls(EingabeForm.PanelAB4)
        ' The bold heading takes the value 10. Each regular row after it takes a value 20 higher
        ' than the one before, starting at 35, so inserting a row in the middle means raising
        ' every later value to keep the 20-step sequence.
        AddLabelAxialBoden(EingabeForm, "LabelAB", "Axial Soil Parameters:", 10, FontStyle.Bold)
        AddLabelAxialBoden(EingabeForm, "LabelAB0", "No.: Layer Number", 35, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB1", "Method: Calculation Method", 55, FontStyle.Regular)
        ' The layer boundary symbols are made of a letter followed by several Chr codes. The same
        ' code sequences appear again in the lateral list and in the German sub, so a change to
        ' one should be repeated in the others.
        AddLabelAxialBoden(EingabeForm, "LabelAB2", "Z" & Chr(210) & Chr(203) & Chr(204) & ": Upper Layer Boundary", 75, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB3", "Z" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & ": Lower Layer Boundary", 95, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB4", ChrW(947) & "': Soil Unit Weight", 115, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB5", ChrW(966) & "': Internal Friction Angle", 135, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB6", "ß: Friction Coefficient", 155, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB7", "f" & Chr(200) & Chr(221) & Chr(202) & ": Limiting Value of Friction", 175, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB8", "Nq: End Bearing Capacity Coefficient", 195, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB9", "Nq" & Chr(200) & Chr(221) & Chr(202) & ": Limiting Value of End Bearing Capacity", 215, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB10", "Qc" & Chr(210) & Chr(203) & Chr(204) & ": CPT End Resistence of the Upper Layer Boundary", 235, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB11", "Qc" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & ": CPT End Resistence of the Lower Layer Boundary", 255, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB12", ChrW(948) & Chr(194) & Chr(213) & ": Critical-State Angle of Interface Friction", 275, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB13", "Cu" & Chr(210) & Chr(203) & Chr(204) & ": Undrained Shear Strength of the Upper Layer Boundary", 295, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB14", "Cu" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & ": Undrained Shear Strength of the Lower Layer Boundary", 315, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB15", "YSR/OCR: Over Consolidation Ratio", 335, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB16", "ΔI" & Chr(213) & Chr(234) & ": Relative Void Index at Yield (clay)", 355, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB17", "Ten/Com: Reduction Factor for Shaft Friction Tension/Compression", 375, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelAB18", "In/Out: Reduction Factor for Shaft Friction Inside/Outside", 395, FontStyle.Regular)
        ' The last three rows take the names LabelLB22 to LabelLB24 while still being added
        ' through AddLabelAxialBoden. The name string passed here is independent of which helper
        ' is called.
        AddLabelAxialBoden(EingabeForm, "LabelLB22", "Pa: Atmospheric Pressure", 415, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelLB23", "DiamCPT: Diameter CPT", 435, FontStyle.Regular)
        AddLabelAxialBoden(EingabeForm, "LabelLB24", "ICP-Base: ICP-Condition", 455, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Writes the English captions of the fixed controls on the lateral soil tab. Several of them
    ''' get a new Location because the English and German texts differ in length.
    ''' </summary>
    Public Sub EnglischSpracheLateralBodenkennwerteIn1(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelLB1.Text = "Additional Information:"
        EingabeForm.LabelLB2.Text = "Beam Model:"
        ' LabelLB3 is placed at (60, 79) in English and at (28, 79) in German. LabelLB4 is placed
        ' at (330, 47) in English and at (277, 47) in German.
        EingabeForm.LabelLB3.Location = New Point(60, 79)
        EingabeForm.LabelLB3.Text = "Loading:"
        EingabeForm.LabelLB4.Location = New Point(330, 47)
        EingabeForm.LabelLB4.Text = "Soil Layers:"
        EingabeForm.LabelLT1.Text = "Partial Safety Factors (GEO-2):"
        ' The lateral safety factor labels share the y values 40, 105 and 135. Their x values are
        ' 140, 130 and 60 in English, against 159, 121 and 14 in German.
        EingabeForm.LabelLT2.Location = New Point(140, 40)
        EingabeForm.LabelLT2.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelLT2.Text = "Soil Resistance (" & "" & ChrW(947) & Chr(237) & "" & "):"
        EingabeForm.LabelLT8.Text = "Default Values: BS-P"
        EingabeForm.LabelLT3.Location = New Point(130, 105)
        EingabeForm.LabelLT3.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelLT3.Text = "Permanent Effect (" & "" & ChrW(947) & Chr(222) & "" & "):"
        EingabeForm.LabelLT4.Location = New Point(60, 135)
        EingabeForm.LabelLT4.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelLT4.Text = "Unfavourable Variable Effect (" & "" & ChrW(947) & Chr(206) & "" & "):"
        ' LabelLG2 sits at x 52 in English and at x 38 in German. LabelLG6 sits at x 299 in
        ' English and at x 344 in German, so here the German caption starts further right.
        EingabeForm.LabelLG1.Text = "Load-Displacement Curve / Stiffness Matrix (Single):"
        EingabeForm.LabelLG2.Location = New Point(52, 36)
        EingabeForm.LabelLG2.Text = "Initial Load:"
        EingabeForm.LabelLG3.Text = "Increment:"
        EingabeForm.LabelLG6.Location = New Point(299, 35)
        EingabeForm.LabelLG6.Text = "Load Eccentricity:"
        EingabeForm.LabelLK1.Text = "Scour (API RP 2A):"
        EingabeForm.LabelLK2.Text = "Global Scour:"
        EingabeForm.LabelLK3.Text = "Local Scour:"
        EingabeForm.LabelLK6.Text = "Limit Depth:"
        EingabeForm.LabelLK7.Text = "[m] from"
        EingabeForm.RadioButtonLK1.Text = "Level (Global Scour)"
        EingabeForm.RadioButtonLK2.Text = "Level (Local Scour)"
        ' The field stiffness-matrix labels use font size 11.25 where the other font changes use
        ' 10 or 11. The size is set on every switch, so both languages use the same font.
        EingabeForm.LabelLSF41.Text = "Stiffness Matrix (Field):"
        EingabeForm.LabelLSF42.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        EingabeForm.LabelLSF42.Text = "H" & Chr(208) & Chr(211) & Chr(193) & Chr(207) & Chr(211) & ":"
        EingabeForm.LabelLSF43.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        EingabeForm.LabelLSF43.Text = "M" & Chr(208) & Chr(211) & Chr(193) & Chr(207) & Chr(211) & ":"
        EingabeForm.LabelLSF44.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        ' In this sub LabelLSF44 and LabelLSF45 end in three Chr codes, while the German sub
        ' appends a fourth code to each. Their captions are therefore not only a matter of
        ' translation.
        EingabeForm.LabelLSF44.Text = "H" & Chr(231) & Chr(201) & Chr(226) & ":"
        EingabeForm.LabelLSF45.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        EingabeForm.LabelLSF45.Text = "M" & Chr(231) & Chr(201) & Chr(226) & ":"
        EingabeForm.LabelLSF46.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        ' LabelLSF46 and LabelLSF47 get the same caption in each language.
        EingabeForm.LabelLSF46.Text = "Number:"
        EingabeForm.LabelLSF47.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        EingabeForm.LabelLSF47.Text = "Number:"
    End Sub
    ''' <summary>
    ''' Rebuilds the list of lateral soil labels in PanelLB5, using the same clear-then-add pattern
    ''' as the axial list.
    ''' </summary>
    Public Sub EnglischSpracheLateralBodenkennwerteIn2(ByVal EingabeForm As ProjektMaske)
        SauberControls(EingabeForm.PanelLB5)
        ' The heading and the first five rows match the axial list both in wording and in their
        ' values 10 and 35 to 135. From the sixth row on, the rows describe stiffness and shear
        ' parameters.
        AddLabelLateralBoden(EingabeForm, "LabelLB", "Lateral Soil Parameters:", 10, FontStyle.Bold)
        AddLabelLateralBoden(EingabeForm, "LabelLB0", "No.: Layer Number", 35, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB1", "Method: Calculation Method", 55, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB2", "Z" & Chr(210) & Chr(203) & Chr(204) & ": Upper Layer Boundary", 75, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB3", "Z" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & ": Lower Layer Boundary", 95, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB4", ChrW(947) & "': Soil Unit Weight", 115, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB5", ChrW(966) & "': Internal Friction Angle", 135, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB6", "k" & Chr(192) & Chr(232) & Chr(199) & ": Initial Stiffness Coefficient", 155, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB7", "E" & Chr(209) & Chr(219) & Chr(207) & Chr(225) & Chr(224) & ": Reference Value of Soil Stiffness Modulus", 175, FontStyle.Regular)
        ' This row mixes literal non-ASCII characters with Chr codes in one string. Its look
        ' therefore depends on the file encoding of the source as well as on the code page at run
        ' time.
        AddLabelLateralBoden(EingabeForm, "LabelLB8", "λç" & Chr(209) & " ; aë: Exponent of Stiffness Modulus ; Exponent of Wiemann Method", 195, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB9", "G" & Chr(218) & Chr(219) & Chr(207) & Chr(225) & Chr(224) & ": Reference Value of Dynamic Shear Modulus", 215, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB10", "λ" & Chr(222) & Chr(218) & ": Exponent Value of Dynamic Shear Modulus", 235, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB11", "ν: Poisson's Ratio", 255, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB12", "PÏ" & Chr(225) & Chr(224) & ": Reference Value of Mean Principal Stress", 275, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB13", "Cu" & Chr(210) & Chr(203) & Chr(204) & ": Undrained Shear Strenght of the Upper Layer Boundary", 295, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB14", "Cu" & Chr(197) & Chr(203) & Chr(211) & Chr(211) & Chr(203) & Chr(202) & ": Undrained Shear Strenght of the Lower Layer Boundary", 315, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB15", "ε" & Chr(217) & Chr(218) & ": Stain of 50% of Failure Stress", 335, FontStyle.Regular)
        AddLabelLateralBoden(EingabeForm, "LabelLB16", "J: Empirical Coefficient", 355, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Sets the three fixed labels of the load tab and then rebuilds PanelL2 with a block of load
    ''' labels followed by a block of displacement labels.
    ''' </summary>
    Public Sub EnglischSpracheBelastung(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelL1.Text = "Axial Load:"
        EingabeForm.LabelL2.Text = "Lateral Load:"
        EingabeForm.LabelL3.Text = "Rotation Fixity:"

        ' PanelL2 is emptied here before the new labels are added. Without this step each call
        ' would add another nine labels to the panel.
        SauberControls(EingabeForm.PanelL2)
        ' The load block takes the values 10 and 35 to 95. The displacement heading then takes 120
        ' (95 plus 25), and its rows continue at 145, 165 and 185.
        AddLabelLast(EingabeForm, "LabelLast", "Load", 10, FontStyle.Bold)
        AddLabelLast(EingabeForm, "LabelLast0", "V" & Chr(198) & ": Vertical Load", 35, FontStyle.Regular)
        AddLabelLast(EingabeForm, "LabelLast1", "H" & Chr(198) & ": Horizontal Load", 55, FontStyle.Regular)
        AddLabelLast(EingabeForm, "LabelLast2", "M" & Chr(198) & ": Moment", 75, FontStyle.Regular)
        AddLabelLast(EingabeForm, "LabelLast3", "Total Rotation Fixity: inf", 95, FontStyle.Regular)
        ' The label names such as LabelLast0 and LabelVerformung0 are also used in the
        ' displacement sub, but there the labels are added through VerformungLabelLast after
        ' PanelV2 has been cleared.
        AddLabelLast(EingabeForm, "LabelVerformung", "Displacement", 120, FontStyle.Bold)
        AddLabelLast(EingabeForm, "LabelVerformung0", "uã: Vertical Displacement ", 145, FontStyle.Regular)
        AddLabelLast(EingabeForm, "LabelVerformung1", "uê: Horizontal Displacement", 165, FontStyle.Regular)
        AddLabelLast(EingabeForm, "LabelVerformung2", "Θ: Rotation", 185, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Sets the two fixed labels of the limit-state load tab and rebuilds PanelG4 with a heading
    ''' and six rows, the permanent actions first and the variable ones after them.
    ''' </summary>
    Public Sub EnglischSpracheLastGEO(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelG1.Text = "Axial Load:"
        EingabeForm.LabelG2.Text = "Lateral Load:"
        ' PanelG4 is cleared before AddLabelGrenzzustandLast is called, which keeps the number of
        ' children at seven after any number of switches.
        SauberControls(EingabeForm.PanelG4)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast", "Effect", 10, FontStyle.Bold)
        ' The permanent and variable rows differ only in the second Chr code after the letter: 222
        ' for permanent, 206 for variable. These are the same two codes used for the permanent and
        ' variable effect labels on the axial and lateral tabs.
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast0", "V" & Chr(222) & Chr(219) & Chr(198) & ": Characteristic vertical Load, Permanent", 35, FontStyle.Regular)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast1", "H" & Chr(222) & Chr(219) & Chr(198) & ": Characteristic horizontal Load, Permanent", 55, FontStyle.Regular)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast2", "M" & Chr(222) & Chr(219) & Chr(198) & ": Characteristic Moment, Permanent", 75, FontStyle.Regular)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast3", "V" & Chr(206) & Chr(219) & Chr(198) & ": Characteristic vertical Load, Variable", 95, FontStyle.Regular)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast4", "H" & Chr(206) & Chr(219) & Chr(198) & ": Characteristic horizontal Load, Variable", 115, FontStyle.Regular)
        AddLabelGrenzzustandLast(EingabeForm, "LabelLast5", "M" & Chr(206) & Chr(219) & Chr(198) & ": Characteristic Moment, Variable", 135, FontStyle.Regular)

    End Sub
    ''' <summary>
    ''' Sets the two fixed labels of the displacement tab and rebuilds PanelV2. It uses the same
    ''' labels as the load sub, but with the two blocks in reverse order.
    ''' </summary>
    Public Sub EnglischSpracheVerschiebung(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelV1.Text = "Axial Displacement:"
        EingabeForm.LabelV2.Text = "Lateral Displacement:"

        ' PanelV2 is cleared so that the nine labels below replace the previous ones rather than
        ' being added to them.
        SauberControls(EingabeForm.PanelV2)
        ' Here the displacement block comes first at 10 and 35 to 75, and the load heading follows
        ' at 100 (75 plus 25) with its rows at 125 to 185. This is the reverse of the order in the
        ' load sub.
        VerformungLabelLast(EingabeForm, "LabelVerformung", "Displacement", 10, FontStyle.Bold)
        VerformungLabelLast(EingabeForm, "LabelVerformung0", "uã: Vertical Displacement ", 35, FontStyle.Regular)
        VerformungLabelLast(EingabeForm, "LabelVerformung1", "uê: Horizontal Displacement", 55, FontStyle.Regular)
        VerformungLabelLast(EingabeForm, "LabelVerformung2", "Θ: Rotation", 75, FontStyle.Regular)
        VerformungLabelLast(EingabeForm, "LabelLast", "Load", 100, FontStyle.Bold)
        VerformungLabelLast(EingabeForm, "LabelLast0", "V" & Chr(198) & ": Vertical Load", 125, FontStyle.Regular)
        VerformungLabelLast(EingabeForm, "LabelLast1", "H" & Chr(198) & ": Horizontal Load", 145, FontStyle.Regular)
        VerformungLabelLast(EingabeForm, "LabelLast2", "M" & Chr(198) & ": Moment", 165, FontStyle.Regular)
        VerformungLabelLast(EingabeForm, "LabelLast3", "Total Rotation Fixity: inf", 185, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Writes the English captions of the cyclic axial tab, first for the compression-pile section
    ''' and then for the tension-pile section. Each control has a counterpart in the other section
    ''' with matching wording.
    ''' </summary>
    Public Sub EnglischSpracheZyklischAxialBelastungIn(ByVal EingabeForm As ProjektMaske)
        '----- Druckpfahl -----
        EingabeForm.LabelZAD0.Text = "Cyclic Load Amplitude F´zyk [kN]"
        'Zusätzliche Information :
        EingabeForm.LabelZAD1.Text = "Additional Information:"
        EingabeForm.LabelZAD2.Text = "Selection of Method"
        ' The method choice is a pair of radio buttons in each section. In the compression section
        ' the second button is RadioButtonZLA2, while in the tension section the pair is ZAZ1 and
        ' ZAZ2.
        EingabeForm.RadioButtonZAD1.Text = "EAP recommendations (2012)"
        EingabeForm.RadioButtonZLA2.Text = "Damage Accumulation"
        EingabeForm.LabelZAD3.Text = "The Partial Safety Factors (Ultimate Limit State):"
        EingabeForm.LabelZAD4.Text = "Factor Model (Cyclic):"
        ' The English captions of both Achmus check boxes contain vbNewLine and show on two lines,
        ' while the German captions fit on one line.
        EingabeForm.CheckBoxZLA1.Text = "Asymmetric Compression alternating Load" & vbNewLine & "(Achmus)"
        '----- Zugpfahl -----
        EingabeForm.LabelZAZ0.Text = "Cyclic Load Amplitude F´zyk [kN]"
        EingabeForm.LabelZAZ1.Text = "Additional Information:"
        EingabeForm.LabelZAZ2.Text = "Selection of Method"
        EingabeForm.RadioButtonZAZ1.Text = "EAP recommendations (2012)"
        EingabeForm.RadioButtonZAZ2.Text = "Damage Accumulation"
        EingabeForm.LabelZAZ3.Text = "The Partial Safety Factors (Ultimate Limit State):"
        EingabeForm.LabelZAZ4.Text = "Factor Model (Cyclic):"
        EingabeForm.CheckBoxZAZ1.Text = "Asymmetric Tension alternating Load" & vbNewLine & "(Achmus)"
    End Sub
    ''' <summary>
    ''' Runs the German caption pass in the same order as the English one. For the five rebuilt
    ''' panels it clears each panel and then calls an initialisation routine, instead of adding
    ''' labels here.
    ''' </summary>
    Public Sub DeutschSpracheIn(ByVal EingabeForm As ProjektMaske)
        Call DeutschSpracheMenu(EingabeForm)
        Call DeutschSprachePages(EingabeForm)
        Call DeutschSpracheProjektIn(EingabeForm)
        Call DeutschSpracheAxialBodenkennwerteIn1(EingabeForm)
        Call DeutschSpracheAxialBodenkennwerteIn2(EingabeForm)
        Call DeutschSpracheLateralBodenkennwerteIn1(EingabeForm)
        Call DeutschSpracheLateralBodenkennwerteIn2(EingabeForm)
        Call DeutschSpracheBelastung(EingabeForm)
        Call DeutschSpracheLastGEO(EingabeForm)
        Call DeutschSpracheVerschiebung(EingabeForm)
        Call DeutschSpracheZyklischAxialBelastungIn(EingabeForm)
    End Sub
    ''' <summary>
    ''' Writes the German captions for the same menu items the English menu sub sets, in the same
    ''' order.
    ''' </summary>
    Public Sub DeutschSpracheMenu(ByVal Eingabeform As ProjektMaske)
        Eingabeform.NeueMenuItem.Text = "Neu"
        Eingabeform.LadenMenuItem.Text = "Laden"
        Eingabeform.SpeichernMenuItem.Text = "Speichern"
        Eingabeform.SpeichernUnterMenuItem.Text = "Speichern unter"
        Eingabeform.ExportierenMenuItem.Text = "Exportieren ASCII *.txt"
        Eingabeform.ImportierenMenuItem.Text = "Importieren ASCII *.txt"
        Eingabeform.DruckerMenuItem.Text = "Drucker Einstellen"
        Eingabeform.AlleDruckenMenuItem.Text = "Alle Drucken"
        Eingabeform.EinzelneDruckenMenuItem.Text = "Einzelne Drucken"
        Eingabeform.BeendenMenuItem.Text = "Beenden"
        Eingabeform.BerechnungMenuItem.Text = "Berechnung Starten"
        Eingabeform.NeueLinieErzeugenMenuItem.Text = "Neue Zeile Erzeugen"
        Eingabeform.NeueLinieErzeugenMenuItem1.Text = "Neue Zeile Erzeugen"
        Eingabeform.EineLinieLöschenMenuItem.Text = "Eine Zeile Löschen"
        Eingabeform.EineLinieLöschenMenuItem1.Text = "Eine Zeile Löschen"
        Eingabeform.AlleLinieLöschenMenuItem.Text = "Alle Zeile Löschen"
        Eingabeform.SpracheMenuItem.Text = "Sprache"
        Eingabeform.DeutschMenuItem.Text = "Deutsch"
        Eingabeform.EnglischMenuItem.Text = "Englisch"
        Eingabeform.CSVDateiSpeichernMenuItem.Text = "CSV-Datei Speichern"
        Eingabeform.CSVDateiLesenMenuItem.Text = "CSV-Datei Laden"
    End Sub
    ''' <summary>
    ''' Writes the German Text of every tab page that the English pages sub sets, in the same order
    ''' and with the same control names.
    ''' </summary>
    Public Sub DeutschSprachePages(ByVal EingabeForm As ProjektMaske)
        EingabeForm.TabPageINPUT1.Text = "Projekt"
        EingabeForm.TabPageINPUT2.Text = "Axiale Bodenkennwerte"
        EingabeForm.TabPageINPUT3.Text = "Laterale Bodenkennwerte"
        EingabeForm.TabPageINPUT4.Text = "Belastung"
        EingabeForm.TabPageINPUT5.Text = "Lastfälle (USL-DIN 1054)"
        EingabeForm.TabPageINPUT6.Text = "Verschiebung"
        EingabeForm.TabPageINPUT7.Text = "Zyklische Lastfälle"
        EingabeForm.TabPageINPUT7_1.Text = "Zyklisch axiale Druckbelastung"
        EingabeForm.TabPageINPUT7_2.Text = "Mehrstufen-Lastkollektiv"
        EingabeForm.TabPageINPUT7_3.Text = "Zyklisch axiale Zugbelastung"
        EingabeForm.TabPageINPUT7_4.Text = "Mehrstufen-Lastkollektiv"
        EingabeForm.TabPageAXIOUTPUT1.Text = "Axiale Tragfähigkeit"
        EingabeForm.TabPageAXIOUTPUT2.Text = "Zyklische Tragfähigkeitsreduktion"
        EingabeForm.TabPageAXIOUTPUT3.Text = "Grenzlastnachweis (DIN 1054)"
        EingabeForm.TabPageAXIOUTPUT4.Text = "Axiale Berechnung"
        EingabeForm.TabPageAXIOUTPUT5.Text = "t-z,Q-z - Kurven"
        EingabeForm.TabPageLATOUTPUT1.Text = "Laterale Berechnung"
        EingabeForm.TabPageLATOUTPUT2.Text = "p-y - Kurven"
        EingabeForm.TabPageLATOUTPUT3.Text = "Grenzlastnachweis (DIN 1054)"
        EingabeForm.TabPageLATOUTPUT4.Text = "Minimale Einbindelänge"
        EingabeForm.TabPageLATOUTPUT5.Text = "Last-Verformung"
        EingabeForm.TabPageLATOUTPUT6.Text = "Steifigkeitsmatrix (Single)"
        EingabeForm.TabPageLATOUTPUT7.Text = "Steifigkeitsmatrix (Feld)"
        EingabeForm.TabPageOUTPUT1.Text = "Vertikalspannung"
        EingabeForm.TabPageAXIOUTPUT1_1.Text = "Axiale Tragfähigkeit über die Tiefe"
        EingabeForm.TabPageAXIOUTPUT1_2.Text = "Mantelreibung über die Tiefe"
        EingabeForm.TabPageAXIOUTPUT1_3.Text = "Spitzenwiderstand über die Tiefe"
        EingabeForm.TabPageAXIOUTPUT1_4.Text = "Mantelreibung für letzte Tiefe"
        EingabeForm.TabPageAXIOUTPUT1_5.Text = "Spitzendruck für letzte Tiefe"
        EingabeForm.TabPageAXIOUTPUT2_1.Text = "Tragfähigkeitsabminderung"
        EingabeForm.TabPageAXIOUTPUT2_2.Text = "Zugtragfähigkeit (Plugged)"
        EingabeForm.TabPageAXIOUTPUT2_3.Text = "Drucktragfähigkeit (Plugged)"
        EingabeForm.TabPageAXIOUTPUT2_4.Text = "Drucktragfähigkeit (Unplugged)"
        EingabeForm.TabPageAXIOUTPUT3_1.Text = "Grenzlastnachweis (DIN 1054)"
        EingabeForm.TabPageAXIOUTPUT4_1.Text = "Axiale Verschiebung"
        EingabeForm.TabPageAXIOUTPUT4_2.Text = "Normalkraft"
        EingabeForm.TabPageAXIOUTPUT4_3.Text = "Auflagerkraft"
        EingabeForm.TabPageAXIOUTPUT4_4.Text = "Mobilisierte Mantelreibung"
        EingabeForm.TabPageAXIOUTPUT5_1.Text = "T-Z - Kurven"
        EingabeForm.TabPageAXIOUTPUT5_2.Text = "Q-Z - Kurven"
        EingabeForm.TabPageLATOUTPUT1_1.Text = "Biegelinie"
        EingabeForm.TabPageLATOUTPUT1_2.Text = "Verdrehung"
        EingabeForm.TabPageLATOUTPUT1_3.Text = "Querkraft"
        EingabeForm.TabPageLATOUTPUT1_4.Text = "Biegemoment"
        EingabeForm.TabPageLATOUTPUT1_5.Text = "Auflagerkraft"
        EingabeForm.TabPageLATOUTPUT1_6.Text = "Bettungsspannung"
        EingabeForm.TabPageLATOUTPUT1_7.Text = "Streckungsfaktor"
        EingabeForm.TabPageLATOUTPUT1_8.Text = "Steifemodul"
        EingabeForm.TabPageLATOUTPUT1_9.Text = "Dynanischer Schubmodul"
        EingabeForm.TabPageLATOUTPUT1_10.Text = "Zusammenfassung"
        EingabeForm.TabPageLATOUTPUT2_1.Text = "P-Y - Kurven"
        EingabeForm.TabPageLATOUTPUT3_1.Text = "Grenzlastnachweis (DIN 1054)"
        EingabeForm.TabPageLATOUTPUT4_1.Text = "Laterale Kopfverschiebung"
        EingabeForm.TabPageLATOUTPUT4_2.Text = "Kopfverdrehung"
        EingabeForm.TabPageLATOUTPUT5_1.Text = "Last-Verschiebung"
        EingabeForm.TabPageLATOUTPUT5_2.Text = "Moment-Verdrehung"
        ' The stiffness-matrix sub-tab captions are identical to the English ones, because they
        ' are made only of "K" and character codes.
        EingabeForm.TabPageLATOUTPUT6_1.Text = "K" & Chr(238) & Chr(238)
        EingabeForm.TabPageLATOUTPUT6_2.Text = "K" & Chr(238) & Chr(239)
        EingabeForm.TabPageLATOUTPUT6_3.Text = "K" & Chr(239) & Chr(238)
        EingabeForm.TabPageLATOUTPUT6_4.Text = "K" & Chr(239) & Chr(239)
        EingabeForm.TabPageLATOUTPUT6_5.Text = "Kontrolle (Last-Verschiebung)"
        EingabeForm.TabPageLATOUTPUT6_6.Text = "Kontrolle (Moment-Verdrehung)"
        EingabeForm.TabPageLATOUTPUT6_7.Text = "Zusammenfassung"
        EingabeForm.TabPageLATOUTPUT7_1.Text = "K" & Chr(238) & Chr(238)
        EingabeForm.TabPageLATOUTPUT7_2.Text = "K" & Chr(238) & Chr(239)
        EingabeForm.TabPageLATOUTPUT7_3.Text = "K" & Chr(239) & Chr(238)
        EingabeForm.TabPageLATOUTPUT7_4.Text = "K" & Chr(239) & Chr(239)
        EingabeForm.TabPageOUTPUT1_1.Text = "Vertikalspannung"
    End Sub
    ''' <summary>
    ''' Writes the German captions of the project tab. Controls and order match the English project
    ''' sub, so the lists can be compared line by line.
    ''' </summary>
    Public Sub DeutschSpracheProjektIn(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelP1.Text = "Projektname:"
        EingabeForm.LabelP2.Text = "Projektnummer:"
        EingabeForm.LabelP3.Text = "Standort:"
        EingabeForm.LabelP4.Text = "Datum:"
        EingabeForm.LabelP5.Text = "Bearbeiter:"
        EingabeForm.LabelP6.Text = "Kommentar:"
        EingabeForm.DateiToolStripMenuItem.Text = "Datei"
        EingabeForm.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        EingabeForm.OpStripMenuItem.Text = "Option"
        EingabeForm.ErToolStripMenuItem.Text = "Ergebnis"
        EingabeForm.AbToolStripMenuItem.Text = "Impressum"
        EingabeForm.LabelAP1.Text = "Axial belasteter Pfahl:"
        EingabeForm.CheckBoxAP1.Text = "Axiale Tragfähigkeit"
        EingabeForm.CheckBoxAP2.Text = "Spitzenwiderstand" & vbNewLine & "(GL COWT 2012)"
        EingabeForm.CheckBoxAP2.Text = "Zyklische Tragfähigkeitsreduktion"
        EingabeForm.CheckBoxAP3.Text = "Grenzlastnachweis (DIN 1054)"
        EingabeForm.CheckBoxAP4.Text = "Lastgesteuerte Berechnung"
        EingabeForm.CheckBoxAP5.Text = "Verschiebungsgesteuerte Berechnung"
        EingabeForm.CheckBoxAP5.Text = "t-z - Kurven"
        EingabeForm.CheckBoxAP6.Text = "Q-z - Kurven"
        EingabeForm.LabelLP1.Text = "Lateral belasteter Pfahl:"
        EingabeForm.CheckBoxLP1.Text = "Lastgesteuerte Berechnung"
        EingabeForm.CheckBoxLP2.Text = "Verschiebungsgesteuerte Berechnung"
        EingabeForm.CheckBoxLP3.Text = "p-y - Kurven"
        EingabeForm.CheckBoxLP4.Text = "Grenzlastnachweis (DIN 1054)"
        EingabeForm.CheckBoxLP5.Text = "Minimale Einbindelänge"
        EingabeForm.CheckBoxLP6.Text = "Last-Verschiebungslinie"
        EingabeForm.CheckBoxLP7.Text = "Steifigkeitsmatrix (Single)"
        EingabeForm.CheckBoxLP8.Text = "Steifigkeitsmatrix (Feld)"
        EingabeForm.LabelALP1.Text = "Einstellungen:"
        EingabeForm.CheckBoxALP1.Text = "Kolk"
        EingabeForm.CheckBoxALP2.Text = "Verschiebung " & "" & ChrW(8804)
        EingabeForm.LabelALP2.Text = "Iterationen " & "" & ChrW(8804)
        EingabeForm.LabelALP3.Text = "Elemente:"
        EingabeForm.LabelALP4.Text = "Toleranz:"
        EingabeForm.RadioButtonP1.Text = "Pfahlsektion"
        EingabeForm.RadioButtonP2.Text = "Pfahlmaterial"
    End Sub
    ''' <summary>
    ''' Writes the German captions of the axial soil tab and gives each moved label its German
    ''' Location. The German x offsets are 21, 113, 115, 43, 9 and 90, against 12, 92, 134, 47, 65
    ''' and 140 in English.
    ''' </summary>
    Public Sub DeutschSpracheAxialBodenkennwerteIn1(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelABT1.Text = "Axiale Pfahltragfähigkeit:"
        EingabeForm.LabelABT5.Location = New Point(21, 96)
        EingabeForm.LabelABT5.Text = "Rauigkeit:"
        EingabeForm.LabelABT6.Text = "Grenzmantelreibung:"
        EingabeForm.LabelABT7.Text = "Spitzenwiderstand:"
        EingabeForm.LabelABV1.Text = "Axiale Verschiebung:"
        EingabeForm.LabelABV2.Text = "API (Verhalten):"
        EingabeForm.LabelABV3.Font = New Font(My.Application.Fonts.Families(0), 11, FontStyle.Regular)
        EingabeForm.LabelABV3.Text = "API t" & Chr(207) & Chr(225) & Chr(209) & " :"
        EingabeForm.CheckBoxABV1.Font = New Font(My.Application.Fonts.Families(0), 11, FontStyle.Regular)
        EingabeForm.CheckBoxABV1.Text = "F" & Chr(221) & Chr(219) & Chr(211) & " in Q-z - Kurven"
        EingabeForm.LabelAB1.Text = "Einstellungen:"
        EingabeForm.CheckBoxAB1.Text = "Pfahlgewicht"
        EingabeForm.CheckBoxAB2.Text = "Bodengewicht"
        EingabeForm.LabelAK1.Text = "Kolk (API RP 2A):"
        EingabeForm.LabelAK2.Text = "Globaler Kolk:"
        EingabeForm.LabelAK3.Text = "Lokaler Kolk:"
        EingabeForm.LabelAK6.Text = "Grenztiefe:"
        EingabeForm.LabelAK7.Text = "[m] ab"
        EingabeForm.RadioButtonAK1.Text = "globalem Kolkniveau"
        EingabeForm.RadioButtonAK2.Text = "lokalem Kolkniveau"
        EingabeForm.LabelAS1.Text = "Spitzenwiderstand (GL COWT 2012):"
        EingabeForm.CheckBoxAS1.Text = "Spitzendruckabminderung-Oben"
        EingabeForm.CheckBoxAS2.Text = "Spitzendruckabminderung-Unten"
        EingabeForm.LabelAT1.Text = "Teilsicherheitsbeiwerte (GEO-2):"
        EingabeForm.LabelAT2.Location = New Point(113, 40)
        EingabeForm.LabelAT2.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelAT2.Text = "Druckpfahlwiderstand (" & "" & ChrW(947) & Chr(211) & "" & "):"
        EingabeForm.LabelAT3.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelAT3.Text = "Zugpfahlwiderstand (" & "" & ChrW(947) & Chr(209) & Chr(219) & Chr(211) & "" & "):"
        EingabeForm.LabelAT12.Text = "Standardwerte: BS-P"
        EingabeForm.LabelAT4.Location = New Point(115, 105)
        EingabeForm.LabelAT4.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelAT4.Text = "Ständige Einwirkung (" & "" & ChrW(947) & Chr(222) & "" & "):"
        EingabeForm.LabelAT5.Location = New Point(43, 135)
        EingabeForm.LabelAT5.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelAT5.Text = "Günstige ständige Einwirkung (" & "" & ChrW(947) & Chr(222) & Chr(219) & Chr(221) & Chr(201) & Chr(224) & "" & "):"
        EingabeForm.LabelAT6.Location = New Point(9, 165)
        EingabeForm.LabelAT6.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelAT6.Text = "Ungünstige veränderliche Einwirkung (" & "" & ChrW(947) & Chr(206) & "" & "):"

        EingabeForm.CheckBoxAT01.Location = New Point(90, 200)
        EingabeForm.CheckBoxAT01.Text = "Bodengewicht (Einwirkung):     "
    End Sub
    ''' <summary>
    ''' The German path empties PanelAB4 and then calls AxialBodenInitialisierungKomponente2,
    ''' instead of adding the labels one by one as the English sub does.
    ''' </summary>
    Public Sub DeutschSpracheAxialBodenkennwerteIn2(ByVal EingabeForm As ProjektMaske)
        ' The clear comes before the initialisation call, so the labels the English pass added are
        ' disposed before the routine runs.
        SauberControls(EingabeForm.PanelAB4)

        Call AxialBodenInitialisierungKomponente2(EingabeForm)
    End Sub
    ''' <summary>
    ''' Writes the German captions of the lateral soil tab and the German Location of each label
    ''' that the English sub also moves.
    ''' </summary>
    Public Sub DeutschSpracheLateralBodenkennwerteIn1(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelLB1.Text = "Zusätzliche Information:"
        EingabeForm.LabelLB2.Text = "Balkenmodell:"
        EingabeForm.LabelLB3.Location = New Point(28, 79)
        EingabeForm.LabelLB3.Text = "Belastungsart:"
        EingabeForm.LabelLB4.Location = New Point(277, 47)
        EingabeForm.LabelLB4.Text = "Geschichteter Boden:"
        EingabeForm.LabelLT1.Text = "Teilsicherheitsbeiwerte (GEO-2):"
        EingabeForm.LabelLT2.Location = New Point(159, 40)
        EingabeForm.LabelLT2.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelLT2.Text = "Erdwiderstand (" & "" & ChrW(947) & Chr(237) & "" & "):"
        EingabeForm.LabelLT8.Text = "Standardwerte: BS-P"
        EingabeForm.LabelLT3.Location = New Point(121, 105)
        EingabeForm.LabelLT3.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelLT3.Text = "Ständige Einwirkung (" & "" & ChrW(947) & Chr(222) & "" & "):"
        EingabeForm.LabelLT4.Location = New Point(14, 135)
        EingabeForm.LabelLT4.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
        EingabeForm.LabelLT4.Text = "Ungünstige veränderliche Einwirkung (" & "" & ChrW(947) & Chr(206) & "" & "):"
        EingabeForm.LabelLG1.Text = "Last-Verschiebungslinie / Steifigkeitsmatrix (Single):"
        EingabeForm.LabelLG2.Location = New Point(38, 36)
        EingabeForm.LabelLG2.Text = "Anfangskraft:"
        EingabeForm.LabelLG3.Text = "Inkrement:"
        EingabeForm.LabelLG6.Location = New Point(344, 35)
        EingabeForm.LabelLG6.Text = "Hebelarm:"
        EingabeForm.LabelLK1.Text = "Kolk (API RP 2A):"
        EingabeForm.LabelLK2.Text = "Globaler Kolk:"
        EingabeForm.LabelLK3.Text = "Lokaler Kolk:"
        EingabeForm.LabelLK6.Text = "Grenztiefe:"
        EingabeForm.LabelLK7.Text = "[m] ab"
        EingabeForm.RadioButtonLK1.Text = "globalem Kolkniveau"
        EingabeForm.RadioButtonLK2.Text = "lokalem Kolkniveau"
        EingabeForm.LabelLSF41.Text = "Steifigkeitsmatrix (Feld):"
        EingabeForm.LabelLSF42.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        EingabeForm.LabelLSF42.Text = "H" & Chr(208) & Chr(211) & Chr(193) & Chr(207) & Chr(211) & ":"
        EingabeForm.LabelLSF43.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        EingabeForm.LabelLSF43.Text = "M" & Chr(208) & Chr(211) & Chr(193) & Chr(207) & Chr(211) & ":"
        EingabeForm.LabelLSF44.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        ' Unlike the English sub, the German captions of LabelLSF44 and LabelLSF45 add Chr(225)
        ' after the third code.
        EingabeForm.LabelLSF44.Text = "H" & Chr(231) & Chr(201) & Chr(226) & Chr(225) & ":"
        EingabeForm.LabelLSF45.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        EingabeForm.LabelLSF45.Text = "M" & Chr(231) & Chr(201) & Chr(226) & Chr(225) & ":"
        EingabeForm.LabelLSF46.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        EingabeForm.LabelLSF46.Text = "Anzahl:"
        EingabeForm.LabelLSF47.Font = New Font(My.Application.Fonts.Families(0), 11.25, FontStyle.Regular)
        EingabeForm.LabelLSF47.Text = "Anzahl:"
    End Sub
    ''' <summary>
    ''' Empties PanelLB5 and then leaves its contents to LateralBodenInitialisierungKomponente2, in
    ''' the same way as the German axial sub.
    ''' </summary>
    Public Sub DeutschSpracheLateralBodenkennwerteIn2(ByVal EingabeForm As ProjektMaske)
        SauberControls(EingabeForm.PanelLB5)

        Call LateralBodenInitialisierungKomponente2(EingabeForm)
    End Sub
    ''' <summary>
    ''' Sets the German fixed labels of the load tab, empties PanelL2 and calls
    ''' LastInitialisierungKomponente2 to fill it again.
    ''' </summary>
    Public Sub DeutschSpracheBelastung(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelL1.Text = "Axiale Belastung:"
        EingabeForm.LabelL2.Text = "Laterale Belastung:"
        EingabeForm.LabelL3.Text = "Kopfeinspannung:"
        SauberControls(EingabeForm.PanelL2)
        Call LastInitialisierungKomponente2(EingabeForm)
    End Sub
    ''' <summary>
    ''' Sets the German fixed labels of the limit-state load tab, empties PanelG4 and then calls
    ''' GrenzzustandLastInitialisierungKomponente2.
    ''' </summary>
    Public Sub DeutschSpracheLastGEO(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelG1.Text = "Axiale Belastung:"
        EingabeForm.LabelG2.Text = "Laterale Belastung:"
        SauberControls(EingabeForm.PanelG4)
        Call GrenzzustandLastInitialisierungKomponente2(EingabeForm)
    End Sub
    ''' <summary>
    ''' Sets the German fixed labels of the displacement tab, empties PanelV2 and then calls
    ''' VerformungInitialisierungKomponente2.
    ''' </summary>
    Public Sub DeutschSpracheVerschiebung(ByVal EingabeForm As ProjektMaske)
        EingabeForm.LabelV1.Text = "Axiale Verschiebung:"
        EingabeForm.LabelV2.Text = "Laterale Verschiebung:"
        SauberControls(EingabeForm.PanelV2)
        Call VerformungInitialisierungKomponente2(EingabeForm)
    End Sub
    ''' <summary>
    ''' Writes the German captions of the cyclic axial tab for the same controls as the English sub.
    ''' Here neither Achmus caption contains a line break.
    ''' </summary>
    Public Sub DeutschSpracheZyklischAxialBelastungIn(ByVal EingabeForm As ProjektMaske)
        '----- Druckpfahl -----
        EingabeForm.LabelZAD0.Text = "Zyklische Lastamplitude F´zyk [kN]"
        'Zusätzliche Information :
        EingabeForm.LabelZAD1.Text = "Zusätzliche Information:"
        EingabeForm.LabelZAD2.Text = "Auswahl des Methods"
        EingabeForm.RadioButtonZAD1.Text = "EA-Pfähle (2012)"
        EingabeForm.RadioButtonZLA2.Text = "Schadensakkumulation"
        EingabeForm.LabelZAD3.Text = "Teilsicherheitsbeiwerte (Grenzzustand GEO-2):"
        EingabeForm.LabelZAD4.Text = "Modellfaktor (zyklisch):"
        EingabeForm.CheckBoxZLA1.Text = "Asymmetrische Druckwechsellast (Achmus)"
        '----- Zugpfahl -----
        EingabeForm.LabelZAZ0.Text = "Zyklische Lastamplitude F´zyk [kN]"
        EingabeForm.LabelZAZ1.Text = "Zusätzliche Information:"
        EingabeForm.LabelZAZ2.Text = "Auswahl des Methods"
        EingabeForm.RadioButtonZAZ1.Text = "EA-Pfähle (2012)"
        EingabeForm.RadioButtonZAZ2.Text = "Schadensakkumulation"
        EingabeForm.LabelZAZ3.Text = "Teilsicherheitsbeiwerte (Grenzzustand GEO-2):"
        EingabeForm.LabelZAZ4.Text = "Modellfaktor (zyklisch):"
        EingabeForm.CheckBoxZAZ1.Text = "Asymmetrische Zugwechsellast (Achmus)"
    End Sub
    ''' <summary>
    ''' Removes and disposes every child control of Panel. Panel itself is never reassigned, so
    ''' passing it ByRef has no effect on the caller's reference.
    ''' </summary>
    Public Sub SauberControls(ByRef Panel As Control)
        'Alle Steuerelemente entfernen
        While Panel.Controls.Count > 0
            For Each ctrl As Control In Panel.Controls
                ' Each control is taken out of the panel before it is disposed, so the panel's
                ' collection no longer holds a control that has already been disposed.
                Panel.Controls.Remove(ctrl)
                ctrl.Dispose()
            Next
        End While

    End Sub
    ''' <summary>
    ''' Switches the form to English. It updates the menu check marks and the two language indicator
    ''' labels, records the choice, and then rewrites all captions.
    ''' </summary>
    Public Sub EnglischSprache(ByVal EingabeForm As ProjektMaske)
        ' Exactly one of the two language menu items is left checked. The German switcher sets the
        ' reverse pair of values.
        EingabeForm.EnglischMenuItem.Checked = True
        EingabeForm.DeutschMenuItem.Checked = False
        ' The active language is shown in red and the other one in black. The indicator texts are
        ' also in English here, so they read "English" and "German".
        EingabeForm.LabelEn.ForeColor = Color.Red
        EingabeForm.LabelDe.ForeColor = Color.Black
        EingabeForm.LabelEn.Text = "English"
        EingabeForm.LabelDe.Text = "German"
        ' False marks English and True marks German in this flag. The flag is written before the
        ' caption pass, so any code run during that pass that reads it already sees the new value.
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = False
        'Sprache Ändern
        Call EnglischSpracheIn(EingabeForm)
    End Sub
    ''' <summary>
    ''' Switches the form to German. It mirrors EnglischSprache step for step, with the check marks,
    ''' colours and flag reversed.
    ''' </summary>
    Public Sub DeutschSprache(ByVal EingabeForm As ProjektMaske)
        EingabeForm.EnglischMenuItem.Checked = False
        EingabeForm.DeutschMenuItem.Checked = True
        EingabeForm.LabelDe.ForeColor = Color.Red
        EingabeForm.LabelEn.ForeColor = Color.Black
        ' The indicator texts use German words here, "Englisch" and "Deutsch", so their text
        ' changes along with their colour.
        EingabeForm.LabelEn.Text = "Englisch"
        EingabeForm.LabelDe.Text = "Deutsch"
        ' True records German before DeutschSpracheIn runs, so the initialisation routines it
        ' calls run with the flag already switched.
        PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True
        'Sprache Ändern
        Call DeutschSpracheIn(EingabeForm)
    End Sub
End Module
