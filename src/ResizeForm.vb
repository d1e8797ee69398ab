''' <summary>
''' Lays out the controls of a ProjektMaske form for its current size. getResize computes every
''' Location and Size from EingabeForm.Width and Height, and two label positions from the size of
''' MenuStrip1. Each expression subtracts a fixed margin from a form dimension and scales the rest
''' by a listed value over a base. For a form of 1200 by 835, many margins and bases cancel, so the
''' listed values are the pixel positions there. Work runs tab page by tab page, input pages first
''' and result tab controls after, and each group ends with a Refresh so its moved children are
''' repainted at once. Nothing is stored between calls, so the same form and menu strip size always
''' give the same bounds, and the routine can simply run again after every size change.
''' </summary>
Module ResizeForm

    ''' <summary>
    ''' Reads only the form's Width and Height and MenuStrip1's size, and writes Location, Size and
    ''' one Multiline flag; the ByRef parameter itself is never reassigned. Every control named here
    ''' must already exist, otherwise the first missing one throws a NullReferenceException and the
    ''' controls after it keep their old bounds. The / operator yields a Double, and passing it to
    ''' the Integer parameters of Point and Size rounds it to the nearest pixel (ties to even), so
    ''' each coordinate is rounded on its own.
    ''' </summary>
    Public Sub getResize(ByRef EingabeForm As ProjektMaske)

#Region "ProjektMaske.vb"

        ' The main tab control leaves 20 pixels of width and 115 of height outside it and scales
        ' the rest. At 1200 by 835 it is (1180*1184)/1180 = 1184 by (720*705)/720 = 705. At 1400
        ' by 1000 it becomes 1380*1184/1180 ≈ 1385 by 885*705/720 ≈ 867.
        EingabeForm.TabControlProjekt.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1184) / (1180), ((EingabeForm.Height - 115) * 705) / (720))
        ' The x value uses the full width with no margin, giving 1200*4/1200 = 4 at width 1200.
        ' The y value follows the bottom edge, (835-65)*768/770 = 768 at height 835.
        EingabeForm.ProgressBar1.Location = New System.Drawing.Point(((EingabeForm.Width) * 4) / (1200), ((EingabeForm.Height - 65) * 768) / (770))
        ' Both language labels are measured from MenuStrip1 rather than the form, so they track
        ' whatever size the strip already has when this runs. With a 1184-pixel strip this label
        ' sits at (1084*1050)/1084 = 1050. Its y is 4/25 of the strip height, which is 4 for a
        ' 25-pixel strip.
        EingabeForm.LabelDe.Location = New System.Drawing.Point(((EingabeForm.MenuStrip1.Width - 100) * 1050) / (1084), ((EingabeForm.MenuStrip1.Height) * 4) / (25))
        ' Shares LabelDe's y formula, but its x keeps a margin of 50 instead of 100. With a
        ' 1184-pixel strip it lands at 1134*1118/1134 = 1118, which is 68 pixels right of LabelDe.
        EingabeForm.LabelEn.Location = New System.Drawing.Point(((EingabeForm.MenuStrip1.Width - 50) * 1118) / (1134), ((EingabeForm.MenuStrip1.Height) * 4) / (25))
        ' Follows the lower right corner of the form: at 1200 by 835 the values are 950*930/950 =
        ' 930 and 785*770/785 = 770.
        EingabeForm.LabelIntSeite.Location = New System.Drawing.Size(((EingabeForm.Width - 250) * 930) / (950), ((EingabeForm.Height - 50) * 770) / (785))
#End Region

