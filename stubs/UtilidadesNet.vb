' Stand-in for the maker's library UtilidadesNet: the connection to the application database and
' the terminal's colours, size and language, read through that connection from the tables of
' stubs/schema.sql.
Imports System.Configuration
Imports System.Data.OleDb

Namespace Global.UtilidadesNet
    Public Class ConexionNet
        Public _conexion As OleDbConnection

        Public Sub New(ByVal conexion As OleDbConnection)
            _conexion = conexion
        End Sub

        ''' <summary>Opens the application's database named by the connection string "Aplicacion" of the program's config file.</summary>
        Public Shared Function AbrirConexion() As ConexionNet
            Dim conexion As New OleDbConnection(ConfigurationManager.ConnectionStrings("Aplicacion").ConnectionString)
            conexion.Open()
            Return New ConexionNet(conexion)
        End Function

        Public Function ConsultaBD_DataTableReader(ByVal sql As String) As DataTableReader
            Return _conexion.Ejecutar(sql).CreateDataReader()
        End Function

        Public Sub GenerarIncidencia(ByVal aplicacion As String, ByVal texto1 As String, ByVal texto2 As String, ByVal texto3 As String, ByVal codigo As String, ByVal empleado As Integer, ByVal texto As String)
            _conexion.Ejecutar("insert into Incidencias (inc_aplicacion, inc_texto1, inc_texto2, inc_texto3, inc_codigo, inc_empleado, inc_texto) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                               aplicacion, texto1, texto2, texto3, codigo, empleado, texto)
        End Sub
    End Class

    ''' <summary>The terminal's colours, Color.Empty for each one it has not stored.</summary>
    Public Class colorearNet
        ' padre, hijo, letra, fondo de botón, marco de botón, barras
        Private ReadOnly _colores(5) As Color

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proceso As String, ByVal formulario As String)
            Dim filas As DataTable = conexion.Ejecutar("select col_padre, col_hijo, col_letra, col_boton, col_marcoboton, col_barras from Colores_Terminal where col_disco = @p0 and col_proceso = @p1", disco, proceso)
            If filas.Rows.Count > 0 Then
                For i As Integer = 0 To 5
                    If Not IsDBNull(filas.Rows(0)(i)) Then _colores(i) = ColorTranslator.FromHtml(filas.Rows(0)(i))
                Next
            End If
        End Sub

        Public Function ObtenerColorPadre() As Color
            Return _colores(0)
        End Function
        Public Function ObtenercolorHijo() As Color
            Return _colores(1)
        End Function
        Public Function Obtenercolorletra() As Color
            Return _colores(2)
        End Function
        Public Function ObtenercolorFondoBoton() As Color
            Return _colores(3)
        End Function
        Public Function ObtenerColor_MarcoBoton() As Color
            Return _colores(4)
        End Function
        Public Function ObtenerColor_Barras() As Color
            Return _colores(5)
        End Function

        ''' <summary>The form takes padre, its panels hijo, its buttons fondo de botón and marco de botón, and every text letra; a control tagged "NO" is left alone.</summary>
        Public Sub ColorearFormulario(ByVal formulario As Form)
            Pintar(formulario.BackColor, _colores(0))
            Colorear(formulario.Controls)
        End Sub

        Private Sub Colorear(ByVal controles As Control.ControlCollection)
            For Each control As Control In controles
                If "NO".Equals(control.Tag) Then Continue For
                If TypeOf control Is Button Then
                    Pintar(control.BackColor, _colores(3))
                    Pintar(DirectCast(control, Button).FlatAppearance.BorderColor, _colores(4))
                ElseIf TypeOf control Is Panel Then
                    Pintar(control.BackColor, _colores(1))
                End If
                Pintar(control.ForeColor, _colores(2))
                Colorear(control.Controls)
            Next
        End Sub

        ' VB copies a property passed ByRef back into it, so this sets the property only for a stored colour.
        Private Shared Sub Pintar(ByRef destino As Color, ByVal color As Color)
            If Not color.IsEmpty Then destino = color
        End Sub
    End Class

    Public Class RedimensionarNet
        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proceso As String)
        End Sub

        ''' <summary>The size of this terminal's screen: the primary screen's working area.</summary>
        Public Sub ObtenerDimensiones(ByRef ancho As Double, ByRef alto As Double)
            ancho = Screen.PrimaryScreen.WorkingArea.Width
            alto = Screen.PrimaryScreen.WorkingArea.Height
        End Sub

        ''' <summary>Scales the form and every control in it by hastaAncho/desdeAncho and hastaAlto/desdeAlto.</summary>
        Public Sub CambiarTamaño(ByVal formulario As Form, ByVal desdeAncho As Double, ByVal desdeAlto As Double, ByVal hastaAncho As Double, ByVal hastaAlto As Double, ByVal todo As Boolean)
            Dim fx As Double = hastaAncho / desdeAncho, fy As Double = hastaAlto / desdeAlto
            formulario.Size = New Size(formulario.Width * fx, formulario.Height * fy)
            Escalar(formulario.Controls, fx, fy)
        End Sub

        Private Sub Escalar(ByVal controles As Control.ControlCollection, ByVal fx As Double, ByVal fy As Double)
            For Each control As Control In controles
                control.Bounds = New Rectangle(control.Left * fx, control.Top * fy, control.Width * fx, control.Height * fy)
                Escalar(control.Controls, fx, fy)
            Next
        End Sub
    End Class

    Public Class IdiomasNet
        ''' <summary>Replaces the text of the form and of each of its controls by its translation; a text with none stays.</summary>
        Public Sub TraducirFormulario(ByVal conexion As OleDbConnection, ByVal control As Control)
            Dim filas As DataTable = conexion.Ejecutar("select trd_traduccion from Traducciones where trd_original = @p0", control.Text)
            If filas.Rows.Count > 0 Then control.Text = filas.Rows(0)(0)
            For Each hijo As Control In control.Controls
                TraducirFormulario(conexion, hijo)
            Next
        End Sub
    End Class
End Namespace
