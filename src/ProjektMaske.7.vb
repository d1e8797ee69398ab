' Owner-draws tab captions: on each DrawItem event, every tab's text is centred in its rectangle
' in a 10-point black font taken from the first family in My.Application.Fonts.
Partial Public Class ProjektMaske
    Inherits System.Windows.Forms.Form

    Private Sub DrawOnTab(sender As Object, e As System.Windows.Forms.DrawItemEventArgs)


        Dim g As Graphics = e.Graphics
        Dim GenLdHeigth As Integer = 0

        ' sender is used late-bound, so it must expose TabPages and GetTabRect; every tab is
        ' repainted on each call, not just the one at e.Index.
        For idx As Integer = 0 To sender.TabPages.Count - 1

            ' Get the tab's bounding rectangle.
            Using font_to_use As New Font(My.Application.Fonts.Families(0), 10,
                FontStyle.Regular, GraphicsUnit.Point), font_brush As New SolidBrush(Color.Black)

                Dim tab_rect As Rectangle = sender.GetTabRect(idx)

                ' Get the tab name.
                Dim tab_name As String = sender.TabPages(idx).Text
                Dim sz As SizeF = _
                    g.MeasureString(tab_name, font_to_use)
                Dim A As Integer
                Dim B As Integer
                Dim sf As Rectangle

                ' For example, with a tab 100 wide and text 60 wide, A = Left + 40 \ 2 = Left +
                ' 20.
                A = tab_rect.Left + CInt(tab_rect.Width - sz.Width) \ 2
                B = tab_rect.Top + CInt(tab_rect.Height - sz.Height) \ 2


                sf = New Rectangle(A, B, sz.Width + 4, sz.Height + 4)

                ' Draw the tab name.
                g.DrawString(tab_name, font_to_use, _
                    font_brush, sf)
            End Using

        Next idx

    End Sub
    Public Delegate Sub ThreadCompleteEventHandler()

End Class
