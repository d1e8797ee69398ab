' Wires the project form's tab pages, icons, menu items, closing and loading to shared helpers
' through short event handlers. Entering an input tab page calls that page's MaskeInputLaden
' loader, but only when the project object PROJEKTNEW exists and erstesBetreten accepts the
' sender; leaving input pages 5 and 6 empties their grids. Entering an output page calls its
' MaskeOutputLaden loader whenever PROJEKTNEW exists, with no further check. Hovering an icon
' shows a German or an English text through IconIn.IconLabeln, chosen by
' PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache, and moving the mouse off hides lbl.
' Loading the form switches two tab controls to owner drawing through DrawOnTab, and closing calls
' Abort on Ausfuehrungsberechnung when that field is set.
Option Explicit On 
Option Strict On
Imports System.io
Imports System.Object
Imports System.Windows.Forms
Imports System.Drawing.Graphics
Imports System.Drawing
Imports ZedGraph
Imports System.IO.StreamWriter

Partial Public Class ProjektMaske
    Inherits System.Windows.Forms.Form

#Region " Events - Form1_Load_TabPageINPUT / -OUTPUT "

    ''' <summary>
    ''' Runs on every Enter of the page. AndAlso short-circuits, so erstesBetreten is not called at
    ''' all while PROJEKTNEW is Nothing. When either test fails, the page's controls keep whatever
    ''' they already show.
    ''' </summary>
    Private Sub TabPageINPUT5_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT5.Enter

        'Anzeige der vorhandenen Werte in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            ' Passes the form itself, so the loader writes into this form's controls. The Enter
            ' handlers of pages 6, 7 and 7_1 to 7_4 keep the same two-part guard and differ only
            ' in which loader they call.
            MaskeInputLadenTabPageINPUT5(Me)
        End If
    End Sub

    ''' <summary>
    ''' Leave fires when focus moves away from this page. The rows removed here come back only
    ''' through the loader that the matching Enter handler calls, and that happens only when both of
    ''' its tests pass.
    ''' </summary>
    Private Sub TabPageINPUT5_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT5.Leave


        ' Uses the same PROJEKTNEW guard as on entry but without erstesBetreten. With no project
        ' present, the grids are left as they are.
        If Not PROJEKTNEW Is Nothing Then

            'Datagridview leeren
            'Achtung: nur bei "Leave Procedure" nicht in Klickevents
            'INPUT, class Boden, Punkt 6.7
            DataGridView8.Rows.Clear()
            'Piles, Punkt 7.1
            DataGridView7.Rows.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the page 5 handler. It loads page 6 through its own loader, under the same
    ''' PROJEKTNEW and erstesBetreten conditions.
    ''' </summary>
    Private Sub TabPageINPUT6_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT6.Enter

        'Anzeige der vorhandenen Werte in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            MaskeInputLadenTabPageINPUT6(Me)
        End If
    End Sub

    ''' <summary>
    ''' Pairs with the page 6 Enter handler. Whatever that loader put into DataGridView9 and
    ''' DataGridView10 is discarded here when the page is left.
    ''' </summary>
    Private Sub TabPageINPUT6_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT6.Leave


        ' Checks PROJEKTNEW only. The grids are cleared on every leave, regardless of what
        ' erstesBetreten returned when the page was entered.
        If Not PROJEKTNEW Is Nothing Then
            'Datagridview OBERBAU leeren
            'Einflusswerte und Steifigkeitsmatrix , Punkt 8.1 und 8.2
            Me.DataGridView9.Rows.Clear()
            ' Rows.Clear removes every row of the grid. It runs after DataGridView9 is cleared,
            ' and the order between the two has no effect because neither call reads the other
            ' grid.
            Me.DataGridView10.Rows.Clear()

        End If

    End Sub

    ''' <summary>
    ''' Page 7 is handled like pages 5 and 6 on entry. There is no Leave handler for it here, so its
    ''' controls keep their contents after the page is left.
    ''' </summary>
    Private Sub TabPageINPUT7_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT7.Enter

        'Anzeige der vorhandenen Werte in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            MaskeInputLadenTabPageINPUT7(Me)
        End If
    End Sub

    ''' <summary>
    ''' Each sub-page of page 7 has its own Enter handler and its own loader. A new sub-page
    ''' therefore needs its own handler, Handles clause and loader call.
    ''' </summary>
    Private Sub TabPageINPUT7_1_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT7_1.Enter

        'Anzeige der vorhandenen Werte in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            ' The loader suffix matches the page suffix, 7_1 to loader 7_1. A mismatch would fill
            ' this page from another page's loader.
            MaskeInputLadenTabPageINPUT7_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Same guard as the other input pages. When erstesBetreten returns False, no loader runs and
    ''' the page shows its existing values.
    ''' </summary>
    Private Sub TabPageINPUT7_2_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT7_2.Enter

        'Anzeige der vorhandenen Werte in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            MaskeInputLadenTabPageINPUT7_2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Loads sub-page 7_3 under the same two conditions. No grid is cleared on leaving this
    ''' sub-page.
    ''' </summary>
    Private Sub TabPageINPUT7_3_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT7_3.Enter

        'Anzeige der vorhandenen Werte in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            MaskeInputLadenTabPageINPUT7_3(Me)
        End If
    End Sub



    ''' <summary>
    ''' Last of the input handlers in this file. It loads sub-page 7_4 through its matching loader
    ''' under the same guard.
    ''' </summary>
    Private Sub TabPageINPUT7_4_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageINPUT7_4.Enter

        'Anzeige der vorhandenen Werte in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing AndAlso erstesBetreten(sender) Then
            MaskeInputLadenTabPageINPUT7_4(Me)
        End If
    End Sub

    ''' <summary>
    ''' Output pages skip erstesBetreten. The loader reruns on every entry, so the page shows
    ''' PROJEKTNEW as it is at that moment, for example after a new calculation run.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then

            ' The form is passed to the loader as the target for display. If PROJEKTNEW is
            ' Nothing, the page keeps whatever was shown before.
            MaskeOutputLadenTabPageAXIOUTPUT1(Me)

        End If

    End Sub
    ''' <summary>
    ''' Every output handler follows one pattern: the Handles clause names the page, and the body
    ''' calls the loader with the same suffix. Only the PROJEKTNEW check decides whether the loader
    ''' runs.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT1_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT1_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            ' Reloads sub-page 1_1 of the first AXI output group on every entry. No Leave handler
            ' here clears it.
            MaskeOutputLadenTabPageAXIOUTPUT1_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for sub-page 1_2. The loader runs again each time the page is entered, with no
    ''' first-entry test.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT1_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT1_2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT1_2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 1_3 of the first AXI output group. Its loader is called again on each visit.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT1_3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT1_3.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT1_3(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 1_4. Repeated entries repeat the loader call, so the loader decides whether old
    ''' values are replaced or added to.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT1_4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT1_4.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT1_4(Me)
        End If
    End Sub

    ''' <summary>
    ''' Last sub-page, 1_5, of the first AXI output group handled here.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT1_5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT1_5.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT1_5(Me)
        End If
    End Sub

    ''' <summary>
    ''' Opens the second AXI output group. Top page and sub-pages each have their own handler and
    ''' loader.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 2_1. It is reloaded whenever entered while a project exists.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT2_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT2_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT2_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 2_2, with the same unconditional reload under the PROJEKTNEW guard.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT2_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT2_2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT2_2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 2_3 of the second AXI output group.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT2_3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT2_3.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT2_3(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 2_4, the last of the second AXI group in this file.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT2_4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT2_4.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT2_4(Me)
        End If
    End Sub

    ''' <summary>
    ''' Third AXI output group. Its top page and its single sub-page 3_1 each have a handler.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT3.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT3(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 3_1. It reloads on each entry through loader 3_1.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT3_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT3_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT3_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Fourth AXI output group. The top page and sub-pages 4_1 to 4_4 follow.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT4.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT4(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 4_1, using the same PROJEKTNEW-only guard as the other output pages.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT4_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT4_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT4_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 4_2 of the fourth AXI group.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT4_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT4_2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT4_2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 4_3 of the fourth AXI group.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT4_3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT4_3.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT4_3(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 4_4, the last of the fourth AXI group.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT4_4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT4_4.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT4_4(Me)
        End If
    End Sub

    ''' <summary>
    ''' Fifth AXI output group. Its top page and sub-pages 5_1 and 5_2 are handled here.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT5.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT5(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 5_1. Its loader is called each time the page is entered.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT5_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT5_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT5_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 5_2, the last AXI output handler in this file.
    ''' </summary>
    Private Sub TabPageAXIOUTPUT5_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAXIOUTPUT5_2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageAXIOUTPUT5_2(Me)
        End If
    End Sub

    ''' <summary>
    ''' The LAT output pages use the same reload-on-every-entry pattern as the AXI pages, with their
    ''' own loaders.
    ''' </summary>
    Private Sub TabPageLATOUTPUT1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 1_1 of the first LAT output group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT1_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT1_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT1_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 1_2 of the first LAT output group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT1_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT1_2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT1_2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 1_3 of the first LAT output group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT1_3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT1_3.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT1_3(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 1_4 of the first LAT output group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT1_4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT1_4.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT1_4(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 1_5 of the first LAT output group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT1_5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT1_5.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT1_5(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 1_6 of the first LAT output group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT1_6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT1_6.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT1_6(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 1_7 of the first LAT output group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT1_7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT1_7.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT1_7(Me)
        End If
    End Sub

    ''' <summary>
    ''' Pairs page TabPageLATOUTPUT1_10 with loader suffix 1_10. The next handler in this group
    ''' after 1_7 is this one.
    ''' </summary>
    Private Sub TabPageLATOUTPUT1_10_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT1_10.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT1_10(Me)
        End If
    End Sub

    ''' <summary>
    ''' Second LAT output group. It has a top page and sub-page 2_1.
    ''' </summary>
    Private Sub TabPageLATOUTPUT2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 2_1, reloaded on every entry while a project exists.
    ''' </summary>
    Private Sub TabPageLATOUTPUT2_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT2_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT2_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Third LAT output group, with a top page and sub-page 3_1.
    ''' </summary>
    Private Sub TabPageLATOUTPUT3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT3.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT3(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 3_1 of the third LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT3_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT3_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT3_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Fourth LAT output group, with a top page and sub-pages 4_1 and 4_2.
    ''' </summary>
    Private Sub TabPageLATOUTPUT4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT4.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT4(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 4_1 of the fourth LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT4_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT4_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT4_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 4_2 of the fourth LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT4_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT4_2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT4_2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Fifth LAT output group, with a top page and sub-pages 5_1 and 5_2.
    ''' </summary>
    Private Sub TabPageLATOUTPUT5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT5.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT5(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 5_1 of the fifth LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT5_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT5_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT5_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 5_2 of the fifth LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT5_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT5_2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT5_2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sixth LAT output group. Its sub-page handlers follow, and one of them is wired differently
    ''' from its name.
    ''' </summary>
    Private Sub TabPageLATOUTPUT6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT6.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT6(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 6_1 of the sixth LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT6_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT6_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT6_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 6_2 of the sixth LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT6_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT6_2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT6_2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 6_3 of the sixth LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT6_3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT6_3.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT6_3(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 6_4 of the sixth LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT6_4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT6_4.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT6_4(Me)
        End If
    End Sub

    ''' <summary>
    ''' The method is named 6_5 and calls loader 6_5, but its Handles clause binds it to
    ''' TabPageLATOUTPUT6_7.Enter. It runs when that page is entered, because VB wires events
    ''' through the Handles clause and not through the method name.
    ''' </summary>
    Private Sub TabPageLATOUTPUT6_5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT6_7.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT6_5(Me)
        End If
    End Sub

    ''' <summary>
    ''' Seventh LAT output group, with a top page and sub-pages 7_1 to 7_4.
    ''' </summary>
    Private Sub TabPageLATOUTPUT7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT7.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT7(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 7_1 of the seventh LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT7_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT7_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT7_1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 7_2 of the seventh LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT7_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT7_2.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT7_2(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 7_3 of the seventh LAT group.
    ''' </summary>
    Private Sub TabPageLATOUTPUT7_3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT7_3.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT7_3(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 7_4, the last LAT output handler here.
    ''' </summary>
    Private Sub TabPageLATOUTPUT7_4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageLATOUTPUT7_4.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageLATOUTPUT7_4(Me)
        End If
    End Sub

    ''' <summary>
    ''' General output page 1 and its sub-page 1_1 close this group of handlers, with the same
    ''' PROJEKTNEW-only guard.
    ''' </summary>
    Private Sub TabPageOUTPUT1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageOUTPUT1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageOUTPUT1(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sub-page 1_1 of the general output page. Its loader reruns on every entry.
    ''' </summary>
    Private Sub TabPageOUTPUT1_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageOUTPUT1_1.Enter
        'Anzeige der vorhandenen Vorzeichen_Ergebnisse in der Benutzeroberfläche
        If Not PROJEKTNEW Is Nothing Then
            MaskeOutputLadenTabPageOUTPUT1_1(Me)
        End If
    End Sub

#End Region

#Region " Events - ICONs Tab / Button / Kontextmenuepunkte (verständliche Beschreibungen) "

    ''' <summary>
    ''' Sprache = True selects the German text and any other value selects English. The ElseIf
    ''' repeats the Nothing check, so with no project neither branch runs and no label is requested.
    ''' </summary>
    Private Sub PictureIcon1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon1.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            ' Every icon and label hover in this file passes the same "IconLabel", 500, 33 and
            ' FontStyle.Regular to IconLabeln. They differ only in the text, so changing layout or
            ' style means editing each call.
            Call IconIn.IconLabeln("IconLabel", "Ein neues Projekt wird angelegt!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "A new project is generated!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides lbl without any PROJEKTNEW check. The hover text therefore disappears even if no
    ''' project exists or the project changed while the mouse was over the icon.
    ''' </summary>
    Private Sub PictureIcon1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon1.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for the load icon, following the same two-language pattern as the new-project
    ''' icon.
    ''' </summary>
    Private Sub PictureIcon2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon2.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Ein neues Projekt wird geladen!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "A new project is loaded!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Each icon has its own MouseLeave handler with the same single statement.
    ''' </summary>
    Private Sub PictureIcon2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon2.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for the save icon. The message says the current file name is reused without a
    ''' prompt.
    ''' </summary>
    Private Sub PictureIcon3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon3.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Das Projekt wird ohne Abfrage unter dem Namen der aktuell geöffneten Datei abgespeichert!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The project is stored without request with the name of the current opened file!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the save icon's text on leave.
    ''' </summary>
    Private Sub PictureIcon3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon3.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for the save-as icon.
    ''' </summary>
    Private Sub PictureIcon4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon4.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Das Projekt wird unter einem neuen Dateinamen abgespeichert!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The project is stored with a new file name!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the save-as icon's text on leave.
    ''' </summary>
    Private Sub PictureIcon4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon4.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for the exit icon.
    ''' </summary>
    Private Sub PictureIcon5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon5.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Das Programm wird beendet!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The program is ended!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the exit icon's text on leave.
    ''' </summary>
    Private Sub PictureIcon5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon5.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for the icon that starts the selected calculations.
    ''' </summary>
    Private Sub PictureIcon6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon6.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Das Programm wird die ausgewählten Berechnungen ausführen!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The program will execute the selected calculations!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the calculation icon's text on leave.
    ''' </summary>
    Private Sub PictureIcon6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon6.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for the icon that ends a running calculation.
    ''' </summary>
    Private Sub PictureIcon7_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon7.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Die Ausführungsberechnung wird beendet!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The calculation is ended!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides that icon's text on leave.
    ''' </summary>
    Private Sub PictureIcon7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon7.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for appending a table row at the end.
    ''' </summary>
    Private Sub PictureIcon8_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon8.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Am Ende der Tabelle wird eine neue Zeile erzeugt!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "A new line is created at the end of the table!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the append-row text on leave.
    ''' </summary>
    Private Sub PictureIcon8_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon8.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for inserting a row inside the table.
    ''' </summary>
    Private Sub PictureIcon9_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon9.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Innerhalb der Tabelle wird eine neue Zeile eingefügt!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "A new line is inserted within the table!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the insert-row text on leave.
    ''' </summary>
    Private Sub PictureIcon9_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon9.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for deleting the last row.
    ''' </summary>
    Private Sub PictureIcon10_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon10.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Am Ende der Tabelle wird eine Zeile gelöscht!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "A line is deleted at the end of the table!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the delete-last-row text on leave.
    ''' </summary>
    Private Sub PictureIcon10_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon10.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for deleting a row inside the table.
    ''' </summary>
    Private Sub PictureIcon11_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon11.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Innerhalb der Tabelle wird eine Zeile gelöscht!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "A line is deleted within the table!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the delete-row text on leave.
    ''' </summary>
    Private Sub PictureIcon11_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon11.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for deleting all table rows.
    ''' </summary>
    Private Sub PictureIcon12_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon12.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Alle Zeilen der Tabelle werden gelöscht!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "All lines of the table are deleted!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the delete-all text on leave.
    ''' </summary>
    Private Sub PictureIcon12_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon12.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for showing the previous graphic.
    ''' </summary>
    Private Sub PictureIcon13_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon13.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Die vorherige Grafik wird dargestellt!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The previous graphic is plotted!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the previous-graphic text on leave.
    ''' </summary>
    Private Sub PictureIcon13_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon13.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Hover texts for showing the next graphic.
    ''' </summary>
    Private Sub PictureIcon14_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon14.MouseEnter
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Die nächste Grafik wird dargestellt!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The next graphic is plotted!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides the next-graphic text on leave, the last icon pair here.
    ''' </summary>
    Private Sub PictureIcon14_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon14.MouseLeave
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is subscribed with AddHandler. LabelZL1 and
    ''' LabelZL4 pass identical texts, as do LabelZL3 and LabelZL6.
    ''' </summary>
    Private Sub LabelZL1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Die nächste Zahlenwerte (mittlere Einwirkung Fmitt) werden dargestellt!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The following number of values (medium-effect Fmitt) are shown!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Like the other LabelZL handlers, it needs an AddHandler subscription to ever run.
    ''' </summary>
    Private Sub LabelZL1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lbl.Visible = False
    End Sub
    ''' <summary>
    ''' Shows the "previous values" text. It has the same wiring rule as LabelZL1.
    ''' </summary>
    Private Sub LabelZL3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Die vorherige Zahlenwerte (mittlere Einwirkung Fmitt) werden dargestellt!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The previous number of values (medium-effect Fmitt) are shown!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides lbl when the mouse leaves LabelZL3, once subscribed.
    ''' </summary>
    Private Sub LabelZL3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Same "next values" texts as LabelZL1, word for word.
    ''' </summary>
    Private Sub LabelZL4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Die nächste Zahlenwerte (mittlere Einwirkung Fmitt) werden dargestellt!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The following number of values (medium-effect Fmitt) are shown!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Hides lbl when the mouse leaves LabelZL4, once subscribed.
    ''' </summary>
    Private Sub LabelZL4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lbl.Visible = False
    End Sub

    ''' <summary>
    ''' Same "previous values" texts as LabelZL3, word for word.
    ''' </summary>
    Private Sub LabelZL6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not PROJEKTNEW Is Nothing AndAlso PROJEKTNEW.Eingabedaten.Berechnungsverfahren.Sprache = True Then

            Call IconIn.IconLabeln("IconLabel", "Die vorherige Zahlenwerte (mittlere Einwirkung Fmitt) werden dargestellt!", 500, 33, FontStyle.Regular)
        ElseIf Not PROJEKTNEW Is Nothing Then
            Call IconIn.IconLabeln("IconLabel", "The previous number of values (medium-effect Fmitt) are shown!", 500, 33, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Last of the hover-leave handlers. It hides lbl when the mouse leaves LabelZL6, once
    ''' subscribed.
    ''' </summary>
    Private Sub LabelZL6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lbl.Visible = False
    End Sub

#End Region

#Region " Events - Form1_Closing "

    ''' <summary>
    ''' Handles the older Closing event. The CancelEventArgs is never set, so closing always
    ''' proceeds. Abort is called only when Ausfuehrungsberechnung holds an object.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Laufende Ausführung schließen
        If Not Ausfuehrungsberechnung Is Nothing Then Ausfuehrungsberechnung.Abort()
    End Sub

#End Region

#Region " Events - ToolStripMenu_Click Form1 "

    ''' <summary>
    ''' Has no Handles clause, so a click reaches it only through an AddHandler subscription.
    ''' </summary>
    Private Sub AnsichtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Show makes the window visible. BringToFront then raises it in the z-order, which matters
        ' when it is already open behind other windows.
        SplashScreen1.Show()
        SplashScreen1.BringToFront()
    End Sub

    ''' <summary>
    ''' Wired through its Handles clause, unlike the handler above. It opens SplashScreen2 instead
    ''' of SplashScreen1.
    ''' </summary>
    Private Sub AbToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbToolStripMenuItem.Click
        ' Same Show-then-BringToFront order as for SplashScreen1, so a window that is already
        ' shown is raised instead of staying hidden.
        SplashScreen2.Show()
        SplashScreen2.BringToFront()
    End Sub

#End Region

#Region " Events - Form1_Load_TabControl - Sonstiges "

    ''' <summary>
    ''' Runs once when the form is first loaded, before it is shown. It prepares two tab controls
    ''' for custom tab painting.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'TabDrawMode umstellen,damit automatische Zeichnung neu und ich neu zeichnen kann
        If Not TabControlSteifigkeitsmatrixSingle Is Nothing Then
            ' The Nothing check lets Load continue when this control is absent.
            With TabControlSteifigkeitsmatrixSingle
                ' OwnerDrawFixed makes the TabControl raise DrawItem for each tab and keeps all
                ' tabs the same size. Under the default Normal mode, DrawItem is not raised and
                ' DrawOnTab would never run.
                .DrawMode = TabDrawMode.OwnerDrawFixed
            End With
            ' AddHandler is used instead of a Handles clause. Nothing here removes the
            ' subscription, so it lasts as long as the control.
            AddHandler TabControlSteifigkeitsmatrixSingle.DrawItem, AddressOf DrawOnTab

        End If

        ' Checked separately, so a missing Single control does not stop the setup of this one.
        If Not TabControlSteifigkeitsmatrixFeld Is Nothing Then
            ' Sets the same draw mode as on the Single tab control, for the same reason.
            With TabControlSteifigkeitsmatrixFeld
                .DrawMode = TabDrawMode.OwnerDrawFixed
            End With
            ' Both tab controls share one DrawOnTab handler. The sender argument is what tells the
            ' handler which of the two controls raised DrawItem.
            AddHandler TabControlSteifigkeitsmatrixFeld.DrawItem, AddressOf DrawOnTab

        End If
    End Sub

#End Region

End Class
