Partial Class ProjektMaske
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.RadioButtonZAZ2.Size = New System.Drawing.Size(177, 21)
        Me.RadioButtonZAZ2.TabIndex = 5
        Me.RadioButtonZAZ2.TabStop = True
        Me.RadioButtonZAZ2.Text = "Schadensakkumulation"
        Me.RadioButtonZAZ2.UseVisualStyleBackColor = True
        '
        'RadioButtonZAZ1
        '
        Me.RadioButtonZAZ1.AutoSize = True
        Me.RadioButtonZAZ1.Location = New System.Drawing.Point(70, 70)
        Me.RadioButtonZAZ1.Name = "RadioButtonZAZ1"
        Me.RadioButtonZAZ1.Size = New System.Drawing.Size(144, 21)
        Me.RadioButtonZAZ1.TabIndex = 4
        Me.RadioButtonZAZ1.TabStop = True
        Me.RadioButtonZAZ1.Text = "EA - Pfähle (2012)"
        Me.RadioButtonZAZ1.UseVisualStyleBackColor = True
        '
        'LabelZAZ2
        '
        Me.LabelZAZ2.AutoSize = True
        Me.LabelZAZ2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZAZ2.Location = New System.Drawing.Point(5, 38)
        Me.LabelZAZ2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelZAZ2.Name = "LabelZAZ2"
        Me.LabelZAZ2.Size = New System.Drawing.Size(163, 17)
        Me.LabelZAZ2.TabIndex = 3
        Me.LabelZAZ2.Text = "Auswahl des Methodes:"
        '
        'LabelZAZ1
        '
        Me.LabelZAZ1.AutoSize = True
        Me.LabelZAZ1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZAZ1.Location = New System.Drawing.Point(5, 5)
        Me.LabelZAZ1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelZAZ1.Name = "LabelZAZ1"
        Me.LabelZAZ1.Size = New System.Drawing.Size(163, 17)
        Me.LabelZAZ1.TabIndex = 2
        Me.LabelZAZ1.Text = "Zusätzliche Information:"
        '
        'TemplateZLZ1
        '
        Me.TemplateZLZ1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateZLZ1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateZLZ1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateZLZ1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateZLZ1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateZLZ1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateZLZ1.IsEnableHEdit = True
        Me.TemplateZLZ1.Location = New System.Drawing.Point(0, 433)
        Me.TemplateZLZ1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateZLZ1.Name = "TemplateZLZ1"
        Me.TemplateZLZ1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateZLZ1.ScrollGrace = 0.0R
        Me.TemplateZLZ1.ScrollMaxX = 0.0R
        Me.TemplateZLZ1.ScrollMaxY = 0.0R
        Me.TemplateZLZ1.ScrollMaxY2 = 0.0R
        Me.TemplateZLZ1.ScrollMinX = 0.0R
        Me.TemplateZLZ1.ScrollMinY = 0.0R
        Me.TemplateZLZ1.ScrollMinY2 = 0.0R
        Me.TemplateZLZ1.Size = New System.Drawing.Size(800, 262)
        Me.TemplateZLZ1.TabIndex = 50
        '
        'DataGridViewZLZ1
        '
        Me.DataGridViewZLZ1.AllowUserToAddRows = False
        Me.DataGridViewZLZ1.AllowUserToResizeColumns = False
        Me.DataGridViewZLZ1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewZLZ1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewZLZ1.Location = New System.Drawing.Point(25, 27)
        Me.DataGridViewZLZ1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewZLZ1.Name = "DataGridViewZLZ1"
        Me.DataGridViewZLZ1.Size = New System.Drawing.Size(1142, 406)
        Me.DataGridViewZLZ1.TabIndex = 48
        '
        'LabelZAZ0
        '
        Me.LabelZAZ0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
                    Or CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)), System.Windows.Forms.AnchorStyles)
        Me.LabelZAZ0.AutoSize = True
        Me.LabelZAZ0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZAZ0.Location = New System.Drawing.Point(525, 5)
        Me.LabelZAZ0.Name = "LabelZAZ0"
        Me.LabelZAZ0.Size = New System.Drawing.Size(250, 18)
        Me.LabelZAZ0.TabIndex = 49
        Me.LabelZAZ0.Text = "zyklische Lastamplitude F´zyk [kN]"
        Me.LabelZAZ0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBoxZLZ1
        '
        Me.PictureBoxZLZ1.Image = My.Resources.Resources.MittlerLabel
        Me.PictureBoxZLZ1.Location = New System.Drawing.Point(2, 90)
        Me.PictureBoxZLZ1.Name = "PictureBoxZLZ1"
        Me.PictureBoxZLZ1.Size = New System.Drawing.Size(23, 269)
        Me.PictureBoxZLZ1.TabIndex = 54
        Me.PictureBoxZLZ1.TabStop = False
        '
        'TabPageINPUT7_4
        '
        Me.TabPageINPUT7_4.Controls.Add(Me.VScrollBar2)
        Me.TabPageINPUT7_4.Controls.Add(Me.HScrollBar2)
        Me.TabPageINPUT7_4.Controls.Add(Me.Chart2)
        Me.TabPageINPUT7_4.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT7_4.Name = "TabPageINPUT7_4"
        Me.TabPageINPUT7_4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageINPUT7_4.Size = New System.Drawing.Size(1172, 697)
        Me.TabPageINPUT7_4.TabIndex = 3
        Me.TabPageINPUT7_4.Text = "Mehrstufen-Lastkollektiv"
        Me.TabPageINPUT7_4.UseVisualStyleBackColor = True
        '
        'VScrollBar2
        '
        Me.VScrollBar2.Location = New System.Drawing.Point(1153, 0)
        Me.VScrollBar2.Maximum = 90
        Me.VScrollBar2.Name = "VScrollBar2"
        Me.VScrollBar2.Size = New System.Drawing.Size(17, 692)
        Me.VScrollBar2.TabIndex = 5
        Me.VScrollBar2.Value = 30
        '
        'HScrollBar2
        '
        Me.HScrollBar2.Location = New System.Drawing.Point(0, 674)
        Me.HScrollBar2.Maximum = 180
        Me.HScrollBar2.Name = "HScrollBar2"
        Me.HScrollBar2.Size = New System.Drawing.Size(1152, 17)
        Me.HScrollBar2.TabIndex = 4
        Me.HScrollBar2.Value = 30
        '
        'Chart2
        '
        ChartArea2.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend2)
        Me.Chart2.Location = New System.Drawing.Point(0, 0)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Fire
        Me.Chart2.Size = New System.Drawing.Size(1152, 673)
        Me.Chart2.TabIndex = 3
        Me.Chart2.Text = "Chart2"
        '
        'TabPageAXIOUTPUT2
        '
        Me.TabPageAXIOUTPUT2.Controls.Add(Me.TabControlAxialeTragAbminderung)
        Me.TabPageAXIOUTPUT2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT2.Name = "TabPageAXIOUTPUT2"
        Me.TabPageAXIOUTPUT2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAXIOUTPUT2.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageAXIOUTPUT2.TabIndex = 15
        Me.TabPageAXIOUTPUT2.Text = "Zyklische Tragfähigkeitsreduktion"
        Me.TabPageAXIOUTPUT2.UseVisualStyleBackColor = True
        '
        'TabControlAxialeTragAbminderung
        '
        Me.TabControlAxialeTragAbminderung.Controls.Add(Me.TabPageAXIOUTPUT2_1)
        Me.TabControlAxialeTragAbminderung.Controls.Add(Me.TabPageAXIOUTPUT2_2)
        Me.TabControlAxialeTragAbminderung.Controls.Add(Me.TabPageAXIOUTPUT2_3)
        Me.TabControlAxialeTragAbminderung.Controls.Add(Me.TabPageAXIOUTPUT2_4)
        Me.TabControlAxialeTragAbminderung.Location = New System.Drawing.Point(0, 0)
        Me.TabControlAxialeTragAbminderung.Name = "TabControlAxialeTragAbminderung"
        Me.TabControlAxialeTragAbminderung.SelectedIndex = 0
        Me.TabControlAxialeTragAbminderung.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlAxialeTragAbminderung.TabIndex = 0
        '
        'TabPageAXIOUTPUT2_1
        '
        Me.TabPageAXIOUTPUT2_1.Controls.Add(Me.TemplateATA1)
        Me.TabPageAXIOUTPUT2_1.Controls.Add(Me.DataGridViewErgebnisATA1)
        Me.TabPageAXIOUTPUT2_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT2_1.Name = "TabPageAXIOUTPUT2_1"
        Me.TabPageAXIOUTPUT2_1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAXIOUTPUT2_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT2_1.TabIndex = 1
        Me.TabPageAXIOUTPUT2_1.Text = "Tragfähigkeitsabminderung"
        Me.TabPageAXIOUTPUT2_1.UseVisualStyleBackColor = True
        '
        'TemplateATA1
        '
        Me.TemplateATA1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateATA1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateATA1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateATA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateATA1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateATA1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateATA1.IsEnableHEdit = True
        Me.TemplateATA1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateATA1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateATA1.Name = "TemplateATA1"
        Me.TemplateATA1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateATA1.ScrollGrace = 0.0R
        Me.TemplateATA1.ScrollMaxX = 0.0R
        Me.TemplateATA1.ScrollMaxY = 0.0R
        Me.TemplateATA1.ScrollMaxY2 = 0.0R
        Me.TemplateATA1.ScrollMinX = 0.0R
        Me.TemplateATA1.ScrollMinY = 0.0R
        Me.TemplateATA1.ScrollMinY2 = 0.0R
        Me.TemplateATA1.Size = New System.Drawing.Size(584, 692)
        Me.TemplateATA1.TabIndex = 8
        '
        'DataGridViewErgebnisATA1
        '
        Me.DataGridViewErgebnisATA1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATA1.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisATA1.Name = "DataGridViewErgebnisATA1"
        Me.DataGridViewErgebnisATA1.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisATA1.TabIndex = 4
        '
        'TabPageAXIOUTPUT2_2
        '
        Me.TabPageAXIOUTPUT2_2.Controls.Add(Me.DataGridViewErgebnisATA4)
        Me.TabPageAXIOUTPUT2_2.Controls.Add(Me.DataGridViewErgebnisATA3)
        Me.TabPageAXIOUTPUT2_2.Controls.Add(Me.DataGridViewErgebnisATA2)
        Me.TabPageAXIOUTPUT2_2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT2_2.Name = "TabPageAXIOUTPUT2_2"
        Me.TabPageAXIOUTPUT2_2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAXIOUTPUT2_2.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT2_2.TabIndex = 3
        Me.TabPageAXIOUTPUT2_2.Text = "Zugtragfähigkeit (Plugged)"
        Me.TabPageAXIOUTPUT2_2.UseVisualStyleBackColor = True
        '
        'DataGridViewErgebnisATA4
        '
        Me.DataGridViewErgebnisATA4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATA4.Location = New System.Drawing.Point(717, 0)
        Me.DataGridViewErgebnisATA4.Name = "DataGridViewErgebnisATA4"
        Me.DataGridViewErgebnisATA4.Size = New System.Drawing.Size(452, 694)
        Me.DataGridViewErgebnisATA4.TabIndex = 6
        '
        'DataGridViewErgebnisATA3
        '
        Me.DataGridViewErgebnisATA3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATA3.Location = New System.Drawing.Point(0, 349)
        Me.DataGridViewErgebnisATA3.Name = "DataGridViewErgebnisATA3"
        Me.DataGridViewErgebnisATA3.Size = New System.Drawing.Size(712, 345)
        Me.DataGridViewErgebnisATA3.TabIndex = 5
        '
        'DataGridViewErgebnisATA2
        '
        Me.DataGridViewErgebnisATA2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATA2.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewErgebnisATA2.Name = "DataGridViewErgebnisATA2"
        Me.DataGridViewErgebnisATA2.Size = New System.Drawing.Size(712, 345)
        Me.DataGridViewErgebnisATA2.TabIndex = 4
        '
        'TabPageAXIOUTPUT2_3
        '
        Me.TabPageAXIOUTPUT2_3.Controls.Add(Me.DataGridViewErgebnisATA7)
        Me.TabPageAXIOUTPUT2_3.Controls.Add(Me.DataGridViewErgebnisATA6)
        Me.TabPageAXIOUTPUT2_3.Controls.Add(Me.DataGridViewErgebnisATA5)
        Me.TabPageAXIOUTPUT2_3.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT2_3.Name = "TabPageAXIOUTPUT2_3"
        Me.TabPageAXIOUTPUT2_3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAXIOUTPUT2_3.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT2_3.TabIndex = 0
        Me.TabPageAXIOUTPUT2_3.Text = "Drucktragfähigkeit (Plugged)"
        Me.TabPageAXIOUTPUT2_3.UseVisualStyleBackColor = True
        '
        'DataGridViewErgebnisATA7
        '
        Me.DataGridViewErgebnisATA7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATA7.Location = New System.Drawing.Point(717, 0)
        Me.DataGridViewErgebnisATA7.Name = "DataGridViewErgebnisATA7"
        Me.DataGridViewErgebnisATA7.Size = New System.Drawing.Size(452, 694)
        Me.DataGridViewErgebnisATA7.TabIndex = 3
        '
        'DataGridViewErgebnisATA6
        '
        Me.DataGridViewErgebnisATA6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATA6.Location = New System.Drawing.Point(0, 349)
        Me.DataGridViewErgebnisATA6.Name = "DataGridViewErgebnisATA6"
        Me.DataGridViewErgebnisATA6.Size = New System.Drawing.Size(712, 345)
        Me.DataGridViewErgebnisATA6.TabIndex = 2
        '
        'DataGridViewErgebnisATA5
        '
        Me.DataGridViewErgebnisATA5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATA5.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewErgebnisATA5.Name = "DataGridViewErgebnisATA5"
        Me.DataGridViewErgebnisATA5.Size = New System.Drawing.Size(712, 345)
        Me.DataGridViewErgebnisATA5.TabIndex = 1
        '
        'TabPageAXIOUTPUT2_4
        '
        Me.TabPageAXIOUTPUT2_4.Controls.Add(Me.DataGridViewErgebnisATA10)
        Me.TabPageAXIOUTPUT2_4.Controls.Add(Me.DataGridViewErgebnisATA9)
        Me.TabPageAXIOUTPUT2_4.Controls.Add(Me.DataGridViewErgebnisATA8)
        Me.TabPageAXIOUTPUT2_4.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT2_4.Name = "TabPageAXIOUTPUT2_4"
        Me.TabPageAXIOUTPUT2_4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAXIOUTPUT2_4.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT2_4.TabIndex = 2
        Me.TabPageAXIOUTPUT2_4.Text = "Drucktragfähigkeit (Unplugged)"
        Me.TabPageAXIOUTPUT2_4.UseVisualStyleBackColor = True
        '
        'DataGridViewErgebnisATA10
        '
        Me.DataGridViewErgebnisATA10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATA10.Location = New System.Drawing.Point(717, 0)
        Me.DataGridViewErgebnisATA10.Name = "DataGridViewErgebnisATA10"
        Me.DataGridViewErgebnisATA10.Size = New System.Drawing.Size(452, 694)
        Me.DataGridViewErgebnisATA10.TabIndex = 6
        '
        'DataGridViewErgebnisATA9
        '
        Me.DataGridViewErgebnisATA9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATA9.Location = New System.Drawing.Point(0, 349)
        Me.DataGridViewErgebnisATA9.Name = "DataGridViewErgebnisATA9"
        Me.DataGridViewErgebnisATA9.Size = New System.Drawing.Size(712, 345)
        Me.DataGridViewErgebnisATA9.TabIndex = 5
        '
        'DataGridViewErgebnisATA8
        '
        Me.DataGridViewErgebnisATA8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATA8.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewErgebnisATA8.Name = "DataGridViewErgebnisATA8"
        Me.DataGridViewErgebnisATA8.Size = New System.Drawing.Size(712, 345)
        Me.DataGridViewErgebnisATA8.TabIndex = 4
        '
        'TabPageAXIOUTPUT3
        '
        Me.TabPageAXIOUTPUT3.Controls.Add(Me.TabControlAxiGrenzzustand)
        Me.TabPageAXIOUTPUT3.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT3.Name = "TabPageAXIOUTPUT3"
        Me.TabPageAXIOUTPUT3.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageAXIOUTPUT3.TabIndex = 21
        Me.TabPageAXIOUTPUT3.Text = "Grenzlastnachweis (DIN1054)"
        Me.TabPageAXIOUTPUT3.UseVisualStyleBackColor = True
        '
        'TabControlAxiGrenzzustand
        '
        Me.TabControlAxiGrenzzustand.Controls.Add(Me.TabPageAXIOUTPUT3_1)
        Me.TabControlAxiGrenzzustand.Location = New System.Drawing.Point(0, 0)
        Me.TabControlAxiGrenzzustand.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlAxiGrenzzustand.Name = "TabControlAxiGrenzzustand"
        Me.TabControlAxiGrenzzustand.SelectedIndex = 0
        Me.TabControlAxiGrenzzustand.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlAxiGrenzzustand.TabIndex = 1
        '
        'TabPageAXIOUTPUT3_1
        '
        Me.TabPageAXIOUTPUT3_1.Controls.Add(Me.TemplateATG1)
        Me.TabPageAXIOUTPUT3_1.Controls.Add(Me.DataGridViewErgebnisATG1)
        Me.TabPageAXIOUTPUT3_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT3_1.Name = "TabPageAXIOUTPUT3_1"
        Me.TabPageAXIOUTPUT3_1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAXIOUTPUT3_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT3_1.TabIndex = 6
        Me.TabPageAXIOUTPUT3_1.Text = "Grenzzustand (Geo-2)"
        Me.TabPageAXIOUTPUT3_1.UseVisualStyleBackColor = True
        '
        'TemplateATG1
        '
        Me.TemplateATG1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateATG1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateATG1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateATG1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateATG1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateATG1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateATG1.IsEnableHEdit = True
        Me.TemplateATG1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateATG1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateATG1.Name = "TemplateATG1"
        Me.TemplateATG1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateATG1.ScrollGrace = 0.0R
        Me.TemplateATG1.ScrollMaxX = 0.0R
        Me.TemplateATG1.ScrollMaxY = 0.0R
        Me.TemplateATG1.ScrollMaxY2 = 0.0R
        Me.TemplateATG1.ScrollMinX = 0.0R
        Me.TemplateATG1.ScrollMinY = 0.0R
        Me.TemplateATG1.ScrollMinY2 = 0.0R
        Me.TemplateATG1.Size = New System.Drawing.Size(584, 692)
        Me.TemplateATG1.TabIndex = 13
        '
        'DataGridViewErgebnisATG1
        '
        Me.DataGridViewErgebnisATG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisATG1.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisATG1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisATG1.Name = "DataGridViewErgebnisATG1"
        Me.DataGridViewErgebnisATG1.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisATG1.TabIndex = 12
        '
        'TabPageAXIOUTPUT5
        '
        Me.TabPageAXIOUTPUT5.Controls.Add(Me.TabControlTZQZKurven)
        Me.TabPageAXIOUTPUT5.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT5.Name = "TabPageAXIOUTPUT5"
        Me.TabPageAXIOUTPUT5.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageAXIOUTPUT5.TabIndex = 22
        Me.TabPageAXIOUTPUT5.Text = "t-z , Q-z - Kurven"
        Me.TabPageAXIOUTPUT5.UseVisualStyleBackColor = True
        '
        'TabControlTZQZKurven
        '
        Me.TabControlTZQZKurven.Controls.Add(Me.TabPageAXIOUTPUT5_1)
        Me.TabControlTZQZKurven.Controls.Add(Me.TabPageAXIOUTPUT5_2)
        Me.TabControlTZQZKurven.Location = New System.Drawing.Point(0, 0)
        Me.TabControlTZQZKurven.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlTZQZKurven.Name = "TabControlTZQZKurven"
        Me.TabControlTZQZKurven.SelectedIndex = 0
        Me.TabControlTZQZKurven.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlTZQZKurven.TabIndex = 5
        '
        'TabPageAXIOUTPUT5_1
        '
        Me.TabPageAXIOUTPUT5_1.Controls.Add(Me.TemplateAVK1)
        Me.TabPageAXIOUTPUT5_1.Controls.Add(Me.DataGridViewErgebnisAVK1)
        Me.TabPageAXIOUTPUT5_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT5_1.Name = "TabPageAXIOUTPUT5_1"
        Me.TabPageAXIOUTPUT5_1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAXIOUTPUT5_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT5_1.TabIndex = 5
        Me.TabPageAXIOUTPUT5_1.Text = "TZ-Kurven"
        Me.TabPageAXIOUTPUT5_1.UseVisualStyleBackColor = True
        '
        'TemplateAVK1
        '
        Me.TemplateAVK1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAVK1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAVK1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAVK1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAVK1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAVK1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAVK1.IsEnableHEdit = True
        Me.TemplateAVK1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAVK1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAVK1.Name = "TemplateAVK1"
        Me.TemplateAVK1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAVK1.ScrollGrace = 0.0R
        Me.TemplateAVK1.ScrollMaxX = 0.0R
        Me.TemplateAVK1.ScrollMaxY = 0.0R
        Me.TemplateAVK1.ScrollMaxY2 = 0.0R
        Me.TemplateAVK1.ScrollMinX = 0.0R
        Me.TemplateAVK1.ScrollMinY = 0.0R
        Me.TemplateAVK1.ScrollMinY2 = 0.0R
        Me.TemplateAVK1.Size = New System.Drawing.Size(928, 692)
        Me.TemplateAVK1.TabIndex = 6
        '
        'DataGridViewErgebnisAVK1
        '
        Me.DataGridViewErgebnisAVK1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAVK1.Location = New System.Drawing.Point(928, 0)
        Me.DataGridViewErgebnisAVK1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAVK1.Name = "DataGridViewErgebnisAVK1"
        Me.DataGridViewErgebnisAVK1.Size = New System.Drawing.Size(240, 692)
        Me.DataGridViewErgebnisAVK1.TabIndex = 5
        '
        'TabPageAXIOUTPUT5_2
        '
        Me.TabPageAXIOUTPUT5_2.Controls.Add(Me.TemplateAVK2)
        Me.TabPageAXIOUTPUT5_2.Controls.Add(Me.DataGridViewErgebnisAVK2)
        Me.TabPageAXIOUTPUT5_2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT5_2.Name = "TabPageAXIOUTPUT5_2"
        Me.TabPageAXIOUTPUT5_2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAXIOUTPUT5_2.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT5_2.TabIndex = 4
        Me.TabPageAXIOUTPUT5_2.Text = "QZ-Kurven"
        Me.TabPageAXIOUTPUT5_2.UseVisualStyleBackColor = True
        '
        'TemplateAVK2
        '
        Me.TemplateAVK2.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAVK2.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAVK2.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAVK2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAVK2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAVK2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAVK2.IsEnableHEdit = True
        Me.TemplateAVK2.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAVK2.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAVK2.Name = "TemplateAVK2"
        Me.TemplateAVK2.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAVK2.ScrollGrace = 0.0R
        Me.TemplateAVK2.ScrollMaxX = 0.0R
        Me.TemplateAVK2.ScrollMaxY = 0.0R
        Me.TemplateAVK2.ScrollMaxY2 = 0.0R
        Me.TemplateAVK2.ScrollMinX = 0.0R
        Me.TemplateAVK2.ScrollMinY = 0.0R
        Me.TemplateAVK2.ScrollMinY2 = 0.0R
        Me.TemplateAVK2.Size = New System.Drawing.Size(928, 692)
        Me.TemplateAVK2.TabIndex = 6
        '
        'DataGridViewErgebnisAVK2
        '
        Me.DataGridViewErgebnisAVK2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAVK2.Location = New System.Drawing.Point(928, 0)
        Me.DataGridViewErgebnisAVK2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAVK2.Name = "DataGridViewErgebnisAVK2"
        Me.DataGridViewErgebnisAVK2.Size = New System.Drawing.Size(240, 692)
        Me.DataGridViewErgebnisAVK2.TabIndex = 5
        '
        'TabPageLATOUTPUT2
        '
        Me.TabPageLATOUTPUT2.Controls.Add(Me.TabControlPYKurven)
        Me.TabPageLATOUTPUT2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT2.Name = "TabPageLATOUTPUT2"
        Me.TabPageLATOUTPUT2.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageLATOUTPUT2.TabIndex = 17
        Me.TabPageLATOUTPUT2.Text = "P-Y - Kurven"
        Me.TabPageLATOUTPUT2.UseVisualStyleBackColor = True
        '
        'TabControlPYKurven
        '
        Me.TabControlPYKurven.Controls.Add(Me.TabPageLATOUTPUT2_1)
        Me.TabControlPYKurven.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPYKurven.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlPYKurven.Name = "TabControlPYKurven"
        Me.TabControlPYKurven.SelectedIndex = 0
        Me.TabControlPYKurven.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlPYKurven.TabIndex = 5
        '
        'TabPageLATOUTPUT2_1
        '
        Me.TabPageLATOUTPUT2_1.Controls.Add(Me.TemplateLVK1)
        Me.TabPageLATOUTPUT2_1.Controls.Add(Me.DataGridViewErgebnisLVK1)
        Me.TabPageLATOUTPUT2_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT2_1.Name = "TabPageLATOUTPUT2_1"
        Me.TabPageLATOUTPUT2_1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLATOUTPUT2_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT2_1.TabIndex = 6
        Me.TabPageLATOUTPUT2_1.Text = "PY-Kurven"
        Me.TabPageLATOUTPUT2_1.UseVisualStyleBackColor = True
        '
        'TemplateLVK1
        '
        Me.TemplateLVK1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVK1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVK1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVK1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVK1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVK1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVK1.IsEnableHEdit = True
        Me.TemplateLVK1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVK1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVK1.Name = "TemplateLVK1"
        Me.TemplateLVK1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVK1.ScrollGrace = 0.0R
        Me.TemplateLVK1.ScrollMaxX = 0.0R
        Me.TemplateLVK1.ScrollMaxY = 0.0R
        Me.TemplateLVK1.ScrollMaxY2 = 0.0R
        Me.TemplateLVK1.ScrollMinX = 0.0R
        Me.TemplateLVK1.ScrollMinY = 0.0R
        Me.TemplateLVK1.ScrollMinY2 = 0.0R
        Me.TemplateLVK1.Size = New System.Drawing.Size(928, 692)
        Me.TemplateLVK1.TabIndex = 12
        '
        'DataGridViewErgebnisLVK1
        '
        Me.DataGridViewErgebnisLVK1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVK1.Location = New System.Drawing.Point(928, 0)
        Me.DataGridViewErgebnisLVK1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVK1.Name = "DataGridViewErgebnisLVK1"
        Me.DataGridViewErgebnisLVK1.Size = New System.Drawing.Size(240, 692)
        Me.DataGridViewErgebnisLVK1.TabIndex = 11
        '
        'TabPageLATOUTPUT3
        '
        Me.TabPageLATOUTPUT3.Controls.Add(Me.TabControlLatGrenzzustand)
        Me.TabPageLATOUTPUT3.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT3.Name = "TabPageLATOUTPUT3"
        Me.TabPageLATOUTPUT3.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageLATOUTPUT3.TabIndex = 18
        Me.TabPageLATOUTPUT3.Text = "Grenzlastnachweis (DIN1054)"
        Me.TabPageLATOUTPUT3.UseVisualStyleBackColor = True
        '
        'TabControlLatGrenzzustand
        '
        Me.TabControlLatGrenzzustand.Controls.Add(Me.TabPageLATOUTPUT3_1)
        Me.TabControlLatGrenzzustand.Location = New System.Drawing.Point(0, 0)
        Me.TabControlLatGrenzzustand.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlLatGrenzzustand.Name = "TabControlLatGrenzzustand"
        Me.TabControlLatGrenzzustand.SelectedIndex = 0
        Me.TabControlLatGrenzzustand.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlLatGrenzzustand.TabIndex = 5
        '
        'TabPageLATOUTPUT3_1
        '
        Me.TabPageLATOUTPUT3_1.Controls.Add(Me.TemplateLVG1)
        Me.TabPageLATOUTPUT3_1.Controls.Add(Me.DataGridViewErgebnisLVG1)
        Me.TabPageLATOUTPUT3_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT3_1.Name = "TabPageLATOUTPUT3_1"
        Me.TabPageLATOUTPUT3_1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLATOUTPUT3_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT3_1.TabIndex = 11
        Me.TabPageLATOUTPUT3_1.Text = "Grenzzustand (GEO-2)"
        Me.TabPageLATOUTPUT3_1.UseVisualStyleBackColor = True
        '
        'TemplateLVG1
        '
        Me.TemplateLVG1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVG1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVG1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVG1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVG1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVG1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVG1.IsEnableHEdit = True
        Me.TemplateLVG1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVG1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVG1.Name = "TemplateLVG1"
        Me.TemplateLVG1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVG1.ScrollGrace = 0.0R
        Me.TemplateLVG1.ScrollMaxX = 0.0R
        Me.TemplateLVG1.ScrollMaxY = 0.0R
        Me.TemplateLVG1.ScrollMaxY2 = 0.0R
        Me.TemplateLVG1.ScrollMinX = 0.0R
        Me.TemplateLVG1.ScrollMinY = 0.0R
        Me.TemplateLVG1.ScrollMinY2 = 0.0R
        Me.TemplateLVG1.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLVG1.TabIndex = 9
        '
        'DataGridViewErgebnisLVG1
        '
        Me.DataGridViewErgebnisLVG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVG1.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLVG1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVG1.Name = "DataGridViewErgebnisLVG1"
        Me.DataGridViewErgebnisLVG1.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLVG1.TabIndex = 8
        '
        'TabPageLATOUTPUT4
        '
        Me.TabPageLATOUTPUT4.Controls.Add(Me.TabControlErfEinbindelaenge)
        Me.TabPageLATOUTPUT4.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT4.Name = "TabPageLATOUTPUT4"
        Me.TabPageLATOUTPUT4.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageLATOUTPUT4.TabIndex = 19
        Me.TabPageLATOUTPUT4.Text = "Minimale Einbindelänge"
        Me.TabPageLATOUTPUT4.UseVisualStyleBackColor = True
        '
        'TabControlErfEinbindelaenge
        '
        Me.TabControlErfEinbindelaenge.Controls.Add(Me.TabPageLATOUTPUT4_1)
        Me.TabControlErfEinbindelaenge.Controls.Add(Me.TabPageLATOUTPUT4_2)
        Me.TabControlErfEinbindelaenge.Location = New System.Drawing.Point(0, 0)
        Me.TabControlErfEinbindelaenge.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlErfEinbindelaenge.Name = "TabControlErfEinbindelaenge"
        Me.TabControlErfEinbindelaenge.SelectedIndex = 0
        Me.TabControlErfEinbindelaenge.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlErfEinbindelaenge.TabIndex = 5
        '
        'TabPageLATOUTPUT4_1
        '
        Me.TabPageLATOUTPUT4_1.Controls.Add(Me.TemplateLVE1)
        Me.TabPageLATOUTPUT4_1.Controls.Add(Me.DataGridViewErgebnisLVE1)
        Me.TabPageLATOUTPUT4_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT4_1.Name = "TabPageLATOUTPUT4_1"
        Me.TabPageLATOUTPUT4_1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLATOUTPUT4_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT4_1.TabIndex = 7
        Me.TabPageLATOUTPUT4_1.Text = "Laterale Kopfverschiebung"
        Me.TabPageLATOUTPUT4_1.UseVisualStyleBackColor = True
        '
        'TemplateLVE1
        '
        Me.TemplateLVE1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVE1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVE1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVE1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVE1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVE1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVE1.IsEnableHEdit = True
        Me.TemplateLVE1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVE1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVE1.Name = "TemplateLVE1"
        Me.TemplateLVE1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVE1.ScrollGrace = 0.0R
        Me.TemplateLVE1.ScrollMaxX = 0.0R
        Me.TemplateLVE1.ScrollMaxY = 0.0R
        Me.TemplateLVE1.ScrollMaxY2 = 0.0R
        Me.TemplateLVE1.ScrollMinX = 0.0R
        Me.TemplateLVE1.ScrollMinY = 0.0R
        Me.TemplateLVE1.ScrollMinY2 = 0.0R
        Me.TemplateLVE1.Size = New System.Drawing.Size(928, 692)
        Me.TemplateLVE1.TabIndex = 14
        '
        'DataGridViewErgebnisLVE1
        '
        Me.DataGridViewErgebnisLVE1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVE1.Location = New System.Drawing.Point(928, 0)
        Me.DataGridViewErgebnisLVE1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVE1.Name = "DataGridViewErgebnisLVE1"
        Me.DataGridViewErgebnisLVE1.Size = New System.Drawing.Size(240, 692)
        Me.DataGridViewErgebnisLVE1.TabIndex = 13
        '
        'TabPageLATOUTPUT4_2
        '
        Me.TabPageLATOUTPUT4_2.Controls.Add(Me.TemplateLVE2)
        Me.TabPageLATOUTPUT4_2.Controls.Add(Me.DataGridViewErgebnisLVE2)
        Me.TabPageLATOUTPUT4_2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT4_2.Name = "TabPageLATOUTPUT4_2"
        Me.TabPageLATOUTPUT4_2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLATOUTPUT4_2.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT4_2.TabIndex = 8
        Me.TabPageLATOUTPUT4_2.Text = "Kopfverdrehung"
        Me.TabPageLATOUTPUT4_2.UseVisualStyleBackColor = True
        '
        'TemplateLVE2
        '
        Me.TemplateLVE2.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVE2.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVE2.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVE2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVE2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVE2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVE2.IsEnableHEdit = True
        Me.TemplateLVE2.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVE2.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVE2.Name = "TemplateLVE2"
        Me.TemplateLVE2.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVE2.ScrollGrace = 0.0R
        Me.TemplateLVE2.ScrollMaxX = 0.0R
        Me.TemplateLVE2.ScrollMaxY = 0.0R
        Me.TemplateLVE2.ScrollMaxY2 = 0.0R
        Me.TemplateLVE2.ScrollMinX = 0.0R
        Me.TemplateLVE2.ScrollMinY = 0.0R
        Me.TemplateLVE2.ScrollMinY2 = 0.0R
        Me.TemplateLVE2.Size = New System.Drawing.Size(928, 692)
        Me.TemplateLVE2.TabIndex = 16
        '
        'DataGridViewErgebnisLVE2
        '
        Me.DataGridViewErgebnisLVE2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVE2.Location = New System.Drawing.Point(928, 0)
        Me.DataGridViewErgebnisLVE2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVE2.Name = "DataGridViewErgebnisLVE2"
        Me.DataGridViewErgebnisLVE2.Size = New System.Drawing.Size(240, 692)
        Me.DataGridViewErgebnisLVE2.TabIndex = 15
        '
        'TabPageLATOUTPUT5
        '
        Me.TabPageLATOUTPUT5.Controls.Add(Me.TabControlLateralGrenzlast)
        Me.TabPageLATOUTPUT5.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT5.Name = "TabPageLATOUTPUT5"
        Me.TabPageLATOUTPUT5.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageLATOUTPUT5.TabIndex = 20
        Me.TabPageLATOUTPUT5.Text = "Last-Verschiebungslinie"
        Me.TabPageLATOUTPUT5.UseVisualStyleBackColor = True
        '
        'TabControlLateralGrenzlast
        '
        Me.TabControlLateralGrenzlast.Controls.Add(Me.TabPageLATOUTPUT5_1)
        Me.TabControlLateralGrenzlast.Controls.Add(Me.TabPageLATOUTPUT5_2)
        Me.TabControlLateralGrenzlast.Location = New System.Drawing.Point(0, 0)
        Me.TabControlLateralGrenzlast.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlLateralGrenzlast.Name = "TabControlLateralGrenzlast"
        Me.TabControlLateralGrenzlast.SelectedIndex = 0
        Me.TabControlLateralGrenzlast.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlLateralGrenzlast.TabIndex = 5
        '
        'TabPageLATOUTPUT5_1
        '
        Me.TabPageLATOUTPUT5_1.Controls.Add(Me.DataGridViewErgebnisLVLG1)
        Me.TabPageLATOUTPUT5_1.Controls.Add(Me.TemplateLVLG1)
        Me.TabPageLATOUTPUT5_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT5_1.Name = "TabPageLATOUTPUT5_1"
        Me.TabPageLATOUTPUT5_1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLATOUTPUT5_1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabPageLATOUTPUT5_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT5_1.TabIndex = 9
        Me.TabPageLATOUTPUT5_1.Text = "Last-Verschiebung"
        Me.TabPageLATOUTPUT5_1.UseVisualStyleBackColor = True
        '
        'DataGridViewErgebnisLVLG1
        '
        Me.DataGridViewErgebnisLVLG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVLG1.Location = New System.Drawing.Point(928, 0)
        Me.DataGridViewErgebnisLVLG1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVLG1.Name = "DataGridViewErgebnisLVLG1"
        Me.DataGridViewErgebnisLVLG1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataGridViewErgebnisLVLG1.Size = New System.Drawing.Size(240, 692)
        Me.DataGridViewErgebnisLVLG1.TabIndex = 20
        '
        'TemplateLVLG1
        '
        Me.TemplateLVLG1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVLG1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVLG1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVLG1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVLG1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVLG1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVLG1.IsEnableHEdit = True
        Me.TemplateLVLG1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVLG1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVLG1.Name = "TemplateLVLG1"
        Me.TemplateLVLG1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVLG1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TemplateLVLG1.ScrollGrace = 0.0R
        Me.TemplateLVLG1.ScrollMaxX = 0.0R
        Me.TemplateLVLG1.ScrollMaxY = 0.0R
        Me.TemplateLVLG1.ScrollMaxY2 = 0.0R
        Me.TemplateLVLG1.ScrollMinX = 0.0R
        Me.TemplateLVLG1.ScrollMinY = 0.0R
        Me.TemplateLVLG1.ScrollMinY2 = 0.0R
        Me.TemplateLVLG1.Size = New System.Drawing.Size(928, 692)
        Me.TemplateLVLG1.TabIndex = 18
        '
        'TabPageLATOUTPUT5_2
        '
        Me.TabPageLATOUTPUT5_2.Controls.Add(Me.TemplateLVLG2)
        Me.TabPageLATOUTPUT5_2.Controls.Add(Me.DataGridViewErgebnisLVLG2)
        Me.TabPageLATOUTPUT5_2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT5_2.Name = "TabPageLATOUTPUT5_2"
        Me.TabPageLATOUTPUT5_2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLATOUTPUT5_2.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT5_2.TabIndex = 10
        Me.TabPageLATOUTPUT5_2.Text = "Moment-Verdrehung"
        Me.TabPageLATOUTPUT5_2.UseVisualStyleBackColor = True
        '
        'TemplateLVLG2
        '
        Me.TemplateLVLG2.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVLG2.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVLG2.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVLG2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVLG2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVLG2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVLG2.IsEnableHEdit = True
        Me.TemplateLVLG2.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVLG2.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVLG2.Name = "TemplateLVLG2"
        Me.TemplateLVLG2.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVLG2.ScrollGrace = 0.0R
        Me.TemplateLVLG2.ScrollMaxX = 0.0R
        Me.TemplateLVLG2.ScrollMaxY = 0.0R
        Me.TemplateLVLG2.ScrollMaxY2 = 0.0R
        Me.TemplateLVLG2.ScrollMinX = 0.0R
        Me.TemplateLVLG2.ScrollMinY = 0.0R
        Me.TemplateLVLG2.ScrollMinY2 = 0.0R
        Me.TemplateLVLG2.Size = New System.Drawing.Size(928, 692)
        Me.TemplateLVLG2.TabIndex = 20
        '
        'DataGridViewErgebnisLVLG2
        '
        Me.DataGridViewErgebnisLVLG2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVLG2.Location = New System.Drawing.Point(928, 0)
        Me.DataGridViewErgebnisLVLG2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVLG2.Name = "DataGridViewErgebnisLVLG2"
        Me.DataGridViewErgebnisLVLG2.Size = New System.Drawing.Size(240, 692)
        Me.DataGridViewErgebnisLVLG2.TabIndex = 19
        '
        'TabPageLATOUTPUT6
        '
        Me.TabPageLATOUTPUT6.Controls.Add(Me.TabControlSteifigkeitsmatrixSingle)
        Me.TabPageLATOUTPUT6.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT6.Name = "TabPageLATOUTPUT6"
        Me.TabPageLATOUTPUT6.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageLATOUTPUT6.TabIndex = 23
        Me.TabPageLATOUTPUT6.Text = "Steifigkeitsmatrix (Single)"
        Me.TabPageLATOUTPUT6.UseVisualStyleBackColor = True
        '
        'TabControlSteifigkeitsmatrixSingle
        '
        Me.TabControlSteifigkeitsmatrixSingle.Controls.Add(Me.TabPageLATOUTPUT6_1)
        Me.TabControlSteifigkeitsmatrixSingle.Controls.Add(Me.TabPageLATOUTPUT6_2)
        Me.TabControlSteifigkeitsmatrixSingle.Controls.Add(Me.TabPageLATOUTPUT6_3)
        Me.TabControlSteifigkeitsmatrixSingle.Controls.Add(Me.TabPageLATOUTPUT6_4)
        Me.TabControlSteifigkeitsmatrixSingle.Controls.Add(Me.TabPageLATOUTPUT6_5)
        Me.TabControlSteifigkeitsmatrixSingle.Controls.Add(Me.TabPageLATOUTPUT6_6)
        Me.TabControlSteifigkeitsmatrixSingle.Controls.Add(Me.TabPageLATOUTPUT6_7)
        Me.TabControlSteifigkeitsmatrixSingle.Location = New System.Drawing.Point(0, 0)
        Me.TabControlSteifigkeitsmatrixSingle.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlSteifigkeitsmatrixSingle.Name = "TabControlSteifigkeitsmatrixSingle"
        Me.TabControlSteifigkeitsmatrixSingle.SelectedIndex = 0
        Me.TabControlSteifigkeitsmatrixSingle.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlSteifigkeitsmatrixSingle.TabIndex = 5
        '
        'TabPageLATOUTPUT6_1
        '
        Me.TabPageLATOUTPUT6_1.Controls.Add(Me.TemplateLVSM1)
        Me.TabPageLATOUTPUT6_1.Controls.Add(Me.DataGridViewErgebnisLVSMS1)

    End Sub

End Class