#Region "INPUT1: Einbauort"

        ' The five single-line boxes share one width formula. The 450 pixels taken off the form
        ' width stay fixed and the rest is scaled by 250/750, e.g. 250 at width 1200 and
        ' 950*250/750 ≈ 317 at width 1400. Their height stays 20. Below a form width of 450 the
        ' computed width turns negative.
        EingabeForm.TextBoxP1.Size = New System.Drawing.Size(((EingabeForm.Width - 450) * 250) / (750), 20)
        EingabeForm.TextBoxP2.Size = New System.Drawing.Size(((EingabeForm.Width - 450) * 250) / (750), 20)
        EingabeForm.TextBoxP3.Size = New System.Drawing.Size(((EingabeForm.Width - 450) * 250) / (750), 20)
        EingabeForm.TextBoxP4.Size = New System.Drawing.Size(((EingabeForm.Width - 450) * 250) / (750), 20)
        EingabeForm.TextBoxP5.Size = New System.Drawing.Size(((EingabeForm.Width - 450) * 250) / (750), 20)
        ' Unlike P1 to P5, this box also grows vertically: (835-375)*363/510 ≈ 327 pixels at
        ' height 835, and (1000-375)*363/510 ≈ 445 at height 1000.
        EingabeForm.TextBoxP6.Size = New System.Drawing.Size(((EingabeForm.Width - 450) * 250) / (750), ((EingabeForm.Height - 375) * 363) / (510))
        ' A single-line TextBox in Windows Forms sizes its height to its font, so only a multiline
        ' box can show the scaled height from the line above; the flag is set again on every call.
        EingabeForm.TextBoxP6.Multiline = True

        ' PanelP1, PanelP2 and PanelP3 tile the first input page: P1 at top left, P2 to its right
        ' and P3 across the bottom. At 1200 by 835, P1 spans x 0 to 390 and y 0 to 519, P2 spans x
        ' 395 to 1176, and P3 spans y 524 to 675. The 5-pixel gaps scale with the panels because
        ' all three use the same bases.
        EingabeForm.PanelP1.Location = New System.Drawing.Point(0, 0)

        EingabeForm.PanelP1.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 390) / (1180), ((EingabeForm.Height - 115) * 519) / (720))
        ' The check box and label columns use a vertical base of 770, while the panels use 720. At
        ' height 835 each row therefore sits at 720/770 of its listed value: 40 becomes ≈37, 77
        ' becomes 72 and 225 becomes ≈210. Rows step by 37 listed units, which keeps the spacing
        ' proportional at any height.
        EingabeForm.CheckBoxAP1.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 10) / (1180), ((EingabeForm.Height - 115) * 40) / (770))
        EingabeForm.CheckBoxAP2.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 10) / (1180), ((EingabeForm.Height - 115) * 77) / (770))
        EingabeForm.CheckBoxAP3.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 10) / (1180), ((EingabeForm.Height - 115) * 114) / (770))
        EingabeForm.CheckBoxAP4.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 10) / (1180), ((EingabeForm.Height - 115) * 151) / (770))
        EingabeForm.CheckBoxAP5.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 10) / (1180), ((EingabeForm.Height - 115) * 188) / (770))
        EingabeForm.CheckBoxAP6.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 10) / (1180), ((EingabeForm.Height - 115) * 225) / (770))
        ' Each column heading shares its column's x value and sits at listed y 6, above the first
        ' row at 40.
        EingabeForm.LabelAP1.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 10) / (1180), ((EingabeForm.Height - 115) * 6) / (770))
        ' The second column holds eight check boxes at listed x 272, reaching down to row 299. Its
        ' heading and the large text box further down align on the same x.
        EingabeForm.CheckBoxLP1.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 272) / (1180), ((EingabeForm.Height - 115) * 40) / (770))
        EingabeForm.CheckBoxLP2.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 272) / (1180), ((EingabeForm.Height - 115) * 77) / (770))
        EingabeForm.CheckBoxLP3.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 272) / (1180), ((EingabeForm.Height - 115) * 114) / (770))
        EingabeForm.CheckBoxLP4.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 272) / (1180), ((EingabeForm.Height - 115) * 151) / (770))
        EingabeForm.CheckBoxLP5.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 272) / (1180), ((EingabeForm.Height - 115) * 188) / (770))
        EingabeForm.CheckBoxLP6.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 272) / (1180), ((EingabeForm.Height - 115) * 225) / (770))
        EingabeForm.CheckBoxLP7.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 272) / (1180), ((EingabeForm.Height - 115) * 262) / (770))
        EingabeForm.CheckBoxLP8.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 272) / (1180), ((EingabeForm.Height - 115) * 299) / (770))
        EingabeForm.LabelLP1.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 272) / (1180), ((EingabeForm.Height - 115) * 6) / (770))
        ' The third column at listed x 557 holds only two check boxes. The labels below them start
        ' 17 units further right, at 574, and a fourth label column sits at 749.
        EingabeForm.CheckBoxALP1.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 557) / (1180), ((EingabeForm.Height - 115) * 40) / (770))
        EingabeForm.CheckBoxALP2.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 557) / (1180), ((EingabeForm.Height - 115) * 77) / (770))
        EingabeForm.LabelALP1.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 557) / (1180), ((EingabeForm.Height - 115) * 6) / (770))
        EingabeForm.LabelALP2.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 574) / (1180), ((EingabeForm.Height - 115) * 114) / (770))
        EingabeForm.LabelALP3.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 574) / (1180), ((EingabeForm.Height - 115) * 151) / (770))
        EingabeForm.LabelALP4.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 574) / (1180), ((EingabeForm.Height - 115) * 188) / (770))
        EingabeForm.LabelALP6.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 749) / (1180), ((EingabeForm.Height - 115) * 77) / (770))
        EingabeForm.LabelALP7.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 749) / (1180), ((EingabeForm.Height - 115) * 114) / (770))
        EingabeForm.LabelALP8.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 749) / (1180), ((EingabeForm.Height - 115) * 151) / (770))
        EingabeForm.LabelALP9.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 749) / (1180), ((EingabeForm.Height - 115) * 188) / (770))
        ' These text boxes at x 687 sit between the label columns at 574 and 749 and use the same
        ' row values, 77 to 188, as those labels.
        EingabeForm.TextBoxALP1.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 687) / (1180), ((EingabeForm.Height - 115) * 77) / (770))
        EingabeForm.TextBoxALP2.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 687) / (1180), ((EingabeForm.Height - 115) * 114) / (770))
        EingabeForm.TextBoxALP3.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 687) / (1180), ((EingabeForm.Height - 115) * 151) / (770))
        EingabeForm.TextBoxALP4.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 687) / (1180), ((EingabeForm.Height - 115) * 188) / (770))
        ' Placed in the second column at listed y 342, below the last check box row at 299. It is
        ' the only control in this group whose size also scales: 498 by 205 listed units, which is
        ' 498 by ≈192 pixels at 1200 by 835 because of the 770 base.
        EingabeForm.TextBoxALP6.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 272) / (1180), ((EingabeForm.Height - 115) * 342) / (770))
        EingabeForm.TextBoxALP6.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 498) / (1180), ((EingabeForm.Height - 115) * 205) / (770))


        ' PanelP2 starts 5 units right of PanelP1's edge at 390 and is 781 wide, so the upper pair
        ' ends at 1176 of the 1180 base.
        EingabeForm.PanelP2.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 395) / (1180), 0)
        EingabeForm.PanelP2.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 781) / (1180), ((EingabeForm.Height - 115) * 519) / (720))
        ' PanelP3 starts 5 units below the 519-high upper panels and is 151 tall, ending at 675 of
        ' the 720 base. At height 1000 that is y ≈ 644 and a height of ≈ 186.
        EingabeForm.PanelP3.Location = New System.Drawing.Point(0, ((EingabeForm.Height - 115) * 524) / (720))
        EingabeForm.PanelP3.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1176) / (1180), ((EingabeForm.Height - 115) * 151) / (720))
        ' The two radio buttons stand at listed x 3 and 805. This puts the second one just right
        ' of the 804-wide left grid below it.
        EingabeForm.RadioButtonP1.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 3) / (1180), ((EingabeForm.Height - 115) * 3) / (720))
        EingabeForm.RadioButtonP2.Location = New System.Drawing.Point(((EingabeForm.Width - 20) * 805) / (1180), ((EingabeForm.Height - 115) * 3) / (720))
        ' The two grids use a base of width minus 23 over 1177 and height minus 120, not the panel
        ' bases. At 1200 by 835, DataGridView1 is 804 by (715*124)/720 ≈ 123 pixels.
        EingabeForm.DataGridView1.Location = New Point(0, ((EingabeForm.Height - 115) * 25) / (720))
        EingabeForm.DataGridView1.Size = New Point(((EingabeForm.Width - 23) * 804) / (1177), ((EingabeForm.Height - 120) * 124) / (720))
        ' DataGridView2's x repeats DataGridView1's width expression exactly, so the right grid
        ' starts at the left grid's right edge at every size, with no gap or overlap from
        ' rounding. Its y uses a base of 715 instead of 720, which gives exactly 25 at height 835.
        EingabeForm.DataGridView2.Location = New Point(((EingabeForm.Width - 23) * 804) / (1177), ((EingabeForm.Height - 120) * 25) / (715))
        EingabeForm.DataGridView2.Size = New Point(((EingabeForm.Width - 23) * 370) / (1177), ((EingabeForm.Height - 120) * 124) / (720))

        ' Refresh invalidates the page and repaints it and its child controls immediately, so the
        ' moved controls are drawn in their new places before the next group is handled.
        EingabeForm.TabPageINPUT1.Refresh()

