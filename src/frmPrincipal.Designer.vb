<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.PanelFondo = New System.Windows.Forms.Panel()
        Me.lb_sto2 = New System.Windows.Forms.Label()
        Me.Panel_restaurar = New System.Windows.Forms.Panel()
        Me.bt_cancelar = New System.Windows.Forms.Button()
        Me.bt_aceptar = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MarcoSolvermedia3 = New MarcoSolvermedia.MarcoSolvermedia()
        Me.MarcoSolvermedia2 = New MarcoSolvermedia.MarcoSolvermedia()
        Me.lb_stopaneles = New System.Windows.Forms.Label()
        Me.panel_copia = New System.Windows.Forms.Panel()
        Me.bt_hacercopia = New System.Windows.Forms.Button()
        Me.bt_restaurarcopia = New System.Windows.Forms.Button()
        Me.MarcoSolvermedia1 = New MarcoSolvermedia.MarcoSolvermedia()
        Me.SeparacionInferior = New System.Windows.Forms.Panel()
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.bt_salir = New System.Windows.Forms.Button()
        Me.SeparacionSuperior = New System.Windows.Forms.Panel()
        Me.LineaHorizontal1 = New LineaHorizontal.LineaHorizontal()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me.components)
        Me.PanelFondo.SuspendLayout()
        Me.Panel_restaurar.SuspendLayout()
        Me.panel_copia.SuspendLayout()
        Me.SeparacionInferior.SuspendLayout()
        Me.SeparacionSuperior.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelFondo
        '
        Me.PanelFondo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelFondo.Controls.Add(Me.lb_sto2)
        Me.PanelFondo.Controls.Add(Me.Panel_restaurar)
        Me.PanelFondo.Controls.Add(Me.lb_stopaneles)
        Me.PanelFondo.Controls.Add(Me.panel_copia)
        Me.PanelFondo.Controls.Add(Me.SeparacionInferior)
        Me.PanelFondo.Controls.Add(Me.SeparacionSuperior)
        Me.PanelFondo.Location = New System.Drawing.Point(0, 0)
        Me.PanelFondo.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelFondo.Name = "PanelFondo"
        Me.PanelFondo.Size = New System.Drawing.Size(1024, 768)
        Me.PanelFondo.TabIndex = 0
        '
        'lb_sto2
        '
        Me.lb_sto2.AutoSize = True
        Me.lb_sto2.Location = New System.Drawing.Point(137, 185)
        Me.lb_sto2.Name = "lb_sto2"
        Me.lb_sto2.Size = New System.Drawing.Size(86, 13)
        Me.lb_sto2.TabIndex = 14
        Me.lb_sto2.Text = "StoredProcedure"
        Me.lb_sto2.Visible = False
        '
        'Panel_restaurar
        '
        Me.Panel_restaurar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel_restaurar.Controls.Add(Me.bt_cancelar)
        Me.Panel_restaurar.Controls.Add(Me.bt_aceptar)
        Me.Panel_restaurar.Controls.Add(Me.Label8)
        Me.Panel_restaurar.Controls.Add(Me.MarcoSolvermedia3)
        Me.Panel_restaurar.Controls.Add(Me.MarcoSolvermedia2)
        Me.Panel_restaurar.Location = New System.Drawing.Point(57, 265)
        Me.Panel_restaurar.Name = "Panel_restaurar"
        Me.Panel_restaurar.Size = New System.Drawing.Size(708, 338)
        Me.Panel_restaurar.TabIndex = 13
        Me.Panel_restaurar.Visible = False
        '
        'bt_cancelar
        '
        Me.bt_cancelar.BackColor = System.Drawing.Color.NavajoWhite
        Me.bt_cancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_cancelar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_cancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_cancelar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_cancelar.ForeColor = System.Drawing.Color.Black
        Me.bt_cancelar.Image = CType(resources.GetObject("bt_cancelar.Image"), System.Drawing.Image)
        Me.bt_cancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_cancelar.Location = New System.Drawing.Point(129, 245)
        Me.bt_cancelar.Name = "bt_cancelar"
        Me.bt_cancelar.Size = New System.Drawing.Size(225, 60)
        Me.bt_cancelar.TabIndex = 239
        Me.bt_cancelar.Text = "Cancelar"
        Me.bt_cancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_cancelar.UseVisualStyleBackColor = False
        '
        'bt_aceptar
        '
        Me.bt_aceptar.BackColor = System.Drawing.Color.NavajoWhite
        Me.bt_aceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_aceptar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_aceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_aceptar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_aceptar.ForeColor = System.Drawing.Color.Black
        Me.bt_aceptar.Image = CType(resources.GetObject("bt_aceptar.Image"), System.Drawing.Image)
        Me.bt_aceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_aceptar.Location = New System.Drawing.Point(353, 245)
        Me.bt_aceptar.Name = "bt_aceptar"
        Me.bt_aceptar.Size = New System.Drawing.Size(225, 60)
        Me.bt_aceptar.TabIndex = 238
        Me.bt_aceptar.Text = "Aceptar"
        Me.bt_aceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_aceptar.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Transparent
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(81, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(535, 138)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "(MENSAJE ) Se va  a restaurar la copia de seguridad realizada por que PUEDE SER P" &
    "ELIGROSO si efectua modificaciones en la misma"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MarcoSolvermedia3
        '
        Me.MarcoSolvermedia3.AutoSize = True
        Me.MarcoSolvermedia3.BackColor = System.Drawing.Color.Transparent
        Me.MarcoSolvermedia3.ColorFondo = System.Drawing.Color.Transparent
        Me.MarcoSolvermedia3.ColorMarco = System.Drawing.Color.Transparent
        Me.MarcoSolvermedia3.Location = New System.Drawing.Point(63, 224)
        Me.MarcoSolvermedia3.Margin = New System.Windows.Forms.Padding(0)
        Me.MarcoSolvermedia3.Name = "MarcoSolvermedia3"
        Me.MarcoSolvermedia3.Size = New System.Drawing.Size(580, 103)
        Me.MarcoSolvermedia3.TabIndex = 46
        Me.MarcoSolvermedia3.Tag = "NO"
        '
        'MarcoSolvermedia2
        '
        Me.MarcoSolvermedia2.AutoSize = True
        Me.MarcoSolvermedia2.BackColor = System.Drawing.Color.Transparent
        Me.MarcoSolvermedia2.ColorFondo = System.Drawing.Color.Transparent
        Me.MarcoSolvermedia2.ColorMarco = System.Drawing.Color.Transparent
        Me.MarcoSolvermedia2.Location = New System.Drawing.Point(63, 20)
        Me.MarcoSolvermedia2.Margin = New System.Windows.Forms.Padding(0)
        Me.MarcoSolvermedia2.Name = "MarcoSolvermedia2"
        Me.MarcoSolvermedia2.Size = New System.Drawing.Size(580, 195)
        Me.MarcoSolvermedia2.TabIndex = 45
        Me.MarcoSolvermedia2.Tag = "NO"
        '
        'lb_stopaneles
        '
        Me.lb_stopaneles.AutoSize = True
        Me.lb_stopaneles.Location = New System.Drawing.Point(182, 185)
        Me.lb_stopaneles.Name = "lb_stopaneles"
        Me.lb_stopaneles.Size = New System.Drawing.Size(86, 13)
        Me.lb_stopaneles.TabIndex = 5
        Me.lb_stopaneles.Text = "StoredProcedure"
        Me.lb_stopaneles.Visible = False
        '
        'panel_copia
        '
        Me.panel_copia.Controls.Add(Me.bt_hacercopia)
        Me.panel_copia.Controls.Add(Me.bt_restaurarcopia)
        Me.panel_copia.Controls.Add(Me.MarcoSolvermedia1)
        Me.panel_copia.Location = New System.Drawing.Point(185, 185)
        Me.panel_copia.Name = "panel_copia"
        Me.panel_copia.Size = New System.Drawing.Size(616, 365)
        Me.panel_copia.TabIndex = 4
        '
        'bt_hacercopia
        '
        Me.bt_hacercopia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_hacercopia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_hacercopia.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_hacercopia.Image = CType(resources.GetObject("bt_hacercopia.Image"), System.Drawing.Image)
        Me.bt_hacercopia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_hacercopia.Location = New System.Drawing.Point(98, 94)
        Me.bt_hacercopia.Name = "bt_hacercopia"
        Me.bt_hacercopia.Size = New System.Drawing.Size(399, 79)
        Me.bt_hacercopia.TabIndex = 2
        Me.bt_hacercopia.Text = "HACER COPIA"
        Me.bt_hacercopia.UseVisualStyleBackColor = True
        '
        'bt_restaurarcopia
        '
        Me.bt_restaurarcopia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_restaurarcopia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_restaurarcopia.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_restaurarcopia.Image = CType(resources.GetObject("bt_restaurarcopia.Image"), System.Drawing.Image)
        Me.bt_restaurarcopia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_restaurarcopia.Location = New System.Drawing.Point(98, 197)
        Me.bt_restaurarcopia.Name = "bt_restaurarcopia"
        Me.bt_restaurarcopia.Size = New System.Drawing.Size(399, 79)
        Me.bt_restaurarcopia.TabIndex = 3
        Me.bt_restaurarcopia.Text = "RESTAURAR COPIA"
        Me.bt_restaurarcopia.UseVisualStyleBackColor = True
        '
        'MarcoSolvermedia1
        '
        Me.MarcoSolvermedia1.AutoSize = True
        Me.MarcoSolvermedia1.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.MarcoSolvermedia1.ColorFondo = System.Drawing.Color.White
        Me.MarcoSolvermedia1.ColorMarco = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.MarcoSolvermedia1.Location = New System.Drawing.Point(68, 48)
        Me.MarcoSolvermedia1.Margin = New System.Windows.Forms.Padding(0)
        Me.MarcoSolvermedia1.Name = "MarcoSolvermedia1"
        Me.MarcoSolvermedia1.Size = New System.Drawing.Size(469, 274)
        Me.MarcoSolvermedia1.TabIndex = 4
        Me.MarcoSolvermedia1.Tag = "NO"
        '
        'SeparacionInferior
        '
        Me.SeparacionInferior.BackColor = System.Drawing.Color.Transparent
        Me.SeparacionInferior.Controls.Add(Me.BotonAyuda1)
        Me.SeparacionInferior.Controls.Add(Me.bt_salir)
        Me.SeparacionInferior.Location = New System.Drawing.Point(0, 690)
        Me.SeparacionInferior.Name = "SeparacionInferior"
        Me.SeparacionInferior.Size = New System.Drawing.Size(1024, 70)
        Me.SeparacionInferior.TabIndex = 1
        '
        'BotonAyuda1
        '
        Me.BotonAyuda1.Location = New System.Drawing.Point(18, 5)
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.Size = New System.Drawing.Size(72, 60)
        Me.BotonAyuda1.TabIndex = 237
        Me.BotonAyuda1.WebAyuda = "http://ayuda.example"
        '
        'bt_salir
        '
        Me.bt_salir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_salir.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_salir.ForeColor = System.Drawing.Color.Black
        Me.bt_salir.Image = CType(resources.GetObject("bt_salir.Image"), System.Drawing.Image)
        Me.bt_salir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_salir.Location = New System.Drawing.Point(185, 5)
        Me.bt_salir.Name = "bt_salir"
        Me.bt_salir.Size = New System.Drawing.Size(616, 60)
        Me.bt_salir.TabIndex = 236
        Me.bt_salir.Text = "Salir"
        Me.bt_salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_salir.UseVisualStyleBackColor = True
        '
        'SeparacionSuperior
        '
        Me.SeparacionSuperior.BackColor = System.Drawing.Color.Transparent
        Me.SeparacionSuperior.Controls.Add(Me.LineaHorizontal1)
        Me.SeparacionSuperior.Controls.Add(Me.PictureBox2)
        Me.SeparacionSuperior.Controls.Add(Me.Label19)
        Me.SeparacionSuperior.Controls.Add(Me.Bandera)
        Me.SeparacionSuperior.Location = New System.Drawing.Point(0, 0)
        Me.SeparacionSuperior.Name = "SeparacionSuperior"
        Me.SeparacionSuperior.Size = New System.Drawing.Size(1024, 70)
        Me.SeparacionSuperior.TabIndex = 0
        '
        'LineaHorizontal1
        '
        Me.LineaHorizontal1.BackColor = System.Drawing.Color.Transparent
        Me.LineaHorizontal1.ColorLinea = System.Drawing.Color.WhiteSmoke
        Me.LineaHorizontal1.Location = New System.Drawing.Point(0, 69)
        Me.LineaHorizontal1.Name = "LineaHorizontal1"
        Me.LineaHorizontal1.Size = New System.Drawing.Size(1024, 1)
        Me.LineaHorizontal1.TabIndex = 15
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(5, 17)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 200
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Tag = "null"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(52, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(245, 29)
        Me.Label19.TabIndex = 199
        Me.Label19.Tag = ""
        Me.Label19.Text = "COPIA DE SEGURIDAD"
        '
        'Bandera
        '
        Me.Bandera.Image = CType(resources.GetObject("Bandera.Image"), System.Drawing.Image)
        Me.Bandera.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Bandera.Location = New System.Drawing.Point(982, 3)
        Me.Bandera.Name = "Bandera"
        Me.Bandera.Size = New System.Drawing.Size(23, 18)
        Me.Bandera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Bandera.TabIndex = 20
        Me.Bandera.TabStop = False
        '
        'tmrIdiomas
        '
        Me.tmrIdiomas.Interval = 5000
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.PanelFondo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrincipal"
        Me.Text = "COPIA DE SEGURIDAD"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelFondo.ResumeLayout(False)
        Me.PanelFondo.PerformLayout()
        Me.Panel_restaurar.ResumeLayout(False)
        Me.Panel_restaurar.PerformLayout()
        Me.panel_copia.ResumeLayout(False)
        Me.panel_copia.PerformLayout()
        Me.SeparacionInferior.ResumeLayout(False)
        Me.SeparacionSuperior.ResumeLayout(False)
        Me.SeparacionSuperior.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelFondo As System.Windows.Forms.Panel
    Friend WithEvents SeparacionInferior As System.Windows.Forms.Panel
    Friend WithEvents SeparacionSuperior As System.Windows.Forms.Panel
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents bt_restaurarcopia As System.Windows.Forms.Button
    Friend WithEvents bt_hacercopia As System.Windows.Forms.Button
    Friend WithEvents panel_copia As System.Windows.Forms.Panel
    Friend WithEvents MarcoSolvermedia1 As MarcoSolvermedia.MarcoSolvermedia
    Friend WithEvents lb_stopaneles As System.Windows.Forms.Label
    Friend WithEvents Panel_restaurar As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lb_sto2 As System.Windows.Forms.Label
    Friend WithEvents MarcoSolvermedia2 As MarcoSolvermedia.MarcoSolvermedia
    Friend WithEvents MarcoSolvermedia3 As MarcoSolvermedia.MarcoSolvermedia
    Friend WithEvents bt_salir As System.Windows.Forms.Button
    Friend WithEvents bt_cancelar As System.Windows.Forms.Button
    Friend WithEvents bt_aceptar As System.Windows.Forms.Button
    Friend WithEvents LineaHorizontal1 As LineaHorizontal.LineaHorizontal
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
End Class
