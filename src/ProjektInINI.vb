Imports System.Drawing


''' <summary>
''' Enables the language labels, panels and menu, applies the chosen language, and then fills the
''' five option combo boxes with fixed English entries.
''' </summary>
Module ProjektInINI

    'Initialisierung Projekt-Tabelle
    Public Sub ProjektInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)

        'Sprache
        EingabeForm.LabelEn.Enabled = True
        EingabeForm.LabelDe.Enabled = True
        'Reiter und Menü
        EingabeForm.PanelP1.Enabled = True
        EingabeForm.PanelP2.Enabled = True
        EingabeForm.PanelP3.Enabled = True
        EingabeForm.MenuStrip1.Enabled = True
        'Titel und Sprache
        If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then  ' = Deutsch
            Sprache.DeutschSprache(EingabeForm)        'Sprache
        Else                                           ' = Englisch
            Sprache.EnglischSprache(EingabeForm)
        End If

        ' Uses the first family in My.Application.Fonts, the same font that the pile material grid
        ' headers use.
        EingabeForm.TextBoxALP6.Font = New System.Drawing.Font(My.Application.Fonts.Families(0), 9, FontStyle.Regular)

        'Load ComboBox with values -> Menuname
        'LB -> Linear Elastisches Boden Medium
        EingabeForm.ComboBoxLB11.Items.Clear()
        With EingabeForm.ComboBoxLB11
            .Font = New System.Drawing.Font("Arial", 9)
            ' Only this combo box gets a wider drop-down; the others keep their default width.
            .DropDownWidth = 100
            .Items.Add((("Bernoulli-Beam")))
            .Items.Add((("Timoshenko-Beam")))
        End With

        EingabeForm.ComboBoxLB12.Items.Clear()
        With EingabeForm.ComboBoxLB12
            .Font = New System.Drawing.Font("Arial", 9)
            .Items.Add((("Static")))
            .Items.Add((("Cyclic")))
        End With

        EingabeForm.ComboBoxLB13.Items.Clear()
        With EingabeForm.ComboBoxLB13
            .Font = New System.Drawing.Font("Arial", 9)
            .Items.Add((("Standard")))
            .Items.Add((("Georgiadis")))
        End With

        'AB -> Axialbeanspruchung
        EingabeForm.ComboBoxAB11.Items.Clear()
        With EingabeForm.ComboBoxAB11
            .Font = New System.Drawing.Font("Arial", 9)
            .Items.Add((("Plugged")))
            .Items.Add((("Unplugged")))
        End With

        EingabeForm.ComboBoxAB12.Items.Clear()
        With EingabeForm.ComboBoxAB12
            .Font = New System.Drawing.Font("Arial", 9)
            .Items.Add((("Undrained")))
            .Items.Add((("Drained")))
        End With

        'Sprache
        If Input.PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = False Then  ' = Englisch
            ' This call comes after the combo boxes are refilled, so any change it makes to them
            ' is not undone by the Clear and Add calls above. German mode has no matching second
            ' call here.
            Sprache.EnglischSpracheProjektIn(EingabeForm)
        End If

    End Sub

End Module
