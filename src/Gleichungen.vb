''' <summary>
''' Closed-form soil relations for the pile analysis; angles arrive in degrees and are converted
''' with /180*PI. getE0py and getEsd share the same V ratio. The load points from getPKurven are
''' meant as the PKurven input of getYKurven for the same PilePuVector and j.
''' </summary>
Module Gleichungen

	''' <summary>
	''' a is (1+sin Phi)/(1-sin Phi) and delta is -2/3 of Phi in radians, so the root equals
	''' |a*Ah^b|*|cos delta|. For example, Phi=30 gives a=3.
	''' </summary>
	Public Function getKpgh(ByVal Phi As Double) As Double
		Dim KpgH As Double = 0.0
		Dim delta As Double = -2 / 3 * (Phi / 180) * Math.PI
		Dim a As Double = (1 + Math.Sin(Phi / 180 * Math.PI)) / (1 - Math.Sin(Phi / 180 * Math.PI))
		Dim Ah As Double = 1 - 0.53 * delta
		Dim b As Double = 0.26 + 5.96 * (Phi / 180) * Math.PI
		Dim c As Double = 1 + (Math.Tan(delta) ^ 2)

		KpgH = (((a * (Ah ^ b)) ^ 2) / c) ^ 0.5

		Return KpgH
	End Function
	''' <summary>
	''' Ph/Ps reduces to 2(1-V)/(1-2V). For example, V=0.25 gives 1.875/0.625=3, so E0py is
	''' 3*G0*SFpyTotal. V=0.5 makes Ps zero and the result non-finite.
	''' </summary>
	Public Function getE0py(ByVal G0 As Double, ByVal V As Double, ByVal SFpyTotal As Double) As Double
		Dim E0py As Double = 0.0
		Dim Ph As Double = 2 * (1 - (V ^ 2))
		Dim Ps As Double = 1 - V - (2 * (V ^ 2))

		E0py = G0 * (Ph / Ps) * SFpyTotal

		Return E0py
	End Function
	''' <summary>
	''' Below YA the value moves from N0 toward NA with the fourth root of Y/YA. For example,
	''' Y=YA/16 gives the midpoint and Y=0 gives N0.
	''' </summary>
	Public Function getN(ByVal N0 As Double, ByVal NA As Double, ByVal YA As Double, ByVal Y As Double) As Double
		Dim N As Double = 0.0

		If Y < YA Then
			N = N0 + (NA - N0) * ((Y / YA) ^ 0.25)
		Else
			N = NA
		End If

		Return N
	End Function
	''' <summary>
	''' Linear in Phi: 2.4 at 30, falling by 0.08 per degree, so Phi=35 gives 2.0.
	''' </summary>
	Public Function getNA(ByVal Phi As Double, ByVal z As Double, ByVal D As Double) As Double
		Dim NA As Double = 2.4 - (Phi - 30) * 0.08

		Return NA
	End Function
	Public Function getN0(ByVal E0py As Double, ByVal D As Double, ByVal YB As Double, ByVal PB As Double) As Double
		Dim Z As Double = (10 ^ -5) * D / YB
		Dim N As Double = E0py * (10 ^ -5) * D / PB

		Return Math.Log10(Z) / Math.Log10(N)
	End Function
	Public Function getEsd(ByVal G0 As Double, ByVal V As Double) As Double
		Dim Esd As Double = 0.0
		Dim Ph As Double = 2 * (1 - (V ^ 2))
		Dim Ps As Double = 1 - V - (2 * (V ^ 2))

		Esd = G0 * (Ph / Ps)

		Return Esd
	End Function
	''' <summary>
	''' The 0.35 floor applies once z/D reaches about 5.4, where 0.33*sqrt(z/(7.5D)) equals 0.28.
	''' </summary>
	Public Function getRB(ByVal z As Double, ByVal D As Double) As Double
		Dim RB As Double = 0.0

		RB = Math.Max(0.63 - ((z / D / 7.5) ^ 0.5) * 0.33, 0.35)  'steht nicht in der Norm und in der DIN ist die Reihenfolge anderes herum

		Return RB
	End Function
	Public Function getArctanhInv(ByVal Winkel As Double) As Double
		Dim arctanh As Double = 0.5 * Math.Log((1 + Winkel) / (1 - Winkel))

		Return arctanh
	End Function
	''' <summary>
	''' Gives 101 evenly spaced loads from 0 to 0.9*Pu of entry j. For example, Pu=1000 gives steps
	''' of 9 up to 900.
	''' </summary>
	Public Function getPKurven(ByVal PilePuVector As Vector, ByVal j As Integer) As Vector
		Dim PKurvenVector As Vector = New Vector(101), TabMax As Double = 0.9
		Dim VerformungPfahlKennwerte As System.Collections.Generic.List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
		Dim VerformungBodenKennwerte As System.Collections.Generic.List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte

		For i = 0 To 100
			PKurvenVector.setElement(i * TabMax * PilePuVector.getElement(j) / 100, i)
		Next

		Return PKurvenVector
	End Function
	Public Function getYKurven(ByVal PKurven As Vector, ByVal PilePuVector As Vector, ByVal TiefeZ As Double, ByVal Es As Double, ByVal G0 As Double, ByVal j As Integer) As Vector
		Dim YKurvenVector As Vector = New Vector(101), TabMax As Double = 0.9
		Dim DruckPhi As Vector, PfahlDurchm As Vector
		Dim VerformungPfahlKennwerte As System.Collections.Generic.List(Of Vector) = PROJEKTNEW.Berechnung.VerformungPfahlKennwerte
		Dim VerformungBodenKennwerte As System.Collections.Generic.List(Of Vector) = PROJEKTNEW.Berechnung.VerformungBodenKennwerte
		Dim Esd As Double, G0_Kurven As Double, Sinus As Double, KS As Double, ZaehlerDP As Double, ZaehlerTanh As Double

		DruckPhi = VerformungBodenKennwerte.Item(5)
		PfahlDurchm = VerformungBodenKennwerte.Item(11)

		Sinus = DruckPhi.getElement(j) - 0.5 * (VerformungPfahlKennwerte.Item(4).getElement(j) - 2)
		G0_Kurven = 1 - Math.Sin((Sinus / 180) * Math.PI)
		KS = ((0.008085 * Sinus ^ 2.45) - 26.09) * 1000
		Esd = getEsd(G0, PfahlDurchm.getElement(j))

		For i = 0 To 100
			' ZaehlerDP moves linearly from KS*Esd/Es at zero load to KS at 0.9*Pu. For example,
			' at i=50 it is KS*(1+0.5*(Esd/Es-1)).
			ZaehlerDP = KS * (1 + ((1 - (PKurven.getElement(i) / (0.9 * PilePuVector.getElement(j)))) * ((Esd / Es) - 1)))
			' Since P/(0.9*Pu) is i/100, the last point would need artanh(1), which is infinite,
			' so the factor 10 is used instead.
			If i < 100 Then
				ZaehlerTanh = TabMax * PilePuVector.getElement(j) / (ZaehlerDP * TiefeZ) * getArctanhInv(PKurven.getElement(i) / (PilePuVector.getElement(j) * TabMax))
			Else
				ZaehlerTanh = TabMax * PilePuVector.getElement(j) / (ZaehlerDP * TiefeZ) * 10
			End If
			' A zero Pu makes the argument 0/0, so such points become 0 rather than NaN.
			If Double.IsNaN(ZaehlerTanh) Then
				ZaehlerTanh = 0
			End If
			YKurvenVector.setElement(ZaehlerTanh, i)
		Next

		Return YKurvenVector
	End Function
End Module
