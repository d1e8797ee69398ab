Partial Class ProjektMaske
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureIcon10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureIcon9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureIcon8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureIcon5 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelIcon2 As System.Windows.Forms.Panel
    Friend WithEvents PictureIcon4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureIcon6 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPageLATOUTPUT1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAXIOUTPUT4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAXIOUTPUT1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlAxialeTragfaehigkeit As System.Windows.Forms.TabControl
    Friend WithEvents TabPageAXIOUTPUT1_1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAXIOUTPUT1_2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAXIOUTPUT1_3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageINPUT4 As System.Windows.Forms.TabPage
    Friend WithEvents PanelL1 As System.Windows.Forms.Panel
    Friend WithEvents LabelL4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxL1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelL3 As System.Windows.Forms.Label
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Public WithEvents TabPageINPUT3 As System.Windows.Forms.TabPage
    Friend WithEvents PanelLB3 As System.Windows.Forms.Panel
    Friend WithEvents LabelLK6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLK33 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonLK2 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelLK7 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonLK1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelLK3 As System.Windows.Forms.Label
    Friend WithEvents LabelLK2 As System.Windows.Forms.Label
    Friend WithEvents LabelLK5 As System.Windows.Forms.Label
    Friend WithEvents LabelLK4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLK32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLK31 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLK1 As System.Windows.Forms.Label
    Friend WithEvents PanelLB2 As System.Windows.Forms.Panel
    Friend WithEvents PanelLB5 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageINPUT2 As System.Windows.Forms.TabPage
    Friend WithEvents PanelAB3 As System.Windows.Forms.Panel
    Friend WithEvents LabelAS3 As System.Windows.Forms.Label
    Friend WithEvents LabelAS2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAB22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAB21 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxAS2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAS1 As System.Windows.Forms.CheckBox

End Class