#End Region

#Region "INPUT2: Querschnitt"

        ' The second input page stacks a full-width grid over two columns of panels. At 1200 by
        ' 835 the grid covers y 0 to 350. The left column holds PanelAB1 (355 to 564) and PanelAB2
        ' (569 to 674), both 610 wide; the right column starts at x 614, 4 units past them.
        EingabeForm.DataGridView3.Location = New Point(0, 0)
        EingabeForm.DataGridView3.Size = New Point(((EingabeForm.Width - 20) * 1176) / (1180), ((EingabeForm.Height - 115) * 350) / (720))
        EingabeForm.PanelAB1.Location = New Point(0, ((EingabeForm.Height - 115) * 355) / (720))
        EingabeForm.PanelAB1.Size = New Point(((EingabeForm.Width - 20) * 610) / (1180), ((EingabeForm.Height - 115) * 209) / (720))
        EingabeForm.PanelAB2.Location = New Point(0, ((EingabeForm.Height - 115) * 569) / (720))
        EingabeForm.PanelAB2.Size = New Point(((EingabeForm.Width - 20) * 610) / (1180), ((EingabeForm.Height - 115) * 105) / (720))
        ' In the right column, PanelAB3 spans y 355 to 445 and PanelAB4 spans 450 to 675. Both are
        ' 561 wide from x 614, ending at 1175 of the 1180 base.
        EingabeForm.PanelAB3.Location = New Point(((EingabeForm.Width - 20) * 614) / (1180), ((EingabeForm.Height - 115) * 355) / (720))
        EingabeForm.PanelAB3.Size = New Point(((EingabeForm.Width - 20) * 561) / (1180), ((EingabeForm.Height - 115) * 90) / (720))
        EingabeForm.PanelAB4.Location = New Point(((EingabeForm.Width - 20) * 614) / (1180), ((EingabeForm.Height - 115) * 450) / (720))
        EingabeForm.PanelAB4.Size = New Point(((EingabeForm.Width - 20) * 561) / (1180), ((EingabeForm.Height - 115) * 225) / (720))

        EingabeForm.TabPageINPUT2.Refresh()

#End Region

#Region "INPUT3: Lastfall"

        ' The third input page repeats the grid-over-panels pattern with three left panels:
        ' PanelLB1 (355 to 460), PanelLB2 (465 to 564) and PanelLB3 (569 to 674), each 5 units
        ' apart.
        EingabeForm.DataGridView4.Location = New Point(0, 0)
        EingabeForm.DataGridView4.Size = New Point(((EingabeForm.Width - 20) * 1176) / (1180), ((EingabeForm.Height - 115) * 350) / (720))
        EingabeForm.PanelLB1.Location = New Point(0, ((EingabeForm.Height - 115) * 355) / (720))
        EingabeForm.PanelLB1.Size = New Point(((EingabeForm.Width - 20) * 610) / (1180), ((EingabeForm.Height - 115) * 105) / (720))
        EingabeForm.PanelLB2.Location = New Point(0, ((EingabeForm.Height - 115) * 465) / (720))
        EingabeForm.PanelLB2.Size = New Point(((EingabeForm.Width - 20) * 610) / (1180), ((EingabeForm.Height - 115) * 99) / (720))
        EingabeForm.PanelLB3.Location = New Point(0, ((EingabeForm.Height - 115) * 569) / (720))
        EingabeForm.PanelLB3.Size = New Point(((EingabeForm.Width - 20) * 610) / (1180), ((EingabeForm.Height - 115) * 105) / (720))
        ' PanelLB4 shares PanelLB1's height band, 355 to 460. PanelLB5 runs from 465 to 674,
        ' covering the band of PanelLB2 and PanelLB3 together, including their gap.
        EingabeForm.PanelLB4.Location = New Point(((EingabeForm.Width - 20) * 614) / (1180), ((EingabeForm.Height - 115) * 355) / (720))
        EingabeForm.PanelLB4.Size = New Point(((EingabeForm.Width - 20) * 561) / (1180), ((EingabeForm.Height - 115) * 105) / (720))
        EingabeForm.PanelLB5.Location = New Point(((EingabeForm.Width - 20) * 614) / (1180), ((EingabeForm.Height - 115) * 465) / (720))
        EingabeForm.PanelLB5.Size = New Point(((EingabeForm.Width - 20) * 561) / (1180), ((EingabeForm.Height - 115) * 209) / (720))
        ' PanelL1 and PanelL2 split the full width at listed y 220 and 223, so at height 835 they
        ' are 220 and 452 tall and end at 675. PanelV1 and PanelV2 on the next page use the same
        ' numbers.
        EingabeForm.PanelL1.Location = New Point(0, 0)
        EingabeForm.PanelL1.Size = New Point(((EingabeForm.Width - 20) * 1176) / (1180), ((EingabeForm.Height - 115) * 220) / (720))
        ' Multiplying the width term by 0 keeps x at 0 for every form size while keeping the
        ' pattern of the other lines.
        EingabeForm.PanelL2.Location = New Point(((EingabeForm.Width - 20) * 0) / (1180), ((EingabeForm.Height - 115) * 223) / (720))
        EingabeForm.PanelL2.Size = New Point(((EingabeForm.Width - 20) * 1176) / (1180), ((EingabeForm.Height - 115) * 452) / (720))

        EingabeForm.TabPageINPUT3.Refresh()

#End Region

