Partial Class ProjektMaske
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim Chart1_ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Chart1_Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        '
        'PanelAB4
        '
        Me.PanelAB4.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelAB4.Name = "PanelAB4"
        Me.PanelAB4.Size = New System.Drawing.Size(561, 242)
        Me.PanelAB4.TabIndex = 17
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView3.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(1176, 377)
        Me.DataGridView3.TabIndex = 0
        '
        'TabPageINPUT1
        '
        Me.TabPageINPUT1.AllowDrop = True
        Me.TabPageINPUT1.Controls.Add(Me.PanelP1)
        Me.TabPageINPUT1.Controls.Add(Me.PanelP2)
        Me.TabPageINPUT1.Controls.Add(Me.PanelP3)
        Me.TabPageINPUT1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageINPUT1.Name = "TabPageINPUT1"
        Me.TabPageINPUT1.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageINPUT1.TabIndex = 2
        Me.TabPageINPUT1.Text = "Projekt"
        Me.TabPageINPUT1.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(4, 827)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(200, 27)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 53
        '
        'TabControlProjekt
        '
        Me.TabControlProjekt.Controls.Add(Me.TabPageINPUT1)
        Me.TabControlProjekt.Controls.Add(Me.TabPageINPUT2)
        Me.TabControlProjekt.Controls.Add(Me.TabPageINPUT3)
        Me.TabControlProjekt.Controls.Add(Me.TabPageINPUT4)
        Me.TabControlProjekt.Controls.Add(Me.TabPageINPUT5)
        Me.TabControlProjekt.Controls.Add(Me.TabPageINPUT6)
        Me.TabControlProjekt.Controls.Add(Me.TabPageINPUT7)
        Me.TabControlProjekt.Controls.Add(Me.TabPageAXIOUTPUT1)
        Me.TabControlProjekt.Controls.Add(Me.TabPageAXIOUTPUT2)
        Me.TabControlProjekt.Controls.Add(Me.TabPageAXIOUTPUT3)
        Me.TabControlProjekt.Controls.Add(Me.TabPageAXIOUTPUT4)
        Me.TabControlProjekt.Controls.Add(Me.TabPageAXIOUTPUT5)
        Me.TabControlProjekt.Controls.Add(Me.TabPageLATOUTPUT1)
        Me.TabControlProjekt.Controls.Add(Me.TabPageLATOUTPUT2)
        Me.TabControlProjekt.Controls.Add(Me.TabPageLATOUTPUT3)
        Me.TabControlProjekt.Controls.Add(Me.TabPageLATOUTPUT4)
        Me.TabControlProjekt.Controls.Add(Me.TabPageLATOUTPUT5)
        Me.TabControlProjekt.Controls.Add(Me.TabPageLATOUTPUT6)
        Me.TabControlProjekt.Controls.Add(Me.TabPageLATOUTPUT7)
        Me.TabControlProjekt.Controls.Add(Me.TabPageOUTPUT1)
        Me.TabControlProjekt.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlProjekt.Location = New System.Drawing.Point(0, 65)
        Me.TabControlProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlProjekt.Name = "TabControlProjekt"
        Me.TabControlProjekt.SelectedIndex = 0
        Me.TabControlProjekt.Size = New System.Drawing.Size(1184, 759)
        Me.TabControlProjekt.TabIndex = 1
        '
        'TabPageINPUT5
        '
        Me.TabPageINPUT5.Controls.Add(Me.PanelG3)
        Me.TabPageINPUT5.Controls.Add(Me.PanelG2)
        Me.TabPageINPUT5.Controls.Add(Me.PanelG4)
        Me.TabPageINPUT5.Controls.Add(Me.PanelG1)
        Me.TabPageINPUT5.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT5.Name = "TabPageINPUT5"
        Me.TabPageINPUT5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageINPUT5.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageINPUT5.TabIndex = 14
        Me.TabPageINPUT5.Text = "Lastfälle (USL-DIN 1054)"
        Me.TabPageINPUT5.UseVisualStyleBackColor = True
        '
        'PanelG3
        '
        Me.PanelG3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelG3.Controls.Add(Me.LabelLT8)
        Me.PanelG3.Controls.Add(Me.LabelLT7)
        Me.PanelG3.Controls.Add(Me.LabelLT6)
        Me.PanelG3.Controls.Add(Me.LabelLT5)
        Me.PanelG3.Controls.Add(Me.TextBoxLT12)
        Me.PanelG3.Controls.Add(Me.LabelLT3)
        Me.PanelG3.Controls.Add(Me.TextBoxLT13)
        Me.PanelG3.Controls.Add(Me.TextBoxLT11)
        Me.PanelG3.Controls.Add(Me.LabelLT4)
        Me.PanelG3.Controls.Add(Me.LabelLT2)
        Me.PanelG3.Controls.Add(Me.LabelLT1)
        Me.PanelG3.Location = New System.Drawing.Point(550, 242)
        Me.PanelG3.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelG3.Name = "PanelG3"
        Me.PanelG3.Size = New System.Drawing.Size(626, 253)
        Me.PanelG3.TabIndex = 59
        '
        'LabelLT8
        '
        Me.LabelLT8.AutoSize = True
        Me.LabelLT8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLT8.Location = New System.Drawing.Point(461, 5)
        Me.LabelLT8.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLT8.Name = "LabelLT8"
        Me.LabelLT8.Size = New System.Drawing.Size(152, 17)
        Me.LabelLT8.TabIndex = 49
        Me.LabelLT8.Text = "Standardwerten: BS-P"
        '
        'LabelLT7
        '
        Me.LabelLT7.AutoSize = True
        Me.LabelLT7.Location = New System.Drawing.Point(352, 135)
        Me.LabelLT7.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLT7.Name = "LabelLT7"
        Me.LabelLT7.Size = New System.Drawing.Size(21, 17)
        Me.LabelLT7.TabIndex = 47
        Me.LabelLT7.Text = "[-]"
        '
        'LabelLT6
        '
        Me.LabelLT6.AutoSize = True
        Me.LabelLT6.Location = New System.Drawing.Point(352, 105)
        Me.LabelLT6.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLT6.Name = "LabelLT6"
        Me.LabelLT6.Size = New System.Drawing.Size(21, 17)
        Me.LabelLT6.TabIndex = 45
        Me.LabelLT6.Text = "[-]"
        '
        'LabelLT5
        '
        Me.LabelLT5.AutoSize = True
        Me.LabelLT5.Location = New System.Drawing.Point(353, 41)
        Me.LabelLT5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLT5.Name = "LabelLT5"
        Me.LabelLT5.Size = New System.Drawing.Size(21, 17)
        Me.LabelLT5.TabIndex = 42
        Me.LabelLT5.Text = "[-]"
        '
        'TextBoxLT12
        '
        Me.TextBoxLT12.Location = New System.Drawing.Point(299, 105)
        Me.TextBoxLT12.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLT12.Name = "TextBoxLT12"
        Me.TextBoxLT12.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxLT12.TabIndex = 41
        Me.TextBoxLT12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelLT3
        '
        Me.LabelLT3.AutoSize = True
        Me.LabelLT3.Location = New System.Drawing.Point(121, 105)
        Me.LabelLT3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLT3.Name = "LabelLT3"
        Me.LabelLT3.Size = New System.Drawing.Size(176, 17)
        Me.LabelLT3.TabIndex = 40
        Me.LabelLT3.Text = "Ständige Einwirkung (γG):"
        '
        'TextBoxLT13
        '
        Me.TextBoxLT13.Location = New System.Drawing.Point(299, 133)
        Me.TextBoxLT13.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLT13.Name = "TextBoxLT13"
        Me.TextBoxLT13.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxLT13.TabIndex = 24
        Me.TextBoxLT13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxLT11
        '
        Me.TextBoxLT11.Location = New System.Drawing.Point(299, 40)
        Me.TextBoxLT11.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLT11.Name = "TextBoxLT11"
        Me.TextBoxLT11.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxLT11.TabIndex = 36
        Me.TextBoxLT11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelLT4
        '
        Me.LabelLT4.AutoSize = True
        Me.LabelLT4.Location = New System.Drawing.Point(14, 135)
        Me.LabelLT4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLT4.Name = "LabelLT4"
        Me.LabelLT4.Size = New System.Drawing.Size(284, 17)
        Me.LabelLT4.TabIndex = 35
        Me.LabelLT4.Text = "Ungünstige veränderliche Einwirkung (γQ):"
        '
        'LabelLT2
        '
        Me.LabelLT2.AutoSize = True
        Me.LabelLT2.Location = New System.Drawing.Point(159, 40)
        Me.LabelLT2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLT2.Name = "LabelLT2"
        Me.LabelLT2.Size = New System.Drawing.Size(138, 17)
        Me.LabelLT2.TabIndex = 31
        Me.LabelLT2.Text = "Erdwiderstand (γR):"
        '
        'LabelLT1
        '
        Me.LabelLT1.AutoSize = True
        Me.LabelLT1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLT1.Location = New System.Drawing.Point(5, 5)
        Me.LabelLT1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelLT1.Name = "LabelLT1"
        Me.LabelLT1.Size = New System.Drawing.Size(219, 17)
        Me.LabelLT1.TabIndex = 0
        Me.LabelLT1.Text = "Teilsicherheitsbeiwerte (GEO-2):"
        '
        'PanelG2
        '
        Me.PanelG2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelG2.Controls.Add(Me.CheckBoxAT01)
        Me.PanelG2.Controls.Add(Me.LabelAT12)
        Me.PanelG2.Controls.Add(Me.LabelAT11)
        Me.PanelG2.Controls.Add(Me.LabelAT10)
        Me.PanelG2.Controls.Add(Me.LabelAT9)
        Me.PanelG2.Controls.Add(Me.LabelAT8)
        Me.PanelG2.Controls.Add(Me.LabelAT7)
        Me.PanelG2.Controls.Add(Me.TextBoxAT13)
        Me.PanelG2.Controls.Add(Me.LabelAT4)
        Me.PanelG2.Controls.Add(Me.TextBoxAT15)
        Me.PanelG2.Controls.Add(Me.TextBoxAT14)
        Me.PanelG2.Controls.Add(Me.TextBoxAT12)
        Me.PanelG2.Controls.Add(Me.TextBoxAT11)
        Me.PanelG2.Controls.Add(Me.LabelAT6)
        Me.PanelG2.Controls.Add(Me.LabelAT5)
        Me.PanelG2.Controls.Add(Me.LabelAT3)
        Me.PanelG2.Controls.Add(Me.LabelAT2)
        Me.PanelG2.Controls.Add(Me.LabelAT1)
        Me.PanelG2.Location = New System.Drawing.Point(0, 242)
        Me.PanelG2.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelG2.Name = "PanelG2"
        Me.PanelG2.Size = New System.Drawing.Size(545, 253)
        Me.PanelG2.TabIndex = 58
        '
        'CheckBoxAT01
        '
        Me.CheckBoxAT01.AutoSize = True
        Me.CheckBoxAT01.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAT01.Location = New System.Drawing.Point(94, 200)
        Me.CheckBoxAT01.Name = "CheckBoxAT01"
        Me.CheckBoxAT01.Size = New System.Drawing.Size(220, 21)
        Me.CheckBoxAT01.TabIndex = 55
        Me.CheckBoxAT01.Text = "Bodengewicht (Einwirkung):   "
        Me.CheckBoxAT01.UseVisualStyleBackColor = True
        '
        'LabelAT12
        '
        Me.LabelAT12.AutoSize = True
        Me.LabelAT12.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAT12.Location = New System.Drawing.Point(382, 5)
        Me.LabelAT12.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT12.Name = "LabelAT12"
        Me.LabelAT12.Size = New System.Drawing.Size(152, 17)
        Me.LabelAT12.TabIndex = 48
        Me.LabelAT12.Text = "Standardwerten: BS-P"
        '
        'LabelAT11
        '
        Me.LabelAT11.AutoSize = True
        Me.LabelAT11.Location = New System.Drawing.Point(359, 165)
        Me.LabelAT11.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT11.Name = "LabelAT11"
        Me.LabelAT11.Size = New System.Drawing.Size(21, 17)
        Me.LabelAT11.TabIndex = 47
        Me.LabelAT11.Text = "[-]"
        '
        'LabelAT10
        '
        Me.LabelAT10.AutoSize = True
        Me.LabelAT10.Location = New System.Drawing.Point(359, 135)
        Me.LabelAT10.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT10.Name = "LabelAT10"
        Me.LabelAT10.Size = New System.Drawing.Size(21, 17)
        Me.LabelAT10.TabIndex = 46
        Me.LabelAT10.Text = "[-]"
        '
        'LabelAT9
        '
        Me.LabelAT9.AutoSize = True
        Me.LabelAT9.Location = New System.Drawing.Point(359, 105)
        Me.LabelAT9.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT9.Name = "LabelAT9"
        Me.LabelAT9.Size = New System.Drawing.Size(21, 17)
        Me.LabelAT9.TabIndex = 45
        Me.LabelAT9.Text = "[-]"
        '
        'LabelAT8
        '
        Me.LabelAT8.AutoSize = True
        Me.LabelAT8.Location = New System.Drawing.Point(358, 70)
        Me.LabelAT8.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT8.Name = "LabelAT8"
        Me.LabelAT8.Size = New System.Drawing.Size(21, 17)
        Me.LabelAT8.TabIndex = 43
        Me.LabelAT8.Text = "[-]"
        '
        'LabelAT7
        '
        Me.LabelAT7.AutoSize = True
        Me.LabelAT7.Location = New System.Drawing.Point(358, 40)
        Me.LabelAT7.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT7.Name = "LabelAT7"
        Me.LabelAT7.Size = New System.Drawing.Size(21, 17)
        Me.LabelAT7.TabIndex = 42
        Me.LabelAT7.Text = "[-]"
        '
        'TextBoxAT13
        '
        Me.TextBoxAT13.Location = New System.Drawing.Point(305, 105)
        Me.TextBoxAT13.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAT13.Name = "TextBoxAT13"
        Me.TextBoxAT13.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAT13.TabIndex = 41
        Me.TextBoxAT13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelAT4
        '
        Me.LabelAT4.AutoSize = True
        Me.LabelAT4.Location = New System.Drawing.Point(115, 105)
        Me.LabelAT4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT4.Name = "LabelAT4"
        Me.LabelAT4.Size = New System.Drawing.Size(176, 17)
        Me.LabelAT4.TabIndex = 40
        Me.LabelAT4.Text = "Ständige Einwirkung (γG):"
        '
        'TextBoxAT15
        '
        Me.TextBoxAT15.Location = New System.Drawing.Point(305, 161)
        Me.TextBoxAT15.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAT15.Name = "TextBoxAT15"
        Me.TextBoxAT15.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAT15.TabIndex = 24
        Me.TextBoxAT15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxAT14
        '
        Me.TextBoxAT14.Location = New System.Drawing.Point(305, 133)
        Me.TextBoxAT14.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAT14.Name = "TextBoxAT14"
        Me.TextBoxAT14.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAT14.TabIndex = 39
        Me.TextBoxAT14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxAT12
        '
        Me.TextBoxAT12.Location = New System.Drawing.Point(305, 68)
        Me.TextBoxAT12.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAT12.Name = "TextBoxAT12"
        Me.TextBoxAT12.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAT12.TabIndex = 37
        Me.TextBoxAT12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxAT11
        '
        Me.TextBoxAT11.Location = New System.Drawing.Point(305, 40)
        Me.TextBoxAT11.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxAT11.Name = "TextBoxAT11"
        Me.TextBoxAT11.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxAT11.TabIndex = 36
        Me.TextBoxAT11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelAT6
        '
        Me.LabelAT6.AutoSize = True
        Me.LabelAT6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAT6.Location = New System.Drawing.Point(8, 165)
        Me.LabelAT6.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT6.Name = "LabelAT6"
        Me.LabelAT6.Size = New System.Drawing.Size(284, 17)
        Me.LabelAT6.TabIndex = 35
        Me.LabelAT6.Text = "Ungünstige veränderliche Einwirkung (γQ):"
        '
        'LabelAT5
        '
        Me.LabelAT5.AutoSize = True
        Me.LabelAT5.Location = New System.Drawing.Point(37, 135)
        Me.LabelAT5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT5.Name = "LabelAT5"
        Me.LabelAT5.Size = New System.Drawing.Size(255, 17)
        Me.LabelAT5.TabIndex = 34
        Me.LabelAT5.Text = "Günstige ständige Einwirkung (γG,inf):"
        '
        'LabelAT3
        '
        Me.LabelAT3.AutoSize = True
        Me.LabelAT3.Location = New System.Drawing.Point(120, 70)
        Me.LabelAT3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT3.Name = "LabelAT3"
        Me.LabelAT3.Size = New System.Drawing.Size(171, 17)
        Me.LabelAT3.TabIndex = 32
        Me.LabelAT3.Text = "Zugpfahlwiderstand(γs,t):" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabelAT2
        '
        Me.LabelAT2.AutoSize = True
        Me.LabelAT2.Location = New System.Drawing.Point(113, 40)
        Me.LabelAT2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT2.Name = "LabelAT2"
        Me.LabelAT2.Size = New System.Drawing.Size(178, 17)
        Me.LabelAT2.TabIndex = 31
        Me.LabelAT2.Text = "Druckpfahlwiderstand (γt):"
        '
        'LabelAT1
        '
        Me.LabelAT1.AutoSize = True
        Me.LabelAT1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAT1.Location = New System.Drawing.Point(5, 5)
        Me.LabelAT1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelAT1.Name = "LabelAT1"
        Me.LabelAT1.Size = New System.Drawing.Size(219, 17)
        Me.LabelAT1.TabIndex = 0
        Me.LabelAT1.Text = "Teilsicherheitsbeiwerte (GEO-2):"
        '
        'PanelG4
        '
        Me.PanelG4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelG4.Location = New System.Drawing.Point(0, 500)
        Me.PanelG4.Name = "PanelG4"
        Me.PanelG4.Size = New System.Drawing.Size(1176, 225)
        Me.PanelG4.TabIndex = 57
        '
        'PanelG1
        '
        Me.PanelG1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelG1.Controls.Add(Me.DataGridView8)
        Me.PanelG1.Controls.Add(Me.DataGridView7)
        Me.PanelG1.Controls.Add(Me.PictureBoxG2)
        Me.PanelG1.Controls.Add(Me.PictureBoxG1)
        Me.PanelG1.Controls.Add(Me.LabelG2)
        Me.PanelG1.Controls.Add(Me.LabelG1)
        Me.PanelG1.Location = New System.Drawing.Point(0, 0)
        Me.PanelG1.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelG1.Name = "PanelG1"
        Me.PanelG1.Size = New System.Drawing.Size(1176, 237)
        Me.PanelG1.TabIndex = 56
        '
        'DataGridView8
        '
        Me.DataGridView8.AllowUserToAddRows = False
        Me.DataGridView8.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView8.Location = New System.Drawing.Point(550, 27)
        Me.DataGridView8.Name = "DataGridView8"
        Me.DataGridView8.Size = New System.Drawing.Size(350, 208)
        Me.DataGridView8.TabIndex = 55
        '
        'DataGridView7
        '
        Me.DataGridView7.AllowUserToAddRows = False
        Me.DataGridView7.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView7.Location = New System.Drawing.Point(0, 27)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.Size = New System.Drawing.Size(200, 208)
        Me.DataGridView7.TabIndex = 0
        '
        'PictureBoxG2
        '
        Me.PictureBoxG2.Image = Global.SytaTia.My.Resources.Resources.lateralVerschiebung1
        Me.PictureBoxG2.Location = New System.Drawing.Point(900, 0)
        Me.PictureBoxG2.Name = "PictureBoxG2"
        Me.PictureBoxG2.Size = New System.Drawing.Size(142, 235)
        Me.PictureBoxG2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxG2.TabIndex = 54
        Me.PictureBoxG2.TabStop = False
        '
        'PictureBoxG1
        '
        Me.PictureBoxG1.Image = Global.SytaTia.My.Resources.Resources.axialVerschiebung1
        Me.PictureBoxG1.Location = New System.Drawing.Point(285, 0)
        Me.PictureBoxG1.Name = "PictureBoxG1"
        Me.PictureBoxG1.Size = New System.Drawing.Size(125, 235)
        Me.PictureBoxG1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxG1.TabIndex = 53
        Me.PictureBoxG1.TabStop = False
        '
        'LabelG2
        '
        Me.LabelG2.AutoSize = True
        Me.LabelG2.Location = New System.Drawing.Point(550, 3)
        Me.LabelG2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelG2.Name = "LabelG2"
        Me.LabelG2.Size = New System.Drawing.Size(133, 17)
        Me.LabelG2.TabIndex = 50
        Me.LabelG2.Text = "Laterale Belastung:"
        '
        'LabelG1
        '
        Me.LabelG1.AutoSize = True
        Me.LabelG1.Location = New System.Drawing.Point(3, 3)
        Me.LabelG1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelG1.Name = "LabelG1"
        Me.LabelG1.Size = New System.Drawing.Size(119, 17)
        Me.LabelG1.TabIndex = 49
        Me.LabelG1.Text = "Axiale Belastung:"
        '
        'TabPageINPUT6
        '
        Me.TabPageINPUT6.Controls.Add(Me.PanelV2)
        Me.TabPageINPUT6.Controls.Add(Me.PanelV1)
        Me.TabPageINPUT6.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT6.Name = "TabPageINPUT6"
        Me.TabPageINPUT6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageINPUT6.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageINPUT6.TabIndex = 13
        Me.TabPageINPUT6.Text = "Verschiebung"
        Me.TabPageINPUT6.UseVisualStyleBackColor = True
        '
        'PanelV2
        '
        Me.PanelV2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelV2.Location = New System.Drawing.Point(0, 240)
        Me.PanelV2.Name = "PanelV2"
        Me.PanelV2.Size = New System.Drawing.Size(1176, 487)
        Me.PanelV2.TabIndex = 57
        '
        'PanelV1
        '
        Me.PanelV1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelV1.Controls.Add(Me.CheckBoxV2)
        Me.PanelV1.Controls.Add(Me.CheckBoxV1)
        Me.PanelV1.Controls.Add(Me.DataGridView10)
        Me.PanelV1.Controls.Add(Me.PictureBoxV1)
        Me.PanelV1.Controls.Add(Me.DataGridView9)
        Me.PanelV1.Controls.Add(Me.PictureBoxV2)
        Me.PanelV1.Controls.Add(Me.LabelV2)
        Me.PanelV1.Controls.Add(Me.LabelV1)
        Me.PanelV1.Location = New System.Drawing.Point(0, 0)
        Me.PanelV1.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelV1.Name = "PanelV1"
        Me.PanelV1.Size = New System.Drawing.Size(1176, 237)
        Me.PanelV1.TabIndex = 56
        '
        'CheckBoxV2
        '
        Me.CheckBoxV2.AutoSize = True
        Me.CheckBoxV2.Location = New System.Drawing.Point(1000, 120)
        Me.CheckBoxV2.Name = "CheckBoxV2"
        Me.CheckBoxV2.Size = New System.Drawing.Size(140, 38)
        Me.CheckBoxV2.TabIndex = 55
        Me.CheckBoxV2.Text = "Kopfeinspannung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Verdrehung)"
        Me.CheckBoxV2.UseVisualStyleBackColor = True
        Me.CheckBoxV2.Visible = False
        '
        'CheckBoxV1
        '
        Me.CheckBoxV1.AutoSize = True
        Me.CheckBoxV1.Location = New System.Drawing.Point(1000, 70)
        Me.CheckBoxV1.Name = "CheckBoxV1"
        Me.CheckBoxV1.Size = New System.Drawing.Size(175, 38)
        Me.CheckBoxV1.TabIndex = 54
        Me.CheckBoxV1.Text = "Laterale Verschiebung " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Pfahlspitzen)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CheckBoxV1.UseVisualStyleBackColor = True
        Me.CheckBoxV1.Visible = False
        '
        'DataGridView10
        '
        Me.DataGridView10.AllowUserToAddRows = False
        Me.DataGridView10.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView10.Location = New System.Drawing.Point(587, 27)
        Me.DataGridView10.Name = "DataGridView10"
        Me.DataGridView10.Size = New System.Drawing.Size(250, 208)
        Me.DataGridView10.TabIndex = 1
        '
        'PictureBoxV1
        '
        Me.PictureBoxV1.Image = Global.SytaTia.My.Resources.Resources.axialVerschiebung1
        Me.PictureBoxV1.Location = New System.Drawing.Point(285, 0)
        Me.PictureBoxV1.Name = "PictureBoxV1"
        Me.PictureBoxV1.Size = New System.Drawing.Size(125, 235)
        Me.PictureBoxV1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxV1.TabIndex = 53
        Me.PictureBoxV1.TabStop = False
        '
        'DataGridView9
        '
        Me.DataGridView9.AllowUserToAddRows = False
        Me.DataGridView9.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView9.Location = New System.Drawing.Point(0, 27)
        Me.DataGridView9.Name = "DataGridView9"
        Me.DataGridView9.Size = New System.Drawing.Size(150, 208)
        Me.DataGridView9.TabIndex = 0
        '
        'PictureBoxV2
        '
        Me.PictureBoxV2.Image = Global.SytaTia.My.Resources.Resources.lateralVerschiebung1
        Me.PictureBoxV2.Location = New System.Drawing.Point(878, 0)
        Me.PictureBoxV2.Name = "PictureBoxV2"
        Me.PictureBoxV2.Size = New System.Drawing.Size(142, 235)
        Me.PictureBoxV2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxV2.TabIndex = 52
        Me.PictureBoxV2.TabStop = False
        '
        'LabelV2
        '
        Me.LabelV2.AutoSize = True
        Me.LabelV2.Location = New System.Drawing.Point(590, 3)
        Me.LabelV2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelV2.Name = "LabelV2"
        Me.LabelV2.Size = New System.Drawing.Size(156, 17)
        Me.LabelV2.TabIndex = 50
        Me.LabelV2.Text = "Laterale Verschiebung:"
        '
        'LabelV1
        '
        Me.LabelV1.AutoSize = True
        Me.LabelV1.Location = New System.Drawing.Point(3, 3)
        Me.LabelV1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelV1.Name = "LabelV1"
        Me.LabelV1.Size = New System.Drawing.Size(142, 17)
        Me.LabelV1.TabIndex = 49
        Me.LabelV1.Text = "Axiale Verschiebung:"
        '
        'TabPageINPUT7
        '
        Me.TabPageINPUT7.Controls.Add(Me.TabControlZyklischeLast)
        Me.TabPageINPUT7.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT7.Name = "TabPageINPUT7"
        Me.TabPageINPUT7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageINPUT7.Size = New System.Drawing.Size(1176, 729)
        Me.TabPageINPUT7.TabIndex = 12
        Me.TabPageINPUT7.Text = "Zyklische Lastfälle"
        Me.TabPageINPUT7.UseVisualStyleBackColor = True
        '
        'TabControlZyklischeLast
        '
        Me.TabControlZyklischeLast.Controls.Add(Me.TabPageINPUT7_1)
        Me.TabControlZyklischeLast.Controls.Add(Me.TabPageINPUT7_2)
        Me.TabControlZyklischeLast.Controls.Add(Me.TabPageINPUT7_3)
        Me.TabControlZyklischeLast.Controls.Add(Me.TabPageINPUT7_4)
        Me.TabControlZyklischeLast.Location = New System.Drawing.Point(0, 0)
        Me.TabControlZyklischeLast.Name = "TabControlZyklischeLast"
        Me.TabControlZyklischeLast.SelectedIndex = 0
        Me.TabControlZyklischeLast.Size = New System.Drawing.Size(1180, 727)
        Me.TabControlZyklischeLast.TabIndex = 45
        '
        'TabPageINPUT7_1
        '
        Me.TabPageINPUT7_1.Controls.Add(Me.PanelZLD1)
        Me.TabPageINPUT7_1.Controls.Add(Me.PictureBoxZLD1)
        Me.TabPageINPUT7_1.Controls.Add(Me.TemplateZLD1)
        Me.TabPageINPUT7_1.Controls.Add(Me.DataGridViewZLD1)
        Me.TabPageINPUT7_1.Controls.Add(Me.LabelZAD0)
        Me.TabPageINPUT7_1.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT7_1.Name = "TabPageINPUT7_1"
        Me.TabPageINPUT7_1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageINPUT7_1.Size = New System.Drawing.Size(1172, 697)
        Me.TabPageINPUT7_1.TabIndex = 0
        Me.TabPageINPUT7_1.Text = "Zyklisch axiale Druckbelastung"
        Me.TabPageINPUT7_1.UseVisualStyleBackColor = True
        '
        'PanelZLD1
        '
        Me.PanelZLD1.AutoScroll = True
        Me.PanelZLD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelZLD1.Controls.Add(Me.CheckBoxZLA1)
        Me.PanelZLD1.Controls.Add(Me.LabelZAD5)
        Me.PanelZLD1.Controls.Add(Me.TextBoxZLD1)
        Me.PanelZLD1.Controls.Add(Me.LabelZAD4)
        Me.PanelZLD1.Controls.Add(Me.LabelZAD3)
        Me.PanelZLD1.Controls.Add(Me.RadioButtonZLA2)
        Me.PanelZLD1.Controls.Add(Me.RadioButtonZAD1)
        Me.PanelZLD1.Controls.Add(Me.LabelZAD2)
        Me.PanelZLD1.Controls.Add(Me.LabelZAD1)
        Me.PanelZLD1.Location = New System.Drawing.Point(807, 440)
        Me.PanelZLD1.Name = "PanelZLD1"
        Me.PanelZLD1.Size = New System.Drawing.Size(360, 248)
        Me.PanelZLD1.TabIndex = 46
        '
        'CheckBoxZLA1
        '
        Me.CheckBoxZLA1.AutoSize = True
        Me.CheckBoxZLA1.Location = New System.Drawing.Point(35, 197)
        Me.CheckBoxZLA1.Name = "CheckBoxZLA1"
        Me.CheckBoxZLA1.Size = New System.Drawing.Size(317, 21)
        Me.CheckBoxZLA1.TabIndex = 48
        Me.CheckBoxZLA1.Text = "Asymmetrische Druckwechsellast (Achmus)"
        Me.CheckBoxZLA1.UseVisualStyleBackColor = True
        '
        'LabelZAD5
        '
        Me.LabelZAD5.AutoSize = True
        Me.LabelZAD5.Location = New System.Drawing.Point(281, 166)
        Me.LabelZAD5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelZAD5.Name = "LabelZAD5"
        Me.LabelZAD5.Size = New System.Drawing.Size(21, 17)
        Me.LabelZAD5.TabIndex = 47
        Me.LabelZAD5.Text = "[-]"
        '
        'TextBoxZLD1
        '
        Me.TextBoxZLD1.Location = New System.Drawing.Point(228, 163)
        Me.TextBoxZLD1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxZLD1.Name = "TextBoxZLD1"
        Me.TextBoxZLD1.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxZLD1.TabIndex = 46
        Me.TextBoxZLD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelZAD4
        '
        Me.LabelZAD4.AutoSize = True
        Me.LabelZAD4.Location = New System.Drawing.Point(70, 167)
        Me.LabelZAD4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelZAD4.Name = "LabelZAD4"
        Me.LabelZAD4.Size = New System.Drawing.Size(155, 17)
        Me.LabelZAD4.TabIndex = 45
        Me.LabelZAD4.Text = "Modellfaktor (zyklisch):"
        '
        'LabelZAD3
        '
        Me.LabelZAD3.AutoSize = True
        Me.LabelZAD3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZAD3.Location = New System.Drawing.Point(5, 135)
        Me.LabelZAD3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelZAD3.Name = "LabelZAD3"
        Me.LabelZAD3.Size = New System.Drawing.Size(314, 17)
        Me.LabelZAD3.TabIndex = 6
        Me.LabelZAD3.Text = "Teilsicherheitsbeiwerte (Grenzzustand GEO-2):"
        '
        'RadioButtonZLA2
        '
        Me.RadioButtonZLA2.AutoSize = True
        Me.RadioButtonZLA2.Location = New System.Drawing.Point(70, 102)
        Me.RadioButtonZLA2.Name = "RadioButtonZLA2"
        Me.RadioButtonZLA2.Size = New System.Drawing.Size(177, 21)
        Me.RadioButtonZLA2.TabIndex = 5
        Me.RadioButtonZLA2.TabStop = True
        Me.RadioButtonZLA2.Text = "Schadensakkumulation"
        Me.RadioButtonZLA2.UseVisualStyleBackColor = True
        '
        'RadioButtonZAD1
        '
        Me.RadioButtonZAD1.AutoSize = True
        Me.RadioButtonZAD1.Location = New System.Drawing.Point(70, 70)
        Me.RadioButtonZAD1.Name = "RadioButtonZAD1"
        Me.RadioButtonZAD1.Size = New System.Drawing.Size(144, 21)
        Me.RadioButtonZAD1.TabIndex = 4
        Me.RadioButtonZAD1.TabStop = True
        Me.RadioButtonZAD1.Text = "EA - Pfähle (2012)"
        Me.RadioButtonZAD1.UseVisualStyleBackColor = True
        '
        'LabelZAD2
        '
        Me.LabelZAD2.AutoSize = True
        Me.LabelZAD2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZAD2.Location = New System.Drawing.Point(5, 38)
        Me.LabelZAD2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelZAD2.Name = "LabelZAD2"
        Me.LabelZAD2.Size = New System.Drawing.Size(163, 17)
        Me.LabelZAD2.TabIndex = 3
        Me.LabelZAD2.Text = "Auswahl des Methodes:"
        '
        'LabelZAD1
        '
        Me.LabelZAD1.AutoSize = True
        Me.LabelZAD1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZAD1.Location = New System.Drawing.Point(5, 5)
        Me.LabelZAD1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelZAD1.Name = "LabelZAD1"
        Me.LabelZAD1.Size = New System.Drawing.Size(163, 17)
        Me.LabelZAD1.TabIndex = 2
        Me.LabelZAD1.Text = "Zusätzliche Information:"
        '
        'PictureBoxZLD1
        '
        Me.PictureBoxZLD1.Image = Global.SytaTia.My.Resources.Resources.MittlerLabel
        Me.PictureBoxZLD1.Location = New System.Drawing.Point(2, 90)
        Me.PictureBoxZLD1.Name = "PictureBoxZLD1"
        Me.PictureBoxZLD1.Size = New System.Drawing.Size(23, 269)
        Me.PictureBoxZLD1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxZLD1.TabIndex = 45
        Me.PictureBoxZLD1.TabStop = False
        '
        'TemplateZLD1
        '
        Me.TemplateZLD1.BackColor = System.Drawing.Color.Transparent
        Me.TemplateZLD1.EditButtons = System.Windows.Forms.MouseButtons.Left
        Me.TemplateZLD1.EditModifierKeys = System.Windows.Forms.Keys.None
        Me.TemplateZLD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateZLD1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TemplateZLD1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TemplateZLD1.IsEnableHEdit = True
        Me.TemplateZLD1.Location = New System.Drawing.Point(0, 433)
        Me.TemplateZLD1.Margin = New System.Windows.Forms.Padding(0)
        Me.TemplateZLD1.Name = "TemplateZLD1"
        Me.TemplateZLD1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.TemplateZLD1.ScrollGrace = 0.0R
        Me.TemplateZLD1.ScrollMaxX = 0.0R
        Me.TemplateZLD1.ScrollMaxY = 0.0R
        Me.TemplateZLD1.ScrollMaxY2 = 0.0R
        Me.TemplateZLD1.ScrollMinX = 0.0R
        Me.TemplateZLD1.ScrollMinY = 0.0R
        Me.TemplateZLD1.ScrollMinY2 = 0.0R
        Me.TemplateZLD1.Size = New System.Drawing.Size(800, 262)
        Me.TemplateZLD1.TabIndex = 42
        '
        'DataGridViewZLD1
        '
        Me.DataGridViewZLD1.AllowUserToAddRows = False
        Me.DataGridViewZLD1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewZLD1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DataGridViewZLD1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewZLD1.Location = New System.Drawing.Point(25, 27)
        Me.DataGridViewZLD1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewZLD1.Name = "DataGridViewZLD1"
        Me.DataGridViewZLD1.Size = New System.Drawing.Size(1142, 406)
        Me.DataGridViewZLD1.TabIndex = 38
        '
        'LabelZAD0
        '
        Me.LabelZAD0.AutoSize = True
        Me.LabelZAD0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZAD0.Location = New System.Drawing.Point(525, 5)
        Me.LabelZAD0.Name = "LabelZAD0"
        Me.LabelZAD0.Size = New System.Drawing.Size(250, 18)
        Me.LabelZAD0.TabIndex = 41
        Me.LabelZAD0.Text = "zyklische Lastamplitude F´zyk [kN]"
        '
        'TabPageINPUT7_2
        '
        Me.TabPageINPUT7_2.Controls.Add(Me.VScrollBar1)
        Me.TabPageINPUT7_2.Controls.Add(Me.HScrollBar1)
        Me.TabPageINPUT7_2.Controls.Add(Me.Chart1)
        Me.TabPageINPUT7_2.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT7_2.Name = "TabPageINPUT7_2"
        Me.TabPageINPUT7_2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageINPUT7_2.Size = New System.Drawing.Size(1172, 697)
        Me.TabPageINPUT7_2.TabIndex = 2
        Me.TabPageINPUT7_2.Text = "Mehrstufen-Lastkollektiv"
        Me.TabPageINPUT7_2.UseVisualStyleBackColor = True
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(1153, 0)
        Me.VScrollBar1.Maximum = 90
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 692)
        Me.VScrollBar1.TabIndex = 2
        Me.VScrollBar1.Value = 30
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 674)
        Me.HScrollBar1.Maximum = 180
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(1152, 17)
        Me.HScrollBar1.TabIndex = 1
        Me.HScrollBar1.Value = 30
        '
        'Chart1
        '
        Chart1_ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(Chart1_ChartArea1)
        Chart1_Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Chart1_Legend1)
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Fire
        Me.Chart1.Size = New System.Drawing.Size(1152, 673)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        '
        'TabPageINPUT7_3
        '
        Me.TabPageINPUT7_3.Controls.Add(Me.PanelZLZ1)
        Me.TabPageINPUT7_3.Controls.Add(Me.TemplateZLZ1)
        Me.TabPageINPUT7_3.Controls.Add(Me.DataGridViewZLZ1)
        Me.TabPageINPUT7_3.Controls.Add(Me.LabelZAZ0)
        Me.TabPageINPUT7_3.Controls.Add(Me.PictureBoxZLZ1)
        Me.TabPageINPUT7_3.Location = New System.Drawing.Point(4, 26)
        Me.TabPageINPUT7_3.Name = "TabPageINPUT7_3"
        Me.TabPageINPUT7_3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageINPUT7_3.Size = New System.Drawing.Size(1172, 697)
        Me.TabPageINPUT7_3.TabIndex = 1
        Me.TabPageINPUT7_3.Text = "Zyklisch axiale Zugbelastung"
        Me.TabPageINPUT7_3.UseVisualStyleBackColor = True
        '
        'PanelZLZ1
        '
        Me.PanelZLZ1.AutoScroll = True
        Me.PanelZLZ1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelZLZ1.Controls.Add(Me.CheckBoxZAZ1)
        Me.PanelZLZ1.Controls.Add(Me.LabelZAZ5)
        Me.PanelZLZ1.Controls.Add(Me.TextBoxZLZ1)
        Me.PanelZLZ1.Controls.Add(Me.LabelZAZ4)
        Me.PanelZLZ1.Controls.Add(Me.LabelZAZ3)
        Me.PanelZLZ1.Controls.Add(Me.RadioButtonZAZ2)
        Me.PanelZLZ1.Controls.Add(Me.RadioButtonZAZ1)
        Me.PanelZLZ1.Controls.Add(Me.LabelZAZ2)
        Me.PanelZLZ1.Controls.Add(Me.LabelZAZ1)
        Me.PanelZLZ1.Location = New System.Drawing.Point(807, 440)
        Me.PanelZLZ1.Name = "PanelZLZ1"
        Me.PanelZLZ1.Size = New System.Drawing.Size(360, 248)
        Me.PanelZLZ1.TabIndex = 55
        '
        'CheckBoxZAZ1
        '
        Me.CheckBoxZAZ1.AutoSize = True
        Me.CheckBoxZAZ1.Location = New System.Drawing.Point(35, 197)
        Me.CheckBoxZAZ1.Name = "CheckBoxZAZ1"
        Me.CheckBoxZAZ1.Size = New System.Drawing.Size(302, 21)
        Me.CheckBoxZAZ1.TabIndex = 49
        Me.CheckBoxZAZ1.Text = "Asymmetrische Zugwechsellast (Achmus)"
        Me.CheckBoxZAZ1.UseVisualStyleBackColor = True
        '
        'LabelZAZ5
        '
        Me.LabelZAZ5.AutoSize = True
        Me.LabelZAZ5.Location = New System.Drawing.Point(281, 166)
        Me.LabelZAZ5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelZAZ5.Name = "LabelZAZ5"
        Me.LabelZAZ5.Size = New System.Drawing.Size(21, 17)
        Me.LabelZAZ5.TabIndex = 47
        Me.LabelZAZ5.Text = "[-]"
        '
        'TextBoxZLZ1
        '
        Me.TextBoxZLZ1.Location = New System.Drawing.Point(228, 163)
        Me.TextBoxZLZ1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxZLZ1.Name = "TextBoxZLZ1"
        Me.TextBoxZLZ1.Size = New System.Drawing.Size(50, 25)
        Me.TextBoxZLZ1.TabIndex = 46
        Me.TextBoxZLZ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelZAZ4
        '
        Me.LabelZAZ4.AutoSize = True
        Me.LabelZAZ4.Location = New System.Drawing.Point(70, 167)
        Me.LabelZAZ4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelZAZ4.Name = "LabelZAZ4"
        Me.LabelZAZ4.Size = New System.Drawing.Size(155, 17)
        Me.LabelZAZ4.TabIndex = 45
        Me.LabelZAZ4.Text = "Modellfaktor (zyklisch):"
        '
        'LabelZAZ3
        '
        Me.LabelZAZ3.AutoSize = True
        Me.LabelZAZ3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZAZ3.Location = New System.Drawing.Point(5, 135)
        Me.LabelZAZ3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelZAZ3.Name = "LabelZAZ3"
        Me.LabelZAZ3.Size = New System.Drawing.Size(314, 17)
        Me.LabelZAZ3.TabIndex = 6
        Me.LabelZAZ3.Text = "Teilsicherheitsbeiwerte (Grenzzustand GEO-2):"
        '
        'RadioButtonZAZ2
        '
        Me.RadioButtonZAZ2.AutoSize = True
        Me.RadioButtonZAZ2.Location = New System.Drawing.Point(70, 102)
        Me.RadioButtonZAZ2.Name = "RadioButtonZAZ2"
    End Sub

End Class
