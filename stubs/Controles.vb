' Stand-ins for the maker's controls MarcoSolvermedia, LineaHorizontal and BotonAyuda, and for
' PanelTactil2017.ObjetoPanel, of which the program names only the type.
Namespace Global.MarcoSolvermedia
    ''' <summary>A frame: ColorFondo within, ColorMarco as its border.</summary>
    Public Class MarcoSolvermedia
        Inherits UserControl
        Public Property ColorFondo As Color
        Public Property ColorMarco As Color

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using fondo As New SolidBrush(ColorFondo), marco As New Pen(ColorMarco, 2)
                e.Graphics.FillRectangle(fondo, ClientRectangle)
                e.Graphics.DrawRectangle(marco, 1, 1, Width - 2, Height - 2)
            End Using
        End Sub
    End Class
End Namespace

Namespace Global.LineaHorizontal
    Public Class LineaHorizontal
        Inherits UserControl
        Public Property ColorLinea As Color

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using linea As New SolidBrush(ColorLinea)
                e.Graphics.FillRectangle(linea, ClientRectangle)
            End Using
        End Sub
    End Class
End Namespace

Namespace Global.BotonAyuda
    ''' <summary>A help button: its click opens WebAyuda with the system's browser.</summary>
    Public Class BotonAyuda
        Inherits Button
        Public Property WebAyuda As String

        Public Sub New()
            Text = "?"
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            ' Handed to xdg-open itself, as Mono's shell execute fails here.
            Process.Start(New ProcessStartInfo("xdg-open", WebAyuda) With {.UseShellExecute = False})
        End Sub
    End Class
End Namespace

Namespace Global.PanelTactil2017
    Public Class ObjetoPanel
    End Class
End Namespace