#Region "INPUT4: Boden"

        ' The fourth page uses a base of width minus 30 over 1170. Labels use height minus 120
        ' over 715, and grids and pictures use height minus 125 over 710; all of these cancel at
        ' 1200 by 835. Across the width, the order is DataGridView5 (0 to 150), PictureBoxL1 (285
        ' to 410), DataGridView6 (550 to 800), PictureBoxL2 (900 to 1042), and the LabelL3 block
        ' from 1045.
        EingabeForm.LabelL1.Location = New Point(((EingabeForm.Width - 30) * 3) / (1170), ((EingabeForm.Height - 120) * 3) / (715))
        EingabeForm.LabelL2.Location = New Point(((EingabeForm.Width - 30) * 550) / (1170), ((EingabeForm.Height - 120) * 3) / (715))
        ' LabelL3, TextBoxL1 and LabelL4 form a small block right of PictureBoxL2, at listed y 25,
        ' 53 and 57. The box at x 1048 and the label at 1101 sit on nearly the same row.
        EingabeForm.LabelL3.Location = New Point(((EingabeForm.Width - 30) * 1045) / (1170), ((EingabeForm.Height - 120) * 25) / (715))
        EingabeForm.TextBoxL1.Location = New Point(((EingabeForm.Width - 30) * 1048) / (1170), ((EingabeForm.Height - 120) * 53) / (715))
        EingabeForm.LabelL4.Location = New Point(((EingabeForm.Width - 30) * 1101) / (1170), ((EingabeForm.Height - 120) * 57) / (715))
        ' Both grids start 25 units down, below the headings at y 3, and are 193 tall. They end at
        ' 218, the same bottom as the pictures, which start at 0 and are 218 tall.
        EingabeForm.DataGridView5.Location = New Point(((EingabeForm.Width - 30) * 0) / (1170), ((EingabeForm.Height - 125) * 25) / (710))
        EingabeForm.DataGridView5.Size = New Point(((EingabeForm.Width - 30) * 150) / (1170), ((EingabeForm.Height - 125) * 193) / (710))
        EingabeForm.DataGridView6.Location = New Point(((EingabeForm.Width - 30) * 550) / (1170), ((EingabeForm.Height - 125) * 25) / (710))
        EingabeForm.DataGridView6.Size = New Point(((EingabeForm.Width - 30) * 250) / (1170), ((EingabeForm.Height - 125) * 193) / (710))
        EingabeForm.PictureBoxL1.Location = New Point(((EingabeForm.Width - 30) * 285) / (1170), ((EingabeForm.Height - 125) * 0) / (710))
        EingabeForm.PictureBoxL1.Size = New Point(((EingabeForm.Width - 30) * 125) / (1170), ((EingabeForm.Height - 125) * 218) / (710))
        EingabeForm.PictureBoxL2.Location = New Point(((EingabeForm.Width - 30) * 900) / (1170), ((EingabeForm.Height - 125) * 0) / (710))
        EingabeForm.PictureBoxL2.Size = New Point(((EingabeForm.Width - 30) * 142) / (1170), ((EingabeForm.Height - 125) * 218) / (710))
        ' PanelV1 and PanelV2 use the 20/1180 and 115/720 bases of the first pages rather than the
        ' 30/1170 base above. (W-20)/1180 equals (W-30)/1170 only at W = 1200, so at width 1400
        ' the two scale by 1.1695 and 1.1709.
        EingabeForm.PanelV1.Location = New Point(0, 0)
        EingabeForm.PanelV1.Size = New Point(((EingabeForm.Width - 20) * 1176) / (1180), ((EingabeForm.Height - 115) * 220) / (720))
        EingabeForm.PanelV2.Location = New Point(((EingabeForm.Width - 20) * 0) / (1180), ((EingabeForm.Height - 115) * 223) / (720))
        EingabeForm.PanelV2.Size = New Point(((EingabeForm.Width - 20) * 1176) / (1180), ((EingabeForm.Height - 115) * 452) / (720))


        EingabeForm.TabPageINPUT4.Refresh()

#End Region

#Region "INPUT5: Qualitätssicherung"

        ' The fifth page mirrors the fourth. Headings sit at listed x 3 and 550, the two grids
        ' start 27 units down and are 208 tall (ending at 235), and the two pictures at x 285 and
        ' 900 are 218 tall.
        EingabeForm.LabelG1.Location = New Point(((EingabeForm.Width - 30) * 3) / (1170), ((EingabeForm.Height - 120) * 3) / (715))
        EingabeForm.LabelG2.Location = New Point(((EingabeForm.Width - 30) * 550) / (1170), ((EingabeForm.Height - 120) * 3) / (715))
        EingabeForm.DataGridView7.Location = New Point(((EingabeForm.Width - 30) * 0) / (1170), ((EingabeForm.Height - 125) * 27) / (710))
        EingabeForm.DataGridView7.Size = New Point(((EingabeForm.Width - 30) * 200) / (1170), ((EingabeForm.Height - 125) * 208) / (710))
        EingabeForm.DataGridView8.Location = New Point(((EingabeForm.Width - 30) * 550) / (1170), ((EingabeForm.Height - 125) * 27) / (710))
        EingabeForm.DataGridView8.Size = New Point(((EingabeForm.Width - 30) * 350) / (1170), ((EingabeForm.Height - 125) * 208) / (710))
        EingabeForm.PictureBoxG1.Location = New Point(((EingabeForm.Width - 30) * 285) / (1170), ((EingabeForm.Height - 125) * 0) / (710))
        EingabeForm.PictureBoxG1.Size = New Point(((EingabeForm.Width - 30) * 125) / (1170), ((EingabeForm.Height - 125) * 218) / (710))
        EingabeForm.PictureBoxG2.Location = New Point(((EingabeForm.Width - 30) * 900) / (1170), ((EingabeForm.Height - 125) * 0) / (710))
        EingabeForm.PictureBoxG2.Size = New Point(((EingabeForm.Width - 30) * 142) / (1170), ((EingabeForm.Height - 125) * 218) / (710))
        EingabeForm.PanelG1.Location = New Point(0, 0)
        ' PanelG1 to PanelG4 use the 30/1170 base. PanelG1's 1176 over 1170 makes it slightly
        ' wider than the form width minus 30, i.e. 1176 at width 1200. Below it, PanelG2 (x 0 to
        ' 545) and PanelG3 (550 to 1176) share y 242 to 495, and PanelG4 spans 500 to 675.
        EingabeForm.PanelG1.Size = New Point(((EingabeForm.Width - 30) * 1176) / (1170), ((EingabeForm.Height - 125) * 237) / (710))
        EingabeForm.PanelG2.Location = New Point(0, ((EingabeForm.Height - 125) * 242) / (710))
        EingabeForm.PanelG2.Size = New Point(((EingabeForm.Width - 30) * 545) / (1170), ((EingabeForm.Height - 125) * 253) / (710))
        EingabeForm.PanelG3.Location = New Point(((EingabeForm.Width - 30) * 550) / (1170), ((EingabeForm.Height - 125) * 242) / (710))
        EingabeForm.PanelG3.Size = New Point(((EingabeForm.Width - 30) * 626) / (1170), ((EingabeForm.Height - 125) * 253) / (710))
        EingabeForm.PanelG4.Location = New Point(((EingabeForm.Width - 30) * 0) / (1170), ((EingabeForm.Height - 125) * 500) / (710))
        EingabeForm.PanelG4.Size = New Point(((EingabeForm.Width - 30) * 1176) / (1170), ((EingabeForm.Height - 125) * 175) / (710))

        EingabeForm.TabPageINPUT5.Refresh()

