''' <summary>
''' Reads a text file of lateral load curves, keeping only lines that begin with an asterisk, and
''' holds the result as one depth list plus a P vector and a Y vector per depth.
''' ImportierenDATENPYKurven must run first: it fills the three lists and sets
''' PYKurvenImportierenLesen to True only after the whole file has been parsed. The two
''' aktualisieren methods then read those lists: the first rebuilds the soil layer tables from the
''' depths, and the second writes the curves into DataGridView4. Each one clears its target first
''' and fills it only when the flag is True.
''' </summary>
<Serializable()> _
Public Class BenutzerdefiniertePYKurven
    Public YKurvenImp As List(Of Vector)
    Public PKurvenImp As List(Of Vector)
    Public ZKurvenImp As List(Of Double)
    ''' <summary>
    ''' Stays False until an import has finished, and both update methods check it before reading
    ''' the lists.
    ''' </summary>
    Public PYKurvenImportierenLesen As Boolean

    Sub New()
        Me.PYKurvenImportierenLesen = False
    End Sub
    Sub New(ByVal PYKurvenImportierenLesenNew As Boolean)
        Me.PYKurvenImportierenLesen = PYKurvenImportierenLesenNew
    End Sub

    ' Importieren die Daten
    Sub ImportierenDATENPYKurven(ByVal file As String)

        ' lesen die Zeilen von File und speichern in zeilenliste
        Dim reader As System.IO.StreamReader = New System.IO.StreamReader(file)
        Dim zeile As String = ""
        Dim zeilenListe As New ArrayList()
        Dim zeileNummer As Integer = 0
        Dim zeilenString As String
        Dim zeilenNummerPYKurven As Integer = 0
        Dim valueListPYKurven As ArrayList
        Dim charsToTrimErstespalte() As Char = {"*"c}

        ' Reset before reading, so a failure partway through leaves the flag False and the
        ' half-built lists unused.
        PYKurvenImportierenLesen = False
        Do
            zeile = reader.ReadLine()
            If Not zeile Is Nothing Then
                zeilenListe.Add(zeile)
                zeileNummer += 1
            End If
        Loop Until zeile Is Nothing
        reader.Close()

        YKurvenImp = New List(Of Vector)
        PKurvenImp = New List(Of Vector)
        ZKurvenImp = New List(Of Double)

        ' The first starred line is the depth header: every value after the first column becomes
        ' one depth and gets an empty P and Y vector at the same index. For example, a header with
        ' 0, 2 and 5 after the first column yields three depths and three pairs of empty vectors.
        For i As Integer = zeilenNummerPYKurven To zeileNummer - 1
            zeilenString = zeilenListe(i)
            If String.IsNullOrEmpty(zeilenString) OrElse zeilenString.Substring(0, 1) <> New String(charsToTrimErstespalte) Then
                Continue For
            Else
                valueListPYKurven = ExpImpModuleOut.getValuesFromLine(zeilenString)
                zeilenNummerPYKurven = i
                For ii As Integer = 1 To valueListPYKurven.Count - 1
                    PKurvenImp.Add(New Vector(0))
                    YKurvenImp.Add(New Vector(0))
                    ZKurvenImp.Add(CDbl(valueListPYKurven(ii)))
                Next
                Exit For
            End If
        Next
        ' Steps past the next starred line, whatever text it holds, so the P loop below starts
        ' after it.
        For ii As Integer = zeilenNummerPYKurven + 1 To zeileNummer - 1
            zeilenString = zeilenListe(ii)
            If String.IsNullOrEmpty(zeilenString) OrElse zeilenString.Substring(0, 1) <> New String(charsToTrimErstespalte) Then
                Continue For
            Else
                valueListPYKurven = ExpImpModuleOut.getValuesFromLine(zeilenString)
                zeilenNummerPYKurven = ii
                If valueListPYKurven(1) = "P-Werte" Then Exit For
                Exit For
            End If
        Next

        ' Each starred line before one whose second value is Y-Werte is a P row. Value k after the
        ' first column is appended to the P vector of depth k-1, so each row adds one point to
        ' every curve.
        For iii As Integer = zeilenNummerPYKurven + 1 To zeileNummer - 1
            zeilenString = zeilenListe(iii)
            If String.IsNullOrEmpty(zeilenString) OrElse zeilenString.Substring(0, 1) <> New String(charsToTrimErstespalte) Then
                Continue For
            Else
                valueListPYKurven = ExpImpModuleOut.getValuesFromLine(zeilenString)
                zeilenNummerPYKurven = iii
                If valueListPYKurven(1) = "Y-Werte" Then
                    Exit For
                Else
                    For iiii As Integer = 1 To valueListPYKurven.Count - 1
                        PKurvenImp(iiii - 1).add(CDbl(valueListPYKurven(iiii)))
                    Next
                End If
            End If
        Next

        ' All remaining starred lines are Y rows and are filled into the Y vectors in the same
        ' way.
        For iiii As Integer = zeilenNummerPYKurven + 1 To zeileNummer - 1
            zeilenString = zeilenListe(iiii)
            If String.IsNullOrEmpty(zeilenString) OrElse zeilenString.Substring(0, 1) <> New String(charsToTrimErstespalte) Then
                Continue For
            Else
                valueListPYKurven = ExpImpModuleOut.getValuesFromLine(zeilenString)
                zeilenNummerPYKurven = iiii
                For iiiii As Integer = 1 To valueListPYKurven.Count - 1
                    YKurvenImp(iiiii - 1).add(CDbl(valueListPYKurven(iiiii)))
                Next
            End If
        Next
        PYKurvenImportierenLesen = True
    End Sub

    Sub aktualisierenPYKurvenImportieren1(ByVal EingabeForm As ProjektMaske)
        ' The tables are cleared before the flag is checked, so without an import they end up
        ' empty.
        Dim i As Integer = 0
        ' loeschen die komplette Boden Tabelle
        PROJEKTNEW.Eingabedaten.Bodenschicht.loeschenBoden()
        PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.loeschenBodenAxial(EingabeForm)
        PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.loeschenBodenLateral(EingabeForm)

        ' fullen die Boden Tabelle automatisch ein.
        If PYKurvenImportierenLesen = True Then
            ' n depths give n-1 layers, and layer i spans ZKurvenImp(i) to ZKurvenImp(i+1). Depths
            ' 0, 2 and 5 yield thicknesses 2 and 3 with bottoms 2 and 5, while a single depth
            ' gives no layers.
            For i = 0 To ZKurvenImp.Count - 2
                ' Each of the three tables gains one row per layer, so index i addresses the same
                ' layer in all of them.
                PROJEKTNEW.Eingabedaten.Bodenschicht.addBodenZeile()
                PROJEKTNEW.Eingabedaten.Bodenschicht.AxialeTragfaehigkeit.addBodenAxialZeile(EingabeForm)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.addBodenLateralZeile(EingabeForm)
                PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode(i) = 12
                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenS(i) = ZKurvenImp(i + 1) - ZKurvenImp(i)
                PROJEKTNEW.Eingabedaten.Bodenschicht.bodenUT(i) = ZKurvenImp(i + 1)
            Next
        End If
    End Sub

    Sub aktualisierenPYKurvenImportieren2(ByVal EingabeForm As ProjektMaske)
        Dim i As Integer
        Dim j As Integer
        Dim rowR As Integer
        Dim rowR2 As Integer
        EingabeForm.DataGridView4.Columns.Clear()
        EingabeForm.DataGridView4.Rows.Clear()
        Dim bodenLateralMethode As List(Of Double)

        ' fullen die DataGridView mit Werten von Text-File ein.
        If PYKurvenImportierenLesen = True Then
            ' Called once per depth with the depth list and index, before any rows are added or
            ' cells written.
            For i = 0 To ZKurvenImp.Count - 1
                LateralImportierenPY_Kurven.PYKurvenInitialisierungKomponente(EingabeForm, ZKurvenImp, i)
            Next
            ' The row count comes from the first depth's Y curve and is 0 when no depths were
            ' read.
            For rowR = 0 To If(YKurvenImp.Count > 0, YKurvenImp(0).Count, 0) - 1
                EingabeForm.DataGridView4.Rows.Add()
            Next
            For j = 0 To ZKurvenImp.Count - 1
                For rowR = 0 To YKurvenImp(j).Count - 1
                    ' Depth j fills column j*2 with Y and column j*2+1 with P. The P loop stops
                    ' at the shorter of the Y and P curves.
                    EingabeForm.DataGridView4.Item(j * 2, rowR).Value = YKurvenImp(j).getElement(rowR).ToString
                Next
                For rowR2 = 0 To Math.Min(YKurvenImp(j).Count, PKurvenImp(j).Count) - 1
                    EingabeForm.DataGridView4.Item(j * 2 + 1, rowR2).Value = PKurvenImp(j).getElement(rowR2).ToString
                Next
            Next
        End If
        bodenLateralMethode = PROJEKTNEW.Eingabedaten.Bodenschicht.Verformung.bodenLateralMethode
    End Sub

End Class
