''' <summary>
''' Shows the four blocks K22, K23, K32 and K33 of the lateral field stiffness matrix, each in its
''' own result grid on the project form. Every routine takes the same path: check the two flags,
''' call its component routine in LateralSteifigkeitsmatrixFeldOutINI, read the matrix from the
''' calculation object, pass it with the grid's data source to getPrintTabelle, then pass the grid
''' to HeaderColor. All data comes from the shared PROJEKTNEW object, so the calculation must have
''' stored its matrices there first.
''' </summary>
Module LateralSteifigkeitsmatrixFeldOut

#Region "Lateraleverteilte Steifigkeitsmatix im Feld"

#Region "Steifigkeitsmatix im Feld K 22"

    Public Sub LateralSteifigkeitsmatrixFeldK22ErgebnisDarstellung(ByVal Eingabeform As ProjektMaske)

        ' Both flags must be True. If the method is not selected or has not run, nothing is shown
        ' and the grid is left unchanged.
        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld = True And PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldExecute = True Then

            ' The component routine runs before any data is read or written, so whatever it sets
            ' up on the form is in place before the table is filled.
            LateralSteifigkeitsmatrixFeldOutINI.SteifigkeitsmatrixFeldK22ErgebnisKomponente(Eingabeform)
 
            '---------------------------------------------------------------------------------------------------
            Dim ListeZeile1 As List(Of List(Of Double)) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.K22Feld

            ' The same getPrintTabelle serves all four blocks, so the blocks differ only in the
            ' matrix and the grid passed in.
            PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.getPrintTabelle(Eingabeform, ListeZeile1, Eingabeform.DataGridViewErgebnisLVSMF1.DataSource)

            ' Headers are coloured only after the table has been written.
            PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.HeaderColor(Eingabeform, Eingabeform.DataGridViewErgebnisLVSMF1)


        End If

    End Sub

#End Region

#Region "Steifigkeitsmatix im Feld K 23"

    ''' <summary>
    ''' These are the same steps as for K22, using K23Feld and the second grid.
    ''' </summary>
    Public Sub LateralSteifigkeitsmatrixFeldK23ErgebnisDarstellung(ByVal Eingabeform As ProjektMaske)

        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld = True And PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldExecute = True Then


            LateralSteifigkeitsmatrixFeldOutINI.SteifigkeitsmatrixFeldK23ErgebnisKomponente(Eingabeform)
          
            '---------------------------------------------------------------------------------------------------
            Dim ListeZeile1 As List(Of List(Of Double)) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.K23Feld

            PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.getPrintTabelle(Eingabeform, ListeZeile1, Eingabeform.DataGridViewErgebnisLVSMF2.DataSource)

            PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.HeaderColor(Eingabeform, Eingabeform.DataGridViewErgebnisLVSMF2)


        End If

    End Sub

#End Region

#Region "Steifigkeitsmatix K 32"

    ''' <summary>
    ''' These are the same steps, using K32Feld and the third grid.
    ''' </summary>
    Public Sub LateralSteifigkeitsmatrixFeldK32ErgebnisDarstellung(ByVal Eingabeform As ProjektMaske)

        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld = True And PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldExecute = True Then

            LateralSteifigkeitsmatrixFeldOutINI.SteifigkeitsmatrixFeldK32ErgebnisKomponente(Eingabeform)
 
            '---------------------------------------------------------------------------------------------------
            Dim ListeZeile1 As List(Of List(Of Double)) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.K32Feld

            PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.getPrintTabelle(Eingabeform, ListeZeile1, Eingabeform.DataGridViewErgebnisLVSMF3.DataSource)

            PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.HeaderColor(Eingabeform, Eingabeform.DataGridViewErgebnisLVSMF3)


        End If

    End Sub

#End Region

#Region "Steifigkeitsmatix K 33"

    Public Sub LateralSteifigkeitsmatrixFeldK33ErgebnisDarstellung(ByVal Eingabeform As ProjektMaske)

        If PROJEKTNEW.Eingabedaten.Berechnungsverfahren.lateralSteifigkeitsmatrixFeld = True And PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldExecute = True Then


            LateralSteifigkeitsmatrixFeldOutINI.SteifigkeitsmatrixFeldK33ErgebnisKomponente(Eingabeform)
       
            '---------------------------------------------------------------------------------------------------
            Dim ListeZeile1 As List(Of List(Of Double)) = PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.K33Feld

            ' This call and the HeaderColor call below must name the same grid.
            PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.getPrintTabelle(Eingabeform, ListeZeile1, Eingabeform.DataGridViewErgebnisLVSMF4.DataSource)

            PROJEKTNEW.Berechnung.LateralSteifigkeitsmatrixFeldBerechnung.HeaderColor(Eingabeform, Eingabeform.DataGridViewErgebnisLVSMF4)


        End If

    End Sub

#End Region

#End Region

End Module
