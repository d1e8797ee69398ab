''' <summary>
''' Resets four result grids, DataGridViewErgebnisLVSMF1 to DataGridViewErgebnisLVSMF4, with one
''' routine each, so each grid can be reset on its own. Each routine removes all columns and hides
''' both the column and row headers. No columns are added here.
''' </summary>
Module LateralSteifigkeitsmatrixFeldOutINI

    Public Sub SteifigkeitsmatrixFeldK22ErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        'LVk1
        Eingabeform.DataGridViewErgebnisLVSMF1.Columns.Clear()
        ' With headers hidden, any columns added later appear without titles unless
        ' ColumnHeadersVisible is set back to True.
        Eingabeform.DataGridViewErgebnisLVSMF1.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisLVSMF1.RowHeadersVisible = False

    End Sub

    Public Sub SteifigkeitsmatrixFeldK23ErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        'LVk2
        Eingabeform.DataGridViewErgebnisLVSMF2.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVSMF2.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisLVSMF2.RowHeadersVisible = False

    End Sub

    Public Sub SteifigkeitsmatrixFeldK32ErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        'LVk3
        Eingabeform.DataGridViewErgebnisLVSMF3.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVSMF3.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisLVSMF3.RowHeadersVisible = False

    End Sub

    Public Sub SteifigkeitsmatrixFeldK33ErgebnisKomponente(ByVal Eingabeform As ProjektMaske)

        'LVk4
        Eingabeform.DataGridViewErgebnisLVSMF4.Columns.Clear()
        Eingabeform.DataGridViewErgebnisLVSMF4.ColumnHeadersVisible = False
        Eingabeform.DataGridViewErgebnisLVSMF4.RowHeadersVisible = False

    End Sub

End Module
