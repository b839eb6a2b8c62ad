''' <summary>
''' Checks the parameterless constructor. It must read the terminal from Trad.mdb's Lis_Perso_Seg
''' and show its screen. It must throw when Trad.mdb is absent from the working folder. With a null
''' language for COPIASE, the expected title and button texts are the untranslated Spanish ones.
''' </summary>
Public Class ArranqueTests
    Const Terminal As String = "insert into Lis_Perso_Seg values ('D1', 'P1', 'host', 'ip');"

    <Fact>
    Public Sub New_carga_la_pantalla_desde_Trad_y_la_base_de_la_aplicacion()
        Preparar(Terminal, "insert into TRAD4 values ('COPIASE', null); insert into ZALVOVEL_Persianas values ('D1P1', 7);")
        Using formulario As New CopiaSeguridad.frmPrincipal()
            formulario.Show()
            Assert.Equal("COPIA DE SEGURIDAD", formulario.Text)
            Assert.True(formulario.bt_hacercopia.Visible And formulario.bt_restaurarcopia.Visible)
            Assert.Equal("HACER COPIA", formulario.bt_hacercopia.Text)
        End Using
    End Sub

    <Fact>
    Public Sub New_falla_sin_Trad_mdb()
        Preparar(Nothing, "")
        ' Any exception type passes; only the failure itself is required.
        Assert.ThrowsAny(Of Exception)(Function() New CopiaSeguridad.frmPrincipal())
    End Sub
End Class
