' Locks and unlocks cells in one row of EingabeForm.DataGridView4 according to a selected index.
' For each index from 0 to 11, markierungBodenLateralDisenable picks a fixed set of columns.
' Column 2 goes through markierungBodenLateralDisenableZeile2, which makes it read-only and light
' grey but keeps its value; the others go through markierungBodenLateralDisenableZeile1, which
' makes them read-only, grey and empty. markierungBodenLateralEnable turns columns 3 to 16 of the
' current cell's row back to editable and white. Locking never undoes itself, so a row must be
' reset with markierungBodenLateralEnable before another index is applied, or columns locked for
' the earlier index stay locked.
Imports ZedGraph 'Einbinden der Klassenbibliothek ZEDGRAPH 
Imports System.Math
Imports System.String

Partial Public Class Verformung


    ''' <summary>
    ''' Any index outside 0 to 11 changes nothing. No index locks column 3, and several indices
    ''' share a list: 1 and 6 lock the same columns, as do 2, 3 and 7, and 8 and 9.
    ''' </summary>
    Sub markierungBodenLateralDisenable(EingabeForm As ProjektMaske, SelectedIndex As Integer, Row As Integer) 'Disenable Kontrollfeld
        If SelectedIndex = 0 Then
            ' Index 0 locks 4, 5 and 7 to 16, leaving only 3 and 6 editable.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 4, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 5, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 9, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)
        ElseIf SelectedIndex = 1 Then
            ' Index 1 locks 6, 9 to 11 and 13 to 16, leaving 3, 4, 5, 7, 8 and 12 editable; index
            ' 6 repeats this list.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 9, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)
        ElseIf SelectedIndex = 2 Then
            ' Index 2 locks 7 to 16, leaving 3 to 6 editable; indices 3 and 7 repeat this list.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 9, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)
        ElseIf SelectedIndex = 3 Then
            ' Same columns as index 2.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 9, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)

        ElseIf SelectedIndex = 4 Then
            ' Differs from index 2 only in keeping column 8 editable, so 3 to 6 and 8 stay open.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 9, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)
        ElseIf SelectedIndex = 5 Then
            ' Index 5 locks 6 to 16, leaving only 3, 4 and 5 editable.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 9, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)
        ElseIf SelectedIndex = 6 Then
            ' Same columns as index 1.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 9, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)
        ElseIf SelectedIndex = 7 Then
            ' Same columns as index 2.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 9, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)
        ElseIf SelectedIndex = 8 Then
            ' Index 8 locks 6 and 13 to 16, leaving 3, 4, 5 and 7 to 12 editable; index 9 repeats
            ' this list.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)
        ElseIf SelectedIndex = 9 Then
            ' Same columns as index 8.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 13, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 14, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 15, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)
        ElseIf SelectedIndex = 10 Then
            ' Index 10 locks 5 to 12 and leaves 3, 4 and 13 to 16 editable, the reverse of index 8
            ' for columns 7 to 16.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 5, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 6, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 9, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 12, Row)
        ElseIf SelectedIndex = 11 Then
            ' Index 11 locks 5, 7 to 12 and 16, leaving 3, 4, 6 and 13 to 15 editable.
            markierungBodenLateralDisenableZeile2(EingabeForm, 2, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 5, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 7, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 8, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 9, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 10, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 11, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 12, Row)
            markierungBodenLateralDisenableZeile1(EingabeForm, 16, Row)
        End If
    End Sub

    ''' <summary>
    ''' Takes no row argument and works on the row of DataGridView4's current cell, so a current
    ''' cell must exist. It resets the row locked by markierungBodenLateralDisenable only when that
    ''' Row is the current one. The loop does not touch column 2, which keeps its light grey
    ''' read-only state here.
    ''' </summary>
    Sub markierungBodenLateralEnable(EingabeForm As ProjektMaske) 'Enable Kontrollfeld
        Dim i As Integer
        For i = 3 To 16
            EingabeForm.DataGridView4(i, EingabeForm.DataGridView4.CurrentCell.RowIndex).ReadOnly = False
            ' White marks the cell as editable again, replacing the grey or light grey set by the
            ' Zeile1 and Zeile2 routines.
            EingabeForm.DataGridView4(i, EingabeForm.DataGridView4.CurrentCell.RowIndex).Style.BackColor = Color.White
        Next
    End Sub

    ''' <summary>
    ''' Within markierungBodenLateralDisenable this handles every locked column except column 2.
    ''' </summary>
    Sub markierungBodenLateralDisenableZeile1(EingabeForm As ProjektMaske, column As Integer, Row As Integer) 'Disenable Kontrollfeld

        EingabeForm.DataGridView4(column, Row).ReadOnly = True
        EingabeForm.DataGridView4(column, Row).Style.BackColor = Color.Gray
        ' Clearing the value discards the entry, so unlocking the column later gives an empty
        ' cell, not the earlier input.
        EingabeForm.DataGridView4(column, Row).Value = ""

    End Sub

    ''' <summary>
    ''' Unlike Zeile1, this uses light grey and leaves the value in place, so column 2 keeps its
    ''' content while read-only.
    ''' </summary>
    Sub markierungBodenLateralDisenableZeile2(EingabeForm As ProjektMaske, column As Integer, Row As Integer) 'Disenable Kontrollfeld
        EingabeForm.DataGridView4(column, Row).ReadOnly = True
        EingabeForm.DataGridView4(column, Row).Style.BackColor = Color.LightGray
    End Sub

End Class
