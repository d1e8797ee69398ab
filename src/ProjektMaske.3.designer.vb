Partial Class ProjektMaske
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'TabPageLATOUTPUT1_8
        '
        Me.TabPageLATOUTPUT1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabPageLATOUTPUT1_8.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT1_8.TabIndex = 14
        Me.TabPageLATOUTPUT1_8.Text = "Steifemodul"
        Me.TabPageLATOUTPUT1_8.UseVisualStyleBackColor = True
        '
        'TemplateLV8
        '
        Me.TemplateLV8.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLV8.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLV8.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLV8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLV8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLV8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLV8.IsEnableHEdit = True
        Me.TemplateLV8.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLV8.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLV8.Name = "TemplateLV8"
        Me.TemplateLV8.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLV8.ScrollGrace = 0.0R
        Me.TemplateLV8.ScrollMaxX = 0.0R
        Me.TemplateLV8.ScrollMaxY = 0.0R
        Me.TemplateLV8.ScrollMaxY2 = 0.0R
        Me.TemplateLV8.ScrollMinX = 0.0R
        Me.TemplateLV8.ScrollMinY = 0.0R
        Me.TemplateLV8.ScrollMinY2 = 0.0R
        Me.TemplateLV8.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLV8.TabIndex = 13
        '
        'DataGridViewErgebnisLV8
        '
        Me.DataGridViewErgebnisLV8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLV8.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLV8.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLV8.Name = "DataGridViewErgebnisLV8"
        Me.DataGridViewErgebnisLV8.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLV8.TabIndex = 12
        '
        'TabPageLATOUTPUT1_9
        '
        Me.TabPageLATOUTPUT1_9.Controls.Add(Me.TemplateLV9)
        Me.TabPageLATOUTPUT1_9.Controls.Add(Me.DataGridViewErgebnisLV9)
        Me.TabPageLATOUTPUT1_9.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1_9.Name = "TabPageLATOUTPUT1_9"
        Me.TabPageLATOUTPUT1_9.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT1_9.TabIndex = 15
        Me.TabPageLATOUTPUT1_9.Text = "Dynamischer Schubmodul "
        Me.TabPageLATOUTPUT1_9.UseVisualStyleBackColor = True
        '
        'TemplateLV9
        '
        Me.TemplateLV9.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLV9.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLV9.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLV9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLV9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLV9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLV9.IsEnableHEdit = True
        Me.TemplateLV9.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLV9.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLV9.Name = "TemplateLV9"
        Me.TemplateLV9.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLV9.ScrollGrace = 0.0R
        Me.TemplateLV9.ScrollMaxX = 0.0R
        Me.TemplateLV9.ScrollMaxY = 0.0R
        Me.TemplateLV9.ScrollMaxY2 = 0.0R
        Me.TemplateLV9.ScrollMinX = 0.0R
        Me.TemplateLV9.ScrollMinY = 0.0R
        Me.TemplateLV9.ScrollMinY2 = 0.0R
        Me.TemplateLV9.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLV9.TabIndex = 13
        '
        'DataGridViewErgebnisLV9
        '
        Me.DataGridViewErgebnisLV9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLV9.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLV9.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLV9.Name = "DataGridViewErgebnisLV9"
        Me.DataGridViewErgebnisLV9.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLV9.TabIndex = 12
        '
        'TabPageLATOUTPUT1_10
        '
        Me.TabPageLATOUTPUT1_10.Controls.Add(Me.DataGridViewErgebnisLV10)
        Me.TabPageLATOUTPUT1_10.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1_10.Name = "TabPageLATOUTPUT1_10"
        Me.TabPageLATOUTPUT1_10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLATOUTPUT1_10.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT1_10.TabIndex = 13
        Me.TabPageLATOUTPUT1_10.Text = "Zusammenfassung"
        Me.TabPageLATOUTPUT1_10.UseVisualStyleBackColor = True
        '
        'DataGridViewErgebnisLV10
        '
        Me.DataGridViewErgebnisLV10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLV10.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewErgebnisLV10.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLV10.Name = "DataGridViewErgebnisLV10"
        Me.DataGridViewErgebnisLV10.Size = New System.Drawing.Size(1168, 692)
        Me.DataGridViewErgebnisLV10.TabIndex = 11
        '
        'TabPageAXIOUTPUT4
        '
        Me.TabPageAXIOUTPUT4.Controls.Add(Me.TabControlAxialeVerformung)
        Me.TabPageAXIOUTPUT4.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT4.Name = "TabPageAXIOUTPUT4"
        Me.TabPageAXIOUTPUT4.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT4.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageAXIOUTPUT4.TabIndex = 8
        Me.TabPageAXIOUTPUT4.Text = "Axiale Berechnung"
        Me.TabPageAXIOUTPUT4.UseVisualStyleBackColor = True
        '
        'TabControlAxialeVerformung
        '
        Me.TabControlAxialeVerformung.Controls.Add(Me.TabPageAXIOUTPUT4_1)
        Me.TabControlAxialeVerformung.Controls.Add(Me.TabPageAXIOUTPUT4_2)
        Me.TabControlAxialeVerformung.Controls.Add(Me.TabPageAXIOUTPUT4_3)
        Me.TabControlAxialeVerformung.Controls.Add(Me.TabPageAXIOUTPUT4_4)
        Me.TabControlAxialeVerformung.Location = New System.Drawing.Point(0, 0)
        Me.TabControlAxialeVerformung.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlAxialeVerformung.Name = "TabControlAxialeVerformung"
        Me.TabControlAxialeVerformung.SelectedIndex = 0
        Me.TabControlAxialeVerformung.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlAxialeVerformung.TabIndex = 4
        '
        'TabPageAXIOUTPUT4_1
        '
        Me.TabPageAXIOUTPUT4_1.Controls.Add(Me.TemplateAV1)
        Me.TabPageAXIOUTPUT4_1.Controls.Add(Me.DataGridViewErgebnisAV1)
        Me.TabPageAXIOUTPUT4_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT4_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT4_1.Name = "TabPageAXIOUTPUT4_1"
        Me.TabPageAXIOUTPUT4_1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT4_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT4_1.TabIndex = 0
        Me.TabPageAXIOUTPUT4_1.Text = "Axiale Verschiebung"
        Me.TabPageAXIOUTPUT4_1.UseVisualStyleBackColor = True
        '
        'TemplateAV1
        '
        Me.TemplateAV1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAV1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAV1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAV1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAV1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAV1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAV1.IsEnableHEdit = True
        Me.TemplateAV1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAV1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAV1.Name = "TemplateAV1"
        Me.TemplateAV1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAV1.ScrollGrace = 0.0R
        Me.TemplateAV1.ScrollMaxX = 0.0R
        Me.TemplateAV1.ScrollMaxY = 0.0R
        Me.TemplateAV1.ScrollMaxY2 = 0.0R
        Me.TemplateAV1.ScrollMinX = 0.0R
        Me.TemplateAV1.ScrollMinY = 0.0R
        Me.TemplateAV1.ScrollMinY2 = 0.0R
        Me.TemplateAV1.Size = New System.Drawing.Size(584, 692)
        Me.TemplateAV1.TabIndex = 4
        '
        'DataGridViewErgebnisAV1
        '
        Me.DataGridViewErgebnisAV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAV1.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisAV1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAV1.Name = "DataGridViewErgebnisAV1"
        Me.DataGridViewErgebnisAV1.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisAV1.TabIndex = 1
        '
        'TabPageAXIOUTPUT4_2
        '
        Me.TabPageAXIOUTPUT4_2.Controls.Add(Me.TemplateAV2)
        Me.TabPageAXIOUTPUT4_2.Controls.Add(Me.DataGridViewErgebnisAV2)
        Me.TabPageAXIOUTPUT4_2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT4_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT4_2.Name = "TabPageAXIOUTPUT4_2"
        Me.TabPageAXIOUTPUT4_2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT4_2.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT4_2.TabIndex = 1
        Me.TabPageAXIOUTPUT4_2.Text = "Normalkraft"
        Me.TabPageAXIOUTPUT4_2.UseVisualStyleBackColor = True
        '
        'TemplateAV2
        '
        Me.TemplateAV2.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAV2.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAV2.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAV2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAV2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAV2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAV2.IsEnableHEdit = True
        Me.TemplateAV2.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAV2.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAV2.Name = "TemplateAV2"
        Me.TemplateAV2.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAV2.ScrollGrace = 0.0R
        Me.TemplateAV2.ScrollMaxX = 0.0R
        Me.TemplateAV2.ScrollMaxY = 0.0R
        Me.TemplateAV2.ScrollMaxY2 = 0.0R
        Me.TemplateAV2.ScrollMinX = 0.0R
        Me.TemplateAV2.ScrollMinY = 0.0R
        Me.TemplateAV2.ScrollMinY2 = 0.0R
        Me.TemplateAV2.Size = New System.Drawing.Size(584, 692)
        Me.TemplateAV2.TabIndex = 5
        '
        'DataGridViewErgebnisAV2
        '
        Me.DataGridViewErgebnisAV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAV2.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisAV2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAV2.Name = "DataGridViewErgebnisAV2"
        Me.DataGridViewErgebnisAV2.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisAV2.TabIndex = 1
        '
        'TabPageAXIOUTPUT4_3
        '
        Me.TabPageAXIOUTPUT4_3.Controls.Add(Me.TemplateAV3)
        Me.TabPageAXIOUTPUT4_3.Controls.Add(Me.DataGridViewErgebnisAV3)
        Me.TabPageAXIOUTPUT4_3.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT4_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT4_3.Name = "TabPageAXIOUTPUT4_3"
        Me.TabPageAXIOUTPUT4_3.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT4_3.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT4_3.TabIndex = 2
        Me.TabPageAXIOUTPUT4_3.Text = "Auflagerkraft"
        Me.TabPageAXIOUTPUT4_3.UseVisualStyleBackColor = True
        '
        'TemplateAV3
        '
        Me.TemplateAV3.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAV3.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAV3.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAV3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAV3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAV3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAV3.IsEnableHEdit = True
        Me.TemplateAV3.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAV3.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAV3.Name = "TemplateAV3"
        Me.TemplateAV3.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAV3.ScrollGrace = 0.0R
        Me.TemplateAV3.ScrollMaxX = 0.0R
        Me.TemplateAV3.ScrollMaxY = 0.0R
        Me.TemplateAV3.ScrollMaxY2 = 0.0R
        Me.TemplateAV3.ScrollMinX = 0.0R
        Me.TemplateAV3.ScrollMinY = 0.0R
        Me.TemplateAV3.ScrollMinY2 = 0.0R
        Me.TemplateAV3.Size = New System.Drawing.Size(584, 692)
        Me.TemplateAV3.TabIndex = 6
        '
        'DataGridViewErgebnisAV3
        '
        Me.DataGridViewErgebnisAV3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAV3.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisAV3.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAV3.Name = "DataGridViewErgebnisAV3"
        Me.DataGridViewErgebnisAV3.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisAV3.TabIndex = 1
        '
        'TabPageAXIOUTPUT4_4
        '
        Me.TabPageAXIOUTPUT4_4.Controls.Add(Me.TemplateAV4)
        Me.TabPageAXIOUTPUT4_4.Controls.Add(Me.DataGridViewErgebnisAV4)
        Me.TabPageAXIOUTPUT4_4.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT4_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT4_4.Name = "TabPageAXIOUTPUT4_4"
        Me.TabPageAXIOUTPUT4_4.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT4_4.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT4_4.TabIndex = 3
        Me.TabPageAXIOUTPUT4_4.Text = "Mobilisierte Mantelreibung"
        Me.TabPageAXIOUTPUT4_4.UseVisualStyleBackColor = True
        '
        'TemplateAV4
        '
        Me.TemplateAV4.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAV4.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAV4.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAV4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAV4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAV4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAV4.IsEnableHEdit = True
        Me.TemplateAV4.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAV4.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAV4.Name = "TemplateAV4"
        Me.TemplateAV4.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAV4.ScrollGrace = 0.0R
        Me.TemplateAV4.ScrollMaxX = 0.0R
        Me.TemplateAV4.ScrollMaxY = 0.0R
        Me.TemplateAV4.ScrollMaxY2 = 0.0R
        Me.TemplateAV4.ScrollMinX = 0.0R
        Me.TemplateAV4.ScrollMinY = 0.0R
        Me.TemplateAV4.ScrollMinY2 = 0.0R
        Me.TemplateAV4.Size = New System.Drawing.Size(584, 692)
        Me.TemplateAV4.TabIndex = 6
        '
        'DataGridViewErgebnisAV4
        '
        Me.DataGridViewErgebnisAV4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAV4.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisAV4.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAV4.Name = "DataGridViewErgebnisAV4"
        Me.DataGridViewErgebnisAV4.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisAV4.TabIndex = 1
        '
        'TabPageAXIOUTPUT1
        '
        Me.TabPageAXIOUTPUT1.Controls.Add(Me.TabControlAxialeTragfaehigkeit)
        Me.TabPageAXIOUTPUT1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT1.Name = "TabPageAXIOUTPUT1"
        Me.TabPageAXIOUTPUT1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT1.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageAXIOUTPUT1.TabIndex = 7
        Me.TabPageAXIOUTPUT1.Text = "Axiale Tragfähigkeit"
        Me.TabPageAXIOUTPUT1.UseVisualStyleBackColor = True
        '
        'TabControlAxialeTragfaehigkeit
        '
        Me.TabControlAxialeTragfaehigkeit.Controls.Add(Me.TabPageAXIOUTPUT1_1)
        Me.TabControlAxialeTragfaehigkeit.Controls.Add(Me.TabPageAXIOUTPUT1_2)
        Me.TabControlAxialeTragfaehigkeit.Controls.Add(Me.TabPageAXIOUTPUT1_3)
        Me.TabControlAxialeTragfaehigkeit.Controls.Add(Me.TabPageAXIOUTPUT1_4)
        Me.TabControlAxialeTragfaehigkeit.Controls.Add(Me.TabPageAXIOUTPUT1_5)
        Me.TabControlAxialeTragfaehigkeit.Location = New System.Drawing.Point(0, 0)
        Me.TabControlAxialeTragfaehigkeit.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlAxialeTragfaehigkeit.Name = "TabControlAxialeTragfaehigkeit"
        Me.TabControlAxialeTragfaehigkeit.SelectedIndex = 0
        Me.TabControlAxialeTragfaehigkeit.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlAxialeTragfaehigkeit.TabIndex = 0
        '
        'TabPageAXIOUTPUT1_1
        '
        Me.TabPageAXIOUTPUT1_1.BackColor = System.Drawing.Color.Transparent
        Me.TabPageAXIOUTPUT1_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPageAXIOUTPUT1_1.Controls.Add(Me.TemplateAT1)
        Me.TabPageAXIOUTPUT1_1.Controls.Add(Me.DataGridViewErgebnisAT1)
        Me.TabPageAXIOUTPUT1_1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAXIOUTPUT1_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT1_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT1_1.Name = "TabPageAXIOUTPUT1_1"
        Me.TabPageAXIOUTPUT1_1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT1_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT1_1.TabIndex = 0
        Me.TabPageAXIOUTPUT1_1.Text = "Axiale Tragfähigkeit über die Tiefe"
        Me.TabPageAXIOUTPUT1_1.UseVisualStyleBackColor = True
        '
        'TemplateAT1
        '
        Me.TemplateAT1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAT1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAT1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAT1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAT1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAT1.IsEnableHEdit = True
        Me.TemplateAT1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAT1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAT1.Name = "TemplateAT1"
        Me.TemplateAT1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAT1.ScrollGrace = 0.0R
        Me.TemplateAT1.ScrollMaxX = 0.0R
        Me.TemplateAT1.ScrollMaxY = 0.0R
        Me.TemplateAT1.ScrollMaxY2 = 0.0R
        Me.TemplateAT1.ScrollMinX = 0.0R
        Me.TemplateAT1.ScrollMinY = 0.0R
        Me.TemplateAT1.ScrollMinY2 = 0.0R
        Me.TemplateAT1.Size = New System.Drawing.Size(584, 692)
        Me.TemplateAT1.TabIndex = 7
        '
        'DataGridViewErgebnisAT1
        '
        Me.DataGridViewErgebnisAT1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAT1.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisAT1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAT1.Name = "DataGridViewErgebnisAT1"
        Me.DataGridViewErgebnisAT1.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisAT1.TabIndex = 0
        '
        'TabPageAXIOUTPUT1_2
        '
        Me.TabPageAXIOUTPUT1_2.Controls.Add(Me.TemplateAT2)
        Me.TabPageAXIOUTPUT1_2.Controls.Add(Me.DataGridViewErgebnisAT2)
        Me.TabPageAXIOUTPUT1_2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT1_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT1_2.Name = "TabPageAXIOUTPUT1_2"
        Me.TabPageAXIOUTPUT1_2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT1_2.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT1_2.TabIndex = 1
        Me.TabPageAXIOUTPUT1_2.Text = "Mantelreibung über die Tiefe"
        Me.TabPageAXIOUTPUT1_2.UseVisualStyleBackColor = True
        '
        'TemplateAT2
        '
        Me.TemplateAT2.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAT2.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAT2.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAT2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAT2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAT2.IsEnableHEdit = True
        Me.TemplateAT2.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAT2.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAT2.Name = "TemplateAT2"
        Me.TemplateAT2.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAT2.ScrollGrace = 0.0R
        Me.TemplateAT2.ScrollMaxX = 0.0R
        Me.TemplateAT2.ScrollMaxY = 0.0R
        Me.TemplateAT2.ScrollMaxY2 = 0.0R
        Me.TemplateAT2.ScrollMinX = 0.0R
        Me.TemplateAT2.ScrollMinY = 0.0R
        Me.TemplateAT2.ScrollMinY2 = 0.0R
        Me.TemplateAT2.Size = New System.Drawing.Size(584, 692)
        Me.TemplateAT2.TabIndex = 7
        '
        'DataGridViewErgebnisAT2
        '
        Me.DataGridViewErgebnisAT2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAT2.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisAT2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAT2.Name = "DataGridViewErgebnisAT2"
        Me.DataGridViewErgebnisAT2.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisAT2.TabIndex = 1
        '
        'TabPageAXIOUTPUT1_3
        '
        Me.TabPageAXIOUTPUT1_3.Controls.Add(Me.TemplateAT3)
        Me.TabPageAXIOUTPUT1_3.Controls.Add(Me.DataGridViewErgebnisAT3)
        Me.TabPageAXIOUTPUT1_3.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT1_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT1_3.Name = "TabPageAXIOUTPUT1_3"
        Me.TabPageAXIOUTPUT1_3.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageAXIOUTPUT1_3.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT1_3.TabIndex = 2
        Me.TabPageAXIOUTPUT1_3.Text = "Spitzenwiderstand über die Tiefe"
        Me.TabPageAXIOUTPUT1_3.UseVisualStyleBackColor = True
        '
        'TemplateAT3
        '
        Me.TemplateAT3.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAT3.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAT3.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAT3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAT3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAT3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAT3.IsEnableHEdit = True
        Me.TemplateAT3.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAT3.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAT3.Name = "TemplateAT3"
        Me.TemplateAT3.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAT3.ScrollGrace = 0.0R
        Me.TemplateAT3.ScrollMaxX = 0.0R
        Me.TemplateAT3.ScrollMaxY = 0.0R
        Me.TemplateAT3.ScrollMaxY2 = 0.0R
        Me.TemplateAT3.ScrollMinX = 0.0R
        Me.TemplateAT3.ScrollMinY = 0.0R
        Me.TemplateAT3.ScrollMinY2 = 0.0R
        Me.TemplateAT3.Size = New System.Drawing.Size(584, 692)
        Me.TemplateAT3.TabIndex = 7
        '
        'DataGridViewErgebnisAT3
        '
        Me.DataGridViewErgebnisAT3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAT3.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisAT3.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAT3.Name = "DataGridViewErgebnisAT3"
        Me.DataGridViewErgebnisAT3.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisAT3.TabIndex = 1
        '
        'TabPageAXIOUTPUT1_4
        '
        Me.TabPageAXIOUTPUT1_4.Controls.Add(Me.TemplateAT4)
        Me.TabPageAXIOUTPUT1_4.Controls.Add(Me.DataGridViewErgebnisAT4)
        Me.TabPageAXIOUTPUT1_4.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT1_4.Name = "TabPageAXIOUTPUT1_4"
        Me.TabPageAXIOUTPUT1_4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAXIOUTPUT1_4.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT1_4.TabIndex = 4
        Me.TabPageAXIOUTPUT1_4.Text = "Mantelreibung für letzte Tiefe"
        Me.TabPageAXIOUTPUT1_4.UseVisualStyleBackColor = True
        '
        'TemplateAT4
        '
        Me.TemplateAT4.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAT4.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAT4.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAT4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAT4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAT4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAT4.IsEnableHEdit = True
        Me.TemplateAT4.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAT4.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAT4.Name = "TemplateAT4"
        Me.TemplateAT4.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAT4.ScrollGrace = 0.0R
        Me.TemplateAT4.ScrollMaxX = 0.0R
        Me.TemplateAT4.ScrollMaxY = 0.0R
        Me.TemplateAT4.ScrollMaxY2 = 0.0R
        Me.TemplateAT4.ScrollMinX = 0.0R
        Me.TemplateAT4.ScrollMinY = 0.0R
        Me.TemplateAT4.ScrollMinY2 = 0.0R
        Me.TemplateAT4.Size = New System.Drawing.Size(584, 692)
        Me.TemplateAT4.TabIndex = 9
        '
        'DataGridViewErgebnisAT4
        '
        Me.DataGridViewErgebnisAT4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAT4.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisAT4.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAT4.Name = "DataGridViewErgebnisAT4"
        Me.DataGridViewErgebnisAT4.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisAT4.TabIndex = 8
        '
        'TabPageAXIOUTPUT1_5
        '
        Me.TabPageAXIOUTPUT1_5.Controls.Add(Me.TemplateAT5)
        Me.TabPageAXIOUTPUT1_5.Controls.Add(Me.DataGridViewErgebnisAT5)
        Me.TabPageAXIOUTPUT1_5.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAXIOUTPUT1_5.Name = "TabPageAXIOUTPUT1_5"
        Me.TabPageAXIOUTPUT1_5.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageAXIOUTPUT1_5.TabIndex = 5
        Me.TabPageAXIOUTPUT1_5.Text = "Spitzendruck für letzte Tiefe"
        Me.TabPageAXIOUTPUT1_5.UseVisualStyleBackColor = True
        '
        'TemplateAT5
        '
        Me.TemplateAT5.BackColor = System.Drawing.Color.Transparent
        Me.TemplateAT5.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateAT5.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateAT5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateAT5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateAT5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateAT5.IsEnableHEdit = True
        Me.TemplateAT5.Location = New System.Drawing.Point(0, 0)
        Me.TemplateAT5.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateAT5.Name = "TemplateAT5"
        Me.TemplateAT5.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateAT5.ScrollGrace = 0.0R
        Me.TemplateAT5.ScrollMaxX = 0.0R
        Me.TemplateAT5.ScrollMaxY = 0.0R
        Me.TemplateAT5.ScrollMaxY2 = 0.0R
        Me.TemplateAT5.ScrollMinX = 0.0R
        Me.TemplateAT5.ScrollMinY = 0.0R
        Me.TemplateAT5.ScrollMinY2 = 0.0R
        Me.TemplateAT5.Size = New System.Drawing.Size(584, 692)
        Me.TemplateAT5.TabIndex = 11
        '
        'DataGridViewErgebnisAT5
        '
        Me.DataGridViewErgebnisAT5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisAT5.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisAT5.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisAT5.Name = "DataGridViewErgebnisAT5"
        Me.DataGridViewErgebnisAT5.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisAT5.TabIndex = 10
        '
        'TabPageINPUT4
        '
        Me.TabPageINPUT4.Controls.Add(Me.PanelL2)
        Me.TabPageINPUT4.Controls.Add(Me.PanelL1)
        Me.TabPageINPUT4.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT4.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageINPUT4.Name = "TabPageINPUT4"
        Me.TabPageINPUT4.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageINPUT4.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageINPUT4.TabIndex = 3
        Me.TabPageINPUT4.Text = "Belastung"
        Me.TabPageINPUT4.UseVisualStyleBackColor = True
        '
        'PanelL2
        '
        Me.PanelL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelL2.Location = New System.Drawing.Point(0, 240)
        Me.PanelL2.Name = "PanelL2"
        Me.PanelL2.Size = New System.Drawing.Size(1176, 487)
        Me.PanelL2.TabIndex = 55
        '
        'PanelL1
        '
        Me.PanelL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelL1.Controls.Add(Me.PictureBoxL1)
        Me.PanelL1.Controls.Add(Me.PictureBoxL2)
        Me.PanelL1.Controls.Add(Me.LabelL2)
        Me.PanelL1.Controls.Add(Me.LabelL1)
        Me.PanelL1.Controls.Add(Me.LabelL4)
        Me.PanelL1.Controls.Add(Me.TextBoxL1)
        Me.PanelL1.Controls.Add(Me.LabelL3)
        Me.PanelL1.Controls.Add(Me.DataGridView5)
        Me.PanelL1.Controls.Add(Me.DataGridView6)
        Me.PanelL1.Location = New System.Drawing.Point(0, 0)
        Me.PanelL1.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelL1.Name = "PanelL1"
        Me.PanelL1.Size = New System.Drawing.Size(1176, 237)
        Me.PanelL1.TabIndex = 0
        '
        'PictureBoxL1
        '
        Me.PictureBoxL1.Image = My.Resources.Resources.axialVerschiebung1
        Me.PictureBoxL1.Location = New System.Drawing.Point(285, 0)
        Me.PictureBoxL1.Name = "PictureBoxL1"
        Me.PictureBoxL1.Size = New System.Drawing.Size(125, 235)
        Me.PictureBoxL1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxL1.TabIndex = 53
        Me.PictureBoxL1.TabStop = False
        '
        'PictureBoxL2
        '
        Me.PictureBoxL2.Image = My.Resources.Resources.lateralVerschiebung1
        Me.PictureBoxL2.Location = New System.Drawing.Point(900, 0)
        Me.PictureBoxL2.Name = "PictureBoxL2"
        Me.PictureBoxL2.Size = New System.Drawing.Size(142, 235)
        Me.PictureBoxL2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxL2.TabIndex = 52
        Me.PictureBoxL2.TabStop = False
        '
        'LabelL2
        '
        Me.LabelL2.AutoSize = True
        Me.LabelL2.Location = New System.Drawing.Point(550, 3)
        Me.LabelL2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelL2.Name = "LabelL2"
        Me.LabelL2.Size = New System.Drawing.Size(133, 17)
        Me.LabelL2.TabIndex = 50
        Me.LabelL2.Text = "Laterale Belastung:"
        '
        'LabelL1
        '
        Me.LabelL1.AutoSize = True
        Me.LabelL1.Location = New System.Drawing.Point(3, 3)
        Me.LabelL1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelL1.Name = "LabelL1"
        Me.LabelL1.Size = New System.Drawing.Size(119, 17)
        Me.LabelL1.TabIndex = 49
        Me.LabelL1.Text = "Axiale Belastung:"
        '
        'LabelL4
        '
        Me.LabelL4.AutoSize = True
        Me.LabelL4.Location = New System.Drawing.Point(1101, 61)
        Me.LabelL4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelL4.Name = "LabelL4"
        Me.LabelL4.Size = New System.Drawing.Size(77, 17)
        Me.LabelL4.TabIndex = 48
        Me.LabelL4.Text = "[kNm/Rad]"
        '
        'TextBoxL1
        '
        Me.TextBoxL1.Location = New System.Drawing.Point(1048, 57)
        Me.TextBoxL1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxL1.Name = "TextBoxL1"
        Me.TextBoxL1.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxL1.TabIndex = 47
        Me.TextBoxL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelL3
        '
        Me.LabelL3.AutoSize = True
        Me.LabelL3.Location = New System.Drawing.Point(1045, 27)
        Me.LabelL3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelL3.Name = "LabelL3"
        Me.LabelL3.Size = New System.Drawing.Size(125, 17)
        Me.LabelL3.TabIndex = 46
        Me.LabelL3.Text = "Kopfeinspannung:"
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Location = New System.Drawing.Point(0, 27)
        Me.DataGridView5.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.Size = New System.Drawing.Size(150, 208)
        Me.DataGridView5.TabIndex = 41
        '
        'DataGridView6
        '
        Me.DataGridView6.AllowUserToAddRows = False
        Me.DataGridView6.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView6.Location = New System.Drawing.Point(550, 27)
        Me.DataGridView6.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.Size = New System.Drawing.Size(250, 208)
        Me.DataGridView6.TabIndex = 42
        '
        'TabPageINPUT3
        '
        Me.TabPageINPUT3.Controls.Add(Me.PanelLB4)
        Me.TabPageINPUT3.Controls.Add(Me.DataGridView4)
        Me.TabPageINPUT3.Controls.Add(Me.PanelLB1)
        Me.TabPageINPUT3.Controls.Add(Me.PanelLB3)
        Me.TabPageINPUT3.Controls.Add(Me.PanelLB2)
        Me.TabPageINPUT3.Controls.Add(Me.PanelLB5)
        Me.TabPageINPUT3.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageINPUT3.Name = "TabPageINPUT3"
        Me.TabPageINPUT3.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageINPUT3.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageINPUT3.TabIndex = 1
        Me.TabPageINPUT3.Text = "Laterale Bodenkennwerte"
        Me.TabPageINPUT3.UseVisualStyleBackColor = True
        '
        'PanelLB4
        '
        Me.PanelLB4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLB4.Controls.Add(Me.Label5)
        Me.PanelLB4.Controls.Add(Me.Label6)
        Me.PanelLB4.Controls.Add(Me.Label4)
        Me.PanelLB4.Controls.Add(Me.Label3)
        Me.PanelLB4.Controls.Add(Me.Label2)
        Me.PanelLB4.Controls.Add(Me.Label1)
        Me.PanelLB4.Controls.Add(Me.LabelLSF43)
        Me.PanelLB4.Controls.Add(Me.LabelLSF45)
        Me.PanelLB4.Controls.Add(Me.LabelLSF47)
        Me.PanelLB4.Controls.Add(Me.LabelLSF46)
        Me.PanelLB4.Controls.Add(Me.LabelLSF44)
        Me.PanelLB4.Controls.Add(Me.LabelLSF42)
        Me.PanelLB4.Controls.Add(Me.TextBoxLSF46)
        Me.PanelLB4.Controls.Add(Me.TextBoxLSF44)
        Me.PanelLB4.Controls.Add(Me.TextBoxLSF42)
        Me.PanelLB4.Controls.Add(Me.TextBoxLSF45)
        Me.PanelLB4.Controls.Add(Me.TextBoxLSF43)
        Me.PanelLB4.Controls.Add(Me.TextBoxLSF41)
        Me.PanelLB4.Controls.Add(Me.LabelLSF41)
        Me.PanelLB4.Location = New System.Drawing.Point(614, 382)
        Me.PanelLB4.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelLB4.Name = "PanelLB4"
        Me.PanelLB4.Size = New System.Drawing.Size(561, 113)
        Me.PanelLB4.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(525, 76)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 17)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "[-]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(525, 43)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 17)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "[-]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(329, 76)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 17)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "[kNm]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(146, 75)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 17)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "[kNm]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(329, 43)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 17)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "[kN]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(146, 42)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 17)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "[kN]"
        '
        'LabelLSF43
        '
        Me.LabelLSF43.AutoSize = True
        Me.LabelLSF43.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLSF43.Location = New System.Drawing.Point(27, 76)
        Me.LabelLSF43.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLSF43.Name = "LabelLSF43"
        Me.LabelLSF43.Size = New System.Drawing.Size(33, 17)
        Me.LabelLSF43.TabIndex = 56
        Me.LabelLSF43.Text = "MS:"
        '
        'LabelLSF45
        '
        Me.LabelLSF45.AutoSize = True
        Me.LabelLSF45.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLSF45.Location = New System.Drawing.Point(206, 76)
        Me.LabelLSF45.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLSF45.Name = "LabelLSF45"
        Me.LabelLSF45.Size = New System.Drawing.Size(33, 17)
        Me.LabelLSF45.TabIndex = 55
        Me.LabelLSF45.Text = "ME:"
        '
        'LabelLSF47
        '
        Me.LabelLSF47.AutoSize = True
        Me.LabelLSF47.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLSF47.Location = New System.Drawing.Point(381, 76)
        Me.LabelLSF47.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLSF47.Name = "LabelLSF47"
        Me.LabelLSF47.Size = New System.Drawing.Size(56, 17)
        Me.LabelLSF47.TabIndex = 54
        Me.LabelLSF47.Text = "Anzahl:"
        '
        'LabelLSF46
        '
        Me.LabelLSF46.AutoSize = True
        Me.LabelLSF46.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLSF46.Location = New System.Drawing.Point(381, 43)
        Me.LabelLSF46.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLSF46.Name = "LabelLSF46"
        Me.LabelLSF46.Size = New System.Drawing.Size(56, 17)
        Me.LabelLSF46.TabIndex = 53
        Me.LabelLSF46.Text = "Anzahl:"
        '
        'LabelLSF44
        '
        Me.LabelLSF44.AutoSize = True
        Me.LabelLSF44.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLSF44.Location = New System.Drawing.Point(207, 43)
        Me.LabelLSF44.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLSF44.Name = "LabelLSF44"
        Me.LabelLSF44.Size = New System.Drawing.Size(32, 17)
        Me.LabelLSF44.TabIndex = 52
        Me.LabelLSF44.Text = "HE:"
        '
        'LabelLSF42
        '
        Me.LabelLSF42.AutoSize = True
        Me.LabelLSF42.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLSF42.Location = New System.Drawing.Point(28, 43)
        Me.LabelLSF42.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLSF42.Name = "LabelLSF42"
        Me.LabelLSF42.Size = New System.Drawing.Size(32, 17)
        Me.LabelLSF42.TabIndex = 51
        Me.LabelLSF42.Text = "HS:"
        '
        'TextBoxLSF46
        '
        Me.TextBoxLSF46.Location = New System.Drawing.Point(446, 71)
        Me.TextBoxLSF46.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLSF46.Name = "TextBoxLSF46"
        Me.TextBoxLSF46.Size = New System.Drawing.Size(75, 25)
        Me.TextBoxLSF46.TabIndex = 50
        Me.TextBoxLSF46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxLSF44
        '
        Me.TextBoxLSF44.Location = New System.Drawing.Point(251, 71)
        Me.TextBoxLSF44.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLSF44.Name = "TextBoxLSF44"
        Me.TextBoxLSF44.Size = New System.Drawing.Size(75, 25)
        Me.TextBoxLSF44.TabIndex = 49
    End Sub
End Class
