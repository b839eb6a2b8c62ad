Imports System.Reflection
Imports CopiaSeguridad

''' <summary>
''' Each test builds the form as a host program does, with its own connection for terminal D1 P1 and
''' language 640. Preparar gets Nothing for Trad, so no Trad.mdb is laid for any of them.
''' </summary>
Public Class AnfitrionTests
    <Fact>
    Public Sub Instance_construye_una_vez_con_la_conexion_del_anfitrion()
        Preparar(Nothing, "")
        Dim conexion As New System.Data.OleDb.OleDbConnection("DATA SOURCE=APLICACION_1.mdb")
        ' The first call builds the form from these arguments. The second call passes Nothing and
        ' empty strings and must return the very same object, so later arguments are ignored. The
        ' expected name is the data source file without its extension, upper-cased.
        Dim formulario As frmPrincipal = frmPrincipal.Instance(conexion, "D1", "P1", "640")
        Assert.Same(formulario, frmPrincipal.Instance(Nothing, "", "", ""))
        Assert.Equal("APLICACION_1", formulario.obtenerNombreBD())
        ' There is no Using here, so the form is disposed explicitly.
        formulario.Dispose()
    End Sub

    <Fact>
    Public Sub El_usuario_de_la_ultima_sesion()
        ' The key 'D1P1' joins the disk and process that Anfitrion passes. Employee 7's first name
        ' and surname, joined by a space, give Ana Ruiz.
        Preparar(Nothing, "insert into ZALVOVEL_Persianas values ('D1P1', 7); insert into Con_Empleados values (7, 'Ana', 'Ruiz');")
        ' usuarioAplicacion is a private instance field, so it is read through reflection after
        ' each call.
        Dim usuario As FieldInfo = GetType(frmPrincipal).GetField("usuarioAplicacion", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using formulario As frmPrincipal = Anfitrion("DATA SOURCE=APLICACION_1.mdb")
            formulario.ObtenerUsuarioAplicacion()
            Assert.Equal("Ana Ruiz", usuario.GetValue(formulario))

            ' Employee 8 has no row in Con_Empleados, and this must give the fixed text "no hay
            ' usuario en aplicación".
            Sqlite("APLICACION_1.mdb", "update ZALVOVEL_Persianas set pers_codiempleado_ultimasesion = 8;")
            formulario.ObtenerUsuarioAplicacion()
            Assert.Equal("no hay usuario en aplicación", usuario.GetValue(formulario))

            ' A null code must also give the no-user text, even right after a call that found Ana
            ' Ruiz.
            Sqlite("APLICACION_1.mdb", "update ZALVOVEL_Persianas set pers_codiempleado_ultimasesion = 7;")
            formulario.ObtenerUsuarioAplicacion()
            Sqlite("APLICACION_1.mdb", "update ZALVOVEL_Persianas set pers_codiempleado_ultimasesion = null;")
            formulario.ObtenerUsuarioAplicacion()
            Assert.Equal("no hay usuario en aplicación", usuario.GetValue(formulario))

            Sqlite("APLICACION_1.mdb", "update ZALVOVEL_Persianas set pers_codiempleado_ultimasesion = 7;")
            formulario.ObtenerUsuarioAplicacion()
            ' With no row at all, the value found just before (Ana Ruiz) must stay, unlike the
            ' null case.
            Sqlite("APLICACION_1.mdb", "delete from ZALVOVEL_Persianas;")
            formulario.ObtenerUsuarioAplicacion()
            Assert.Equal("Ana Ruiz", usuario.GetValue(formulario))
        End Using
    End Sub

    <Fact>
    Public Sub El_nombre_de_la_aplicacion()
        Preparar(Nothing, "")
        File.Copy("APLICACION_1.mdb", "Ventas.v2.mdb")
        Using formulario As frmPrincipal = Anfitrion("DATA SOURCE=Ventas.v2.mdb")
            ' The name is cut at its first dot, so Ventas.v2.mdb gives VENTAS, not VENTAS.V2.
            Assert.Equal("VENTAS", formulario.obtenerNombreBD())
        End Using
        ' An Initial Catalog wins over the file name: Empresa1 gives EMPRESA1. Extended Properties
        ' must not alter the result.
        Using formulario As frmPrincipal = Anfitrion("DATA SOURCE=Ventas.v2.mdb;Initial Catalog=Empresa1;Extended Properties=LissDelta")
            Assert.Equal("EMPRESA1", formulario.obtenerNombreBD())
        End Using
    End Sub
End Class
