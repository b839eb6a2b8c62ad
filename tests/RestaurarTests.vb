Imports CopiaSeguridad

''' <summary>
''' The constructor lays a fresh scratch folder holding only the application database, since
''' Preparar gets Nothing for Trad.
''' </summary>
Public Class RestaurarTests
    Sub New()
        Preparar(Nothing, "")
    End Sub

    Private Function Abrir() As frmPrincipal
        Dim formulario As frmPrincipal = Anfitrion("DATA SOURCE=APLICACION_1.mdb")
        formulario.Show()
        Return formulario
    End Function

    <Fact>
    Public Sub Aceptar_sin_el_zip_en_la_carpeta_del_programa_pide_extraerlo_y_vuelve()
        Using formulario As frmPrincipal = Abrir()
            Dim vistos As List(Of String) = Responder(formulario)
            formulario.bt_restaurarcopia.PerformClick()
            ' While restoring, panel_copia and bt_salir must hide and Panel_restaurar must show.
            Assert.False(formulario.panel_copia.Visible Or formulario.bt_salir.Visible)
            Assert.True(formulario.Panel_restaurar.Visible)
            formulario.bt_aceptar.PerformClick()
            Assert.Equal({"ATENCION"}, vistos)
            Assert.True(formulario.panel_copia.Visible And formulario.bt_salir.Visible)
            Assert.False(formulario.Panel_restaurar.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Aceptar_con_el_zip_en_la_carpeta_del_programa_lo_abre_y_cierra_con_OK()
        ' Mono opens with the shell only a file that it can run, so the zip laid here is executable.
        Dim zip As String = Application.StartupPath & "/APLICACION_1.zip"
        File.WriteAllText(zip, "")
        ' WaitForExit makes sure the mode is set before the form looks for the file.
        Process.Start("chmod", "+x " & zip).WaitForExit()
        ' The zip lies in the program folder, which every test shares, so Finally removes it even
        ' when an assert fails.
        Try
            Using formulario As frmPrincipal = Abrir()
                Responder(formulario)
                formulario.bt_restaurarcopia.PerformClick()
                formulario.bt_aceptar.PerformClick()
                ' Once the zip is found and opened, the form must close with OK.
                Assert.Equal(DialogResult.OK, formulario.DialogResult)
            End Using
        Finally
            File.Delete(zip)
        End Try
    End Sub

    <Fact>
    Public Sub Cancelar_vuelve_al_panel_principal()
        Using formulario As frmPrincipal = Abrir()
            ' Cancel opens no dialog, so no Responder is armed here.
            formulario.bt_restaurarcopia.PerformClick()
            formulario.bt_cancelar.PerformClick()
            Assert.True(formulario.panel_copia.Visible And formulario.bt_salir.Visible)
            Assert.False(formulario.Panel_restaurar.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Salir_cierra_con_Cancel()
        Using formulario As frmPrincipal = Abrir()
            ' Salir must close with Cancel and leave the form hidden.
            formulario.bt_salir.PerformClick()
            Assert.Equal(DialogResult.Cancel, formulario.DialogResult)
            Assert.False(formulario.Visible)
        End Using
    End Sub
End Class
