' Backs up an application's Access database into a zip archive and guides the user through
' restoring it. Each constructor sets up the database connection, disk and process codes, colour
' and resize helpers, and the application name, then calls lanzarPrincipal, which builds the
' controls, so the controls only exist once a constructor has run. On load the form reads the
' employee code of the last session, which Empaquetar later attaches to the incident it logs. A
' backup runs from bt_hacercopia_Click through hacercopia into Empaquetar. A restore swaps to
' Panel_restaurar and is completed or abandoned by bt_aceptar_Click or bt_cancelar_Click.
Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection
Imports UtilidadesNet
Imports Ionic.Zip
Public Class frmPrincipal
    ''' <summary>
    ''' Query wrapper used by every lookup here; frmPrincipal_Load replaces it with a new wrapper
    ''' around conexion_aplicacion.
    ''' </summary>
    Dim conexion As ConexionNet
    Friend WithEvents objPanel_empleado As PanelTactil2017.ObjetoPanel
    Dim fichero As String = ""
    Dim usuarioAplicacion As String = ""
    Dim idPersiana As String
    ''' <summary>
    ''' Stays -1 when the session lookup finds no row or a null code, and is passed as is to
    ''' GenerarIncidencia.
    ''' </summary>
    Dim codEmpleadoOrigen As Integer = -1
    Dim conexion_aplicacion As OleDb.OleDbConnection
    Dim conexionInformes As OleDb.OleDbConnection
    Dim tamanio As UtilidadesNet.RedimensionarNet
    Dim utilidadColor As colorearNet
    Dim _disco As String
    Dim _procesador As String
    Dim _proceso As String
    ''' <summary>
    ''' Together with height_formulario, holds the form size before a resize drag so
    ''' frmPrincipal_ResizeEnd can scale from it.
    ''' </summary>
    Dim width_formulario As Double
    Dim height_formulario As Double
    Dim idiomaTraduccion As String
    Dim aplicacion As String

    Dim idioma As IdiomasNet

    Public color_hijo As Color
    Public color_padre As Color
    Public color_marcoboton As Color
    Public color_boton As Color
    Public color_letra As Color

    Dim color_hijo_orig As Color
    Dim color_padre_orig As Color
    Dim color_marcoboton_orig As Color
    Dim color_boton_orig As Color
    Dim color_letra_orig As Color

    ''' <summary>
    ''' Backing field for the Instance property; it is set only there.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmPrincipal

    Public Sub New(ByVal conexion As System.Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As UtilidadesNet.RedimensionarNet, ByVal idiomaTrad As String)
        conexion_aplicacion = conexion
        Me.conexion = New ConexionNet(conexion_aplicacion)
        _disco = disco
        _proceso = proc


        utilidadColor = New colorearNet(conexion_aplicacion, _disco, _proceso, [Assembly].GetExecutingAssembly().GetName().Name + "," + Me.GetType().ToString())


        Me.tamanio = tamaño


        idiomaTraduccion = idiomaTrad
        idPersiana = _disco + _proceso

        ' lanzarPrincipal comes last because it uses utilidadColor and tamanio, which must already
        ' be set, and it also creates the controls.
        AbroConexionInformes()

        aplicacion = obtenerNombreBD()

        lanzarPrincipal()


    End Sub
    Public Sub New(ByVal conexion As System.Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String)
        conexion_aplicacion = conexion
        Me.conexion = New ConexionNet(conexion_aplicacion)
        _disco = disco
        _proceso = proc
        utilidadColor = New colorearNet(conexion_aplicacion, _disco, _proceso, [Assembly].GetExecutingAssembly().GetName().Name + "," + Me.GetType().ToString())


        Me.tamanio = New RedimensionarNet(conexion_aplicacion, _disco, _proceso)

        idiomaTraduccion = idiomaTrad
        idPersiana = _disco + _proceso
        AbroConexionInformes()
        aplicacion = obtenerNombreBD()


        lanzarPrincipal()

    End Sub
    ''' <summary>
    ''' The disk and process codes are read first, because the resizer, the colour helper and
    ''' idPersiana are all built from them.
    ''' </summary>
    Public Sub New()

        ObtenerDisco_Procesador(_disco, _proceso)
        Me.conexion = ConexionNet.AbrirConexion()
        ' The raw connection is taken from the wrapper that AbrirConexion returns, so both refer
        ' to the same database.
        conexion_aplicacion = Me.conexion._conexion
        tamanio = New RedimensionarNet(conexion_aplicacion, _disco, _proceso)


        utilidadColor = New colorearNet(conexion_aplicacion, _disco, _proceso, [Assembly].GetExecutingAssembly().GetName().Name + "," + Me.GetType().ToString())


        idPersiana = _disco + _proceso
        AbroConexionInformes()
        aplicacion = obtenerNombreBD()


        ' Default language code, kept when no row matches or the column is null; with this value
        ' TraducirFormulario leaves the form untranslated.
        idiomaTraduccion = "640"
        Dim rs_idioma As DataTableReader = Me.conexion.ConsultaBD_DataTableReader("select tr4idiom from WeldaRo.dbo.TRAD4 where tr4aplic = 'COPIASE'")
        If rs_idioma.Read Then
            idiomaTraduccion = IIf(IsDBNull(rs_idioma.Item("tr4idiom")), "640", rs_idioma.Item("tr4idiom"))
        End If

        lanzarPrincipal()

    End Sub
    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the parameterless case this replaces the wrapper from AbrirConexion with a new one
        ' around the same connection.
        Me.conexion = New ConexionNet(conexion_aplicacion)

        PantallaInicial()

    End Sub
    Public Sub PantallaInicial()

        panel_copia.BackColor = color_padre

        ' The two panels are laid over placeholder labels, so those labels' positions in the
        ' designer decide where the panels appear.
        panel_copia.Top = lb_stopaneles.Top
        panel_copia.Left = lb_stopaneles.Left
        Panel_restaurar.Top = lb_sto2.Top
        Panel_restaurar.Left = lb_sto2.Left

        ' Places the bottom separator 20 pixels above the bottom of the primary screen's working
        ' area, e.g. a working area 1040 high and a separator 10 high give Top = 1010.
        SeparacionInferior.Top = Screen.PrimaryScreen.WorkingArea.Height - SeparacionInferior.Size.Height - 20
        Label19.Left = PictureBox2.Left + PictureBox2.Width
        LineaHorizontal1.ColorLinea = utilidadColor.ObtenerColor_Barras
        ' The key is disk followed by process, the same value as idPersiana, with quotes doubled
        ' so a quote in either code cannot end the SQL literal.
        Dim result As DataTableReader = Me.conexion.ConsultaBD_DataTableReader("select pers_codiempleado_ultimasesion from dbo.ZALVOVEL_Persianas where pers_disco = '" & Replace(_disco, "'", "''") & Replace(_proceso, "'", "''") & "'")
        If result.Read Then
            codEmpleadoOrigen = IIf(IsDBNull(result.Item("pers_codiempleado_ultimasesion")), -1, result.Item("pers_codiempleado_ultimasesion"))
        End If
        result.Close()

    End Sub
    Private Sub bt_salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_salir.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub bt_hacercopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_hacercopia.Click
        ' The copy panel is hidden while the dialog is open and shown again afterwards, whether
        ' the user saves or cancels.
        panel_copia.Visible = False

        hacercopia()

    End Sub
    Private Sub hacercopia()
        Dim SaveFileDialog1 As New SaveFileDialog


        SaveFileDialog1.Filter = "Archivo Winrar|*.rar|Todos los archivos (*.*)|*.*"
        ' Index 2 preselects the all-files entry, so the suggested .zip name is not filtered out.
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.FileName = aplicacion & ".zip"
        SaveFileDialog1.DefaultExt = ".zip"


        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If SaveFileDialog1.FileName.Length > 0 Then
                ' Deleting any earlier file first means the saved archive holds only what
                ' Empaquetar adds.
                If File.Exists(SaveFileDialog1.FileName) Then
                    Kill(SaveFileDialog1.FileName)
                End If
                Empaquetar(SaveFileDialog1.FileName)

            End If

        End If


        panel_copia.Visible = True

    End Sub
    ''' <summary>
    ''' Adds the database file named by the connection's DataSource, then the translation file and
    ''' the .exe.config from the startup folder when they exist. All entries go to the archive root
    ''' because the directory argument is empty. It saves, tells the user what to do next, and logs
    ''' an incident with the last-session employee code.
    ''' </summary>
    Private Sub Empaquetar(ByVal nombrearchivo As String)
        Dim zip = New ZipFile(nombrearchivo)
        zip.AddFile(conexion_aplicacion.DataSource, "")
        ' For an application missing from obtenerFicheroTraduccion the name is empty, so the path
        ' is just the startup folder followed by a backslash, File.Exists is false, and nothing is
        ' added.
        If File.Exists(Application.StartupPath & "\" & obtenerFicheroTraduccion()) Then
            zip.AddFile(Application.StartupPath & "\" & obtenerFicheroTraduccion(), "")
        End If
        If File.Exists(Application.StartupPath & "\" & aplicacion & ".exe.config") Then
            zip.AddFile(Application.StartupPath & "\" & aplicacion & ".exe.config", "")
        End If

        zip.Save()
        MsgBox("Copiar en un CD/DVD la copia de seguridad generada en su unidad USB y lanzar incidencia a informática con el mismo código ", MsgBoxStyle.Information, "ATENCION")

        ' The incident text carries today's date formatted day/month/year; the employee code is -1
        ' when no session was found.
        Me.conexion.GenerarIncidencia("COPIASE", "", "", "", "123", Me.codEmpleadoOrigen, "Lanza copia de seguridad " & Date.Now.ToString("dd/MM/yyyy"))

    End Sub
    ''' <summary>
    ''' Maps the upper-cased name from obtenerNombreBD to its translation file; any name not listed
    ''' returns an empty string.
    ''' </summary>
    Private Function obtenerFicheroTraduccion() As String
        Dim nombreFichero As String = ""
        Select Case aplicacion
            Case "APLICACION_1"
                nombreFichero = "Trad.mdb"
            Case "APLICACION_2"
                nombreFichero = "Trad2.mdb"
            Case "APLICACION_3"
                nombreFichero = "Trad3.mdb"
            Case "APLICACION_4"
                nombreFichero = "Trad.mdb"
            Case "APLICACION_5"
                nombreFichero = "Trad.mdb"
            Case "APLICACION_6"
                nombreFichero = "Trad.mdb"
        End Select
        Return nombreFichero
    End Function

    ''' <summary>
    ''' Hiding the exit button leaves Accept or Cancel as the only ways out of the restore panel.
    ''' </summary>
    Private Sub bt_restaurarcopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_restaurarcopia.Click
        panel_copia.Visible = False
        Panel_restaurar.Visible = True
        bt_salir.Visible = False
    End Sub

    Private Sub bt_aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_aceptar.Click

        'abrimos copia
        panel_copia.Visible = False
        fichero = "Localizar carpeta"

        ' Restore only goes ahead when the archive, named after the application plus ".zip", is in
        ' the startup folder. In that case the archive is opened with the shell's associated
        ' program and the form closes with OK; otherwise the user is told to extract it there first.
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\" & aplicacion & ".zip") Then
            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\Trad.mdb") Then
                System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath & "\" & aplicacion & ".zip")
            Else
                Process.Start(System.Windows.Forms.Application.StartupPath & "\" & aplicacion & ".zip")
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Else
            MsgBox("Extraiga el fichero zip de la copia de seguridad 'XXXX.zip' del USB en la carpeta de la aplicación. ", MsgBoxStyle.Information, "ATENCION")

        End If

        ' These lines still run after Close, so the panels are reset whichever branch was taken.
        panel_copia.Visible = True
        Panel_restaurar.Visible = False
        bt_salir.Visible = True
    End Sub

    ''' <summary>
    ''' Returns to the backup panel without touching any file.
    ''' </summary>
    Private Sub bt_cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_cancelar.Click
        Panel_restaurar.Visible = False
        panel_copia.Visible = True
        bt_salir.Visible = True
    End Sub

    Private Sub SeparacionSuperior_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SeparacionSuperior.Paint

    End Sub


    ''' <summary>
    ''' A null code sets a fixed message, a non-empty code is resolved to a full name, and when no
    ''' row is found usuarioAplicacion keeps its previous value, initially empty.
    ''' </summary>
    Public Sub ObtenerUsuarioAplicacion()

        Dim rs_usuario As DataTableReader = conexion.ConsultaBD_DataTableReader("select pers_codiempleado_ultimasesion from dbo.ZALVOVEL_Persianas where pers_disco = '" & Replace(_disco, "'", "''") & Replace(_proceso, "'", "''") & "'")
        If rs_usuario.Read Then
            If (IsDBNull(rs_usuario.Item("pers_codiempleado_ultimasesion"))) Then
                usuarioAplicacion = "no hay usuario en aplicación"

            ElseIf rs_usuario.Item("pers_codiempleado_ultimasesion").ToString.Length > 0 Then
                usuarioAplicacion = ObtenerNombreUsuario(CInt(rs_usuario.Item("pers_codiempleado_ultimasesion")))

            End If

        End If

    End Sub
    ''' <summary>
    ''' The code is an Integer, so it goes straight into the SQL text; when no employee matches, the
    ''' fixed message is returned.
    ''' </summary>
    Private Function ObtenerNombreUsuario(ByVal codigo_usuario As Integer) As String
        Dim retorno As String = "no hay usuario en aplicación"
        Dim resultado As DataTableReader = conexion.ConsultaBD_DataTableReader("select con_nombre_empleado, con_apellido_empleado from LISSERVERPORT.lissettingbdnomina.dbo.Con_Empleados where con_codigo_empleado=" & codigo_usuario)
        If resultado.Read Then
            retorno = resultado("con_nombre_empleado") & " " & resultado("con_apellido_empleado")
        End If
        Return retorno


    End Function
    ''' <summary>
    ''' Only the first call builds the form from its arguments; later calls ignore them and just
    ''' activate the existing instance.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As System.Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String) As frmPrincipal
        Get
            If m_vb6FormDefInstance Is Nothing Then
                m_vb6FormDefInstance = New frmPrincipal(conexion, disco, proc, idiomaTrad)
            Else
                m_vb6FormDefInstance.Activate()
            End If
            Return m_vb6FormDefInstance
        End Get
    End Property

    ''' <summary>
    ''' InitializeComponent is called here rather than in the constructors' bodies, so this must run
    ''' exactly once per instance before the controls are used.
    ''' </summary>
    Public Sub lanzarPrincipal()
        InitializeComponent()


        utilidadColor.ColorearFormulario(Me)
        ' The helper fills the two size fields, the form is scaled between its current and those
        ' dimensions, and the fields are then reset to the resulting size, which ResizeBegin and
        ' ResizeEnd rely on.
        tamanio.ObtenerDimensiones(width_formulario, height_formulario)
        tamanio.CambiarTamaño(Me, Me.Width, Me.Height, Me.width_formulario, Me.height_formulario, True)
        width_formulario = Me.Width
        Me.height_formulario = Me.Height

        TraducirFormulario()
        ' The colours are read into the public fields after translation; PantallaInicial later
        ' uses color_padre for the backup panel.
        color_letra = utilidadColor.Obtenercolorletra
        color_hijo = utilidadColor.ObtenercolorHijo
        color_padre = utilidadColor.ObtenerColorPadre
        color_marcoboton = utilidadColor.ObtenerColor_MarcoBoton
        color_boton = utilidadColor.ObtenercolorFondoBoton
        color_boton_orig = utilidadColor.Obtenercolorletra


    End Sub
    Private Sub TraducirFormulario()
        ' Only a language code other than the default triggers translation, which reads its texts
        ' through the application connection.
        If idiomaTraduccion <> "640" Then
            Me.idioma = New UtilidadesNet.IdiomasNet()
            Me.idioma.TraducirFormulario(Me.conexion_aplicacion, Me)
        End If

    End Sub
    Public Sub AbroConexionInformes()
        ' The report database path is relative, three folders up from the working directory; the
        ' connection is only built here and not opened.
        Dim _ConexionInformes As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=..\..\..\ERP\Informes.mdb;Persist Security Info=False"
        conexionInformes = New OleDb.OleDbConnection(_ConexionInformes)

    End Sub
    ''' <summary>
    ''' Replaces conexion_aplicacion with a connection to the Access file the user picks;
    ''' FilterIndex 2 preselects the *.accb entry.
    ''' </summary>
    Private Sub abrirBasedeDatos()
        Dim openFileDialog_conexion As New OpenFileDialog
        openFileDialog_conexion.Title = "Seleccione BBDD de aplicación"
        openFileDialog_conexion.InitialDirectory = "C:\"
        openFileDialog_conexion.Filter = "Access (*.mdb)|*.mdb|Access (*.accb)|*.accb"
        openFileDialog_conexion.FilterIndex = 2
        openFileDialog_conexion.RestoreDirectory = True
        If openFileDialog_conexion.ShowDialog() = DialogResult.OK Then

            Try
                Dim fichero As String = openFileDialog_conexion.FileName
                If fichero.Length > 0 Then
                    Dim consulta As String = "PROVIDER=Microsoft.ACE.OLEDB.12.0;DATA SOURCE=" & fichero
                    conexion_aplicacion = New OleDb.OleDbConnection(consulta)

                    Try
                        conexion_aplicacion.Open()

                    Catch ex2 As Exception


                    End Try
                End If

            Catch ex As Exception
                MessageBox.Show("Ha ocurrido un error al conectar con la BB.DD. " + ex.Message)
            End Try

        Else

        End If

    End Sub
    Public Function obtenerNombreBD() As String

        Dim resultado As String = ""
        ' Takes the file name up to its first dot, e.g. a DataSource of C:\Datos\app_1.mdb gives
        ' app_1, and a file named backup.v2.mdb gives backup.
        resultado = Split(Path.GetFileName(conexion_aplicacion.DataSource), ".")(0)
        ' When the connection string contains either marker, compared in lower case, the
        ' connection's Database name is used instead of the file name.
        If LCase(conexion_aplicacion.ConnectionString).Contains("deltapyme") Or LCase(conexion_aplicacion.ConnectionString).Contains("lissdelta") Then

            resultado = conexion_aplicacion.Database

        End If
        ' Upper-casing makes the result match the names in obtenerFicheroTraduccion and the
        ' archive names used for backup and restore.
        Return UCase(resultado)
    End Function
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Both outputs are cleared first, so they stay empty when the settings query returns no
        ' row.
        disco = ""
        procesador = ""
        ' Trad.mdb is resolved against the current working directory, and only the first row read
        ' is used.
        Dim constring As String = "PROVIDER=Microsoft.ACE.OLEDB.12.0;DATA SOURCE=Trad.mdb"
        Dim conexionTra As New OleDbConnection(constring)
        conexionTra.Open()
        Dim conec As ConexionNet
        conec = New ConexionNet(conexionTra)
        Dim rs As DataTableReader = conec.ConsultaBD_DataTableReader("select Disco,Codi_proce,hostName,IP from lissettingbd.Dbo.Lis_Perso_Seg")
        If rs.Read Then
            disco = rs("Disco")
            procesador = rs("Codi_proce")
        End If
        conexionTra.Close()
    End Sub


    Private Sub frmPrincipal_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin


        ' Records the size before the drag starts, for frmPrincipal_ResizeEnd to compare against.
        Me.width_formulario = Me.Width
        Me.height_formulario = Me.Height


    End Sub

    Private Sub frmPrincipal_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd


        ' Keeps the size the user dragged to, e.g. 1000 x 750 after starting at 800 x 600.
        Dim width_orig As Double = Me.Width
        Dim height_orig As Double = Me.Height


        ' The form is put back to its pre-drag size so CambiarTamaño can scale it and its controls
        ' from 800 x 600 up to 1000 x 750 itself.
        Me.Width = Me.width_formulario
        Me.Height = Me.height_formulario

        tamanio.CambiarTamaño(Me, Me.width_formulario, Me.height_formulario, width_orig, height_orig, True)
        ' The result becomes the baseline for the next drag.
        Me.width_formulario = Me.Width
        Me.height_formulario = Me.Height

    End Sub

    Private Sub Form_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub tmrIdiomas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrIdiomas.Tick
        ' The timer turns itself off on its first tick, so it fires once each time it is enabled.
        tmrIdiomas.Enabled = False

    End Sub
End Class