#End Region

#Region "INPUT6: Versuch"

        ' The sixth page uses the fourth page's layout with its right half moved: DataGridView10
        ' spans 587 to 837 and PictureBoxV2 spans 878 to 1020. The two check boxes sit at x 1000,
        ' y 65 and 111.
        EingabeForm.CheckBoxV1.Location = New Point(((EingabeForm.Width - 30) * 1000) / (1170), ((EingabeForm.Height - 120) * 65) / (715))
        EingabeForm.CheckBoxV2.Location = New Point(((EingabeForm.Width - 30) * 1000) / (1170), ((EingabeForm.Height - 120) * 111) / (715))
        EingabeForm.LabelV1.Location = New Point(((EingabeForm.Width - 30) * 3) / (1170), ((EingabeForm.Height - 120) * 3) / (715))
        EingabeForm.LabelV2.Location = New Point(((EingabeForm.Width - 30) * 590) / (1170), ((EingabeForm.Height - 120) * 3) / (715))
        EingabeForm.DataGridView9.Location = New Point(((EingabeForm.Width - 30) * 0) / (1170), ((EingabeForm.Height - 125) * 25) / (710))
        EingabeForm.DataGridView9.Size = New Point(((EingabeForm.Width - 30) * 150) / (1170), ((EingabeForm.Height - 125) * 193) / (710))
        EingabeForm.DataGridView10.Location = New Point(((EingabeForm.Width - 30) * 587) / (1170), ((EingabeForm.Height - 125) * 25) / (710))
        EingabeForm.DataGridView10.Size = New Point(((EingabeForm.Width - 30) * 250) / (1170), ((EingabeForm.Height - 125) * 193) / (710))
        EingabeForm.PictureBoxV1.Location = New Point(((EingabeForm.Width - 30) * 285) / (1170), ((EingabeForm.Height - 125) * 0) / (710))
        EingabeForm.PictureBoxV1.Size = New Point(((EingabeForm.Width - 30) * 125) / (1170), ((EingabeForm.Height - 125) * 218) / (710))
        EingabeForm.PictureBoxV2.Location = New Point(((EingabeForm.Width - 30) * 878) / (1170), ((EingabeForm.Height - 125) * 0) / (710))
        EingabeForm.PictureBoxV2.Size = New Point(((EingabeForm.Width - 30) * 142) / (1170), ((EingabeForm.Height - 125) * 218) / (710))

        EingabeForm.TabPageINPUT6.Refresh()

#End Region

