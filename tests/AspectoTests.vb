Imports System.Reflection
Imports CopiaSeguridad

''' <summary>
''' Tests of the colours, sizing and translation that the form takes from the terminal's rows.
''' </summary>
Public Class AspectoTests
    Const Terminal As String = "insert into Lis_Perso_Seg values ('D1', 'P1', 'host', 'ip');"

    <Fact>
    Public Sub Los_colores_del_terminal_llegan_al_panel_y_a_la_linea()
        ' The values after disk and process are padre, hijo, letra, botón, marco de botón and
        ' barras. The asserts expect padre on panel_copia, barras (#FF0000) on the line and botón
        ' on bt_salir. ToArgb compares the colour value only, so Color.Red matches a colour read
        ' from hex.
        Preparar(Terminal, "insert into Colores_Terminal values ('D1', 'P1', '#102030', '#405060', '#FFFFFF', '#708090', '#A0B0C0', '#FF0000');")
        Using formulario As New frmPrincipal()
            formulario.Show()
            Assert.Equal(ColorTranslator.FromHtml("#102030").ToArgb(), formulario.panel_copia.BackColor.ToArgb())
            Assert.Equal(Color.Red.ToArgb(), formulario.LineaHorizontal1.ColorLinea.ToArgb())
            Assert.Equal(ColorTranslator.FromHtml("#708090").ToArgb(), formulario.bt_salir.BackColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub La_pantalla_se_ajusta_al_terminal_y_al_redimensionar()
        Preparar(Terminal, "")
        Using formulario As New frmPrincipal()
            formulario.Show()
            ' The check depends on a working area not 768 high. After Show, the bottom separator
            ' must lie within PanelFondo.
            Assert.NotEqual(768, Screen.PrimaryScreen.WorkingArea.Height)
            Assert.InRange(formulario.SeparacionInferior.Bottom, 0, formulario.PanelFondo.Height)

            ' The window must be Normal, since a maximised form's Width does not follow the
            ' assignment.
            formulario.WindowState = FormWindowState.Normal
            Dim ancho As Integer = formulario.PanelFondo.Width
            ' OnResizeBegin and OnResizeEnd are protected on Form. Invoking them by reflection
            ' around the width change acts like a user's drag.
            Dim reescalar = Sub(evento As String) GetType(Form).GetMethod(evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(formulario, {EventArgs.Empty})
            reescalar("OnResizeBegin")
            formulario.Width = formulario.Width \ 2
            reescalar("OnResizeEnd")
            ' PanelFondo must follow the halved form within rounding. A 1000-pixel panel must end
            ' between 498 and 502.
            Assert.InRange(formulario.PanelFondo.Width, ancho \ 2 - 2, ancho \ 2 + 2)
        End Using
    End Sub

    <Fact>
    Public Sub Se_traduce_salvo_con_el_idioma_640()
        ' Language '2' makes the form translate. HACER COPIA has a row and RESTAURAR COPIA has
        ' none, so the latter keeps its text.
        Preparar(Terminal, "insert into TRAD4 values ('COPIASE', '2'); insert into Traducciones values ('HACER COPIA', 'MAKE COPY');")
        Using formulario As New frmPrincipal()
            Assert.Equal("MAKE COPY", formulario.bt_hacercopia.Text)
            Assert.Equal("RESTAURAR COPIA", formulario.bt_restaurarcopia.Text)
        End Using
        ' With language 640 the same Traducciones row must not be applied.
        Using formulario As frmPrincipal = Anfitrion("DATA SOURCE=APLICACION_1.mdb")
            Assert.Equal("HACER COPIA", formulario.bt_hacercopia.Text)
        End Using
    End Sub
End Class
