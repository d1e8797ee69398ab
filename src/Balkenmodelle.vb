''' <summary>
''' Builds finite-element stiffness matrices for plane beams that are split into elements. The 6x6
''' forms use three freedoms per node (axial, transverse, rotation), and the 4x4 forms use two
''' (transverse, rotation). The getKred functions assemble a global matrix for a chain of elements,
''' placing each element's block at an offset of 3 or 2 freedoms per node. Neighbouring elements
''' therefore overlap on their shared node and their entries there are summed, and node spring
''' stiffnesses are added to the diagonal. The getKelem functions return a single element's block,
''' and the variants with T take a shear stiffness GA that replaces the pure EI bending terms.
''' </summary>
Module Balkenmodelle

#Region "Kredit-Balkengleichungen"
    ''' <summary>
    ''' Assembles the global matrix for LeVector.Count elements. EA, EI and LeVector are indexed per
    ''' element, while kl, ka and qb are indexed per node, so they need one entry more than there
    ''' are elements, and the matrix side is 3 times the length of kl. Example with two elements and
    ''' three nodes: the side is 9, element 0 writes rows and columns 0 to 5, element 1 writes 3 to
    ''' 8, and the overlap 3 to 5 is where both contributions add.
    ''' </summary>
    Public Function getKred6X6(ByVal EA As List(Of Double), ByVal EI As List(Of Double), ByVal LeVector As Vector, ByVal kl As Vector, ByVal ka As Vector, ByVal qb As Vector, ByVal kb As Double) As Matrix
        Dim K As New Matrix(kl.length * 3) ' (12 x 12)Matrix(i,j)
        Dim n As Integer = 0
        For alpha = 0 To LeVector.Count - 1
            Dim i As Integer = alpha * 3
            n = alpha
            ' The first node's entries are added onto what is already in the cell, because the
            ' previous element's end node wrote the same cells; for alpha = 0 this relies on the
            ' cells still holding zero.
            K.setElement(EA(n) / LeVector.getElement(n) + (K.getElement(i, i)), i, i)  'k11
            ' Springs of node 0 are added only here; every later node receives its springs through
            ' the n + 1 terms of the element that ends at it, so each node's springs enter once.
            If n = 0 Then
                K.setElement(K.getElement(i, i) + ka.getElement(n), i, i)  'ka
            End If
            ' Per node the freedoms are ordered axial, transverse, rotation, and axial terms do
            ' not couple with bending, which gives the zeros.
            K.setElement(0, i, i + 1) 'k12
            K.setElement(0, i, i + 2) 'k13
            K.setElement(0, i + 1, i) 'k21
            K.setElement(12 * EI(n) / (LeVector.getElement(n) ^ 3) + K.getElement(i + 1, i + 1), i + 1, i + 1) 'k22
            If n = 0 Then
                K.setElement(K.getElement(i + 1, i + 1) + kl.getElement(n), i + 1, i + 1)  'kl
            End If
            ' The coupling inside a node block is accumulated too. With EI = 1 and L = 2 for both
            ' neighbours, the previous element left +1.5 in this cell and this line adds -1.5, so
            ' an interior node between equal elements ends with 0.
            K.setElement(-6 * EI(n) / (LeVector.getElement(n) ^ 2) + K.getElement(i + 1, i + 2), i + 1, i + 2) 'k23
            K.setElement(0, i + 2, i) 'k31
            K.setElement(-6 * EI(n) / (LeVector.getElement(n) ^ 2) + K.getElement(i + 2, i + 1), i + 2, i + 1) 'k32
            K.setElement((4 * EI(n) / LeVector.getElement(n)) + K.getElement(i + 2, i + 2), i + 2, i + 2) 'k33
            ' The blocks coupling the two nodes of this element are set rather than summed, since
            ' no other element writes them.
            K.setElement(-EA(n) / LeVector.getElement(n), i, i + 3) 'k14
            K.setElement(0, i, i + 4) 'k15
            K.setElement(0, i, i + 5) 'k16
            K.setElement(0, i + 1, 3) 'k24
            K.setElement(-12 * EI(n) / (LeVector.getElement(n) ^ 3), i + 1, i + 4) 'k25
            K.setElement(-6 * EI(n) / (LeVector.getElement(n) ^ 2), i + 1, i + 5) 'k26
            K.setElement(0, i + 2, i + 3) 'k34
            K.setElement(6 * EI(n) / (LeVector.getElement(n) ^ 2), i + 2, i + 4) 'k35
            K.setElement(2 * EI(n) / LeVector.getElement(n), i + 2, i + 5) 'k36
            K.setElement(-EA(n) / LeVector.getElement(n), i + 3, i) 'k41
            K.setElement(0, i + 3, i + 1) 'k42
            K.setElement(0, i + 3, i + 2) 'k43
            K.setElement(0, i + 4, i) 'k51
            K.setElement(-12 * EI(n) / (LeVector.getElement(n) ^ 3), i + 4, i + 1) 'k52
            K.setElement(6 * EI(n) / (LeVector.getElement(n) ^ 2), i + 4, i + 2) 'k53
            K.setElement(0, i + 5, i) 'k61
            K.setElement(-6 * EI(n) / (LeVector.getElement(n) ^ 2), i + 5, i + 1) 'k62
            K.setElement(2 * EI(n) / LeVector.getElement(n), i + 5, i + 2) 'k63
            ' The end node's axial diagonal also takes ka and qb of node n + 1; qb is read only
            ' from index 1 onwards.
            K.setElement(EA(n) / LeVector.getElement(n) + K.getElement(i + 3, i + 3) + ka.getElement(n + 1) + qb.getElement(n + 1), i + 3, i + 3) 'k44
            K.setElement(0, i + 3, i + 4) 'k45
            K.setElement(0, i + 3, i + 5) 'k46
            K.setElement(0, i + 4, i + 3) 'k54
            ' Lateral spring of the end node. With EI = 1, L = 2 and kl = 0 this cell holds 1.5,
            ' and the next element then adds its own 1.5.
            K.setElement(12 * EI(n) / (LeVector.getElement(n) ^ 3) + K.getElement(i + 4, i + 4) + kl.getElement(n + 1), i + 4, i + 4) 'k55
            K.setElement(6 * EI(n) / (LeVector.getElement(n) ^ 2) + K.getElement(i + 4, i + 5), i + 4, i + 5) 'k56
            K.setElement(0, i + 5, i + 3) 'k64
            K.setElement(6 * EI(n) / (LeVector.getElement(n) ^ 2) + K.getElement(i + 5, i + 4), i + 5, i + 4) 'k65
            K.setElement((4 * EI(n) / LeVector.getElement(n)) + K.getElement(i + 5, i + 5), i + 5, i + 5) 'k66
        Next
        ' kb is added once after the loop, to the rotation freedom of node 0 at index 2.
        K.setElement(K.getElement(2, 2) + kb, 2, 2)
        Return K
    End Function

    ''' <summary>
    ''' Uses the same assembly pattern and spring placement as getKred6X6, but the transverse and
    ''' rotation entries come from GA together with EI. The loop runs kl.length - 1 times, which is
    ''' one element fewer than the number of nodes.
    ''' </summary>
    Public Function getKredT6X6(ByVal EA As List(Of Double), ByVal EI As List(Of Double), ByVal GA As List(Of Double), ByVal LeVector As Vector, ByVal kl As Vector, ByVal ka As Vector, ByVal qb As Vector, ByVal kb As Double) As Matrix
        Dim K As New Matrix(kl.length * 3) ' (12 x 12)Matrix(i,j)
        Dim n As Integer = 0
        For alpha = 0 To kl.length - 2
            Dim i As Integer = alpha * 3
            n = alpha
            K.setElement(EA(n) / LeVector.getElement(n) + (K.getElement(i, i)), i, i)
            If n = 0 Then
                K.setElement(K.getElement(i, i) + ka.getElement(n), i, i) 'ka
            End If
            K.setElement(0, i, i + 1)
            K.setElement(0, i, i + 2)
            K.setElement(0, i + 1, i)
            ' Shear-based entries, for example with GA = 6, L = 2 and EI = 4: this diagonal is GA
            ' / L = 3, the transverse-rotation coupling is -0.5 * GA = -3, and the rotation
            ' diagonal is GA * L / 3 + EI / L = 4 + 2 = 6.
            K.setElement(GA(n) / LeVector.getElement(n) + K.getElement(i + 1, i + 1), i + 1, i + 1)
            If n = 0 Then
                K.setElement(K.getElement(i + 1, i + 1) + kl.getElement(n), i + 1, i + 1) '+kl
            End If
            K.setElement(-0.5 * GA(n) + K.getElement(i + 1, i + 2), i + 1, i + 2)
            K.setElement(0, i + 2, i)
            K.setElement(-0.5 * GA(n) + K.getElement(i + 2, i + 1), i + 2, i + 1)
            K.setElement((1 / 3) * GA(n) * LeVector.getElement(n) + EI(n) / LeVector.getElement(n) + K.getElement(i + 2, i + 2), i + 2, i + 2)
            K.setElement(-EA(n) / LeVector.getElement(n), i, i + 3)
            K.setElement(0, i, i + 4)
            K.setElement(0, i, i + 5)
            K.setElement(0, i + 1, 3)
            K.setElement(-GA(n) / LeVector.getElement(n), i + 1, i + 4)
            K.setElement(-0.5 * GA(n), i + 1, i + 5)
            K.setElement(0, i + 2, i + 3)
            K.setElement(0.5 * GA(n), i + 2, i + 4)
            ' The rotation coupling between the two nodes is GA * L / 6 - EI / L. With GA = 6, L =
            ' 2 and EI = 4 this gives 2 - 2 = 0, so its sign depends on the ratio of shear to
            ' bending stiffness and on the length.
            K.setElement((1 / 6) * GA(n) * LeVector.getElement(n) - EI(n) / LeVector.getElement(n), i + 2, i + 5)
            K.setElement(-EA(n) / LeVector.getElement(n), i + 3, i)
            K.setElement(0, i + 3, i + 1)
            K.setElement(0, i + 3, i + 2)
            K.setElement(0, i + 4, i)
            K.setElement(-GA(n) / LeVector.getElement(n), i + 4, i + 1)
            K.setElement(0.5 * GA(n), i + 4, i + 2)
            K.setElement(0, i + 5, i)
            K.setElement(-0.5 * GA(n), i + 5, i + 1)
            K.setElement((1 / 6) * GA(n) * LeVector.getElement(n) - EI(n) / LeVector.getElement(n), i + 5, i + 2)
            ' As in getKred6X6, the end node takes ka and qb of node n + 1 on top of the value
            ' already in the cell.
            K.setElement(EA(n) / LeVector.getElement(n) + K.getElement(i + 3, i + 3) + ka.getElement(n + 1) + qb.getElement(n + 1), i + 3, i + 3)
            K.setElement(0, i + 3, i + 4)
            K.setElement(0, i + 3, i + 5)
            K.setElement(0, i + 4, i + 3)
            K.setElement(GA(n) / LeVector.getElement(n) + K.getElement(i + 4, i + 4) + kl.getElement(n + 1), i + 4, i + 4)
            K.setElement(0.5 * GA(n) + K.getElement(i + 4, i + 5), i + 4, i + 5)
            K.setElement(0, i + 5, i + 3)
            K.setElement(0.5 * GA(n) + K.getElement(i + 5, i + 4), i + 5, i + 4)
            K.setElement((1 / 3) * GA(n) * LeVector.getElement(n) + EI(n) / LeVector.getElement(n) + K.getElement(i + 5, i + 5), i + 5, i + 5)
        Next
        ' The rotation spring kb goes only to node 0's rotation freedom.
        K.setElement(K.getElement(2, 2) + kb, 2, 2)
        Return K
    End Function

    ''' <summary>
    ''' Returns the block of one element with a single EA, EI and length; it matches one element's
    ''' contribution in getKred6X6 when all springs are zero.
    ''' </summary>
    Public Function getKelem6X6(ByVal EA As Double, ByVal EI As Double, ByVal Le As Double, ByVal kl As Vector, ByVal ka As Vector, ByVal qb As Vector, ByVal g As Integer) As Matrix
        Dim Kelem As New Matrix(6) ' (6 x 6)Matrix(i,j)
        Dim i As Integer = 0
        Kelem.setElement(EA / Le, i, i) 'k11
        Kelem.setElement(0, i, i + 1) 'k12
        Kelem.setElement(0, i, i + 2) 'k13
        Kelem.setElement(0, i + 1, i) 'k21
        ' Worked values for EI = 1 and L = 2: 12 / 8 = 1.5 here, 6 / 4 = 1.5 in magnitude for the
        ' transverse-rotation couplings, 4 / 2 = 2 on each rotation diagonal and 2 / 2 = 1 for the
        ' cross-rotation terms.
        Kelem.setElement(12 * EI / (Le ^ 3), i + 1, i + 1) 'k22
        Kelem.setElement(-6 * EI / (Le ^ 2), i + 1, i + 2) 'k23
        Kelem.setElement(0, i + 2, i) 'k31
        Kelem.setElement(-6 * EI / (Le ^ 2), i + 2, i + 1) 'k32
        Kelem.setElement(4 * EI / Le, i + 2, i + 2) 'k33
        Kelem.setElement(-EA / Le, i, i + 3) 'k14
        Kelem.setElement(0, i, i + 4) 'k15
        Kelem.setElement(0, i, i + 5) 'k16
        Kelem.setElement(0, i + 1, 3) 'k24
        Kelem.setElement(-12 * EI / (Le ^ 3), i + 1, i + 4) 'k25
        Kelem.setElement(-6 * EI / (Le ^ 2), i + 1, i + 5) 'k26
        Kelem.setElement(0, i + 2, i + 3) 'k34
        Kelem.setElement(6 * EI / (Le ^ 2), i + 2, i + 4) 'k35
        Kelem.setElement(2 * EI / Le, i + 2, i + 5) 'k36
        Kelem.setElement(-EA / Le, i + 3, i) 'k41
        Kelem.setElement(0, i + 3, i + 1) 'k42
        Kelem.setElement(0, i + 3, i + 2) 'k43
        Kelem.setElement(0, i + 4, i) 'k51
        Kelem.setElement(-12 * EI / (Le ^ 3), i + 4, i + 1) 'k52
        Kelem.setElement(6 * EI / (Le ^ 2), i + 4, i + 2) 'k53
        Kelem.setElement(0, i + 5, i) 'k61
        Kelem.setElement(-6 * EI / (Le ^ 2), i + 5, i + 1) 'k62
        Kelem.setElement(2 * EI / Le, i + 5, i + 2) 'k63
        ' The diagonal entries here are plain values, because a lone element has no neighbour to
        ' accumulate with.
        Kelem.setElement(EA / Le, i + 3, i + 3) 'k44
        Kelem.setElement(0, i + 3, i + 4) 'k45
        Kelem.setElement(0, i + 3, i + 5) 'k46
        Kelem.setElement(0, i + 4, i + 3) 'k54
        Kelem.setElement(12 * EI / (Le ^ 3), i + 4, i + 4) 'k55
        Kelem.setElement(6 * EI / (Le ^ 2), i + 4, i + 5) 'k56
        Kelem.setElement(0, i + 5, i + 3) 'k64
        Kelem.setElement(6 * EI / (Le ^ 2), i + 5, i + 4) 'k65
        Kelem.setElement(4 * EI / Le, i + 5, i + 5) 'k66
        Return Kelem
    End Function

    ''' <summary>
    ''' Shear-stiffness counterpart of getKelem6X6; it matches one element of getKredT6X6 when all
    ''' springs are zero.
    ''' </summary>
    Public Function getKelemT6X6(ByVal EA As Double, ByVal EI As Double, ByVal GA As Double, ByVal Le As Double, ByVal kl As Vector, ByVal ka As Vector, ByVal qb As Vector, ByVal g As Integer) As Matrix
        Dim Kelem As New Matrix(6) ' (6 x 6)Matrix(i,j)
        Dim i As Integer = 0
        Kelem.setElement(EA / Le, i, i)
        Kelem.setElement(0, i, i + 1)
        Kelem.setElement(0, i, i + 2)
        Kelem.setElement(0, i + 1, i)
        Kelem.setElement(GA / Le, i + 1, i + 1)
        Kelem.setElement(-0.5 * GA, i + 1, i + 2)
        Kelem.setElement(0, i + 2, i)
        Kelem.setElement(-0.5 * GA, i + 2, i + 1)
        ' Unlike the 4EI/L form, this rotation diagonal grows with L through GA * L / 3, so the
        ' element length shifts the balance between the shear and bending parts.
        Kelem.setElement((1 / 3) * GA * Le + EI / Le, i + 2, i + 2)
        Kelem.setElement(-EA / Le, i, i + 3)
        Kelem.setElement(0, i, i + 4)
        Kelem.setElement(0, i, i + 5)
        Kelem.setElement(0, i + 1, 3)
        Kelem.setElement(-GA / Le, i + 1, i + 4)
        Kelem.setElement(-0.5 * GA, i + 1, i + 5)
        Kelem.setElement(0, i + 2, i + 3)
        Kelem.setElement(0.5 * GA, i + 2, i + 4)
        Kelem.setElement((1 / 6) * GA * Le - EI / Le, i + 2, i + 5)
        Kelem.setElement(-EA / Le, i + 3, i)
        Kelem.setElement(0, i + 3, i + 1)
        Kelem.setElement(0, i + 3, i + 2)
        Kelem.setElement(0, i + 4, i)
        Kelem.setElement(-GA / Le, i + 4, i + 1)
        Kelem.setElement(0.5 * GA, i + 4, i + 2)
        Kelem.setElement(0, i + 5, i)
        Kelem.setElement(-0.5 * GA, i + 5, i + 1)
        Kelem.setElement((1 / 6) * GA * Le - EI / Le, i + 5, i + 2)
        Kelem.setElement(EA / Le, i + 3, i + 3)
        Kelem.setElement(0, i + 3, i + 4)
        Kelem.setElement(0, i + 3, i + 5)
        Kelem.setElement(0, i + 4, i + 3)
        Kelem.setElement(GA / Le, i + 4, i + 4)
        Kelem.setElement(0.5 * GA, i + 4, i + 5)
        Kelem.setElement(0, i + 5, i + 3)
        Kelem.setElement(0.5 * GA, i + 5, i + 4)
        Kelem.setElement((1 / 3) * GA * Le + EI / Le, i + 5, i + 5)
        Return Kelem
    End Function
#End Region

#Region "Kredit Balken (4x4)"
    ''' <summary>
    ''' Assembles a bending-only matrix with two freedoms per node, transverse then rotation, so the
    ''' side is 2 times the length of kl. kl holds one lateral spring per node, and EI and LeVector
    ''' hold one value per element.
    ''' </summary>
    Public Function getKred4X4(ByVal EA As List(Of Double), ByVal EI As List(Of Double), ByVal LeVector As Vector, ByVal kl As Vector, Optional ByVal Displacement As Double = 0, Optional ByVal Rotation As Double = 0) As Matrix

        Dim k As New Matrix(kl.length * 2) 'k(i,j)
        Dim n As Integer = 0

        For alpha = 0 To LeVector.Count - 1

            ' Element alpha starts at freedom 2 * alpha; element 1 therefore covers freedoms 2 to
            ' 5 and shares freedoms 2 and 3 with element 0.
            Dim i As Integer = (alpha * 2)

            n = alpha
            'Komponente des Matrix Eintrags
            k.setElement(12 * EI(n) / (LeVector.getElement(n) ^ 3) + k.getElement(i, i), i, i)
            If n = 0 Then
                k.setElement(k.getElement(i, i) + kl.getElement(n), i, i)
            End If
            ' The couplings within the start node are accumulated like the diagonal; with equal EI
            ' and L, the previous element's +6EI/L² and this -6EI/L² cancel at the shared node.
            k.setElement(-6 * EI(n) / (LeVector.getElement(n) ^ 2) + k.getElement(i, i + 1), i, i + 1)
            k.setElement(-6 * EI(n) / (LeVector.getElement(n) ^ 2) + k.getElement(i + 1, i), i + 1, i)
            k.setElement(4 * EI(n) / LeVector.getElement(n) + k.getElement(i + 1, i + 1), i + 1, i + 1)

            ' Entries linking the two nodes of one element are set directly, since only this
            ' element writes them.
            k.setElement(-12 * EI(n) / (LeVector.getElement(n) ^ 3), i, i + 2)
            k.setElement(-6 * EI(n) / (LeVector.getElement(n) ^ 2), i, i + 3)
            k.setElement(6 * EI(n) / (LeVector.getElement(n) ^ 2), i + 1, i + 2)
            k.setElement(2 * EI(n) / LeVector.getElement(n), i + 1, i + 3)

            k.setElement(-12 * EI(n) / (LeVector.getElement(n) ^ 3), i + 2, i)
            k.setElement(6 * EI(n) / (LeVector.getElement(n) ^ 2), i + 2, i + 1)
            k.setElement(-6 * EI(n) / (LeVector.getElement(n) ^ 2), i + 3, i)
            k.setElement(2 * EI(n) / LeVector.getElement(n), i + 3, i + 1)

            ' End-node entries add to cells that are still zero at this point; the next element
            ' later adds its start-node terms to the same cells.
            k.setElement(12 * EI(n) / (LeVector.getElement(n) ^ 3) + k.getElement(i + 2, i + 2) + kl.getElement(n + 1), i + 2, i + 2)
            k.setElement(6 * EI(n) / (LeVector.getElement(n) ^ 2) + k.getElement(i + 2, i + 3), i + 2, i + 3)
            k.setElement(6 * EI(n) / (LeVector.getElement(n) ^ 2) + k.getElement(i + 3, i + 2), i + 3, i + 2)
            k.setElement(4 * EI(n) / LeVector.getElement(n) + k.getElement(i + 3, i + 3), i + 3, i + 3)
        Next
        ' Displacement and Rotation act as extra springs on node 0's two freedoms; at their
        ' default of 0 they leave the matrix unchanged.
        k.setElement(k.getElement(0, 0) + Displacement, 0, 0)
        k.setElement(k.getElement(1, 1) + Rotation, 1, 1)
        Return k
    End Function

    ''' <summary>
    ''' The shear-stiffness version of getKred4X4, with the same offsets, spring placement and end
    ''' adjustments.
    ''' </summary>
    Public Function getKredT4X4(ByVal EA As List(Of Double), ByVal EI As List(Of Double), ByVal GA As List(Of Double), ByVal LeVector As Vector, ByVal kl As Vector, Optional ByVal Displacement As Double = 0, Optional ByVal Rotation As Double = 0) As Matrix
        Dim k As New Matrix(kl.length * 2) 'k(i,j)
        Dim n As Integer = 0

        For alpha = 0 To LeVector.Count - 1

            Dim i As Integer = (alpha * 2)
            n = alpha
            'Komponente des Matrix Eintrags
            k.setElement(GA(n) / LeVector.getElement(n) + k.getElement(i, i), i, i)
            If n = 0 Then
                k.setElement(k.getElement(i, i) + kl.getElement(n), i, i)  'kl
            End If
            ' -0.5 * GA from this element and +0.5 * GA left by the previous element's end node
            ' cancel at an interior node when both elements have the same GA.
            k.setElement(-0.5 * GA(n) + k.getElement(i, i + 1), i, i + 1)
            k.setElement(-0.5 * GA(n) + k.getElement(i + 1, i), i + 1, i)
            ' With two equal elements of GA = 6, L = 2 and EI = 4, an interior node collects 6 + 6
            ' = 12 on its rotation diagonal.
            k.setElement(1 / 3 * GA(n) * LeVector.getElement(n) + EI(n) / LeVector.getElement(n) + k.getElement(i + 1, i + 1), i + 1, i + 1)

            k.setElement(-GA(n) / LeVector.getElement(n), i, i + 2)
            k.setElement(-0.5 * GA(n), i, i + 3)
            k.setElement(0.5 * GA(n), i + 1, i + 2)
            k.setElement(1 / 6 * GA(n) * LeVector.getElement(n) - EI(n) / LeVector.getElement(n), i + 1, i + 3)

            k.setElement(-GA(n) / LeVector.getElement(n), i + 2, i)
            k.setElement(0.5 * GA(n), i + 2, i + 1)
            k.setElement(-0.5 * GA(n), i + 3, i)
            k.setElement(1 / 6 * GA(n) * LeVector.getElement(n) - EI(n) / LeVector.getElement(n), i + 3, i + 1)

            k.setElement((GA(n) / LeVector.getElement(n)) + k.getElement(i + 2, i + 2) + kl.getElement(n + 1), i + 2, i + 2)
            k.setElement(0.5 * GA(n) + k.getElement(i + 2, i + 3), i + 2, i + 3)
            k.setElement(0.5 * GA(n) + k.getElement(i + 3, i + 2), i + 3, i + 2)
            k.setElement(1 / 3 * GA(n) * LeVector.getElement(n) + EI(n) / LeVector.getElement(n) + k.getElement(i + 3, i + 3), i + 3, i + 3)
        Next
        ' As in getKred4X4, these optional values stiffen only node 0.
        k.setElement(k.getElement(0, 0) + Displacement, 0, 0)
        k.setElement(k.getElement(1, 1) + Rotation, 1, 1)
        Return k
    End Function

    ''' <summary>
    ''' The block of one element with the same cubic bending entries that getKred4X4 writes per
    ''' element, excluding springs.
    ''' </summary>
    Public Function getKelem4X4(ByVal EA As Double, ByVal EI As Double, ByVal Le As Double, ByVal kl As Vector, ByVal g As Integer) As Matrix
        Dim k As New Matrix(4)
        Dim i As Integer = 0

        k.setElement(12 * EI / (Le ^ 3), i, i)
        k.setElement(-6 * EI / (Le ^ 2), i, i + 1)
        k.setElement(-6 * EI / (Le ^ 2), i + 1, i)
        k.setElement(4 * EI / Le, i + 1, i + 1)

        k.setElement(-12 * EI / (Le ^ 3), i, i + 2)
        k.setElement(-6 * EI / (Le ^ 2), i, i + 3)
        k.setElement(6 * EI / (Le ^ 2), i + 1, i + 2)
        k.setElement(2 * EI / Le, i + 1, i + 3)

        k.setElement(-12 * EI / (Le ^ 3), i + 2, i)
        k.setElement(6 * EI / (Le ^ 2), i + 2, i + 1)
        k.setElement(-6 * EI / (Le ^ 2), i + 3, i)
        k.setElement(2 * EI / Le, i + 3, i + 1)

        k.setElement(12 * EI / (Le ^ 3), i + 2, i + 2)
        k.setElement(6 * EI / (Le ^ 2), i + 2, i + 3)
        k.setElement(6 * EI / (Le ^ 2), i + 3, i + 2)
        k.setElement(4 * EI / Le, i + 3, i + 3)

        Return k
    End Function

    ''' <summary>
    ''' The single-element block with the shear-stiffness entries of getKredT4X4, excluding springs.
    ''' </summary>
    Public Function getKelemT4X4(ByVal EA As Double, ByVal EI As Double, ByVal GA As Double, ByVal Le As Double, ByVal kl As Vector, ByVal g As Integer) As Matrix
        Dim k As New Matrix(4)
        Dim i As Integer = 0

        k.setElement(GA / Le, i, i)
        k.setElement(-0.5 * GA, i, i + 1)
        k.setElement(-0.5 * GA, i + 1, i)
        k.setElement((1 / 3) * GA * Le + EI / Le, i + 1, i + 1)

        k.setElement(-GA / Le, i, i + 2)
        k.setElement(-0.5 * GA, i, i + 3)
        k.setElement(0.5 * GA, i + 1, i + 2)
        ' The sign of GA * L / 6 - EI / L follows the ratio of shear to bending stiffness, as in
        ' the 6x6 form.
        k.setElement((1 / 6) * GA * Le - EI / Le, i + 1, i + 3)

        k.setElement(-GA / Le, i + 2, i)
        k.setElement(0.5 * GA, i + 2, i + 1)
        k.setElement(-0.5 * GA, i + 3, i)
        k.setElement((1 / 6) * GA * Le - EI / Le, i + 3, i + 1)

        k.setElement(GA / Le, i + 2, i + 2)
        k.setElement(0.5 * GA, i + 2, i + 3)
        k.setElement(0.5 * GA, i + 3, i + 2)
        k.setElement((1 / 3) * GA * Le + EI / Le, i + 3, i + 3)


        Return k
    End Function
#End Region

End Module
