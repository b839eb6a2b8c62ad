<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Lays the databases of a test from stubs/schema.sql in a scratch folder, the working folder from then on, and reads them with sqlite3.</summary>
Module Escenario
    Public Function Preparar(ByVal sqlTrad As String, ByVal sqlAplicacion As String) As String
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(carpeta)
        Directory.SetCurrentDirectory(carpeta)
        Dim esquema As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql"))
        If sqlTrad IsNot Nothing Then Sqlite("Trad.mdb", esquema & sqlTrad)
        Sqlite("APLICACION_1.mdb", esquema & sqlAplicacion)
        Return carpeta
    End Function

    Public Function Sqlite(ByVal fichero As String, ByVal sql As String) As String
        Dim inicio As New ProcessStartInfo("sqlite3", fichero) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using proceso As Process = Process.Start(inicio)
            proceso.StandardInput.Write(sql)
            proceso.StandardInput.Close()
            Dim salida As String = proceso.StandardOutput.ReadToEnd()
            proceso.WaitForExit()
            Return salida.Trim()
        End Using
    End Function
End Module