#Region "INPUT7: Zyklische Last"

        ' The width term is scaled by 1180/1180, so the tab control is exactly the form width
        ' minus 20, e.g. 1180 at width 1200. Its height is (835-120)*675/705 ≈ 685 at height 835.
        EingabeForm.TabControlZyklischeLast.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1180) / (1180), ((EingabeForm.Height - 120) * 675) / (705))

        'Chart für Zyklische Last erstellen
        EingabeForm.Chart1.Location = New System.Drawing.Point(0, 0)
        ' The chart width uses a base of 1200 against a width minus 30, so even at width 1200 it
        ' is 1170*1152/1200 ≈ 1123 pixels. Its height is (685*625)/675 ≈ 634.
        EingabeForm.Chart1.Size = New System.Drawing.Size(((EingabeForm.Width - 30) * 1152) / (1200), ((EingabeForm.Height - 150) * 625) / (675))
        ' The horizontal bar reuses the chart's width expression, so it is exactly as wide as the
        ' chart, and it keeps a fixed height of 17. Its y is (835-165)*626/662 ≈ 634 at height
        ' 835, right at the chart's bottom edge.
        EingabeForm.HScrollBar1.Location = New System.Drawing.Point(0, ((EingabeForm.Height - 165) * 626) / (662))
        EingabeForm.HScrollBar1.Size = New System.Drawing.Size(((EingabeForm.Width - 30) * 1152) / (1200), 17)
        ' The vertical bar is 17 wide at x (1200-40)*1153/1157 ≈ 1156, right of the chart's 1123.
        ' Its height, (685*643)/675 ≈ 653, runs past the chart's 634 down beside the horizontal
        ' bar.
        EingabeForm.VScrollBar1.Location = New System.Drawing.Point(((EingabeForm.Width - 40) * 1153) / (1157), 0)
        EingabeForm.VScrollBar1.Size = New System.Drawing.Size(17, ((EingabeForm.Height - 150) * 643) / (675))

        'Chart für verformung XY-Kurve erstellen
        EingabeForm.Chart2.Location = New System.Drawing.Point(0, 0)
        ' Chart2 and its scroll bars repeat Chart1's formulas value for value, so both charts
        ' always get the same geometry.
        EingabeForm.Chart2.Size = New System.Drawing.Size(((EingabeForm.Width - 30) * 1152) / (1200), ((EingabeForm.Height - 150) * 625) / (675))
        EingabeForm.HScrollBar2.Location = New System.Drawing.Point(0, ((EingabeForm.Height - 165) * 626) / (662))
        EingabeForm.HScrollBar2.Size = New System.Drawing.Size(((EingabeForm.Width - 30) * 1152) / (1200), 17)
        EingabeForm.VScrollBar2.Location = New System.Drawing.Point(((EingabeForm.Width - 40) * 1153) / (1157), 0)
        EingabeForm.VScrollBar2.Size = New System.Drawing.Size(17, ((EingabeForm.Height - 150) * 643) / (675))

        'Eingabe Masken für zyklische Last
        EingabeForm.LabelZAD0.Location = New System.Drawing.Point(((EingabeForm.Width - 30) * 525) / (1170), ((EingabeForm.Height - 120) * 5) / (715))
        ' The picture and the grid here only move. The grid's width scales with the 30/1170 base
        ' (1142 at width 1200), while its height stays fixed at 377 pixels at every form size.
        EingabeForm.PictureBoxZLD1.Location = New System.Drawing.Point(((EingabeForm.Width - 30) * 2) / (1170), ((EingabeForm.Height - 120) * 84) / (715))
        EingabeForm.DataGridViewZLD1.Location = New System.Drawing.Point(((EingabeForm.Width - 30) * 25) / (1170), ((EingabeForm.Height - 125) * 25) / (710))
        EingabeForm.DataGridViewZLD1.Size = New System.Drawing.Size(((EingabeForm.Width - 30) * 1142) / (1170), 377)
        ' The template sits directly under the fixed-height grid: its y is 377 plus the grid's
        ' scaled 25-unit top offset. That gives 402 at height 835 and ≈410 at height 1055.
        EingabeForm.TemplateZLD1.Location = New Point(((EingabeForm.Width - 30) * 0) / (1170), 377 + ((EingabeForm.Height - 125) * 25) / (710))
        ' The height is the template's own scaled 243, plus the growth that the fixed 377-pixel
        ' grid and the 25-unit offset would have had if they scaled, so the template absorbs the
        ' growth the grid leaves. At 835 this is 243 + (377-377) + (25-25) = 243. At 1055 it is
        ' 318.3 + (493.8-377) + (32.7-25) ≈ 443. The whole sum is a Double, so it is rounded only
        ' once at the end.
        EingabeForm.TemplateZLD1.Size = New Size(((EingabeForm.Width - 30) * 800) / (1170), (((EingabeForm.Height - 125) * 243) / (710) + ((EingabeForm.Height - 125) * (377)) / (710) - 377 + ((EingabeForm.Height - 120) * 25 / (715)) - 25))
        ' The panel sits 7 units right of the 800-wide template, at listed x 807, and 7 pixels
        ' lower, at 384 plus the scaled offset (409 at height 835). It is 360 wide, ending at
        ' 1167.
        EingabeForm.PanelZLD1.Location = New Point(((EingabeForm.Width - 30) * 807) / (1170), 384 + ((EingabeForm.Height - 125) * 25) / (710))
        ' Uses the same compensation as the template's height, with the panel's own 230 units and
        ' its fixed 384 offset. That gives 230 at height 835, and at 1055 about 301.3 +
        ' (503.0-384) + (32.7-25) ≈ 428.
        EingabeForm.PanelZLD1.Size = New Size(((EingabeForm.Width - 30) * 360) / (1170), (((EingabeForm.Height - 125) * 230) / (710) + ((EingabeForm.Height - 125) * (384)) / (710) - 384 + ((EingabeForm.Height - 120) * 25 / (715)) - 25))
        ' The ZLZ controls repeat the ZLD formulas value for value, so both sets get identical
        ' bounds at any form size.
        EingabeForm.LabelZAZ0.Location = New Point(((EingabeForm.Width - 30) * 525) / (1170), ((EingabeForm.Height - 120) * 5) / (715))
        EingabeForm.PictureBoxZLZ1.Location = New Point(((EingabeForm.Width - 30) * 2) / (1170), ((EingabeForm.Height - 120) * 84) / (715))
        EingabeForm.DataGridViewZLZ1.Location = New Point(((EingabeForm.Width - 30) * 25) / (1170), ((EingabeForm.Height - 125) * 25) / (710))
        EingabeForm.DataGridViewZLZ1.Size = New System.Drawing.Size(((EingabeForm.Width - 30) * 1142) / (1170), 377)
        EingabeForm.TemplateZLZ1.Location = New Point(((EingabeForm.Width - 30) * 0) / (1170), 377 + ((EingabeForm.Height - 125) * 25) / (710))
        EingabeForm.TemplateZLZ1.Size = New Size(((EingabeForm.Width - 30) * 800) / (1170), (((EingabeForm.Height - 125) * 243) / (710) + ((EingabeForm.Height - 125) * (377)) / (710) - 377 + ((EingabeForm.Height - 120) * 25 / (715)) - 25))
        EingabeForm.PanelZLZ1.Location = New Point(((EingabeForm.Width - 30) * 807) / (1170), 384 + ((EingabeForm.Height - 125) * 25) / (710))
        EingabeForm.PanelZLZ1.Size = New Size(((EingabeForm.Width - 30) * 360) / (1170), (((EingabeForm.Height - 125) * 230) / (710) + ((EingabeForm.Height - 125) * (384)) / (710) - 384 + ((EingabeForm.Height - 120) * 25 / (715)) - 25))

        EingabeForm.TabPageINPUT7.Refresh()

#End Region

#Region "GRAFIK: Axiale Tragfähigkeit"

        ' Every result tab control from here on gets this same size, which is (1180*1177)/1180 by
        ' (715*674)/715 = 1177 by 674 at 1200 by 835.
        EingabeForm.TabControlAxialeTragfaehigkeit.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))

        ' Each numbered template and result grid share the width. The template covers x 0 to 584,
        ' and the grid starts at the same 584 expression, so they meet exactly and together span
        ' 1168 of the 1170 base. Heights use the form height minus 150 over 685, giving 643 at
        ' height 835.
        EingabeForm.TemplateAT1.Location = New Point(0, 0)
        EingabeForm.TemplateAT1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAT1.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAT1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateAT2.Location = New Point(0, 0)
        EingabeForm.TemplateAT2.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAT2.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAT2.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateAT3.Location = New Point(0, 0)
        EingabeForm.TemplateAT3.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAT3.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAT3.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateAT4.Location = New Point(0, 0)
        EingabeForm.TemplateAT4.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAT4.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAT4.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateAT5.Location = New Point(0, 0)
        EingabeForm.TemplateAT5.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAT5.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAT5.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        ' Refresh on the tab control invalidates it with its child controls and repaints at once,
        ' after all five pairs have their new bounds.
        EingabeForm.TabControlAxialeTragfaehigkeit.Refresh()

#End Region

