Module zyklischLastInINI

#Region "DATAGRID ZYKLISCHE BELASTUNG"

#Region "INITIALISIERUNGSKOMPONENTE"

    Public Sub AxialZyklischLastDruckInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)
        Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.aktualisierenAxialZyklischDruckLastTotal(EingabeForm, EingabeForm.DataGridViewZLD1.DataSource)
        ' Headers are hidden because row 0 and column 0 of the pasted table carry the labels
        ' themselves.
        EingabeForm.DataGridViewZLD1.ColumnHeadersVisible = False
        EingabeForm.DataGridViewZLD1.RowHeadersVisible = False
    End Sub

    Public Sub AxialZyklischLastZugInitialisierungKomponente(ByVal EingabeForm As ProjektMaske)
        Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast.aktualisierenAxialZyklischZugLastTotal(EingabeForm, EingabeForm.DataGridViewZLZ1.DataSource)
        EingabeForm.DataGridViewZLZ1.ColumnHeadersVisible = False
        EingabeForm.DataGridViewZLZ1.RowHeadersVisible = False
    End Sub


#End Region

#Region "EINGABEMASKEN FORMAT"

    ' bewerte Lagerung von den Datengrids
    Public Sub DruckHeaderColor(ByVal EingabeForm As ProjektMaske, ByRef DataGridView As DataGridView)

        ' Grays and bolds column 0 and row 0 at size 11 so they read as headers. The tension grid
        ' uses this same routine.
        DataGridView.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView.Columns(0).DefaultCellStyle.Font = New Font(DataGridView.DefaultCellStyle.Font.FontFamily, 11, FontStyle.Bold)
        DataGridView.Rows(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView.Rows(0).DefaultCellStyle.Font = New Font(DataGridView.DefaultCellStyle.Font.FontFamily, 11, FontStyle.Bold)

    End Sub

#End Region

#Region "EINGABETABELLEN AUS EXCEL KOPIEREN"

    ''' <summary>
    ''' Replaces the compression grid with the table on the clipboard. The first row and first
    ''' column are treated as headers. The table is then checked and stored. ZugPaketKeyPress
    ''' repeats these steps for the tension grid, so keep the two in step.
    ''' </summary>
    Public Sub DruckPaketKeyPress(ByVal EingabeForm As ProjektMaske)

        Dim AxialZyklischLast As AxialZyklischLast = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast
        ' Unbinding and clearing first removes the columns of an earlier paste. If reading fails,
        ' the grid stays empty instead of showing old data.
        EingabeForm.DataGridViewZLD1.DataSource = Nothing
        EingabeForm.DataGridViewZLD1.Columns.Clear()

        Try
            ' Get the clipboards data object
            Dim dob As IDataObject = Clipboard.GetDataObject()
            If Not dob Is Nothing Then

                ' Check if it is CSV (comma delimted).
                If dob.GetDataPresent(DataFormats.CommaSeparatedValue) Then

                    ' Get the clipboards data
                    Dim srData As New System.IO.StreamReader(DirectCast(dob.GetData(DataFormats.CommaSeparatedValue), System.IO.Stream))

                    ' Declare
                    Dim strLine As String = ""
                    Dim aryLine As System.Array
                    Dim objDataTable As New DataTable
                    Dim intStartHeader As Integer = 0
                    Dim objDataRow As DataRow

                    ' Loop the data of the clipboard copy
                    Do While srData.Peek > 0

                        ' Header Flag - reset
                        intStartHeader = 0

                        ' Read line
                        strLine = srData.ReadLine
                        ' A split on commas outside quoted fields. Every field becomes a string,
                        ' and the table columns are untyped strings too.
                        aryLine = SplitCsvZeile(strLine)

                        ' Create columns in the datatable
                        If objDataTable.Columns.Count <= 0 Then
                            ' loop and add columns to the datatable
                            For intStartHeader = 0 To aryLine.GetUpperBound(0)

                                ' Attention: column is of type String
                                objDataTable.Columns.Add()

                            Next
                            intStartHeader = 0
                        End If

                        ' No of columns
                        objDataRow = objDataTable.NewRow
                        For intStartHeader = 0 To aryLine.GetUpperBound(0)
                            objDataRow(intStartHeader) = aryLine.GetValue(intStartHeader)
                        Next

                        ' Reset
                        intStartHeader = 0
                        objDataTable.Rows.Add(objDataRow)

                        objDataRow = Nothing

                    Loop

                    ' Dispose
                    srData.Close()

                    ' Transfer all data to datagridview
                    EingabeForm.DataGridViewZLD1.DataSource = objDataTable
                    ' This must follow the binding, because Columns(0) and Rows(0) only exist once
                    ' the DataTable has generated them. An empty clipboard table throws here.
                    DruckHeaderColor(EingabeForm, EingabeForm.DataGridViewZLD1)

                    ' EINGABEN TESTEN
                    AxialZyklischLast.ueberpruefenAxialZyklischDruckLastTotal(EingabeForm, EingabeForm.DataGridViewZLD1.DataSource)
                    AxialZyklischLast.speichernAxialZyklischDruckLastTotal(EingabeForm, EingabeForm.DataGridViewZLD1.DataSource)

                Else
                    MessageBox.Show("Clipboard data does not seem to be copied from Excel!")
                End If
            Else
                MessageBox.Show("Clipboard ist leer!")
            End If
        Catch ex As Exception
            ' Any failure lands here, from reading, binding, formatting, checking or storing. The
            ' grid keeps whatever was bound by then.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Public Sub ZugPaketKeyPress(ByVal EingabeForm As ProjektMaske)

        Dim AxialZyklischLast As AxialZyklischLast = Input.PROJEKTNEW.Eingabedaten.AxialZyklischLast
        EingabeForm.DataGridViewZLZ1.DataSource = Nothing
        EingabeForm.DataGridViewZLZ1.Columns.Clear()

        Try
            ' Get the clipboards data object
            Dim dob As IDataObject = Clipboard.GetDataObject()
            If Not dob Is Nothing Then

                ' Check if it is CSV (comma delimted).
                If dob.GetDataPresent(DataFormats.CommaSeparatedValue) Then

                    ' Get the clipboards data
                    Dim srData As New System.IO.StreamReader(DirectCast(dob.GetData(DataFormats.CommaSeparatedValue), System.IO.Stream))

                    ' Declare
                    Dim strLine As String = ""
                    Dim aryLine As System.Array
                    Dim objDataTable As New DataTable
                    Dim intStartHeader As Integer = 0
                    Dim objDataRow As DataRow

                    ' Loop the data of the clipboard copy
                    Do While srData.Peek > 0

                        ' Header Flag - reset
                        intStartHeader = 0

                        ' Read line
                        strLine = srData.ReadLine
                        aryLine = SplitCsvZeile(strLine)

                        ' Create columns in the datatable
                        If objDataTable.Columns.Count <= 0 Then
                            ' loop and add columns to the datatable
                            For intStartHeader = 0 To aryLine.GetUpperBound(0)

                                ' Attention: column is of type String
                                objDataTable.Columns.Add()

                            Next
                            intStartHeader = 0
                        End If

                        ' No of columns
                        objDataRow = objDataTable.NewRow
                        For intStartHeader = 0 To aryLine.GetUpperBound(0)
                            objDataRow(intStartHeader) = aryLine.GetValue(intStartHeader)
                        Next

                        ' Reset
                        intStartHeader = 0
                        objDataTable.Rows.Add(objDataRow)

                        objDataRow = Nothing

                    Loop

                    ' Dispose
                    srData.Close()

                    ' Transfer all data to datagridview
                    EingabeForm.DataGridViewZLZ1.DataSource = objDataTable
                    ' The compression formatting routine applies equally to the tension grid.
                    DruckHeaderColor(EingabeForm, EingabeForm.DataGridViewZLZ1)

                    ' EINGABEN TESTEN
                    AxialZyklischLast.ueberpruefenAxialZyklischZugLastTotal(EingabeForm, EingabeForm.DataGridViewZLZ1.DataSource)
                    AxialZyklischLast.speichernAxialZyklischZugLastTotal(EingabeForm, EingabeForm.DataGridViewZLZ1.DataSource)

                Else
                    MessageBox.Show("Clipboard data does not seem to be copied from Excel!")
                End If
            Else
                MessageBox.Show("Clipboard ist Leer!")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Function SplitCsvZeile(ByVal strLine As String) As String()
        ' The runtime's parser splits on commas outside quoted fields and keeps the spaces; an
        ' empty line gives one empty field, as a plain split does.
        Using parser As New FileIO.TextFieldParser(New IO.StringReader(strLine))
            parser.SetDelimiters(",")
            parser.TrimWhiteSpace = False
            Return If(parser.ReadFields(), {""})
        End Using
    End Function

#End Region

#End Region

End Module
