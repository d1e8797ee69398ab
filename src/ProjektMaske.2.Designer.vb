Partial Class ProjektMaske
    Inherits System.Windows.Forms.Form

    'Wichtig: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'CheckBoxALP2
        '
        Me.CheckBoxALP2.Name = "CheckBoxALP2"
        Me.CheckBoxALP2.Size = New System.Drawing.Size(127, 21)
        Me.CheckBoxALP2.TabIndex = 56
        Me.CheckBoxALP2.Text = "Verschiebung ≤"
        Me.CheckBoxALP2.UseVisualStyleBackColor = True
        '
        'CheckBoxLP2
        '
        Me.CheckBoxLP2.AutoSize = True
        Me.CheckBoxLP2.Location = New System.Drawing.Point(272, 77)
        Me.CheckBoxLP2.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxLP2.Name = "CheckBoxLP2"
        Me.CheckBoxLP2.Size = New System.Drawing.Size(275, 21)
        Me.CheckBoxLP2.TabIndex = 54
        Me.CheckBoxLP2.Text = "Verschiebungsgesteuerte Berechnung"
        Me.CheckBoxLP2.UseVisualStyleBackColor = True
        '
        'CheckBoxLP6
        '
        Me.CheckBoxLP6.AutoSize = True
        Me.CheckBoxLP6.Location = New System.Drawing.Point(272, 225)
        Me.CheckBoxLP6.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxLP6.Name = "CheckBoxLP6"
        Me.CheckBoxLP6.Size = New System.Drawing.Size(181, 21)
        Me.CheckBoxLP6.TabIndex = 52
        Me.CheckBoxLP6.Text = "Last-Verschiebungslinie"
        Me.CheckBoxLP6.UseVisualStyleBackColor = True
        '
        'LabelALP1
        '
        Me.LabelALP1.AutoSize = True
        Me.LabelALP1.Font = New System.Drawing.Font("Arial Narrow", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelALP1.Location = New System.Drawing.Point(557, 6)
        Me.LabelALP1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelALP1.Name = "LabelALP1"
        Me.LabelALP1.Size = New System.Drawing.Size(96, 20)
        Me.LabelALP1.TabIndex = 51
        Me.LabelALP1.Text = "Einstellungen:"
        '
        'CheckBoxLP5
        '
        Me.CheckBoxLP5.AutoSize = True
        Me.CheckBoxLP5.Location = New System.Drawing.Point(272, 188)
        Me.CheckBoxLP5.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxLP5.Name = "CheckBoxLP5"
        Me.CheckBoxLP5.Size = New System.Drawing.Size(179, 21)
        Me.CheckBoxLP5.TabIndex = 48
        Me.CheckBoxLP5.Text = "Minimale Einbindelänge"
        Me.CheckBoxLP5.UseVisualStyleBackColor = True
        '
        'TextBoxALP6
        '
        Me.TextBoxALP6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxALP6.Location = New System.Drawing.Point(272, 343)
        Me.TextBoxALP6.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxALP6.Multiline = True
        Me.TextBoxALP6.Name = "TextBoxALP6"
        Me.TextBoxALP6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxALP6.Size = New System.Drawing.Size(498, 205)
        Me.TextBoxALP6.TabIndex = 47
        '
        'LabelLP1
        '
        Me.LabelLP1.AutoSize = True
        Me.LabelLP1.BackColor = System.Drawing.Color.Transparent
        Me.LabelLP1.Font = New System.Drawing.Font("Arial Narrow", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLP1.Location = New System.Drawing.Point(272, 6)
        Me.LabelLP1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLP1.Name = "LabelLP1"
        Me.LabelLP1.Size = New System.Drawing.Size(152, 20)
        Me.LabelLP1.TabIndex = 35
        Me.LabelLP1.Text = "Lateral belasteter Pfahl:"
        '
        'CheckBoxLP4
        '
        Me.CheckBoxLP4.AutoSize = True
        Me.CheckBoxLP4.Location = New System.Drawing.Point(272, 151)
        Me.CheckBoxLP4.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxLP4.Name = "CheckBoxLP4"
        Me.CheckBoxLP4.Size = New System.Drawing.Size(226, 21)
        Me.CheckBoxLP4.TabIndex = 28
        Me.CheckBoxLP4.Text = "Grenzlastnachweis (DIN 1054)"
        Me.CheckBoxLP4.UseVisualStyleBackColor = True
        '
        'LabelAP1
        '
        Me.LabelAP1.AutoSize = True
        Me.LabelAP1.Font = New System.Drawing.Font("Arial Narrow", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAP1.Location = New System.Drawing.Point(10, 6)
        Me.LabelAP1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAP1.Name = "LabelAP1"
        Me.LabelAP1.Size = New System.Drawing.Size(140, 20)
        Me.LabelAP1.TabIndex = 2
        Me.LabelAP1.Text = "Axial belasteter Pfahl:"
        '
        'CheckBoxLP1
        '
        Me.CheckBoxLP1.AutoSize = True
        Me.CheckBoxLP1.Location = New System.Drawing.Point(272, 40)
        Me.CheckBoxLP1.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxLP1.Name = "CheckBoxLP1"
        Me.CheckBoxLP1.Size = New System.Drawing.Size(207, 21)
        Me.CheckBoxLP1.TabIndex = 25
        Me.CheckBoxLP1.Text = "Lastgesteuerte Berechnung"
        Me.CheckBoxLP1.UseVisualStyleBackColor = True
        '
        'CheckBoxAP2
        '
        Me.CheckBoxAP2.AutoSize = True
        Me.CheckBoxAP2.Enabled = False
        Me.CheckBoxAP2.Location = New System.Drawing.Point(10, 77)
        Me.CheckBoxAP2.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAP2.Name = "CheckBoxAP2"
        Me.CheckBoxAP2.Size = New System.Drawing.Size(240, 21)
        Me.CheckBoxAP2.TabIndex = 30
        Me.CheckBoxAP2.Text = "Zyklische Tragfähigkeitsreduktion"
        Me.CheckBoxAP2.UseVisualStyleBackColor = True
        '
        'CheckBoxAP1
        '
        Me.CheckBoxAP1.AutoSize = True
        Me.CheckBoxAP1.Location = New System.Drawing.Point(10, 40)
        Me.CheckBoxAP1.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAP1.Name = "CheckBoxAP1"
        Me.CheckBoxAP1.Size = New System.Drawing.Size(151, 21)
        Me.CheckBoxAP1.TabIndex = 0
        Me.CheckBoxAP1.Text = "Axiale Tragfähigkeit"
        Me.CheckBoxAP1.UseVisualStyleBackColor = True
        '
        'CheckBoxAP5
        '
        Me.CheckBoxAP5.AutoSize = True
        Me.CheckBoxAP5.Location = New System.Drawing.Point(10, 188)
        Me.CheckBoxAP5.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAP5.Name = "CheckBoxAP5"
        Me.CheckBoxAP5.Size = New System.Drawing.Size(103, 21)
        Me.CheckBoxAP5.TabIndex = 2
        Me.CheckBoxAP5.Text = "t-z - Kurven"
        Me.CheckBoxAP5.UseVisualStyleBackColor = True
        '
        'TextBoxALP3
        '
        Me.TextBoxALP3.Location = New System.Drawing.Point(687, 151)
        Me.TextBoxALP3.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxALP3.Name = "TextBoxALP3"
        Me.TextBoxALP3.Size = New System.Drawing.Size(56, 25)
        Me.TextBoxALP3.TabIndex = 19
        Me.TextBoxALP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBoxAP3
        '
        Me.CheckBoxAP3.AutoSize = True
        Me.CheckBoxAP3.Location = New System.Drawing.Point(10, 114)
        Me.CheckBoxAP3.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAP3.Name = "CheckBoxAP3"
        Me.CheckBoxAP3.Size = New System.Drawing.Size(226, 21)
        Me.CheckBoxAP3.TabIndex = 27
        Me.CheckBoxAP3.Text = "Grenzlastnachweis (DIN 1054)"
        Me.CheckBoxAP3.UseVisualStyleBackColor = True
        '
        'TextBoxALP4
        '
        Me.TextBoxALP4.Location = New System.Drawing.Point(687, 188)
        Me.TextBoxALP4.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxALP4.Name = "TextBoxALP4"
        Me.TextBoxALP4.Size = New System.Drawing.Size(56, 25)
        Me.TextBoxALP4.TabIndex = 18
        Me.TextBoxALP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBoxAP6
        '
        Me.CheckBoxAP6.AutoSize = True
        Me.CheckBoxAP6.Location = New System.Drawing.Point(10, 225)
        Me.CheckBoxAP6.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAP6.Name = "CheckBoxAP6"
        Me.CheckBoxAP6.Size = New System.Drawing.Size(111, 21)
        Me.CheckBoxAP6.TabIndex = 4
        Me.CheckBoxAP6.Text = "Q-z - Kurven"
        Me.CheckBoxAP6.UseVisualStyleBackColor = True
        '
        'TextBoxALP2
        '
        Me.TextBoxALP2.Location = New System.Drawing.Point(687, 114)
        Me.TextBoxALP2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxALP2.Name = "TextBoxALP2"
        Me.TextBoxALP2.Size = New System.Drawing.Size(56, 25)
        Me.TextBoxALP2.TabIndex = 17
        Me.TextBoxALP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBoxAP4
        '
        Me.CheckBoxAP4.AutoSize = True
        Me.CheckBoxAP4.Location = New System.Drawing.Point(10, 151)
        Me.CheckBoxAP4.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAP4.Name = "CheckBoxAP4"
        Me.CheckBoxAP4.Size = New System.Drawing.Size(207, 21)
        Me.CheckBoxAP4.TabIndex = 26
        Me.CheckBoxAP4.Text = "Lastgesteuerte Berechnung"
        Me.CheckBoxAP4.UseVisualStyleBackColor = True
        '
        'LabelALP3
        '
        Me.LabelALP3.AutoSize = True
        Me.LabelALP3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelALP3.Location = New System.Drawing.Point(574, 151)
        Me.LabelALP3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelALP3.Name = "LabelALP3"
        Me.LabelALP3.Size = New System.Drawing.Size(74, 17)
        Me.LabelALP3.TabIndex = 14
        Me.LabelALP3.Text = "Elemente:"
        '
        'LabelALP4
        '
        Me.LabelALP4.AutoSize = True
        Me.LabelALP4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelALP4.Location = New System.Drawing.Point(574, 188)
        Me.LabelALP4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelALP4.Name = "LabelALP4"
        Me.LabelALP4.Size = New System.Drawing.Size(67, 17)
        Me.LabelALP4.TabIndex = 13
        Me.LabelALP4.Text = "Toleranz:"
        '
        'CheckBoxLP3
        '
        Me.CheckBoxLP3.AutoSize = True
        Me.CheckBoxLP3.Location = New System.Drawing.Point(272, 114)
        Me.CheckBoxLP3.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxLP3.Name = "CheckBoxLP3"
        Me.CheckBoxLP3.Size = New System.Drawing.Size(106, 21)
        Me.CheckBoxLP3.TabIndex = 1
        Me.CheckBoxLP3.Text = "p-y - Kurven"
        Me.CheckBoxLP3.UseVisualStyleBackColor = True
        '
        'LabelALP2
        '
        Me.LabelALP2.AutoSize = True
        Me.LabelALP2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelALP2.Location = New System.Drawing.Point(574, 114)
        Me.LabelALP2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelALP2.Name = "LabelALP2"
        Me.LabelALP2.Size = New System.Drawing.Size(87, 17)
        Me.LabelALP2.TabIndex = 8
        Me.LabelALP2.Text = "Iterationen ≤"
        '
        'CheckBoxALP1
        '
        Me.CheckBoxALP1.AutoSize = True
        Me.CheckBoxALP1.Location = New System.Drawing.Point(557, 40)
        Me.CheckBoxALP1.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxALP1.Name = "CheckBoxALP1"
        Me.CheckBoxALP1.Size = New System.Drawing.Size(55, 21)
        Me.CheckBoxALP1.TabIndex = 5
        Me.CheckBoxALP1.Text = "Kolk"
        Me.CheckBoxALP1.UseVisualStyleBackColor = True
        '
        'PanelP3
        '
        Me.PanelP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelP3.Controls.Add(Me.DataGridView2)
        Me.PanelP3.Controls.Add(Me.DataGridView1)
        Me.PanelP3.Controls.Add(Me.RadioButtonP2)
        Me.PanelP3.Controls.Add(Me.RadioButtonP1)
        Me.PanelP3.Enabled = False
        Me.PanelP3.Location = New System.Drawing.Point(0, 564)
        Me.PanelP3.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelP3.Name = "PanelP3"
        Me.PanelP3.Size = New System.Drawing.Size(1176, 162)
        Me.PanelP3.TabIndex = 4
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(804, 27)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(370, 134)
        Me.DataGridView2.TabIndex = 1
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(0, 27)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(804, 134)
        Me.DataGridView1.TabIndex = 0
        '
        'RadioButtonP2
        '
        Me.RadioButtonP2.AutoSize = True
        Me.RadioButtonP2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonP2.Location = New System.Drawing.Point(805, 3)
        Me.RadioButtonP2.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButtonP2.Name = "RadioButtonP2"
        Me.RadioButtonP2.Size = New System.Drawing.Size(111, 21)
        Me.RadioButtonP2.TabIndex = 2
        Me.RadioButtonP2.Text = "Pfahlmaterial"
        Me.RadioButtonP2.UseVisualStyleBackColor = True
        '
        'RadioButtonP1
        '
        Me.RadioButtonP1.AutoSize = True
        Me.RadioButtonP1.Checked = True
        Me.RadioButtonP1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonP1.Location = New System.Drawing.Point(3, 3)
        Me.RadioButtonP1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButtonP1.Name = "RadioButtonP1"
        Me.RadioButtonP1.Size = New System.Drawing.Size(106, 21)
        Me.RadioButtonP1.TabIndex = 1
        Me.RadioButtonP1.TabStop = True
        Me.RadioButtonP1.Text = "Pfahlsektion"
        Me.RadioButtonP1.UseVisualStyleBackColor = True
        '
        'PanelIcon1
        '
        Me.PanelIcon1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PanelIcon1.Controls.Add(Me.PictureIcon4)
        Me.PanelIcon1.Controls.Add(Me.PictureIcon5)
        Me.PanelIcon1.Controls.Add(Me.PictureIcon1)
        Me.PanelIcon1.Controls.Add(Me.PictureIcon2)
        Me.PanelIcon1.Controls.Add(Me.PictureIcon3)
        Me.PanelIcon1.Location = New System.Drawing.Point(4, 32)
        Me.PanelIcon1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PanelIcon1.Name = "PanelIcon1"
        Me.PanelIcon1.Size = New System.Drawing.Size(140, 29)
        Me.PanelIcon1.TabIndex = 5
        '
        'PictureIcon4
        '
        Me.PictureIcon4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon4.Image = My.Resources.Resources.Save_all
        Me.PictureIcon4.Location = New System.Drawing.Point(75, 1)
        Me.PictureIcon4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon4.Name = "PictureIcon4"
        Me.PictureIcon4.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon4.TabIndex = 14
        Me.PictureIcon4.TabStop = False
        '
        'PictureIcon5
        '
        Me.PictureIcon5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon5.Image = My.Resources.Resources.Exit1
        Me.PictureIcon5.Location = New System.Drawing.Point(100, 1)
        Me.PictureIcon5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon5.Name = "PictureIcon5"
        Me.PictureIcon5.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon5.TabIndex = 10
        Me.PictureIcon5.TabStop = False
        '
        'PictureIcon1
        '
        Me.PictureIcon1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon1.Image = My.Resources.Resources.new_document16_h
        Me.PictureIcon1.Location = New System.Drawing.Point(0, 1)
        Me.PictureIcon1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon1.Name = "PictureIcon1"
        Me.PictureIcon1.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon1.TabIndex = 5
        Me.PictureIcon1.TabStop = False
        '
        'PictureIcon2
        '
        Me.PictureIcon2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon2.Image = My.Resources.Resources.open_document16_h
        Me.PictureIcon2.Location = New System.Drawing.Point(25, 1)
        Me.PictureIcon2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon2.Name = "PictureIcon2"
        Me.PictureIcon2.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon2.TabIndex = 9
        Me.PictureIcon2.TabStop = False
        '
        'PictureIcon3
        '
        Me.PictureIcon3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon3.Image = My.Resources.Resources.save16_h
        Me.PictureIcon3.Location = New System.Drawing.Point(50, 1)
        Me.PictureIcon3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon3.Name = "PictureIcon3"
        Me.PictureIcon3.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon3.TabIndex = 4
        Me.PictureIcon3.TabStop = False
        '
        'DateiToolStripMenuItem1
        '
        Me.DateiToolStripMenuItem1.Name = "DateiToolStripMenuItem1"
        Me.DateiToolStripMenuItem1.Size = New System.Drawing.Size(32, 19)
        '
        'ErgebnisToolStripMenuItem
        '
        Me.ErgebnisToolStripMenuItem.Name = "ErgebnisToolStripMenuItem"
        Me.ErgebnisToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'AnsichtToolStripMenuItem1
        '
        Me.AnsichtToolStripMenuItem1.Name = "AnsichtToolStripMenuItem1"
        Me.AnsichtToolStripMenuItem1.Size = New System.Drawing.Size(68, 21)
        Me.AnsichtToolStripMenuItem1.Text = "Ansicht"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(12, 21)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(32, 19)
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(295, 22)
        Me.AboutToolStripMenuItem1.Text = "About..."
        '
        'CSVDateiLesenToolStripMenuItem1
        '
        Me.CSVDateiLesenToolStripMenuItem1.Name = "CSVDateiLesenToolStripMenuItem1"
        Me.CSVDateiLesenToolStripMenuItem1.Size = New System.Drawing.Size(212, 22)
        Me.CSVDateiLesenToolStripMenuItem1.Text = "CSV-Datei lesen"
        '
        'PanelIcon3
        '
        Me.PanelIcon3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PanelIcon3.Controls.Add(Me.PictureIcon12)
        Me.PanelIcon3.Controls.Add(Me.PictureIcon11)
        Me.PanelIcon3.Controls.Add(Me.PictureIcon10)
        Me.PanelIcon3.Controls.Add(Me.PictureIcon9)
        Me.PanelIcon3.Controls.Add(Me.PictureIcon8)
        Me.PanelIcon3.Location = New System.Drawing.Point(216, 32)
        Me.PanelIcon3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PanelIcon3.Name = "PanelIcon3"
        Me.PanelIcon3.Size = New System.Drawing.Size(131, 29)
        Me.PanelIcon3.TabIndex = 12
        '
        'PictureIcon12
        '
        Me.PictureIcon12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon12.Image = My.Resources.Resources.table_error
        Me.PictureIcon12.Location = New System.Drawing.Point(102, 1)
        Me.PictureIcon12.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon12.Name = "PictureIcon12"
        Me.PictureIcon12.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon12.TabIndex = 16
        Me.PictureIcon12.TabStop = False
        '
        'PictureIcon11
        '
        Me.PictureIcon11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon11.Image = My.Resources.Resources.table_row_delete
        Me.PictureIcon11.Location = New System.Drawing.Point(77, 1)
        Me.PictureIcon11.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon11.Name = "PictureIcon11"
        Me.PictureIcon11.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon11.TabIndex = 15
        Me.PictureIcon11.TabStop = False
        '
        'PictureIcon10
        '
        Me.PictureIcon10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon10.Image = My.Resources.Resources.table_delete
        Me.PictureIcon10.Location = New System.Drawing.Point(52, 1)
        Me.PictureIcon10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon10.Name = "PictureIcon10"
        Me.PictureIcon10.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon10.TabIndex = 14
        Me.PictureIcon10.TabStop = False
        '
        'PictureIcon9
        '
        Me.PictureIcon9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon9.Image = My.Resources.Resources.table_row_insert1
        Me.PictureIcon9.Location = New System.Drawing.Point(27, 1)
        Me.PictureIcon9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon9.Name = "PictureIcon9"
        Me.PictureIcon9.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon9.TabIndex = 13
        Me.PictureIcon9.TabStop = False
        '
        'PictureIcon8
        '
        Me.PictureIcon8.AccessibleDescription = ""
        Me.PictureIcon8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon8.Image = My.Resources.Resources.table_add1
        Me.PictureIcon8.InitialImage = Nothing
        Me.PictureIcon8.Location = New System.Drawing.Point(2, 1)
        Me.PictureIcon8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon8.Name = "PictureIcon8"
        Me.PictureIcon8.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon8.TabIndex = 13
        Me.PictureIcon8.TabStop = False
        Me.PictureIcon8.Tag = ""
        '
        'PanelIcon2
        '
        Me.PanelIcon2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PanelIcon2.Controls.Add(Me.PictureIcon7)
        Me.PanelIcon2.Controls.Add(Me.PictureIcon6)
        Me.PanelIcon2.Location = New System.Drawing.Point(149, 32)
        Me.PanelIcon2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PanelIcon2.Name = "PanelIcon2"
        Me.PanelIcon2.Size = New System.Drawing.Size(55, 29)
        Me.PanelIcon2.TabIndex = 13
        '
        'PictureIcon7
        '
        Me.PictureIcon7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon7.Image = My.Resources.Resources.button_cancel
        Me.PictureIcon7.Location = New System.Drawing.Point(26, 1)
        Me.PictureIcon7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon7.Name = "PictureIcon7"
        Me.PictureIcon7.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon7.TabIndex = 54
        Me.PictureIcon7.TabStop = False
        '
        'PictureIcon6
        '
        Me.PictureIcon6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureIcon6.Image = My.Resources.Resources.Exe
        Me.PictureIcon6.Location = New System.Drawing.Point(1, 1)
        Me.PictureIcon6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureIcon6.Name = "PictureIcon6"
        Me.PictureIcon6.Size = New System.Drawing.Size(25, 27)
        Me.PictureIcon6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureIcon6.TabIndex = 15
        Me.PictureIcon6.TabStop = False
        '
        'TabPageLATOUTPUT1
        '
        Me.TabPageLATOUTPUT1.Controls.Add(Me.TabControlLateraleVerformung)
        Me.TabPageLATOUTPUT1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1.Name = "TabPageLATOUTPUT1"
        Me.TabPageLATOUTPUT1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageLATOUTPUT1.TabIndex = 10
        Me.TabPageLATOUTPUT1.Text = "Laterale Berechnung"
        Me.TabPageLATOUTPUT1.UseVisualStyleBackColor = True
        '
        'TabControlLateraleVerformung
        '
        Me.TabControlLateraleVerformung.Controls.Add(Me.TabPageLATOUTPUT1_1)
        Me.TabControlLateraleVerformung.Controls.Add(Me.TabPageLATOUTPUT1_2)
        Me.TabControlLateraleVerformung.Controls.Add(Me.TabPageLATOUTPUT1_3)
        Me.TabControlLateraleVerformung.Controls.Add(Me.TabPageLATOUTPUT1_4)
        Me.TabControlLateraleVerformung.Controls.Add(Me.TabPageLATOUTPUT1_5)
        Me.TabControlLateraleVerformung.Controls.Add(Me.TabPageLATOUTPUT1_6)
        Me.TabControlLateraleVerformung.Controls.Add(Me.TabPageLATOUTPUT1_7)
        Me.TabControlLateraleVerformung.Controls.Add(Me.TabPageLATOUTPUT1_8)
        Me.TabControlLateraleVerformung.Controls.Add(Me.TabPageLATOUTPUT1_9)
        Me.TabControlLateraleVerformung.Controls.Add(Me.TabPageLATOUTPUT1_10)
        Me.TabControlLateraleVerformung.Location = New System.Drawing.Point(0, 0)
        Me.TabControlLateraleVerformung.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlLateraleVerformung.Name = "TabControlLateraleVerformung"
        Me.TabControlLateraleVerformung.SelectedIndex = 0
        Me.TabControlLateraleVerformung.Size = New System.Drawing.Size(1177, 726)
        Me.TabControlLateraleVerformung.TabIndex = 4
        '
        'TabPageLATOUTPUT1_1
        '
        Me.TabPageLATOUTPUT1_1.Controls.Add(Me.TemplateLV1)
        Me.TabPageLATOUTPUT1_1.Controls.Add(Me.DataGridViewErgebnisLV1)
        Me.TabPageLATOUTPUT1_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_1.Name = "TabPageLATOUTPUT1_1"
        Me.TabPageLATOUTPUT1_1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_1.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT1_1.TabIndex = 0
        Me.TabPageLATOUTPUT1_1.Text = "Biegelinie"
        Me.TabPageLATOUTPUT1_1.UseVisualStyleBackColor = True
        '
        'TemplateLV1
        '
        Me.TemplateLV1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLV1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLV1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLV1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLV1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLV1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLV1.IsEnableHEdit = True
        Me.TemplateLV1.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLV1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLV1.Name = "TemplateLV1"
        Me.TemplateLV1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLV1.ScrollGrace = 0.0R
        Me.TemplateLV1.ScrollMaxX = 0.0R
        Me.TemplateLV1.ScrollMaxY = 0.0R
        Me.TemplateLV1.ScrollMaxY2 = 0.0R
        Me.TemplateLV1.ScrollMinX = 0.0R
        Me.TemplateLV1.ScrollMinY = 0.0R
        Me.TemplateLV1.ScrollMinY2 = 0.0R
        Me.TemplateLV1.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLV1.TabIndex = 5
        '
        'DataGridViewErgebnisLV1
        '
        Me.DataGridViewErgebnisLV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLV1.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLV1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLV1.Name = "DataGridViewErgebnisLV1"
        Me.DataGridViewErgebnisLV1.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLV1.TabIndex = 1
        '
        'TabPageLATOUTPUT1_2
        '
        Me.TabPageLATOUTPUT1_2.Controls.Add(Me.TemplateLV2)
        Me.TabPageLATOUTPUT1_2.Controls.Add(Me.DataGridViewErgebnisLV2)
        Me.TabPageLATOUTPUT1_2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_2.Name = "TabPageLATOUTPUT1_2"
        Me.TabPageLATOUTPUT1_2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_2.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT1_2.TabIndex = 1
        Me.TabPageLATOUTPUT1_2.Text = "Verdrehung"
        Me.TabPageLATOUTPUT1_2.UseVisualStyleBackColor = True
        '
        'TemplateLV2
        '
        Me.TemplateLV2.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLV2.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLV2.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLV2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLV2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLV2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLV2.IsEnableHEdit = True
        Me.TemplateLV2.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLV2.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLV2.Name = "TemplateLV2"
        Me.TemplateLV2.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLV2.ScrollGrace = 0.0R
        Me.TemplateLV2.ScrollMaxX = 0.0R
        Me.TemplateLV2.ScrollMaxY = 0.0R
        Me.TemplateLV2.ScrollMaxY2 = 0.0R
        Me.TemplateLV2.ScrollMinX = 0.0R
        Me.TemplateLV2.ScrollMinY = 0.0R
        Me.TemplateLV2.ScrollMinY2 = 0.0R
        Me.TemplateLV2.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLV2.TabIndex = 6
        '
        'DataGridViewErgebnisLV2
        '
        Me.DataGridViewErgebnisLV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLV2.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLV2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLV2.Name = "DataGridViewErgebnisLV2"
        Me.DataGridViewErgebnisLV2.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLV2.TabIndex = 1
        '
        'TabPageLATOUTPUT1_3
        '
        Me.TabPageLATOUTPUT1_3.Controls.Add(Me.TemplateLV3)
        Me.TabPageLATOUTPUT1_3.Controls.Add(Me.DataGridViewErgebnisLV3)
        Me.TabPageLATOUTPUT1_3.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_3.Name = "TabPageLATOUTPUT1_3"
        Me.TabPageLATOUTPUT1_3.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_3.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT1_3.TabIndex = 2
        Me.TabPageLATOUTPUT1_3.Text = "Querkraft"
        Me.TabPageLATOUTPUT1_3.UseVisualStyleBackColor = True
        '
        'TemplateLV3
        '
        Me.TemplateLV3.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLV3.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLV3.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLV3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLV3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLV3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLV3.IsEnableHEdit = True
        Me.TemplateLV3.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLV3.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLV3.Name = "TemplateLV3"
        Me.TemplateLV3.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLV3.ScrollGrace = 0.0R
        Me.TemplateLV3.ScrollMaxX = 0.0R
        Me.TemplateLV3.ScrollMaxY = 0.0R
        Me.TemplateLV3.ScrollMaxY2 = 0.0R
        Me.TemplateLV3.ScrollMinX = 0.0R
        Me.TemplateLV3.ScrollMinY = 0.0R
        Me.TemplateLV3.ScrollMinY2 = 0.0R
        Me.TemplateLV3.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLV3.TabIndex = 7
        '
        'DataGridViewErgebnisLV3
        '
        Me.DataGridViewErgebnisLV3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLV3.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLV3.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLV3.Name = "DataGridViewErgebnisLV3"
        Me.DataGridViewErgebnisLV3.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLV3.TabIndex = 1
        '
        'TabPageLATOUTPUT1_4
        '
        Me.TabPageLATOUTPUT1_4.Controls.Add(Me.TemplateLV4)
        Me.TabPageLATOUTPUT1_4.Controls.Add(Me.DataGridViewErgebnisLV4)
        Me.TabPageLATOUTPUT1_4.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_4.Name = "TabPageLATOUTPUT1_4"
        Me.TabPageLATOUTPUT1_4.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_4.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT1_4.TabIndex = 3
        Me.TabPageLATOUTPUT1_4.Text = "Biegemoment"
        Me.TabPageLATOUTPUT1_4.UseVisualStyleBackColor = True
        '
        'TemplateLV4
        '
        Me.TemplateLV4.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLV4.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLV4.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLV4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLV4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLV4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLV4.IsEnableHEdit = True
        Me.TemplateLV4.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLV4.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLV4.Name = "TemplateLV4"
        Me.TemplateLV4.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLV4.ScrollGrace = 0.0R
        Me.TemplateLV4.ScrollMaxX = 0.0R
        Me.TemplateLV4.ScrollMaxY = 0.0R
        Me.TemplateLV4.ScrollMaxY2 = 0.0R
        Me.TemplateLV4.ScrollMinX = 0.0R
        Me.TemplateLV4.ScrollMinY = 0.0R
        Me.TemplateLV4.ScrollMinY2 = 0.0R
        Me.TemplateLV4.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLV4.TabIndex = 8
        '
        'DataGridViewErgebnisLV4
        '
        Me.DataGridViewErgebnisLV4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLV4.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLV4.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLV4.Name = "DataGridViewErgebnisLV4"
        Me.DataGridViewErgebnisLV4.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLV4.TabIndex = 1
        '
        'TabPageLATOUTPUT1_5
        '
        Me.TabPageLATOUTPUT1_5.Controls.Add(Me.TemplateLV5)
        Me.TabPageLATOUTPUT1_5.Controls.Add(Me.DataGridViewErgebnisLV5)
        Me.TabPageLATOUTPUT1_5.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1_5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_5.Name = "TabPageLATOUTPUT1_5"
        Me.TabPageLATOUTPUT1_5.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_5.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT1_5.TabIndex = 4
        Me.TabPageLATOUTPUT1_5.Text = "Auflagerkraft"
        Me.TabPageLATOUTPUT1_5.UseVisualStyleBackColor = True
        '
        'TemplateLV5
        '
        Me.TemplateLV5.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLV5.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLV5.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLV5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLV5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLV5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLV5.IsEnableHEdit = True
        Me.TemplateLV5.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLV5.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLV5.Name = "TemplateLV5"
        Me.TemplateLV5.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLV5.ScrollGrace = 0.0R
        Me.TemplateLV5.ScrollMaxX = 0.0R
        Me.TemplateLV5.ScrollMaxY = 0.0R
        Me.TemplateLV5.ScrollMaxY2 = 0.0R
        Me.TemplateLV5.ScrollMinX = 0.0R
        Me.TemplateLV5.ScrollMinY = 0.0R
        Me.TemplateLV5.ScrollMinY2 = 0.0R
        Me.TemplateLV5.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLV5.TabIndex = 9
        '
        'DataGridViewErgebnisLV5
        '
        Me.DataGridViewErgebnisLV5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLV5.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLV5.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLV5.Name = "DataGridViewErgebnisLV5"
        Me.DataGridViewErgebnisLV5.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLV5.TabIndex = 1
        '
        'TabPageLATOUTPUT1_6
        '
        Me.TabPageLATOUTPUT1_6.Controls.Add(Me.TemplateLV6)
        Me.TabPageLATOUTPUT1_6.Controls.Add(Me.DataGridViewErgebnisLV6)
        Me.TabPageLATOUTPUT1_6.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1_6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_6.Name = "TabPageLATOUTPUT1_6"
        Me.TabPageLATOUTPUT1_6.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageLATOUTPUT1_6.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT1_6.TabIndex = 5
        Me.TabPageLATOUTPUT1_6.Text = "Bettungsspannung"
        Me.TabPageLATOUTPUT1_6.UseVisualStyleBackColor = True
        '
        'TemplateLV6
        '
        Me.TemplateLV6.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLV6.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLV6.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLV6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLV6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLV6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLV6.IsEnableHEdit = True
        Me.TemplateLV6.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLV6.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLV6.Name = "TemplateLV6"
        Me.TemplateLV6.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLV6.ScrollGrace = 0.0R
        Me.TemplateLV6.ScrollMaxX = 0.0R
        Me.TemplateLV6.ScrollMaxY = 0.0R
        Me.TemplateLV6.ScrollMaxY2 = 0.0R
        Me.TemplateLV6.ScrollMinX = 0.0R
        Me.TemplateLV6.ScrollMinY = 0.0R
        Me.TemplateLV6.ScrollMinY2 = 0.0R
        Me.TemplateLV6.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLV6.TabIndex = 10
        '
        'DataGridViewErgebnisLV6
        '
        Me.DataGridViewErgebnisLV6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLV6.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLV6.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLV6.Name = "DataGridViewErgebnisLV6"
        Me.DataGridViewErgebnisLV6.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLV6.TabIndex = 1
        '
        'TabPageLATOUTPUT1_7
        '
        Me.TabPageLATOUTPUT1_7.Controls.Add(Me.TemplateLV7)
        Me.TabPageLATOUTPUT1_7.Controls.Add(Me.DataGridViewErgebnisLV7)
        Me.TabPageLATOUTPUT1_7.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1_7.Name = "TabPageLATOUTPUT1_7"
        Me.TabPageLATOUTPUT1_7.Size = New System.Drawing.Size(1169, 696)
        Me.TabPageLATOUTPUT1_7.TabIndex = 12
        Me.TabPageLATOUTPUT1_7.Text = "Streckungsfaktor"
        Me.TabPageLATOUTPUT1_7.UseVisualStyleBackColor = True
        '
        'TemplateLV7
        '
        Me.TemplateLV7.BackColor = System.Drawing.Color.Transparent
        Me.TemplateLV7.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateLV7.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateLV7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLV7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateLV7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateLV7.IsEnableHEdit = True
        Me.TemplateLV7.Location = New System.Drawing.Point(0, 0)
        Me.TemplateLV7.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateLV7.Name = "TemplateLV7"
        Me.TemplateLV7.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateLV7.ScrollGrace = 0.0R
        Me.TemplateLV7.ScrollMaxX = 0.0R
        Me.TemplateLV7.ScrollMaxY = 0.0R
        Me.TemplateLV7.ScrollMaxY2 = 0.0R
        Me.TemplateLV7.ScrollMinX = 0.0R
        Me.TemplateLV7.ScrollMinY = 0.0R
        Me.TemplateLV7.ScrollMinY2 = 0.0R
        Me.TemplateLV7.Size = New System.Drawing.Size(584, 692)
        Me.TemplateLV7.TabIndex = 11
        '
        'DataGridViewErgebnisLV7
        '
        Me.DataGridViewErgebnisLV7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewErgebnisLV7.Location = New System.Drawing.Point(584, 0)
        Me.DataGridViewErgebnisLV7.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewErgebnisLV7.Name = "DataGridViewErgebnisLV7"
        Me.DataGridViewErgebnisLV7.Size = New System.Drawing.Size(584, 692)
        Me.DataGridViewErgebnisLV7.TabIndex = 10
        '
        'TabPageLATOUTPUT1_8
        '
        Me.TabPageLATOUTPUT1_8.Controls.Add(Me.TemplateLV8)
        Me.TabPageLATOUTPUT1_8.Controls.Add(Me.DataGridViewErgebnisLV8)
        Me.TabPageLATOUTPUT1_8.Location = New System.Drawing.Point(4, 26)
        Me.TabPageLATOUTPUT1_8.Name = "TabPageLATOUTPUT1_8"
    End Sub

End Class
