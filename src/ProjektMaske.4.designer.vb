Partial Class ProjektMaske
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'TextBoxLSF44
        '
        Me.TextBoxLSF44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxLSF42
        '
        Me.TextBoxLSF42.Location = New System.Drawing.Point(68, 71)
        Me.TextBoxLSF42.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLSF42.Name = "TextBoxLSF42"
        Me.TextBoxLSF42.Size = New System.Drawing.Size(75, 25)
        Me.TextBoxLSF42.TabIndex = 48
        Me.TextBoxLSF42.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxLSF45
        '
        Me.TextBoxLSF45.Location = New System.Drawing.Point(446, 39)
        Me.TextBoxLSF45.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLSF45.Name = "TextBoxLSF45"
        Me.TextBoxLSF45.Size = New System.Drawing.Size(75, 25)
        Me.TextBoxLSF45.TabIndex = 47
        Me.TextBoxLSF45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxLSF43
        '
        Me.TextBoxLSF43.Location = New System.Drawing.Point(251, 39)
        Me.TextBoxLSF43.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLSF43.Name = "TextBoxLSF43"
        Me.TextBoxLSF43.Size = New System.Drawing.Size(75, 25)
        Me.TextBoxLSF43.TabIndex = 46
        Me.TextBoxLSF43.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxLSF41
        '
        Me.TextBoxLSF41.Location = New System.Drawing.Point(68, 39)
        Me.TextBoxLSF41.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLSF41.Name = "TextBoxLSF41"
        Me.TextBoxLSF41.Size = New System.Drawing.Size(75, 25)
        Me.TextBoxLSF41.TabIndex = 45
        Me.TextBoxLSF41.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelLSF41
        '
        Me.LabelLSF41.AutoSize = True
        Me.LabelLSF41.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLSF41.Location = New System.Drawing.Point(5, 5)
        Me.LabelLSF41.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLSF41.Name = "LabelLSF41"
        Me.LabelLSF41.Size = New System.Drawing.Size(166, 17)
        Me.LabelLSF41.TabIndex = 1
        Me.LabelLSF41.Text = "Steifigkeitsmatrix (Feld):"
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.NullValue = Nothing
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView4.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView4.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.Size = New System.Drawing.Size(1176, 377)
        Me.DataGridView4.TabIndex = 0
        '
        'PanelLB1
        '
        Me.PanelLB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLB1.Controls.Add(Me.ComboBoxLB13)
        Me.PanelLB1.Controls.Add(Me.LabelLB4)
        Me.PanelLB1.Controls.Add(Me.ComboBoxLB12)
        Me.PanelLB1.Controls.Add(Me.ComboBoxLB11)
        Me.PanelLB1.Controls.Add(Me.LabelLB3)
        Me.PanelLB1.Controls.Add(Me.LabelLB2)
        Me.PanelLB1.Controls.Add(Me.LabelLB1)
        Me.PanelLB1.Location = New System.Drawing.Point(0, 382)
        Me.PanelLB1.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelLB1.Name = "PanelLB1"
        Me.PanelLB1.Size = New System.Drawing.Size(610, 113)
        Me.PanelLB1.TabIndex = 22
        '
        'ComboBoxLB13
        '
        Me.ComboBoxLB13.FormattingEnabled = True
        Me.ComboBoxLB13.Location = New System.Drawing.Point(424, 43)
        Me.ComboBoxLB13.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxLB13.Name = "ComboBoxLB13"
        Me.ComboBoxLB13.Size = New System.Drawing.Size(120, 25)
        Me.ComboBoxLB13.TabIndex = 46
        '
        'LabelLB4
        '
        Me.LabelLB4.AutoSize = True
        Me.LabelLB4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLB4.Location = New System.Drawing.Point(272, 47)
        Me.LabelLB4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLB4.Name = "LabelLB4"
        Me.LabelLB4.Size = New System.Drawing.Size(149, 17)
        Me.LabelLB4.TabIndex = 45
        Me.LabelLB4.Text = "Geschichteter Boden:"
        '
        'ComboBoxLB12
        '
        Me.ComboBoxLB12.FormattingEnabled = True
        Me.ComboBoxLB12.Location = New System.Drawing.Point(134, 75)
        Me.ComboBoxLB12.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxLB12.Name = "ComboBoxLB12"
        Me.ComboBoxLB12.Size = New System.Drawing.Size(120, 25)
        Me.ComboBoxLB12.TabIndex = 44
        '
        'ComboBoxLB11
        '
        Me.ComboBoxLB11.FormattingEnabled = True
        Me.ComboBoxLB11.Location = New System.Drawing.Point(134, 43)
        Me.ComboBoxLB11.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxLB11.Name = "ComboBoxLB11"
        Me.ComboBoxLB11.Size = New System.Drawing.Size(120, 25)
        Me.ComboBoxLB11.TabIndex = 43
        '
        'LabelLB3
        '
        Me.LabelLB3.AutoSize = True
        Me.LabelLB3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLB3.Location = New System.Drawing.Point(28, 79)
        Me.LabelLB3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLB3.Name = "LabelLB3"
        Me.LabelLB3.Size = New System.Drawing.Size(102, 17)
        Me.LabelLB3.TabIndex = 42
        Me.LabelLB3.Text = "Belastungsart:"
        '
        'LabelLB2
        '
        Me.LabelLB2.AutoSize = True
        Me.LabelLB2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLB2.Location = New System.Drawing.Point(32, 47)
        Me.LabelLB2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLB2.Name = "LabelLB2"
        Me.LabelLB2.Size = New System.Drawing.Size(99, 17)
        Me.LabelLB2.TabIndex = 41
        Me.LabelLB2.Text = "Balkenmodell:"
        '
        'LabelLB1
        '
        Me.LabelLB1.AutoSize = True
        Me.LabelLB1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLB1.Location = New System.Drawing.Point(5, 5)
        Me.LabelLB1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLB1.Name = "LabelLB1"
        Me.LabelLB1.Size = New System.Drawing.Size(163, 17)
        Me.LabelLB1.TabIndex = 1
        Me.LabelLB1.Text = "Zusätzliche Information:"
        '
        'PanelLB3
        '
        Me.PanelLB3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLB3.Controls.Add(Me.LabelLK6)
        Me.PanelLB3.Controls.Add(Me.TextBoxLK33)
        Me.PanelLB3.Controls.Add(Me.RadioButtonLK2)
        Me.PanelLB3.Controls.Add(Me.LabelLK7)
        Me.PanelLB3.Controls.Add(Me.RadioButtonLK1)
        Me.PanelLB3.Controls.Add(Me.LabelLK3)
        Me.PanelLB3.Controls.Add(Me.LabelLK2)
        Me.PanelLB3.Controls.Add(Me.LabelLK5)
        Me.PanelLB3.Controls.Add(Me.LabelLK4)
        Me.PanelLB3.Controls.Add(Me.TextBoxLK32)
        Me.PanelLB3.Controls.Add(Me.TextBoxLK31)
        Me.PanelLB3.Controls.Add(Me.LabelLK1)
        Me.PanelLB3.Location = New System.Drawing.Point(0, 613)
        Me.PanelLB3.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelLB3.Name = "PanelLB3"
        Me.PanelLB3.Size = New System.Drawing.Size(610, 113)
        Me.PanelLB3.TabIndex = 21
        '
        'LabelLK6
        '
        Me.LabelLK6.AutoSize = True
        Me.LabelLK6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLK6.Location = New System.Drawing.Point(221, 42)
        Me.LabelLK6.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLK6.Name = "LabelLK6"
        Me.LabelLK6.Size = New System.Drawing.Size(79, 17)
        Me.LabelLK6.TabIndex = 34
        Me.LabelLK6.Text = "Grenztiefe:"
        '
        'TextBoxLK33
        '
        Me.TextBoxLK33.Location = New System.Drawing.Point(307, 39)
        Me.TextBoxLK33.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLK33.Name = "TextBoxLK33"
        Me.TextBoxLK33.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxLK33.TabIndex = 32
        Me.TextBoxLK33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RadioButtonLK2
        '
        Me.RadioButtonLK2.AutoSize = True
        Me.RadioButtonLK2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonLK2.Location = New System.Drawing.Point(424, 69)
        Me.RadioButtonLK2.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButtonLK2.Name = "RadioButtonLK2"
        Me.RadioButtonLK2.Size = New System.Drawing.Size(150, 21)
        Me.RadioButtonLK2.TabIndex = 36
        Me.RadioButtonLK2.TabStop = True
        Me.RadioButtonLK2.Text = "lokalem Kolkniveau"
        Me.RadioButtonLK2.UseVisualStyleBackColor = True
        '
        'LabelLK7
        '
        Me.LabelLK7.AutoSize = True
        Me.LabelLK7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLK7.Location = New System.Drawing.Point(359, 42)
        Me.LabelLK7.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLK7.Name = "LabelLK7"
        Me.LabelLK7.Size = New System.Drawing.Size(53, 17)
        Me.LabelLK7.TabIndex = 33
        Me.LabelLK7.Text = "[m]  ab"
        '
        'RadioButtonLK1
        '
        Me.RadioButtonLK1.AutoSize = True
        Me.RadioButtonLK1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonLK1.Location = New System.Drawing.Point(424, 39)
        Me.RadioButtonLK1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButtonLK1.Name = "RadioButtonLK1"
        Me.RadioButtonLK1.Size = New System.Drawing.Size(159, 21)
        Me.RadioButtonLK1.TabIndex = 35
        Me.RadioButtonLK1.TabStop = True
        Me.RadioButtonLK1.Text = "globalem Kolkniveau"
        Me.RadioButtonLK1.UseVisualStyleBackColor = True
        '
        'LabelLK3
        '
        Me.LabelLK3.AutoSize = True
        Me.LabelLK3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLK3.Location = New System.Drawing.Point(40, 75)
        Me.LabelLK3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLK3.Name = "LabelLK3"
        Me.LabelLK3.Size = New System.Drawing.Size(91, 17)
        Me.LabelLK3.TabIndex = 31
        Me.LabelLK3.Text = "Lokaler Kolk:"
        '
        'LabelLK2
        '
        Me.LabelLK2.AutoSize = True
        Me.LabelLK2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLK2.Location = New System.Drawing.Point(33, 43)
        Me.LabelLK2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLK2.Name = "LabelLK2"
        Me.LabelLK2.Size = New System.Drawing.Size(98, 17)
        Me.LabelLK2.TabIndex = 30
        Me.LabelLK2.Text = "Globaler Kolk:"
        '
        'LabelLK5
        '
        Me.LabelLK5.AutoSize = True
        Me.LabelLK5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLK5.Location = New System.Drawing.Point(188, 75)
        Me.LabelLK5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLK5.Name = "LabelLK5"
        Me.LabelLK5.Size = New System.Drawing.Size(29, 17)
        Me.LabelLK5.TabIndex = 29
        Me.LabelLK5.Text = "[m]"
        '
        'LabelLK4
        '
        Me.LabelLK4.AutoSize = True
        Me.LabelLK4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLK4.Location = New System.Drawing.Point(188, 42)
        Me.LabelLK4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLK4.Name = "LabelLK4"
        Me.LabelLK4.Size = New System.Drawing.Size(29, 17)
        Me.LabelLK4.TabIndex = 28
        Me.LabelLK4.Text = "[m]"
        '
        'TextBoxLK32
        '
        Me.TextBoxLK32.Location = New System.Drawing.Point(134, 71)
        Me.TextBoxLK32.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLK32.Name = "TextBoxLK32"
        Me.TextBoxLK32.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxLK32.TabIndex = 27
        Me.TextBoxLK32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxLK31
        '
        Me.TextBoxLK31.Location = New System.Drawing.Point(134, 39)
        Me.TextBoxLK31.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLK31.Name = "TextBoxLK31"
        Me.TextBoxLK31.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxLK31.TabIndex = 26
        Me.TextBoxLK31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelLK1
        '
        Me.LabelLK1.AutoSize = True
        Me.LabelLK1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLK1.Location = New System.Drawing.Point(5, 5)
        Me.LabelLK1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLK1.Name = "LabelLK1"
        Me.LabelLK1.Size = New System.Drawing.Size(196, 17)
        Me.LabelLK1.TabIndex = 1
        Me.LabelLK1.Text = "Kolkbildung nach API RP 2A:"
        '
        'PanelLB2
        '
        Me.PanelLB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLB2.Controls.Add(Me.LabelLG8)
        Me.PanelLB2.Controls.Add(Me.TextBoxLG23)
        Me.PanelLB2.Controls.Add(Me.LabelLG6)
        Me.PanelLB2.Controls.Add(Me.LabelLG5)
        Me.PanelLB2.Controls.Add(Me.TextBoxLG22)
        Me.PanelLB2.Controls.Add(Me.LabelLG3)
        Me.PanelLB2.Controls.Add(Me.LabelLG4)
        Me.PanelLB2.Controls.Add(Me.TextBoxLG21)
        Me.PanelLB2.Controls.Add(Me.LabelLG2)
        Me.PanelLB2.Controls.Add(Me.LabelLG1)
        Me.PanelLB2.Location = New System.Drawing.Point(0, 501)
        Me.PanelLB2.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelLB2.Name = "PanelLB2"
        Me.PanelLB2.Size = New System.Drawing.Size(610, 106)
        Me.PanelLB2.TabIndex = 20
        '
        'LabelLG8
        '
        Me.LabelLG8.AutoSize = True
        Me.LabelLG8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLG8.Location = New System.Drawing.Point(475, 36)
        Me.LabelLG8.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLG8.Name = "LabelLG8"
        Me.LabelLG8.Size = New System.Drawing.Size(29, 17)
        Me.LabelLG8.TabIndex = 51
        Me.LabelLG8.Text = "[m]"
        '
        'TextBoxLG23
        '
        Me.TextBoxLG23.Location = New System.Drawing.Point(422, 33)
        Me.TextBoxLG23.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLG23.Name = "TextBoxLG23"
        Me.TextBoxLG23.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxLG23.TabIndex = 50
        Me.TextBoxLG23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelLG6
        '
        Me.LabelLG6.AutoSize = True
        Me.LabelLG6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLG6.Location = New System.Drawing.Point(344, 36)
        Me.LabelLG6.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLG6.Name = "LabelLG6"
        Me.LabelLG6.Size = New System.Drawing.Size(75, 17)
        Me.LabelLG6.TabIndex = 49
        Me.LabelLG6.Text = "Hebelarm:"
        '
        'LabelLG5
        '
        Me.LabelLG5.AutoSize = True
        Me.LabelLG5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLG5.Location = New System.Drawing.Point(188, 70)
        Me.LabelLG5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLG5.Name = "LabelLG5"
        Me.LabelLG5.Size = New System.Drawing.Size(33, 17)
        Me.LabelLG5.TabIndex = 48
        Me.LabelLG5.Text = "[kN]"
        '
        'TextBoxLG22
        '
        Me.TextBoxLG22.Location = New System.Drawing.Point(134, 66)
        Me.TextBoxLG22.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLG22.Name = "TextBoxLG22"
        Me.TextBoxLG22.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxLG22.TabIndex = 47
        Me.TextBoxLG22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelLG3
        '
        Me.LabelLG3.AutoSize = True
        Me.LabelLG3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLG3.Location = New System.Drawing.Point(55, 69)
        Me.LabelLG3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLG3.Name = "LabelLG3"
        Me.LabelLG3.Size = New System.Drawing.Size(76, 17)
        Me.LabelLG3.TabIndex = 46
        Me.LabelLG3.Text = "Inkrement:"
        '
        'LabelLG4
        '
        Me.LabelLG4.AutoSize = True
        Me.LabelLG4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLG4.Location = New System.Drawing.Point(188, 36)
        Me.LabelLG4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLG4.Name = "LabelLG4"
        Me.LabelLG4.Size = New System.Drawing.Size(33, 17)
        Me.LabelLG4.TabIndex = 45
        Me.LabelLG4.Text = "[kN]"
        '
        'TextBoxLG21
        '
        Me.TextBoxLG21.Location = New System.Drawing.Point(134, 33)
        Me.TextBoxLG21.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLG21.Name = "TextBoxLG21"
        Me.TextBoxLG21.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxLG21.TabIndex = 44
        Me.TextBoxLG21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelLG2
        '
        Me.LabelLG2.AutoSize = True
        Me.LabelLG2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLG2.Location = New System.Drawing.Point(38, 36)
        Me.LabelLG2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLG2.Name = "LabelLG2"
        Me.LabelLG2.Size = New System.Drawing.Size(93, 17)
        Me.LabelLG2.TabIndex = 43
        Me.LabelLG2.Text = "Anfangskraft:"
        '
        'LabelLG1
        '
        Me.LabelLG1.AutoSize = True
        Me.LabelLG1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLG1.Location = New System.Drawing.Point(5, 5)
        Me.LabelLG1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLG1.Name = "LabelLG1"
        Me.LabelLG1.Size = New System.Drawing.Size(345, 17)
        Me.LabelLG1.TabIndex = 1
        Me.LabelLG1.Text = "Last-Verschiebungslinie / Steifigkeitsmatrix (Single):"
        '
        'PanelLB5
        '
        Me.PanelLB5.AutoScroll = True
        Me.PanelLB5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLB5.Location = New System.Drawing.Point(614, 501)
        Me.PanelLB5.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelLB5.Name = "PanelLB5"
        Me.PanelLB5.Size = New System.Drawing.Size(561, 225)
        Me.PanelLB5.TabIndex = 18
        '
        'TabPageINPUT2
        '
        Me.TabPageINPUT2.Controls.Add(Me.PanelAB1)
        Me.TabPageINPUT2.Controls.Add(Me.PanelAB3)
        Me.TabPageINPUT2.Controls.Add(Me.PanelAB2)
        Me.TabPageINPUT2.Controls.Add(Me.PanelAB4)
        Me.TabPageINPUT2.Controls.Add(Me.DataGridView3)
        Me.TabPageINPUT2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageINPUT2.Name = "TabPageINPUT2"
        Me.TabPageINPUT2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageINPUT2.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageINPUT2.TabIndex = 0
        Me.TabPageINPUT2.Tag = ""
        Me.TabPageINPUT2.Text = "Axiale Bodenkennwerte"
        Me.TabPageINPUT2.UseVisualStyleBackColor = True
        '
        'PanelAB1
        '
        Me.PanelAB1.AutoScroll = True
        Me.PanelAB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAB1.Controls.Add(Me.CheckBoxABT3)
        Me.PanelAB1.Controls.Add(Me.LabelABT7)
        Me.PanelAB1.Controls.Add(Me.LabelABT5)
        Me.PanelAB1.Controls.Add(Me.LabelABT9)
        Me.PanelAB1.Controls.Add(Me.TextBoxAB12)
        Me.PanelAB1.Controls.Add(Me.LabelABT6)
        Me.PanelAB1.Controls.Add(Me.CheckBoxABT2)
        Me.PanelAB1.Controls.Add(Me.LabelAB1)
        Me.PanelAB1.Controls.Add(Me.LabelABV1)
        Me.PanelAB1.Controls.Add(Me.LabelABT1)
        Me.PanelAB1.Controls.Add(Me.CheckBoxAB2)
        Me.PanelAB1.Controls.Add(Me.CheckBoxABV1)
        Me.PanelAB1.Controls.Add(Me.CheckBoxAB1)
        Me.PanelAB1.Controls.Add(Me.CheckBoxABT1)
        Me.PanelAB1.Controls.Add(Me.LabelABV2)
        Me.PanelAB1.Controls.Add(Me.ComboBoxAB11)
        Me.PanelAB1.Controls.Add(Me.LabelABV3)
        Me.PanelAB1.Controls.Add(Me.LabelABV4)
        Me.PanelAB1.Controls.Add(Me.TextBoxAB13)
        Me.PanelAB1.Controls.Add(Me.LabelABT4)
        Me.PanelAB1.Controls.Add(Me.ComboBoxAB12)
        Me.PanelAB1.Controls.Add(Me.LabelABT3)
        Me.PanelAB1.Controls.Add(Me.LabelABT8)
        Me.PanelAB1.Controls.Add(Me.TextBoxAB11)
        Me.PanelAB1.Location = New System.Drawing.Point(0, 382)
        Me.PanelAB1.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelAB1.Name = "PanelAB1"
        Me.PanelAB1.Size = New System.Drawing.Size(610, 225)
        Me.PanelAB1.TabIndex = 21
        '
        'CheckBoxABT3
        '
        Me.CheckBoxABT3.AutoSize = True
        Me.CheckBoxABT3.Enabled = False
        Me.CheckBoxABT3.Location = New System.Drawing.Point(27, 200)
        Me.CheckBoxABT3.Name = "CheckBoxABT3"
        Me.CheckBoxABT3.Size = New System.Drawing.Size(132, 21)
        Me.CheckBoxABT3.TabIndex = 63
        Me.CheckBoxABT3.Text = "GL COWT 2012"
        Me.CheckBoxABT3.UseVisualStyleBackColor = True
        '
        'LabelABT7
        '
        Me.LabelABT7.AutoSize = True
        Me.LabelABT7.Location = New System.Drawing.Point(16, 176)
        Me.LabelABT7.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABT7.Name = "LabelABT7"
        Me.LabelABT7.Size = New System.Drawing.Size(132, 17)
        Me.LabelABT7.TabIndex = 62
        Me.LabelABT7.Text = "Spitzenwiderstand:"
        '
        'LabelABT5
        '
        Me.LabelABT5.AutoSize = True
        Me.LabelABT5.Location = New System.Drawing.Point(21, 96)
        Me.LabelABT5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABT5.Name = "LabelABT5"
        Me.LabelABT5.Size = New System.Drawing.Size(72, 17)
        Me.LabelABT5.TabIndex = 61
        Me.LabelABT5.Text = "Rauigkeit:"
        '
        'LabelABT9
        '
        Me.LabelABT9.AutoSize = True
        Me.LabelABT9.Location = New System.Drawing.Point(151, 99)
        Me.LabelABT9.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABT9.Name = "LabelABT9"
        Me.LabelABT9.Size = New System.Drawing.Size(42, 17)
        Me.LabelABT9.TabIndex = 60
        Me.LabelABT9.Text = "[mm]"
        '
        'TextBoxAB12
        '
        Me.TextBoxAB12.Location = New System.Drawing.Point(97, 93)
        Me.TextBoxAB12.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAB12.Name = "TextBoxAB12"
        Me.TextBoxAB12.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAB12.TabIndex = 59
        Me.TextBoxAB12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelABT6
        '
        Me.LabelABT6.AutoSize = True
        Me.LabelABT6.Location = New System.Drawing.Point(16, 124)
        Me.LabelABT6.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABT6.Name = "LabelABT6"
        Me.LabelABT6.Size = New System.Drawing.Size(144, 17)
        Me.LabelABT6.TabIndex = 58
        Me.LabelABT6.Text = "Grenzmantelreibung:"
        '
        'CheckBoxABT2
        '
        Me.CheckBoxABT2.AutoSize = True
        Me.CheckBoxABT2.Location = New System.Drawing.Point(119, 148)
        Me.CheckBoxABT2.Name = "CheckBoxABT2"
        Me.CheckBoxABT2.Size = New System.Drawing.Size(66, 21)
        Me.CheckBoxABT2.TabIndex = 57
        Me.CheckBoxABT2.Text = "In/Out"
        Me.CheckBoxABT2.UseVisualStyleBackColor = True
        '
        'LabelAB1
        '
        Me.LabelAB1.AutoSize = True
        Me.LabelAB1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAB1.Location = New System.Drawing.Point(477, 5)
        Me.LabelAB1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAB1.Name = "LabelAB1"
        Me.LabelAB1.Size = New System.Drawing.Size(99, 17)
        Me.LabelAB1.TabIndex = 52
        Me.LabelAB1.Text = "Einstellungen:"
        '
        'LabelABV1
        '
        Me.LabelABV1.AutoSize = True
        Me.LabelABV1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelABV1.Location = New System.Drawing.Point(235, 5)
        Me.LabelABV1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABV1.Name = "LabelABV1"
        Me.LabelABV1.Size = New System.Drawing.Size(145, 17)
        Me.LabelABV1.TabIndex = 49
        Me.LabelABV1.Text = "Axiale Verschiebung:"
        '
        'LabelABT1
        '
        Me.LabelABT1.AutoSize = True
        Me.LabelABT1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelABT1.Location = New System.Drawing.Point(9, 5)
        Me.LabelABT1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABT1.Name = "LabelABT1"
        Me.LabelABT1.Size = New System.Drawing.Size(168, 17)
        Me.LabelABT1.TabIndex = 48
        Me.LabelABT1.Text = "Axiale Pfahltragfähigkeit:"
        '
        'CheckBoxAB2
        '
        Me.CheckBoxAB2.AutoSize = True
        Me.CheckBoxAB2.Location = New System.Drawing.Point(480, 65)
        Me.CheckBoxAB2.Name = "CheckBoxAB2"
        Me.CheckBoxAB2.Size = New System.Drawing.Size(119, 21)
        Me.CheckBoxAB2.TabIndex = 47
        Me.CheckBoxAB2.Text = "Bodengewicht"
        Me.CheckBoxAB2.UseVisualStyleBackColor = True
        '
        'CheckBoxABV1
        '
        Me.CheckBoxABV1.AutoSize = True
        Me.CheckBoxABV1.Location = New System.Drawing.Point(232, 96)
        Me.CheckBoxABV1.Name = "CheckBoxABV1"
        Me.CheckBoxABV1.Size = New System.Drawing.Size(150, 21)
        Me.CheckBoxABV1.TabIndex = 46
        Me.CheckBoxABV1.Text = "Fi,t in Q-z - Kurven"
        Me.CheckBoxABV1.UseVisualStyleBackColor = True
        '
        'CheckBoxAB1
        '
        Me.CheckBoxAB1.AutoSize = True
        Me.CheckBoxAB1.Location = New System.Drawing.Point(480, 35)
        Me.CheckBoxAB1.Name = "CheckBoxAB1"
        Me.CheckBoxAB1.Size = New System.Drawing.Size(110, 21)
        Me.CheckBoxAB1.TabIndex = 45
        Me.CheckBoxAB1.Text = "Pfahlgewicht"
        Me.CheckBoxAB1.UseVisualStyleBackColor = True
        '
        'CheckBoxABT1
        '
        Me.CheckBoxABT1.AutoSize = True
        Me.CheckBoxABT1.Location = New System.Drawing.Point(27, 148)
        Me.CheckBoxABT1.Name = "CheckBoxABT1"
        Me.CheckBoxABT1.Size = New System.Drawing.Size(86, 21)
        Me.CheckBoxABT1.TabIndex = 36
        Me.CheckBoxABT1.Text = "Ten/Com"
        Me.CheckBoxABT1.UseVisualStyleBackColor = True
        '
        'LabelABV2
        '
        Me.LabelABV2.AutoSize = True
        Me.LabelABV2.Location = New System.Drawing.Point(228, 35)
        Me.LabelABV2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABV2.Name = "LabelABV2"
        Me.LabelABV2.Size = New System.Drawing.Size(108, 17)
        Me.LabelABV2.TabIndex = 44
        Me.LabelABV2.Text = "API (Verhalten):"
        '
        'ComboBoxAB11
        '
        Me.ComboBoxAB11.FormattingEnabled = True
        Me.ComboBoxAB11.Location = New System.Drawing.Point(343, 31)
        Me.ComboBoxAB11.Name = "ComboBoxAB11"
        Me.ComboBoxAB11.Size = New System.Drawing.Size(85, 25)
        Me.ComboBoxAB11.TabIndex = 43
        '
        'LabelABV3
        '
        Me.LabelABV3.AutoSize = True
        Me.LabelABV3.Location = New System.Drawing.Point(280, 65)
        Me.LabelABV3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABV3.Name = "LabelABV3"
        Me.LabelABV3.Size = New System.Drawing.Size(56, 17)
        Me.LabelABV3.TabIndex = 41
        Me.LabelABV3.Text = "API (t ):"
        '
        'LabelABV4
        '
        Me.LabelABV4.AutoSize = True
        Me.LabelABV4.Location = New System.Drawing.Point(397, 65)
        Me.LabelABV4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABV4.Name = "LabelABV4"
        Me.LabelABV4.Size = New System.Drawing.Size(21, 17)
        Me.LabelABV4.TabIndex = 40
        Me.LabelABV4.Text = "[-]"
        '
        'TextBoxAB13
        '
        Me.TextBoxAB13.Location = New System.Drawing.Point(343, 62)
        Me.TextBoxAB13.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAB13.Name = "TextBoxAB13"
        Me.TextBoxAB13.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAB13.TabIndex = 39
        Me.TextBoxAB13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelABT4
        '
        Me.LabelABT4.AutoSize = True
        Me.LabelABT4.Location = New System.Drawing.Point(14, 65)
        Me.LabelABT4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABT4.Name = "LabelABT4"
        Me.LabelABT4.Size = New System.Drawing.Size(79, 17)
        Me.LabelABT4.TabIndex = 38
        Me.LabelABT4.Text = "ICP -Base:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ComboBoxAB12
        '
        Me.ComboBoxAB12.FormattingEnabled = True
        Me.ComboBoxAB12.Location = New System.Drawing.Point(97, 62)
        Me.ComboBoxAB12.Name = "ComboBoxAB12"
        Me.ComboBoxAB12.Size = New System.Drawing.Size(85, 25)
        Me.ComboBoxAB12.TabIndex = 37
        '
        'LabelABT3
        '
        Me.LabelABT3.AutoSize = True
        Me.LabelABT3.Location = New System.Drawing.Point(18, 35)
        Me.LabelABT3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABT3.Name = "LabelABT3"
        Me.LabelABT3.Size = New System.Drawing.Size(75, 17)
        Me.LabelABT3.TabIndex = 31
        Me.LabelABT3.Text = "DiamCPT:"
        '
        'LabelABT8
        '
        Me.LabelABT8.AutoSize = True
        Me.LabelABT8.Location = New System.Drawing.Point(151, 34)
        Me.LabelABT8.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelABT8.Name = "LabelABT8"
        Me.LabelABT8.Size = New System.Drawing.Size(29, 17)
        Me.LabelABT8.TabIndex = 29
        Me.LabelABT8.Text = "[m]"
        '
        'TextBoxAB11
        '
        Me.TextBoxAB11.Location = New System.Drawing.Point(97, 31)
        Me.TextBoxAB11.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAB11.Name = "TextBoxAB11"
        Me.TextBoxAB11.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAB11.TabIndex = 27
        Me.TextBoxAB11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelAB3
        '
        Me.PanelAB3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAB3.Controls.Add(Me.LabelAS3)
        Me.PanelAB3.Controls.Add(Me.LabelAS2)
        Me.PanelAB3.Controls.Add(Me.TextBoxAB22)
        Me.PanelAB3.Controls.Add(Me.TextBoxAB21)
        Me.PanelAB3.Controls.Add(Me.CheckBoxAS2)
        Me.PanelAB3.Controls.Add(Me.CheckBoxAS1)
        Me.PanelAB3.Controls.Add(Me.LabelAS1)
        Me.PanelAB3.Enabled = False
        Me.PanelAB3.Location = New System.Drawing.Point(614, 382)
        Me.PanelAB3.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelAB3.Name = "PanelAB3"
        Me.PanelAB3.Size = New System.Drawing.Size(561, 97)
        Me.PanelAB3.TabIndex = 19
        '
        'LabelAS3
        '
        Me.LabelAS3.AutoSize = True
        Me.LabelAS3.Location = New System.Drawing.Point(334, 62)
        Me.LabelAS3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAS3.Name = "LabelAS3"
        Me.LabelAS3.Size = New System.Drawing.Size(29, 17)
        Me.LabelAS3.TabIndex = 25
        Me.LabelAS3.Text = "[m]"
        '
        'LabelAS2
        '
        Me.LabelAS2.AutoSize = True
        Me.LabelAS2.Location = New System.Drawing.Point(162, 62)
        Me.LabelAS2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAS2.Name = "LabelAS2"
        Me.LabelAS2.Size = New System.Drawing.Size(29, 17)
        Me.LabelAS2.TabIndex = 24
        Me.LabelAS2.Text = "[m]"
        '
        'TextBoxAB22
        '
        Me.TextBoxAB22.Location = New System.Drawing.Point(281, 59)
        Me.TextBoxAB22.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAB22.Name = "TextBoxAB22"
        Me.TextBoxAB22.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAB22.TabIndex = 23
        Me.TextBoxAB22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxAB21
        '
        Me.TextBoxAB21.Location = New System.Drawing.Point(112, 58)
        Me.TextBoxAB21.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAB21.Name = "TextBoxAB21"
        Me.TextBoxAB21.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAB21.TabIndex = 22
        Me.TextBoxAB21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBoxAS2
        '
        Me.CheckBoxAS2.AutoSize = True
        Me.CheckBoxAS2.Location = New System.Drawing.Point(288, 32)
        Me.CheckBoxAS2.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAS2.Name = "CheckBoxAS2"
        Me.CheckBoxAS2.Size = New System.Drawing.Size(240, 21)
        Me.CheckBoxAS2.TabIndex = 3
        Me.CheckBoxAS2.Text = "Spitzendruckabminderung-Unten"
        Me.CheckBoxAS2.UseVisualStyleBackColor = True
        '
        'CheckBoxAS1
        '
        Me.CheckBoxAS1.AutoSize = True
        Me.CheckBoxAS1.Location = New System.Drawing.Point(36, 32)
        Me.CheckBoxAS1.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAS1.Name = "CheckBoxAS1"
        Me.CheckBoxAS1.Size = New System.Drawing.Size(238, 21)
        Me.CheckBoxAS1.TabIndex = 2
        Me.CheckBoxAS1.Text = "Spitzendruckabminderung-Oben"
        Me.CheckBoxAS1.UseVisualStyleBackColor = True
        '
        'LabelAS1
        '
        Me.LabelAS1.AutoSize = True
        Me.LabelAS1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAS1.Location = New System.Drawing.Point(5, 5)
        Me.LabelAS1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAS1.Name = "LabelAS1"
        Me.LabelAS1.Size = New System.Drawing.Size(254, 17)
        Me.LabelAS1.TabIndex = 1
        Me.LabelAS1.Text = "Spitzenwiderstand (GL COWT 2012) :"
        '
        'PanelAB2
        '
        Me.PanelAB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAB2.Controls.Add(Me.RadioButtonAK2)
        Me.PanelAB2.Controls.Add(Me.LabelAK6)
        Me.PanelAB2.Controls.Add(Me.TextBoxAB42)
        Me.PanelAB2.Controls.Add(Me.LabelAK7)
        Me.PanelAB2.Controls.Add(Me.RadioButtonAK1)
        Me.PanelAB2.Controls.Add(Me.LabelAK3)
        Me.PanelAB2.Controls.Add(Me.LabelAK2)
        Me.PanelAB2.Controls.Add(Me.LabelAK5)
        Me.PanelAB2.Controls.Add(Me.LabelAK4)
        Me.PanelAB2.Controls.Add(Me.TextBoxAB43)
        Me.PanelAB2.Controls.Add(Me.TextBoxAB41)
        Me.PanelAB2.Controls.Add(Me.LabelAK1)
        Me.PanelAB2.Location = New System.Drawing.Point(0, 613)
        Me.PanelAB2.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelAB2.Name = "PanelAB2"
        Me.PanelAB2.Size = New System.Drawing.Size(610, 113)
        Me.PanelAB2.TabIndex = 20
        '
        'RadioButtonAK2
        '
        Me.RadioButtonAK2.AutoSize = True
        Me.RadioButtonAK2.Location = New System.Drawing.Point(424, 69)
        Me.RadioButtonAK2.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButtonAK2.Name = "RadioButtonAK2"
        Me.RadioButtonAK2.Size = New System.Drawing.Size(150, 21)
        Me.RadioButtonAK2.TabIndex = 36
        Me.RadioButtonAK2.TabStop = True
        Me.RadioButtonAK2.Text = "lokalem Kolkniveau"
        Me.RadioButtonAK2.UseVisualStyleBackColor = True
        '
        'LabelAK6
        '
        Me.LabelAK6.AutoSize = True
        Me.LabelAK6.Location = New System.Drawing.Point(221, 42)
        Me.LabelAK6.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAK6.Name = "LabelAK6"
        Me.LabelAK6.Size = New System.Drawing.Size(79, 17)
        Me.LabelAK6.TabIndex = 34
        Me.LabelAK6.Text = "Grenztiefe:"
        '
        'TextBoxAB42
        '
        Me.TextBoxAB42.Location = New System.Drawing.Point(307, 39)
        Me.TextBoxAB42.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAB42.Name = "TextBoxAB42"
        Me.TextBoxAB42.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAB42.TabIndex = 32
        Me.TextBoxAB42.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelAK7
        '
        Me.LabelAK7.AutoSize = True
        Me.LabelAK7.Location = New System.Drawing.Point(359, 42)
        Me.LabelAK7.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAK7.Name = "LabelAK7"
        Me.LabelAK7.Size = New System.Drawing.Size(53, 17)
        Me.LabelAK7.TabIndex = 33
        Me.LabelAK7.Text = "[m]  ab"
        '
        'RadioButtonAK1
        '
        Me.RadioButtonAK1.AutoSize = True
        Me.RadioButtonAK1.Location = New System.Drawing.Point(424, 39)
        Me.RadioButtonAK1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButtonAK1.Name = "RadioButtonAK1"
        Me.RadioButtonAK1.Size = New System.Drawing.Size(159, 21)
        Me.RadioButtonAK1.TabIndex = 35
        Me.RadioButtonAK1.TabStop = True
        Me.RadioButtonAK1.Text = "globalem Kolkniveau"
        Me.RadioButtonAK1.UseVisualStyleBackColor = False
        '
        'LabelAK3
        '
        Me.LabelAK3.AutoSize = True
        Me.LabelAK3.Location = New System.Drawing.Point(40, 75)
        Me.LabelAK3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAK3.Name = "LabelAK3"
        Me.LabelAK3.Size = New System.Drawing.Size(91, 17)
        Me.LabelAK3.TabIndex = 31
        Me.LabelAK3.Text = "Lokaler Kolk:"
        '
        'LabelAK2
        '
        Me.LabelAK2.AutoSize = True
        Me.LabelAK2.Location = New System.Drawing.Point(33, 43)
        Me.LabelAK2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAK2.Name = "LabelAK2"
        Me.LabelAK2.Size = New System.Drawing.Size(98, 17)
        Me.LabelAK2.TabIndex = 30
        Me.LabelAK2.Text = "Globaler Kolk:"
        '
        'LabelAK5
        '
        Me.LabelAK5.AutoSize = True
        Me.LabelAK5.Location = New System.Drawing.Point(188, 75)
        Me.LabelAK5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAK5.Name = "LabelAK5"
        Me.LabelAK5.Size = New System.Drawing.Size(29, 17)
        Me.LabelAK5.TabIndex = 29
        Me.LabelAK5.Text = "[m]"
        '
        'LabelAK4
        '
        Me.LabelAK4.AutoSize = True
        Me.LabelAK4.Location = New System.Drawing.Point(188, 42)
        Me.LabelAK4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAK4.Name = "LabelAK4"
        Me.LabelAK4.Size = New System.Drawing.Size(29, 17)
        Me.LabelAK4.TabIndex = 28
        Me.LabelAK4.Text = "[m]"
        '
        'TextBoxAB43
        '
        Me.TextBoxAB43.Location = New System.Drawing.Point(134, 71)
        Me.TextBoxAB43.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAB43.Name = "TextBoxAB43"
        Me.TextBoxAB43.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAB43.TabIndex = 27
        Me.TextBoxAB43.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxAB41
        '
        Me.TextBoxAB41.Location = New System.Drawing.Point(134, 39)
        Me.TextBoxAB41.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAB41.Name = "TextBoxAB41"
        Me.TextBoxAB41.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAB41.TabIndex = 26
        Me.TextBoxAB41.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelAK1
        '
        Me.LabelAK1.AutoSize = True
        Me.LabelAK1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAK1.Location = New System.Drawing.Point(5, 5)
        Me.LabelAK1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAK1.Name = "LabelAK1"
        Me.LabelAK1.Size = New System.Drawing.Size(125, 17)
        Me.LabelAK1.TabIndex = 1
        Me.LabelAK1.Text = "Kolk (API RP 2A):"
        '
        'PanelAB4
        '
        Me.PanelAB4.AutoScroll = True
        Me.PanelAB4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAB4.Location = New System.Drawing.Point(614, 485)
    End Sub

End Class