#Region "GRAFIK: Axiale Tragfähigkeitsabminderung"

        ' This tab control mixes layouts. ATA1 gets the usual 584/584 template and grid split.
        ' ATA2 to ATA10 form three blocks of three: two 712-wide grids stacked at y 0 to 320 and
        ' 324 to 644, plus a 452-wide grid at x 717 to 1169 that spans 644.
        EingabeForm.TabControlAxialeTragAbminderung.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))

        ' Here the grid is set before its template, the reverse of the other sections. The order
        ' has no effect, because each value depends only on the form size.
        EingabeForm.DataGridViewErgebnisATA1.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisATA1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateATA1.Location = New Point(0, 0)
        EingabeForm.TemplateATA1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisATA5.Location = New Point(0, 0)
        EingabeForm.DataGridViewErgebnisATA5.Size = New Point(((EingabeForm.Width - 30) * 712) / (1170), ((EingabeForm.Height - 150) * 320) / (685))
        EingabeForm.DataGridViewErgebnisATA6.Location = New Point(0, ((EingabeForm.Height - 150) * 324) / (685))
        EingabeForm.DataGridViewErgebnisATA6.Size = New Point(((EingabeForm.Width - 30) * 712) / (1170), ((EingabeForm.Height - 150) * 320) / (685))
        EingabeForm.DataGridViewErgebnisATA7.Location = New Point(((EingabeForm.Width - 30) * 717) / (1170), 0)
        EingabeForm.DataGridViewErgebnisATA7.Size = New Point(((EingabeForm.Width - 30) * 452) / (1170), ((EingabeForm.Height - 150) * 644) / (685))
        EingabeForm.DataGridViewErgebnisATA8.Location = New Point(0, 0)
        EingabeForm.DataGridViewErgebnisATA8.Size = New Point(((EingabeForm.Width - 30) * 712) / (1170), ((EingabeForm.Height - 150) * 320) / (685))
        EingabeForm.DataGridViewErgebnisATA9.Location = New Point(0, ((EingabeForm.Height - 150) * 324) / (685))
        EingabeForm.DataGridViewErgebnisATA9.Size = New Point(((EingabeForm.Width - 30) * 712) / (1170), ((EingabeForm.Height - 150) * 320) / (685))
        EingabeForm.DataGridViewErgebnisATA10.Location = New Point(((EingabeForm.Width - 30) * 717) / (1170), 0)
        EingabeForm.DataGridViewErgebnisATA10.Size = New Point(((EingabeForm.Width - 30) * 452) / (1170), ((EingabeForm.Height - 150) * 644) / (685))
        EingabeForm.DataGridViewErgebnisATA2.Location = New Point(0, 0)
        EingabeForm.DataGridViewErgebnisATA2.Size = New Point(((EingabeForm.Width - 30) * 712) / (1170), ((EingabeForm.Height - 150) * 320) / (685))
        EingabeForm.DataGridViewErgebnisATA3.Location = New Point(0, ((EingabeForm.Height - 150) * 324) / (685))
        EingabeForm.DataGridViewErgebnisATA3.Size = New Point(((EingabeForm.Width - 30) * 712) / (1170), ((EingabeForm.Height - 150) * 320) / (685))
        EingabeForm.DataGridViewErgebnisATA4.Location = New Point(((EingabeForm.Width - 30) * 717) / (1170), 0)
        EingabeForm.DataGridViewErgebnisATA4.Size = New Point(((EingabeForm.Width - 30) * 452) / (1170), ((EingabeForm.Height - 150) * 644) / (685))

        EingabeForm.TabControlAxialeTragAbminderung.Refresh()

#End Region

#Region "GRAFIK: Axialer Grenzzustand"

        ' A single template and grid pair with the same 584/584 split as the axial capacity pairs.
        EingabeForm.TabControlAxiGrenzzustand.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))

        EingabeForm.TemplateATG1.Location = New Point(0, 0)
        EingabeForm.TemplateATG1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisATG1.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisATG1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        EingabeForm.TabControlAxiGrenzzustand.Refresh()

#End Region

#Region "GRAFIK: Axiale Verformung"

        ' Four pairs with the 584/584 split, each template at 0,0 and each grid starting where its
        ' template ends.
        EingabeForm.TabControlAxialeVerformung.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))

        EingabeForm.TemplateAV1.Location = New Point(0, 0)
        EingabeForm.TemplateAV1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAV1.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAV1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateAV2.Location = New Point(0, 0)
        EingabeForm.TemplateAV2.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAV2.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAV2.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateAV3.Location = New Point(0, 0)
        EingabeForm.TemplateAV3.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAV3.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAV3.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateAV4.Location = New Point(0, 0)
        EingabeForm.TemplateAV4.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAV4.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAV4.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        EingabeForm.TabControlAxialeVerformung.Refresh()

#End Region

