''' <summary>
''' Sets up the column layout of the effective vertical stress result grid: three base columns
''' always, and three more only when the scour effect option is enabled. Each column is created by
''' the shared helper, which also locks the header height so the multi-line headers built with
''' Chr(13) fit.
''' </summary>
Module WirsameVertikalSpannungOutINI

    Public Sub wirsameVertikalspannungErgebnisKomponente(ByVal Eingabeform As ProjektMaske)
        ' Columns and rows are both cleared first, so calling this again rebuilds the layout
        ' instead of appending to it.
        Eingabeform.DataGridViewErgebnisALV1.Columns.Clear()
        Eingabeform.DataGridViewErgebnisALV1.Rows.Clear()
        Eingabeform.DataGridViewErgebnisALV1.RowHeadersVisible = False

        AddTextboxColumnsWirksameVertikalspannung(Eingabeform, "WVS1", "No.", 50)
        AddTextboxColumnsWirksameVertikalspannung(Eingabeform, "WVS2", "Z" & Chr(13) & "[m]", 100)
        AddTextboxColumnsWirksameVertikalspannung(Eingabeform, "WVS3", "σ" & Chr(227) & Chr(13) & "[kN/m²]", 100)

        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Kolkeffekt Then
            AddTextboxColumnsWirksameVertikalspannung(Eingabeform, "Global Kolk", "σ" & Chr(222) & Chr(199) & Chr(203) & Chr(233) & Chr(193) & Chr(199) & Chr(13) & "[kN/m²]", 100)
            AddTextboxColumnsWirksameVertikalspannung(Eingabeform, "Local Kolk", "σ" & Chr(200) & Chr(203) & Chr(194) & Chr(193) & Chr(199) & Chr(13) & "[kN/m²]", 100)
            AddTextboxColumnsWirksameVertikalspannung(Eingabeform, "Reduziertes Profil", "σ" & Chr(227) & Chr(219) & Chr(207) & Chr(225) & Chr(226) & Chr(13) & "[kN/m²]", 100)
        End If

    End Sub

    ''' <summary>
    ''' The DataPropertyName also acts as a switch. "WVS1" gets the integer format "d" and keeps its
    ''' given width. Every other column gets the round-trip format "r" and a width of at least 50,
    ''' so 30 becomes 50 while 100 stays 100.
    ''' </summary>
    Public Sub AddTextboxColumnsWirksameVertikalspannung(ByVal EingabeForm As ProjektMaske, ByVal DataPropertyName As String, ByVal HeaderTextName As String, ByVal Width As Double)
        Dim MyColumn As New DataGridViewTextBoxColumn
        With MyColumn
            .DataPropertyName = DataPropertyName
            .HeaderText = HeaderTextName
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Font = New Font(My.Application.Fonts.Families(0), 10, FontStyle.Regular)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            If DataPropertyName = "WVS1" Then
                .DefaultCellStyle.Format = "d"
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            Else
                .DefaultCellStyle.Format = "r"

                If Width <= 50 Then
                    Width = 50
                End If
                .Width = Width
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Regular)

            End If
        End With
        ' This is set on every call to the same value, so adding further columns leaves it
        ' unchanged.
        EingabeForm.DataGridViewErgebnisALV1.ColumnHeadersHeight = 60 'für Text mit NewLine-Zeichen
        EingabeForm.DataGridViewErgebnisALV1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

        EingabeForm.DataGridViewErgebnisALV1.Columns.Add(MyColumn)
    End Sub
End Module
