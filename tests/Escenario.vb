<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Lays the databases of a test from stubs/schema.sql in a scratch folder, the working folder from then on, and reads them with sqlite3.</summary>
Module Escenario
    Public Function Preparar(ByVal sqlTrad As String, ByVal sqlAplicacion As String) As String
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(carpeta)
        Directory.SetCurrentDirectory(carpeta)
        If sqlTrad IsNot Nothing Then Sqlite("Trad.mdb", Esquema() & sqlTrad)
        Sqlite("APLICACION_1.mdb", Esquema() & sqlAplicacion)
        Return carpeta
    End Function

    ''' <summary>The form as a host program opens it, with a connection of its own, for the terminal D1 P1 in language 640.</summary>
    Public Function Anfitrion(ByVal cadena As String) As CopiaSeguridad.frmPrincipal
        Return New CopiaSeguridad.frmPrincipal(New System.Data.OleDb.OleDbConnection(cadena), "D1", "P1", "640")
    End Function

    Public Function Esquema() As String
        Return File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql"))
    End Function

    Public Function Sqlite(ByVal fichero As String, ByVal sql As String) As String
        Dim inicio As New ProcessStartInfo("sqlite3", "'" & fichero & "'") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using proceso As Process = Process.Start(inicio)
            proceso.StandardInput.Write(sql)
            proceso.StandardInput.Close()
            Dim salida As String = proceso.StandardOutput.ReadToEnd()
            proceso.WaitForExit()
            Return salida.Trim()
        End Using
    End Function
End Module

Module Dialogos
    ''' <summary>
    ''' Answers, as a user would, each dialog that opens over the form until it is disposed: a file
    ''' dialog gets the file name and the button boton, a message box its Yes or OK. Returns the
    ''' title of each dialog and the file name that a file dialog proposed.
    ''' </summary>
    Public Function Responder(ByVal formulario As Form, Optional ByVal boton As String = "Save", Optional ByVal fichero As String = Nothing) As List(Of String)
        Dim vistos As New List(Of String)
        Dim reloj As New Timer() With {.Interval = 200}
        AddHandler reloj.Tick,
            Sub()
                For Each dialogo As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If dialogo Is formulario OrElse Not dialogo.Visible Then Continue For
                    vistos.Add(dialogo.Text)
                    Dim controles = dialogo.Controls.Cast(Of Control)()
                    Dim nombre As Control = controles.LastOrDefault(Function(c) c.GetType() Is GetType(ComboBox))
                    If nombre IsNot Nothing Then
                        vistos.Add(nombre.Text)
                        If fichero IsNot Nothing Then nombre.Text = fichero
                    End If
                    ' Clicked after the tick returns, as a click inside it would hold the timer from the dialog it opens.
                    Dim pulsado As Button = controles.OfType(Of Button)().First(Function(b) {boton, "Yes", "OK"}.Contains(b.Text))
                    dialogo.BeginInvoke(New Action(AddressOf pulsado.PerformClick))
                Next
            End Sub
        AddHandler formulario.Disposed, Sub() reloj.Dispose()
        reloj.Start()
        Return vistos
    End Function
End Module
