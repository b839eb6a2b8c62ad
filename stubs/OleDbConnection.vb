' Stand-in for the Access/ACE OLE DB provider, which Mono doesn't implement: the file named by
' DATA SOURCE is an SQLite database, opened with Mono.Data.Sqlite. Every server, database and
' schema is that one file, so a table written as server.database.schema.table means its last part.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Private ReadOnly _cadena As DbConnectionStringBuilder
        Private _sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            _cadena = New DbConnectionStringBuilder()
            _cadena.ConnectionString = connectionString
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property ConnectionString As String

        Public ReadOnly Property DataSource As String
            Get
                Return Valor("Data Source")
            End Get
        End Property

        Public ReadOnly Property Database As String
            Get
                Return Valor("Initial Catalog")
            End Get
        End Property

        Private Function Valor(ByVal clave As String) As String
            Dim v As Object = Nothing
            Return If(_cadena.TryGetValue(clave, v), CStr(v), "")
        End Function

        ''' <summary>Fails when the file is missing.</summary>
        Public Sub Open()
            Close()
            _sqlite = New SqliteConnection("Data Source=" & DataSource & ";FailIfMissing=True")
            _sqlite.Open()
        End Sub

        Public Sub Close()
            If _sqlite IsNot Nothing Then _sqlite.Close()
            _sqlite = Nothing
        End Sub

        ''' <summary>Runs sql with its values as @p0, @p1…, opening the connection when it is closed.</summary>
        Friend Function Ejecutar(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
            If _sqlite Is Nothing Then Open()
            sql = Regex.Replace(sql, "'(?:[^']|'')*'|\b(?:[A-Za-z_]\w*\.)+([A-Za-z_]\w*)\b",
                                Function(m) If(m.Groups(1).Success, m.Groups(1).Value, m.Value))
            Dim tabla As New DataTable()
            Using orden As New SqliteCommand(sql, _sqlite)
                For i As Integer = 0 To valores.Length - 1
                    orden.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                Using lector = orden.ExecuteReader()
                    If lector.FieldCount > 0 Then tabla.Load(lector)
                End Using
            End Using
            Return tabla
        End Function
    End Class
End Namespace
