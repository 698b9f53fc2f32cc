' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' Helpers for windows.
    ''' </summary>
    Public Class WGui

        ''' <summary>
        ''' Scales the font of a control, and so of the children that inherit it, so that its text
        ''' keeps on this screen the size in pixels it had at the resolution the layout was drawn
        ''' at (dpiBase), as the layout itself does.
        ''' </summary>
        Public Shared Sub ScalaFontDpi(ByVal c As Control, ByVal dpiBase As Integer)
            Dim dpi As Single
            Using g As Graphics = c.CreateGraphics()
                dpi = g.DpiY
            End Using
            If dpi <> dpiBase Then c.Font = New Font(c.Font.FontFamily, c.Font.Size * dpiBase / dpi, c.Font.Style)
        End Sub

    End Class

End Namespace
