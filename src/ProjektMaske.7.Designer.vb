Partial Class ProjektMaske
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'TabPageLATOUTPUT6_1
        '
        Me.TabPageLATOUTPUT6_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT6_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT6_1.Name = "TabPageLATOUTPUT6_1"
        Me.TabPageLATOUTPUT6_1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT6_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT6_1.TabIndex = 0
        Me.TabPageLATOUTPUT6_1.Text = "Koeffizient 22"
        Me.TabPageLATOUTPUT6_1.UseVisualStyleBackColor = True
        '
        'TemplateLVSM1
        '
        Me.TemplateLVSM1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVSM1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVSM1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVSM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVSM1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVSM1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVSM1.IsEnableHEdit = True
        Me.TemplateLVSM1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVSM1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVSM1.Name = "TemplateLVSM1"
        Me.TemplateLVSM1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVSM1.ScrollGrace = 0.0R
        Me.TemplateLVSM1.ScrollMaxX = 0.0R
        Me.TemplateLVSM1.ScrollMaxY = 0.0R
        Me.TemplateLVSM1.ScrollMaxY2 = 0.0R
        Me.TemplateLVSM1.ScrollMinX = 0.0R
        Me.TemplateLVSM1.ScrollMinY = 0.0R
        Me.TemplateLVSM1.ScrollMinY2 = 0.0R
        Me.TemplateLVSM1.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLVSM1.TabIndex = 5
        '
        'DataGridViewErgebnisLVSMS1
        '
        Me.DataGridViewErgebnisLVSMS1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMS1.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLVSMS1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMS1.Name = "DataGridViewErgebnisLVSMS1"
        Me.DataGridViewErgebnisLVSMS1.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLVSMS1.TabIndex = 1
        '
        'TabPageLATOUTPUT6_2
        '
        Me.TabPageLATOUTPUT6_2.Controls.Add(Me.TemplateLVSM2)
        Me.TabPageLATOUTPUT6_2.Controls.Add(Me.DataGridViewErgebnisLVSMS2)
        Me.TabPageLATOUTPUT6_2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT6_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT6_2.Name = "TabPageLATOUTPUT6_2"
        Me.TabPageLATOUTPUT6_2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT6_2.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT6_2.TabIndex = 1
        Me.TabPageLATOUTPUT6_2.Text = "Koeffizient 23"
        Me.TabPageLATOUTPUT6_2.UseVisualStyleBackColor = True
        '
        'TemplateLVSM2
        '
        Me.TemplateLVSM2.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVSM2.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVSM2.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVSM2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVSM2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVSM2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVSM2.IsEnableHEdit = True
        Me.TemplateLVSM2.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVSM2.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVSM2.Name = "TemplateLVSM2"
        Me.TemplateLVSM2.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVSM2.ScrollGrace = 0.0R
        Me.TemplateLVSM2.ScrollMaxX = 0.0R
        Me.TemplateLVSM2.ScrollMaxY = 0.0R
        Me.TemplateLVSM2.ScrollMaxY2 = 0.0R
        Me.TemplateLVSM2.ScrollMinX = 0.0R
        Me.TemplateLVSM2.ScrollMinY = 0.0R
        Me.TemplateLVSM2.ScrollMinY2 = 0.0R
        Me.TemplateLVSM2.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLVSM2.TabIndex = 6
        '
        'DataGridViewErgebnisLVSMS2
        '
        Me.DataGridViewErgebnisLVSMS2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMS2.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLVSMS2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMS2.Name = "DataGridViewErgebnisLVSMS2"
        Me.DataGridViewErgebnisLVSMS2.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLVSMS2.TabIndex = 1
        '
        'TabPageLATOUTPUT6_3
        '
        Me.TabPageLATOUTPUT6_3.Controls.Add(Me.TemplateLVSM3)
        Me.TabPageLATOUTPUT6_3.Controls.Add(Me.DataGridViewErgebnisLVSMS3)
        Me.TabPageLATOUTPUT6_3.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT6_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT6_3.Name = "TabPageLATOUTPUT6_3"
        Me.TabPageLATOUTPUT6_3.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT6_3.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT6_3.TabIndex = 2
        Me.TabPageLATOUTPUT6_3.Text = "Koeffizient 32"
        Me.TabPageLATOUTPUT6_3.UseVisualStyleBackColor = True
        '
        'TemplateLVSM3
        '
        Me.TemplateLVSM3.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVSM3.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVSM3.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVSM3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVSM3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVSM3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVSM3.IsEnableHEdit = True
        Me.TemplateLVSM3.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVSM3.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVSM3.Name = "TemplateLVSM3"
        Me.TemplateLVSM3.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVSM3.ScrollGrace = 0.0R
        Me.TemplateLVSM3.ScrollMaxX = 0.0R
        Me.TemplateLVSM3.ScrollMaxY = 0.0R
        Me.TemplateLVSM3.ScrollMaxY2 = 0.0R
        Me.TemplateLVSM3.ScrollMinX = 0.0R
        Me.TemplateLVSM3.ScrollMinY = 0.0R
        Me.TemplateLVSM3.ScrollMinY2 = 0.0R
        Me.TemplateLVSM3.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLVSM3.TabIndex = 7
        '
        'DataGridViewErgebnisLVSMS3
        '
        Me.DataGridViewErgebnisLVSMS3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMS3.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLVSMS3.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMS3.Name = "DataGridViewErgebnisLVSMS3"
        Me.DataGridViewErgebnisLVSMS3.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLVSMS3.TabIndex = 1
        '
        'TabPageLATOUTPUT6_4
        '
        Me.TabPageLATOUTPUT6_4.Controls.Add(Me.TemplateLVSM4)
        Me.TabPageLATOUTPUT6_4.Controls.Add(Me.DataGridViewErgebnisLVSMS4)
        Me.TabPageLATOUTPUT6_4.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT6_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT6_4.Name = "TabPageLATOUTPUT6_4"
        Me.TabPageLATOUTPUT6_4.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT6_4.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT6_4.TabIndex = 3
        Me.TabPageLATOUTPUT6_4.Text = "Koeffizient 33"
        Me.TabPageLATOUTPUT6_4.UseVisualStyleBackColor = True
        '
        'TemplateLVSM4
        '
        Me.TemplateLVSM4.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVSM4.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVSM4.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVSM4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVSM4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVSM4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVSM4.IsEnableHEdit = True
        Me.TemplateLVSM4.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVSM4.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVSM4.Name = "TemplateLVSM4"
        Me.TemplateLVSM4.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVSM4.ScrollGrace = 0.0R
        Me.TemplateLVSM4.ScrollMaxX = 0.0R
        Me.TemplateLVSM4.ScrollMaxY = 0.0R
        Me.TemplateLVSM4.ScrollMaxY2 = 0.0R
        Me.TemplateLVSM4.ScrollMinX = 0.0R
        Me.TemplateLVSM4.ScrollMinY = 0.0R
        Me.TemplateLVSM4.ScrollMinY2 = 0.0R
        Me.TemplateLVSM4.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLVSM4.TabIndex = 8
        '
        'DataGridViewErgebnisLVSMS4
        '
        Me.DataGridViewErgebnisLVSMS4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMS4.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLVSMS4.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMS4.Name = "DataGridViewErgebnisLVSMS4"
        Me.DataGridViewErgebnisLVSMS4.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLVSMS4.TabIndex = 1
        '
        'TabPageLATOUTPUT6_5
        '
        Me.TabPageLATOUTPUT6_5.Controls.Add(Me.TemplateLVSM5)
        Me.TabPageLATOUTPUT6_5.Controls.Add(Me.DataGridViewErgebnisLVSMS5)
        Me.TabPageLATOUTPUT6_5.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT6_5.Name = "TabPageLATOUTPUT6_5"
        Me.TabPageLATOUTPUT6_5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLATOUTPUT6_5.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT6_5.TabIndex = 14
        Me.TabPageLATOUTPUT6_5.Text = "Kontrolle (Last-Verschiebung)"
        Me.TabPageLATOUTPUT6_5.UseVisualStyleBackColor = True
        '
        'TemplateLVSM5
        '
        Me.TemplateLVSM5.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVSM5.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVSM5.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVSM5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVSM5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVSM5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVSM5.IsEnableHEdit = True
        Me.TemplateLVSM5.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVSM5.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVSM5.Name = "TemplateLVSM5"
        Me.TemplateLVSM5.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVSM5.ScrollGrace = 0.0R
        Me.TemplateLVSM5.ScrollMaxX = 0.0R
        Me.TemplateLVSM5.ScrollMaxY = 0.0R
        Me.TemplateLVSM5.ScrollMaxY2 = 0.0R
        Me.TemplateLVSM5.ScrollMinX = 0.0R
        Me.TemplateLVSM5.ScrollMinY = 0.0R
        Me.TemplateLVSM5.ScrollMinY2 = 0.0R
        Me.TemplateLVSM5.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLVSM5.TabIndex = 10
        '
        'DataGridViewErgebnisLVSMS5
        '
        Me.DataGridViewErgebnisLVSMS5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMS5.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLVSMS5.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMS5.Name = "DataGridViewErgebnisLVSMS5"
        Me.DataGridViewErgebnisLVSMS5.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLVSMS5.TabIndex = 9
        '
        'TabPageLATOUTPUT6_6
        '
        Me.TabPageLATOUTPUT6_6.Controls.Add(Me.TemplateLVSM6)
        Me.TabPageLATOUTPUT6_6.Controls.Add(Me.DataGridViewErgebnisLVSMS6)
        Me.TabPageLATOUTPUT6_6.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT6_6.Name = "TabPageLATOUTPUT6_6"
        Me.TabPageLATOUTPUT6_6.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT6_6.TabIndex = 15
        Me.TabPageLATOUTPUT6_6.Text = "Kontrolle (Moment-Verdrehung)"
        Me.TabPageLATOUTPUT6_6.UseVisualStyleBackColor = True
        '
        'TemplateLVSM6
        '
        Me.TemplateLVSM6.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLVSM6.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLVSM6.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLVSM6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLVSM6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLVSM6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLVSM6.IsEnableHEdit = True
        Me.TemplateLVSM6.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLVSM6.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLVSM6.Name = "TemplateLVSM6"
        Me.TemplateLVSM6.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLVSM6.ScrollGrace = 0.0R
        Me.TemplateLVSM6.ScrollMaxX = 0.0R
        Me.TemplateLVSM6.ScrollMaxY = 0.0R
        Me.TemplateLVSM6.ScrollMaxY2 = 0.0R
        Me.TemplateLVSM6.ScrollMinX = 0.0R
        Me.TemplateLVSM6.ScrollMinY = 0.0R
        Me.TemplateLVSM6.ScrollMinY2 = 0.0R
        Me.TemplateLVSM6.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLVSM6.TabIndex = 12
        '
        'DataGridViewErgebnisLVSMS6
        '
        Me.DataGridViewErgebnisLVSMS6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMS6.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLVSMS6.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMS6.Name = "DataGridViewErgebnisLVSMS6"
        Me.DataGridViewErgebnisLVSMS6.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLVSMS6.TabIndex = 11
        '
        'TabPageLATOUTPUT6_7
        '
        Me.TabPageLATOUTPUT6_7.Controls.Add(Me.DataGridViewErgebnisLVSMS7)
        Me.TabPageLATOUTPUT6_7.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT6_7.Name = "TabPageLATOUTPUT6_7"
        Me.TabPageLATOUTPUT6_7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLATOUTPUT6_7.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT6_7.TabIndex = 13
        Me.TabPageLATOUTPUT6_7.Text = "Zusammenfassung"
        Me.TabPageLATOUTPUT6_7.UseVisualStyleBackColor = True
        '
        'DataGridViewErgebnisLVSMS7
        '
        Me.DataGridViewErgebnisLVSMS7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMS7.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewErgebnisLVSMS7.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMS7.Name = "DataGridViewErgebnisLVSMS7"
        Me.DataGridViewErgebnisLVSMS7.Size = New System.Drawing.Size(1168, 692)
        Me.DataGridViewErgebnisLVSMS7.TabIndex = 11
        '
        'TabPageLATOUTPUT7
        '
        Me.TabPageLATOUTPUT7.Controls.Add(Me.TabControlSteifigkeitsmatrixFeld)
        Me.TabPageLATOUTPUT7.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT7.Name = "TabPageLATOUTPUT7"
        Me.TabPageLATOUTPUT7.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageLATOUTPUT7.TabIndex = 24
        Me.TabPageLATOUTPUT7.Text = "Steifigkeitsmatrix (Feld)"
        Me.TabPageLATOUTPUT7.UseVisualStyleBackColor = True
        '
        'TabControlSteifigkeitsmatrixFeld
        '
        Me.TabControlSteifigkeitsmatrixFeld.Controls.Add(Me.TabPageLATOUTPUT7_1)
        Me.TabControlSteifigkeitsmatrixFeld.Controls.Add(Me.TabPageLATOUTPUT7_2)
        Me.TabControlSteifigkeitsmatrixFeld.Controls.Add(Me.TabPageLATOUTPUT7_3)
        Me.TabControlSteifigkeitsmatrixFeld.Controls.Add(Me.TabPageLATOUTPUT7_4)
        Me.TabControlSteifigkeitsmatrixFeld.Location = New System.Drawing.Point(0, 1)
        Me.TabControlSteifigkeitsmatrixFeld.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlSteifigkeitsmatrixFeld.Name = "TabControlSteifigkeitsmatrixFeld"
        Me.TabControlSteifigkeitsmatrixFeld.SelectedIndex = 0
        Me.TabControlSteifigkeitsmatrixFeld.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlSteifigkeitsmatrixFeld.TabIndex = 6
        '
        'TabPageLATOUTPUT7_1
        '
        Me.TabPageLATOUTPUT7_1.Controls.Add(Me.DataGridViewErgebnisLVSMF1)
        Me.TabPageLATOUTPUT7_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT7_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT7_1.Name = "TabPageLATOUTPUT7_1"
        Me.TabPageLATOUTPUT7_1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT7_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT7_1.TabIndex = 0
        Me.TabPageLATOUTPUT7_1.Text = "Koeffizient 22"
        Me.TabPageLATOUTPUT7_1.UseVisualStyleBackColor = True
        '
        'DataGridViewErgebnisLVSMF1
        '
        Me.DataGridViewErgebnisLVSMF1.AllowUserToAddRows = False
        Me.DataGridViewErgebnisLVSMF1.AllowUserToDeleteRows = False
        Me.DataGridViewErgebnisLVSMF1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMF1.Location = New System.Drawing.Point(0, 2)
        Me.DataGridViewErgebnisLVSMF1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMF1.Name = "DataGridViewErgebnisLVSMF1"
        Me.DataGridViewErgebnisLVSMF1.ReadOnly = True
        Me.DataGridViewErgebnisLVSMF1.Size = New System.Drawing.Size(1168, 692)
        Me.DataGridViewErgebnisLVSMF1.TabIndex = 12
        '
        'TabPageLATOUTPUT7_2
        '
        Me.TabPageLATOUTPUT7_2.Controls.Add(Me.DataGridViewErgebnisLVSMF2)
        Me.TabPageLATOUTPUT7_2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT7_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT7_2.Name = "TabPageLATOUTPUT7_2"
        Me.TabPageLATOUTPUT7_2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT7_2.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT7_2.TabIndex = 1
        Me.TabPageLATOUTPUT7_2.Text = "Koeffizient 23"
        Me.TabPageLATOUTPUT7_2.UseVisualStyleBackColor = True
        '
        'DataGridViewErgebnisLVSMF2
        '
        Me.DataGridViewErgebnisLVSMF2.AllowUserToAddRows = False
        Me.DataGridViewErgebnisLVSMF2.AllowUserToDeleteRows = False
        Me.DataGridViewErgebnisLVSMF2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMF2.Location = New System.Drawing.Point(0, 2)
        Me.DataGridViewErgebnisLVSMF2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMF2.Name = "DataGridViewErgebnisLVSMF2"
        Me.DataGridViewErgebnisLVSMF2.ReadOnly = True
        Me.DataGridViewErgebnisLVSMF2.Size = New System.Drawing.Size(1168, 692)
        Me.DataGridViewErgebnisLVSMF2.TabIndex = 12
        '
        'TabPageLATOUTPUT7_3
        '
        Me.TabPageLATOUTPUT7_3.Controls.Add(Me.DataGridViewErgebnisLVSMF3)
        Me.TabPageLATOUTPUT7_3.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT7_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT7_3.Name = "TabPageLATOUTPUT7_3"
        Me.TabPageLATOUTPUT7_3.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT7_3.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT7_3.TabIndex = 2
        Me.TabPageLATOUTPUT7_3.Text = "Koeffizient 32"
        Me.TabPageLATOUTPUT7_3.UseVisualStyleBackColor = True
        '
        'DataGridViewErgebnisLVSMF3
        '
        Me.DataGridViewErgebnisLVSMF3.AllowUserToAddRows = False
        Me.DataGridViewErgebnisLVSMF3.AllowUserToDeleteRows = False
        Me.DataGridViewErgebnisLVSMF3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMF3.Location = New System.Drawing.Point(0, 2)
        Me.DataGridViewErgebnisLVSMF3.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMF3.Name = "DataGridViewErgebnisLVSMF3"
        Me.DataGridViewErgebnisLVSMF3.ReadOnly = True
        Me.DataGridViewErgebnisLVSMF3.Size = New System.Drawing.Size(1168, 692)
        Me.DataGridViewErgebnisLVSMF3.TabIndex = 12
        '
        'TabPageLATOUTPUT7_4
        '
        Me.TabPageLATOUTPUT7_4.Controls.Add(Me.DataGridViewErgebnisLVSMF4)
        Me.TabPageLATOUTPUT7_4.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT7_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT7_4.Name = "TabPageLATOUTPUT7_4"
        Me.TabPageLATOUTPUT7_4.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT7_4.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT7_4.TabIndex = 3
        Me.TabPageLATOUTPUT7_4.Text = "Koeffizient 33"
        Me.TabPageLATOUTPUT7_4.UseVisualStyleBackColor = True
        '
        'DataGridViewErgebnisLVSMF4
        '
        Me.DataGridViewErgebnisLVSMF4.AllowUserToAddRows = False
        Me.DataGridViewErgebnisLVSMF4.AllowUserToDeleteRows = False
        Me.DataGridViewErgebnisLVSMF4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLVSMF4.Location = New System.Drawing.Point(0, 2)
        Me.DataGridViewErgebnisLVSMF4.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLVSMF4.Name = "DataGridViewErgebnisLVSMF4"
        Me.DataGridViewErgebnisLVSMF4.ReadOnly = True
        Me.DataGridViewErgebnisLVSMF4.Size = New System.Drawing.Size(1168, 692)
        Me.DataGridViewErgebnisLVSMF4.TabIndex = 12
        '
        'TabPageOUTPUT1
        '
        Me.TabPageOUTPUT1.Controls.Add(Me.TabControlWirkVert)
        Me.TabPageOUTPUT1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageOUTPUT1.Name = "TabPageOUTPUT1"
        Me.TabPageOUTPUT1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOUTPUT1.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageOUTPUT1.TabIndex = 11
        Me.TabPageOUTPUT1.Text = "Vertikalspannung"
        Me.TabPageOUTPUT1.UseVisualStyleBackColor = True
        '
        'TabControlWirkVert
        '
        Me.TabControlWirkVert.Controls.Add(Me.TabPageOUTPUT1_1)
        Me.TabControlWirkVert.Location = New System.Drawing.Point(0, 0)
        Me.TabControlWirkVert.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlWirkVert.Name = "TabControlWirkVert"
        Me.TabControlWirkVert.SelectedIndex = 0
        Me.TabControlWirkVert.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlWirkVert.TabIndex = 6
        '
        'TabPageOUTPUT1_1
        '
        Me.TabPageOUTPUT1_1.Controls.Add(Me.TemplateALV1)
        Me.TabPageOUTPUT1_1.Controls.Add(Me.DataGridViewErgebnisALV1)
        Me.TabPageOUTPUT1_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageOUTPUT1_1.Name = "TabPageOUTPUT1_1"
        Me.TabPageOUTPUT1_1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOUTPUT1_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageOUTPUT1_1.TabIndex = 11
        Me.TabPageOUTPUT1_1.Text = "Vertikalspannung"
        Me.TabPageOUTPUT1_1.UseVisualStyleBackColor = True
        '
        'TemplateALV1
        '
        Me.TemplateALV1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateALV1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateALV1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateALV1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateALV1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateALV1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateALV1.IsEnableHEdit = True
        Me.TemplateALV1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateALV1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateALV1.Name = "TemplateALV1"
        Me.TemplateALV1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateALV1.ScrollGrace = 0.0R
        Me.TemplateALV1.ScrollMaxX = 0.0R
        Me.TemplateALV1.ScrollMaxY = 0.0R
        Me.TemplateALV1.ScrollMaxY2 = 0.0R
        Me.TemplateALV1.ScrollMinX = 0.0R
        Me.TemplateALV1.ScrollMinY = 0.0R
        Me.TemplateALV1.ScrollMinY2 = 0.0R
        Me.TemplateALV1.Size = New System.Drawing.Size(584, 692)
        Me.TemplateALV1.TabIndex = 9
        '
        'DataGridViewErgebnisALV1
        '
        Me.DataGridViewErgebnisALV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisALV1.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisALV1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisALV1.Name = "DataGridViewErgebnisALV1"
        Me.DataGridViewErgebnisALV1.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisALV1.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel1.Controls.Add(Me.PictureIcon14)
        Me.Panel1.Controls.Add(Me.PictureIcon13)
        Me.Panel1.Location = New System.Drawing.Point(425, 32)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(55, 29)
        Me.Panel1.TabIndex = 14
        '
        'PictureIcon14
        '
        Me.PictureIcon14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon14.Image = My.Resources.Resources.Next1
        Me.PictureIcon14.Location = New System.Drawing.Point(27, 1)
        Me.PictureIcon14.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon14.Name = "PictureIcon14"
        Me.PictureIcon14.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon14.TabIndex = 16
        Me.PictureIcon14.TabStop = False
        '
        'PictureIcon13
        '
        Me.PictureIcon13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon13.Image = My.Resources.Resources.Previous
        Me.PictureIcon13.Location = New System.Drawing.Point(2, 1)
        Me.PictureIcon13.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon13.Name = "PictureIcon13"
        Me.PictureIcon13.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon13.TabIndex = 15
        Me.PictureIcon13.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MenuStrip1.Enabled = False
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.BearbeitenToolStripMenuItem, Me.OpStripMenuItem, Me.ErToolStripMenuItem, Me.AbToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1184, 25)
        Me.MenuStrip1.TabIndex = 15
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeueMenuItem, Me.LadenMenuItem, Me.SpeichernMenuItem, Me.SpeichernUnterMenuItem, Me.ExportierenMenuItem, Me.ImportierenMenuItem, Me.DruckerMenuItem, Me.AlleDruckenMenuItem, Me.EinzelneDruckenMenuItem, Me.BeendenMenuItem})
        Me.DateiToolStripMenuItem.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(54, 21)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'NeueMenuItem
        '
        Me.NeueMenuItem.Image = My.Resources.Resources.new_document16_h
        Me.NeueMenuItem.Name = "NeueMenuItem"
        Me.NeueMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.NeueMenuItem.Text = "Neu"
        '
        'LadenMenuItem
        '
        Me.LadenMenuItem.Image = My.Resources.Resources.open_document16_h
        Me.LadenMenuItem.Name = "LadenMenuItem"
        Me.LadenMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.LadenMenuItem.Text = "Laden"
        '
        'SpeichernMenuItem
        '
        Me.SpeichernMenuItem.Image = My.Resources.Resources.save16_h
        Me.SpeichernMenuItem.Name = "SpeichernMenuItem"
        Me.SpeichernMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.SpeichernMenuItem.Text = "Speichern"
        '
        'SpeichernUnterMenuItem
        '
        Me.SpeichernUnterMenuItem.Image = My.Resources.Resources.Save_all
        Me.SpeichernUnterMenuItem.Name = "SpeichernUnterMenuItem"
        Me.SpeichernUnterMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.SpeichernUnterMenuItem.Text = "Speichern unter"
        '
        'ExportierenMenuItem
        '
        Me.ExportierenMenuItem.Enabled = False
        Me.ExportierenMenuItem.Name = "ExportierenMenuItem"
        Me.ExportierenMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ExportierenMenuItem.Text = "Exportieren ASCII *.txt"
        '
        'ImportierenMenuItem
        '
        Me.ImportierenMenuItem.Enabled = False
        Me.ImportierenMenuItem.Name = "ImportierenMenuItem"
        Me.ImportierenMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ImportierenMenuItem.Text = "Importieren ASCII *.txt"
        '
        'DruckerMenuItem
        '
        Me.DruckerMenuItem.Enabled = False
        Me.DruckerMenuItem.Name = "DruckerMenuItem"
        Me.DruckerMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.DruckerMenuItem.Text = "Drucker Einstellen"
        '
        'AlleDruckenMenuItem
        '
        Me.AlleDruckenMenuItem.Enabled = False
        Me.AlleDruckenMenuItem.Name = "AlleDruckenMenuItem"
        Me.AlleDruckenMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.AlleDruckenMenuItem.Text = "Alle Drucken"
        '
        'EinzelneDruckenMenuItem
        '
        Me.EinzelneDruckenMenuItem.Enabled = False
        Me.EinzelneDruckenMenuItem.Name = "EinzelneDruckenMenuItem"
        Me.EinzelneDruckenMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.EinzelneDruckenMenuItem.Text = "Einzelne Drucken"
        '
        'BeendenMenuItem
        '
        Me.BeendenMenuItem.Image = My.Resources.Resources.Exit1
        Me.BeendenMenuItem.Name = "BeendenMenuItem"
        Me.BeendenMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.BeendenMenuItem.Text = "Beenden"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BerechnungMenuItem, Me.NeueLinieErzeugenMenuItem, Me.NeueLinieErzeugenMenuItem1, Me.EineLinieLöschenMenuItem, Me.EineLinieLöschenMenuItem1, Me.AlleLinieLöschenMenuItem})
        Me.BearbeitenToolStripMenuItem.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(90, 21)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        '
        'BerechnungMenuItem
        '
        Me.BerechnungMenuItem.Image = My.Resources.Resources.Exe
        Me.BerechnungMenuItem.Name = "BerechnungMenuItem"
        Me.BerechnungMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.BerechnungMenuItem.Text = "Berechnung starten"
        '
        'NeueLinieErzeugenMenuItem
        '
        Me.NeueLinieErzeugenMenuItem.Image = My.Resources.Resources.table_add1
        Me.NeueLinieErzeugenMenuItem.Name = "NeueLinieErzeugenMenuItem"
        Me.NeueLinieErzeugenMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.NeueLinieErzeugenMenuItem.Text = "Neue Zeile Erzeugen"
        '
        'NeueLinieErzeugenMenuItem1
        '
        Me.NeueLinieErzeugenMenuItem1.Image = My.Resources.Resources.table_row_insert1
        Me.NeueLinieErzeugenMenuItem1.Name = "NeueLinieErzeugenMenuItem1"
        Me.NeueLinieErzeugenMenuItem1.Size = New System.Drawing.Size(211, 22)
        Me.NeueLinieErzeugenMenuItem1.Text = "Neue Zeile Erzeugen"
        '
        'EineLinieLöschenMenuItem
        '
        Me.EineLinieLöschenMenuItem.Image = My.Resources.Resources.table_delete
        Me.EineLinieLöschenMenuItem.Name = "EineLinieLöschenMenuItem"
        Me.EineLinieLöschenMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.EineLinieLöschenMenuItem.Text = "Eine Zeile Löschen"
        '
        'EineLinieLöschenMenuItem1
        '
        Me.EineLinieLöschenMenuItem1.Image = My.Resources.Resources.table_row_delete
        Me.EineLinieLöschenMenuItem1.Name = "EineLinieLöschenMenuItem1"
        Me.EineLinieLöschenMenuItem1.Size = New System.Drawing.Size(211, 22)
        Me.EineLinieLöschenMenuItem1.Text = "Eine Zeile Löschen"
        '
        'AlleLinieLöschenMenuItem
        '
        Me.AlleLinieLöschenMenuItem.Image = My.Resources.Resources.table_error
        Me.AlleLinieLöschenMenuItem.Name = "AlleLinieLöschenMenuItem"
        Me.AlleLinieLöschenMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.AlleLinieLöschenMenuItem.Text = "Alle Zeile Löschen"
        '
        'OpStripMenuItem
        '
        Me.OpStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpracheMenuItem})
        Me.OpStripMenuItem.Name = "OpStripMenuItem"
        Me.OpStripMenuItem.Size = New System.Drawing.Size(63, 21)
        Me.OpStripMenuItem.Text = "Option"
        '
        'SpracheMenuItem
        '
        Me.SpracheMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeutschMenuItem, Me.EnglischMenuItem})
        Me.SpracheMenuItem.Name = "SpracheMenuItem"
        Me.SpracheMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.SpracheMenuItem.Text = "Sprache"
        '
        'DeutschMenuItem
        '
        Me.DeutschMenuItem.Checked = True
        Me.DeutschMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DeutschMenuItem.Name = "DeutschMenuItem"
        Me.DeutschMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.DeutschMenuItem.Text = "Deutsch"
        '
        'EnglischMenuItem
        '
        Me.EnglischMenuItem.Name = "EnglischMenuItem"
        Me.EnglischMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.EnglischMenuItem.Text = "Englisch"
        '
        'ErToolStripMenuItem
        '
        Me.ErToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CSVDateiSpeichernMenuItem, Me.CSVDateiLesenMenuItem})
        Me.ErToolStripMenuItem.Name = "ErToolStripMenuItem"
        Me.ErToolStripMenuItem.Size = New System.Drawing.Size(78, 21)
        Me.ErToolStripMenuItem.Text = "Ergebnis"
        '
        'CSVDateiSpeichernMenuItem
        '
        Me.CSVDateiSpeichernMenuItem.Enabled = False
        Me.CSVDateiSpeichernMenuItem.Name = "CSVDateiSpeichernMenuItem"
        Me.CSVDateiSpeichernMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.CSVDateiSpeichernMenuItem.Text = "CSV-Datei Speichern"
        '
        'CSVDateiLesenMenuItem
        '
        Me.CSVDateiLesenMenuItem.Enabled = False
        Me.CSVDateiLesenMenuItem.Name = "CSVDateiLesenMenuItem"
        Me.CSVDateiLesenMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.CSVDateiLesenMenuItem.Text = "CSV-Datei Laden"
        '
        'AbToolStripMenuItem
        '
        Me.AbToolStripMenuItem.Name = "AbToolStripMenuItem"
        Me.AbToolStripMenuItem.Size = New System.Drawing.Size(94, 21)
        Me.AbToolStripMenuItem.Text = "Impressum"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(212, 22)
        Me.ToolStripMenuItem23.Text = "CSV-Datei lesen"
        '
        'LabelEn
        '
        Me.LabelEn.AutoSize = True
        Me.LabelEn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelEn.Enabled = False
        Me.LabelEn.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEn.Location = New System.Drawing.Point(1050, 4)
        Me.LabelEn.Name = "LabelEn"
        Me.LabelEn.Size = New System.Drawing.Size(64, 17)
        Me.LabelEn.TabIndex = 54
        Me.LabelEn.Text = "Englisch"
        '
        'LabelDe
        '
        Me.LabelDe.AutoSize = True
        Me.LabelDe.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelDe.Enabled = False
        Me.LabelDe.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDe.ForeColor = System.Drawing.Color.Red
        Me.LabelDe.Location = New System.Drawing.Point(1118, 4)
        Me.LabelDe.Name = "LabelDe"
        Me.LabelDe.Size = New System.Drawing.Size(63, 17)
        Me.LabelDe.TabIndex = 55
        Me.LabelDe.Text = "Deutsch"
        '
        'LabelIntSeite
        '
        Me.LabelIntSeite.AutoSize = True
        Me.LabelIntSeite.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIntSeite.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelIntSeite.Location = New System.Drawing.Point(930, 829)
        Me.LabelIntSeite.Name = "LabelIntSeite"
        Me.LabelIntSeite.Size = New System.Drawing.Size(248, 24)
        Me.LabelIntSeite.TabIndex = 56
        Me.LabelIntSeite.Text = "www.institute.example"
        '
        'ProjektMaske
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font

    End Sub
End Class