#Region "GRAFIK: T-Z-Q-Z-Kurven"

        ' The curve pages give the template 928 of the 1170 base and the grid the remaining 240,
        ' with the grid starting at the same 928 expression. At width 1400 that is 1370*928/1170 ≈
        ' 1087 and 1370*240/1170 ≈ 281.
        EingabeForm.TabControlTZQZKurven.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))

        EingabeForm.TemplateAVK1.Location = New Point(0, 0)
        EingabeForm.TemplateAVK1.Size = New Point(((EingabeForm.Width - 30) * 928) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAVK1.Location = New Point(((EingabeForm.Width - 30) * 928) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAVK1.Size = New Point(((EingabeForm.Width - 30) * 240) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateAVK2.Location = New Point(0, 0)
        EingabeForm.TemplateAVK2.Size = New Point(((EingabeForm.Width - 30) * 928) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisAVK2.Location = New Point(((EingabeForm.Width - 30) * 928) / (1170), 0)
        EingabeForm.DataGridViewErgebnisAVK2.Size = New Point(((EingabeForm.Width - 30) * 240) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        EingabeForm.TabControlTZQZKurven.Refresh()

#End Region

#Region "GRAFIK: Laterale Verformung"

        ' Nine template and grid pairs follow with the 584/584 split.
        EingabeForm.TabControlLateraleVerformung.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))

        EingabeForm.TemplateLV1.Location = New Point(0, 0)
        EingabeForm.TemplateLV1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLV1.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLV1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLV2.Location = New Point(0, 0)
        EingabeForm.TemplateLV2.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLV2.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLV2.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLV3.Location = New Point(0, 0)
        EingabeForm.TemplateLV3.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLV3.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLV3.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLV4.Location = New Point(0, 0)
        EingabeForm.TemplateLV4.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLV4.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLV4.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLV5.Location = New Point(0, 0)
        EingabeForm.TemplateLV5.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLV5.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLV5.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLV6.Location = New Point(0, 0)
        EingabeForm.TemplateLV6.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLV6.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLV6.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLV7.Location = New Point(0, 0)
        EingabeForm.TemplateLV7.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLV7.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLV7.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLV8.Location = New Point(0, 0)
        EingabeForm.TemplateLV8.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLV8.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLV8.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLV9.Location = New Point(0, 0)
        EingabeForm.TemplateLV9.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLV9.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLV9.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        ' This grid has no template and takes the full 1168 width from x 0, the same span a
        ' template and grid pair share.
        EingabeForm.DataGridViewErgebnisLV10.Location = New Point(0, 0)
        EingabeForm.DataGridViewErgebnisLV10.Size = New Point(((EingabeForm.Width - 30) * 1168) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        EingabeForm.TabControlLateraleVerformung.Refresh()

#End Region

#Region "GRAFIK: PY-Kurven"

        ' One template and grid pair with the 928/240 split used on the curve pages.
        EingabeForm.TabControlPYKurven.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))

        EingabeForm.TemplateLVK1.Location = New Point(0, 0)
        EingabeForm.TemplateLVK1.Size = New Point(((EingabeForm.Width - 30) * 928) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVK1.Location = New Point(((EingabeForm.Width - 30) * 928) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVK1.Size = New Point(((EingabeForm.Width - 30) * 240) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        EingabeForm.TabControlPYKurven.Refresh()

#End Region

#Region "GRAFIK: Lateraler Grenzzustand"

        ' One pair with the 584/584 split, the same bounds as the axial limit state pair.
        EingabeForm.TabControlLatGrenzzustand.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))

        EingabeForm.TemplateLVG1.Location = New Point(0, 0)
        EingabeForm.TemplateLVG1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVG1.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVG1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        EingabeForm.TabControlLatGrenzzustand.Refresh()

#End Region

#Region "GRAFIK: Erford. Einbindelänge"

        ' Two pairs with the 928/240 split; each grid starts at its template's right edge.
        EingabeForm.TabControlErfEinbindelaenge.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))
        EingabeForm.TemplateLVE1.Location = New Point(0, 0)
        EingabeForm.TemplateLVE1.Size = New Point(((EingabeForm.Width - 30) * 928) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVE1.Location = New Point(((EingabeForm.Width - 30) * 928) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVE1.Size = New Point(((EingabeForm.Width - 30) * 240) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLVE2.Location = New Point(0, 0)
        EingabeForm.TemplateLVE2.Size = New Point(((EingabeForm.Width - 30) * 928) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVE2.Location = New Point(((EingabeForm.Width - 30) * 928) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVE2.Size = New Point(((EingabeForm.Width - 30) * 240) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        EingabeForm.TabControlErfEinbindelaenge.Refresh()

#End Region


#Region "GRAFIK: Lateraler Grenzlast"

        ' Same 928/240 layout as the embedment length pages, for two pairs.
        EingabeForm.TabControlLateralGrenzlast.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))
        EingabeForm.TemplateLVLG1.Location = New Point(0, 0)
        EingabeForm.TemplateLVLG1.Size = New Point(((EingabeForm.Width - 30) * 928) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVLG1.Location = New Point(((EingabeForm.Width - 30) * 928) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVLG1.Size = New Point(((EingabeForm.Width - 30) * 240) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLVLG2.Location = New Point(0, 0)
        EingabeForm.TemplateLVLG2.Size = New Point(((EingabeForm.Width - 30) * 928) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVLG2.Location = New Point(((EingabeForm.Width - 30) * 928) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVLG2.Size = New Point(((EingabeForm.Width - 30) * 240) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        EingabeForm.TabControlLateralGrenzlast.Refresh()

#End Region

#Region "GRAFIK: Steifigkeitsmatrix Single Pfahl"

        ' Six pairs with the 584/584 split, followed by a seventh grid with no template at the
        ' full 1168 width.
        EingabeForm.TabControlSteifigkeitsmatrixSingle.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))
        EingabeForm.TemplateLVSM1.Location = New Point(0, 0)
        EingabeForm.TemplateLVSM1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVSMS1.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVSMS1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLVSM2.Location = New Point(0, 0)
        EingabeForm.TemplateLVSM2.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVSMS2.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVSMS2.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLVSM3.Location = New Point(0, 0)
        EingabeForm.TemplateLVSM3.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVSMS3.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVSMS3.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLVSM4.Location = New Point(0, 0)
        EingabeForm.TemplateLVSM4.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVSMS4.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVSMS4.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLVSM5.Location = New Point(0, 0)
        EingabeForm.TemplateLVSM5.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVSMS5.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVSMS5.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.TemplateLVSM6.Location = New Point(0, 0)
        EingabeForm.TemplateLVSM6.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVSMS6.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisLVSMS6.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVSMS7.Location = New Point(0, 0)
        EingabeForm.DataGridViewErgebnisLVSMS7.Size = New Point(((EingabeForm.Width - 30) * 1168) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        EingabeForm.TabControlSteifigkeitsmatrixSingle.Refresh()
#End Region

#Region "GRAFIK: Steifigkeitsmatrix Pfahlfeld"

        ' All four grids here are placed at 0,0 with the full 1168 width and 643 height, so each
        ' of them covers the same area.
        EingabeForm.TabControlSteifigkeitsmatrixFeld.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))
        EingabeForm.DataGridViewErgebnisLVSMF1.Location = New Point(0, 0)
        EingabeForm.DataGridViewErgebnisLVSMF1.Size = New Point(((EingabeForm.Width - 30) * 1168) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVSMF2.Location = New Point(0, 0)
        EingabeForm.DataGridViewErgebnisLVSMF2.Size = New Point(((EingabeForm.Width - 30) * 1168) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVSMF3.Location = New Point(0, 0)
        EingabeForm.DataGridViewErgebnisLVSMF3.Size = New Point(((EingabeForm.Width - 30) * 1168) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisLVSMF4.Location = New Point(0, 0)
        EingabeForm.DataGridViewErgebnisLVSMF4.Size = New Point(((EingabeForm.Width - 30) * 1168) / (1170), ((EingabeForm.Height - 150) * 643) / (685))

        EingabeForm.TabControlSteifigkeitsmatrixFeld.Refresh()
#End Region

#Region "GRAFIK: Wirkende Vertikal gesamte Anlaglänge "

        ' A single 584/584 template and grid pair, laid out like the axial capacity pages.
        EingabeForm.TabControlWirkVert.Size = New System.Drawing.Size(((EingabeForm.Width - 20) * 1177) / (1180), ((EingabeForm.Height - 120) * 674) / (715))
        EingabeForm.TemplateALV1.Location = New Point(0, 0)
        EingabeForm.TemplateALV1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        EingabeForm.DataGridViewErgebnisALV1.Location = New Point(((EingabeForm.Width - 30) * 584) / (1170), 0)
        EingabeForm.DataGridViewErgebnisALV1.Size = New Point(((EingabeForm.Width - 30) * 584) / (1170), ((EingabeForm.Height - 150) * 643) / (685))
        ' This is the last repaint in the routine, so by this point each group above has been
        ' refreshed once.
        EingabeForm.TabControlWirkVert.Refresh()
#End Region

    End Sub

End Module
