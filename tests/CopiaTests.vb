Imports Ionic.Zip
Imports CopiaSeguridad

''' <summary>
''' xUnit builds a new instance per test, so the field initialisers give each test a fresh scratch
''' folder. Dispose removes the two files written to the program folder, which lies outside that
''' scratch folder.
''' </summary>
Public Class CopiaTests
    Implements IDisposable

    Const Terminal As String = "insert into Lis_Perso_Seg values ('D1', 'P1', 'host', 'ip');"
    Const Persiana As String = "insert into TRAD4 values ('COPIASE', null); insert into ZALVOVEL_Persianas values ('D1P1', 7);"
    ' The translation file and the config are looked for in the program's folder.
    ReadOnly traduccion As String = Application.StartupPath & "/Trad.mdb"
    ReadOnly configuracion As String = Application.StartupPath & "/APLICACION_1.exe.config"
    ''' <summary>
    ''' Initialisers run in order, so Preparar makes the scratch folder current before zip is built
    ''' from it.
    ''' </summary>
    ReadOnly carpeta As String = Preparar(Terminal, Persiana)
    ReadOnly zip As String = carpeta & "/copia.zip"

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(traduccion)
        File.Delete(configuracion)
    End Sub

    ''' <summary>
    ''' PerformClick returns only after the dialogs it opens are closed, so Responder's timer must
    ''' be armed first. "Save" accepts the file dialog and "Cancel" dismisses it. Either way, the
    ''' main panel must be visible again afterwards.
    ''' </summary>
    Private Function HacerCopia(ByVal formulario As frmPrincipal, Optional ByVal boton As String = "Save") As List(Of String)
        formulario.Show()
        Dim vistos As List(Of String) = Responder(formulario, boton, zip)
        formulario.bt_hacercopia.PerformClick()
        Assert.True(formulario.panel_copia.Visible)
        Return vistos
    End Function

    ''' <summary>
    ''' Names are sorted so the arrays compare whatever order the zip holds them in.
    ''' </summary>
    Private Function Entradas() As String()
        Using leido As ZipFile = ZipFile.Read(zip)
            Return leido.EntryFileNames.OrderBy(Function(n) n).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub Hacer_copia_guarda_el_zip_y_registra_la_incidencia()
        ' Empty files suffice: whether they exist, not what they hold, decides if they are zipped.
        File.WriteAllText(traduccion, "")
        File.WriteAllText(configuracion, "")
        Using formulario As New frmPrincipal()
            Dim vistos As List(Of String) = HacerCopia(formulario)
            ' The save dialog must have proposed APLICACION_1.zip, and a box titled ATENCION must
            ' have followed.
            Assert.Contains("APLICACION_1.zip", vistos)
            Assert.Contains("ATENCION", vistos)
        End Using
        Assert.Equal({"APLICACION_1.exe.config", "APLICACION_1.mdb", "Trad.mdb"}, Entradas())
        ' sqlite3 prints the columns joined by '|'. They must be COPIASE, three empty texts, 123,
        ' employee 7 from the last session, and a text ending in today's date. The quoted '/'
        ' keeps slashes whatever the culture's date separator.
        Assert.Equal("COPIASE||||123|7|Lanza copia de seguridad " & Date.Today.ToString("dd'/'MM'/'yyyy"),
                     Sqlite("APLICACION_1.mdb", "select * from Incidencias;"))
    End Sub

    <Fact>
    Public Sub La_traduccion_entra_solo_para_una_aplicacion_de_la_lista_cuyo_fichero_existe()
        Using formulario As New frmPrincipal()
            HacerCopia(formulario)
        End Using
        ' Without Trad.mdb or the config in the program folder, only the database is zipped.
        Assert.Equal({"APLICACION_1.mdb"}, Entradas())

        File.WriteAllText(traduccion, "")
        ' OTRA.mdb is copied from APLICACION_1.mdb, so it holds the same rows. Trad.mdb now
        ' exists, yet it must stay out for this application.
        File.Copy("APLICACION_1.mdb", "OTRA.mdb")
        Using formulario As frmPrincipal = Anfitrion("DATA SOURCE=OTRA.mdb")
            HacerCopia(formulario)
        End Using
        Assert.Equal({"OTRA.mdb"}, Entradas())
    End Sub

    <Fact>
    Public Sub Un_zip_que_ya_estaba_se_reemplaza()
        ' A zip already at that path holds an unrelated entry. After the copy only
        ' APLICACION_1.mdb may be inside, so the file is replaced rather than added to.
        Using viejo As New ZipFile(zip)
            viejo.AddEntry("viejo.txt", "viejo")
            viejo.Save()
        End Using
        Using formulario As New frmPrincipal()
            HacerCopia(formulario)
        End Using
        Assert.Equal({"APLICACION_1.mdb"}, Entradas())
    End Sub

    <Fact>
    Public Sub Cancelar_el_dialogo_no_escribe_nada()
        Using formulario As New frmPrincipal()
            HacerCopia(formulario, "Cancel")
        End Using
        ' Cancelling must leave neither a zip nor an incidence row; sqlite3 then prints nothing.
        Assert.False(File.Exists(zip))
        Assert.Equal("", Sqlite("APLICACION_1.mdb", "select * from Incidencias;"))
    End Sub
End Class
