<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDIPrincipal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Call subLlamaDestructor()
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDIPrincipal))
        Me.dlgAbrirFichero = New System.Windows.Forms.OpenFileDialog()
        Me.dlgGrabaBuffer = New System.Windows.Forms.SaveFileDialog()
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.cmdtbSalida = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbGuion1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbAbrir = New System.Windows.Forms.ToolStripButton()
        Me.tscPrincipal = New System.Windows.Forms.ToolStripContainer()
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcAbrir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArcGuardaConfiguracion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcAperturaAutomatica = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcGuion02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArcSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVenTituloHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVenTituloVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVenCascada = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVenArrastre = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuAcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAyuBorrarLicencia = New System.Windows.Forms.ToolStripMenuItem()
        Me.ssBarraEstado = New System.Windows.Forms.StatusStrip()
        Me.tsslAdquisicionModo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionDispositivo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionEstado = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionInstantaneoMuestrasMaximas = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionInstantaneoMuestrasReales = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionDemamandaProximoDato = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslMensajes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsBarraHerramientas.SuspendLayout()
        Me.tscPrincipal.ContentPanel.SuspendLayout()
        Me.tscPrincipal.TopToolStripPanel.SuspendLayout()
        Me.tscPrincipal.SuspendLayout()
        Me.mnuPrincipal.SuspendLayout()
        Me.ssBarraEstado.SuspendLayout()
        Me.SuspendLayout()
        '
        'dlgAbrirFichero
        '
        Me.dlgAbrirFichero.CheckFileExists = False
        Me.dlgAbrirFichero.RestoreDirectory = True
        '
        'dlgGrabaBuffer
        '
        Me.dlgGrabaBuffer.FileName = "doc1"
        '
        'tsBarraHerramientas
        '
        Me.tsBarraHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtbSalida, Me.cmdtbGuion1, Me.cmdtbNuevo, Me.cmdtbAbrir})
        Me.tsBarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        Me.tsBarraHerramientas.Size = New System.Drawing.Size(87, 25)
        Me.tsBarraHerramientas.TabIndex = 9
        '
        'cmdtbSalida
        '
        Me.cmdtbSalida.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbSalida.Image = CType(resources.GetObject("cmdtbSalida.Image"), System.Drawing.Image)
        Me.cmdtbSalida.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbSalida.Name = "cmdtbSalida"
        Me.cmdtbSalida.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbSalida.Text = "cmdtbSalida"
        Me.cmdtbSalida.ToolTipText = "Salir Aplicación"
        '
        'cmdtbGuion1
        '
        Me.cmdtbGuion1.Name = "cmdtbGuion1"
        Me.cmdtbGuion1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbNuevo
        '
        Me.cmdtbNuevo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbNuevo.Image = CType(resources.GetObject("cmdtbNuevo.Image"), System.Drawing.Image)
        Me.cmdtbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbNuevo.Name = "cmdtbNuevo"
        Me.cmdtbNuevo.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbNuevo.Text = "ToolStripButton2"
        Me.cmdtbNuevo.ToolTipText = "Documento Nuevo"
        '
        'cmdtbAbrir
        '
        Me.cmdtbAbrir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAbrir.Image = CType(resources.GetObject("cmdtbAbrir.Image"), System.Drawing.Image)
        Me.cmdtbAbrir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAbrir.Name = "cmdtbAbrir"
        Me.cmdtbAbrir.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAbrir.Text = "ToolStripButton3"
        Me.cmdtbAbrir.ToolTipText = "Abrir"
        '
        'tscPrincipal
        '
        '
        'tscPrincipal.ContentPanel
        '
        Me.tscPrincipal.ContentPanel.Controls.Add(Me.tsBarraHerramientas)
        Me.tscPrincipal.ContentPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.tscPrincipal.ContentPanel.Size = New System.Drawing.Size(802, 26)
        Me.tscPrincipal.Dock = System.Windows.Forms.DockStyle.Top
        Me.tscPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tscPrincipal.Name = "tscPrincipal"
        Me.tscPrincipal.Size = New System.Drawing.Size(802, 50)
        Me.tscPrincipal.TabIndex = 15
        '
        'tscPrincipal.TopToolStripPanel
        '
        Me.tscPrincipal.TopToolStripPanel.Controls.Add(Me.mnuPrincipal)
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Dock = System.Windows.Forms.DockStyle.None
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuVentana, Me.mnuAyuda})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.MdiWindowListItem = Me.mnuVentana
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(802, 24)
        Me.mnuPrincipal.TabIndex = 13
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArcAbrir, Me.mnuArcNuevo, Me.mnuArcGuion01, Me.mnuArcGuardaConfiguracion, Me.mnuArcAperturaAutomatica, Me.mnuArcGuion02, Me.mnuArcSalir})
        Me.mnuArchivo.MergeIndex = 0
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(60, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuArcAbrir
        '
        Me.mnuArcAbrir.MergeIndex = 0
        Me.mnuArcAbrir.Name = "mnuArcAbrir"
        Me.mnuArcAbrir.Size = New System.Drawing.Size(189, 22)
        Me.mnuArcAbrir.Text = "&Abrir"
        '
        'mnuArcNuevo
        '
        Me.mnuArcNuevo.MergeIndex = 1
        Me.mnuArcNuevo.Name = "mnuArcNuevo"
        Me.mnuArcNuevo.Size = New System.Drawing.Size(189, 22)
        Me.mnuArcNuevo.Text = "&Nuevo"
        '
        'mnuArcGuion01
        '
        Me.mnuArcGuion01.MergeIndex = 20
        Me.mnuArcGuion01.Name = "mnuArcGuion01"
        Me.mnuArcGuion01.Size = New System.Drawing.Size(186, 6)
        '
        'mnuArcGuardaConfiguracion
        '
        Me.mnuArcGuardaConfiguracion.MergeIndex = 21
        Me.mnuArcGuardaConfiguracion.Name = "mnuArcGuardaConfiguracion"
        Me.mnuArcGuardaConfiguracion.Size = New System.Drawing.Size(189, 22)
        Me.mnuArcGuardaConfiguracion.Text = "&Guarda configuración"
        '
        'mnuArcAperturaAutomatica
        '
        Me.mnuArcAperturaAutomatica.MergeIndex = 22
        Me.mnuArcAperturaAutomatica.Name = "mnuArcAperturaAutomatica"
        Me.mnuArcAperturaAutomatica.Size = New System.Drawing.Size(189, 22)
        Me.mnuArcAperturaAutomatica.Text = "Ap&ertura Automática"
        '
        'mnuArcGuion02
        '
        Me.mnuArcGuion02.BackColor = System.Drawing.SystemColors.Control
        Me.mnuArcGuion02.MergeIndex = 23
        Me.mnuArcGuion02.Name = "mnuArcGuion02"
        Me.mnuArcGuion02.Size = New System.Drawing.Size(186, 6)
        '
        'mnuArcSalir
        '
        Me.mnuArcSalir.MergeIndex = 24
        Me.mnuArcSalir.Name = "mnuArcSalir"
        Me.mnuArcSalir.Size = New System.Drawing.Size(189, 22)
        Me.mnuArcSalir.Text = "&Salir"
        '
        'mnuVentana
        '
        Me.mnuVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVenTituloHorizontal, Me.mnuVenTituloVertical, Me.mnuVenCascada, Me.mnuVenArrastre})
        Me.mnuVentana.MergeIndex = 7
        Me.mnuVentana.Name = "mnuVentana"
        Me.mnuVentana.Size = New System.Drawing.Size(62, 20)
        Me.mnuVentana.Text = "Ve&ntana"
        '
        'mnuVenTituloHorizontal
        '
        Me.mnuVenTituloHorizontal.Name = "mnuVenTituloHorizontal"
        Me.mnuVenTituloHorizontal.Size = New System.Drawing.Size(163, 22)
        Me.mnuVenTituloHorizontal.Text = "&Título Horizontal"
        '
        'mnuVenTituloVertical
        '
        Me.mnuVenTituloVertical.Name = "mnuVenTituloVertical"
        Me.mnuVenTituloVertical.Size = New System.Drawing.Size(163, 22)
        Me.mnuVenTituloVertical.Text = "T&ítulo Vertical"
        '
        'mnuVenCascada
        '
        Me.mnuVenCascada.Name = "mnuVenCascada"
        Me.mnuVenCascada.Size = New System.Drawing.Size(163, 22)
        Me.mnuVenCascada.Text = "&Cascada"
        '
        'mnuVenArrastre
        '
        Me.mnuVenArrastre.Name = "mnuVenArrastre"
        Me.mnuVenArrastre.Size = New System.Drawing.Size(163, 22)
        Me.mnuVenArrastre.Text = "&Arrastre"
        '
        'mnuAyuda
        '
        Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAyuAcercaDe, Me.mnuAyuGuion01, Me.mnuAyuBorrarLicencia})
        Me.mnuAyuda.MergeIndex = 8
        Me.mnuAyuda.Name = "mnuAyuda"
        Me.mnuAyuda.Size = New System.Drawing.Size(53, 20)
        Me.mnuAyuda.Text = "Ay&uda"
        '
        'mnuAyuAcercaDe
        '
        Me.mnuAyuAcercaDe.Name = "mnuAyuAcercaDe"
        Me.mnuAyuAcercaDe.Size = New System.Drawing.Size(152, 22)
        Me.mnuAyuAcercaDe.Text = "Acerca &de ..."
        '
        'mnuAyuGuion01
        '
        Me.mnuAyuGuion01.Name = "mnuAyuGuion01"
        Me.mnuAyuGuion01.Size = New System.Drawing.Size(149, 6)
        '
        'mnuAyuBorrarLicencia
        '
        Me.mnuAyuBorrarLicencia.Name = "mnuAyuBorrarLicencia"
        Me.mnuAyuBorrarLicencia.Size = New System.Drawing.Size(152, 22)
        Me.mnuAyuBorrarLicencia.Text = "&Borrar Licencia"
        '
        'ssBarraEstado
        '
        Me.ssBarraEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslAdquisicionModo, Me.tsslAdquisicionDispositivo, Me.tsslAdquisicionEstado, Me.tsslAdquisicionInstantaneoMuestrasMaximas, Me.tsslAdquisicionInstantaneoMuestrasReales, Me.tsslAdquisicionDemamandaProximoDato, Me.tsslMensajes})
        Me.ssBarraEstado.Location = New System.Drawing.Point(0, 363)
        Me.ssBarraEstado.Name = "ssBarraEstado"
        Me.ssBarraEstado.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ssBarraEstado.ShowItemToolTips = True
        Me.ssBarraEstado.Size = New System.Drawing.Size(802, 22)
        Me.ssBarraEstado.TabIndex = 17
        '
        'tsslAdquisicionModo
        '
        Me.tsslAdquisicionModo.AutoSize = False
        Me.tsslAdquisicionModo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionModo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslAdquisicionModo.Name = "tsslAdquisicionModo"
        Me.tsslAdquisicionModo.Size = New System.Drawing.Size(22, 17)
        Me.tsslAdquisicionModo.Text = "0"
        Me.tsslAdquisicionModo.ToolTipText = "Adquisición: Modo Actual"
        '
        'tsslAdquisicionDispositivo
        '
        Me.tsslAdquisicionDispositivo.AutoSize = False
        Me.tsslAdquisicionDispositivo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionDispositivo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslAdquisicionDispositivo.Name = "tsslAdquisicionDispositivo"
        Me.tsslAdquisicionDispositivo.Size = New System.Drawing.Size(22, 17)
        Me.tsslAdquisicionDispositivo.Text = "1"
        Me.tsslAdquisicionDispositivo.ToolTipText = "Adquisición: Dispositivo Actual"
        '
        'tsslAdquisicionEstado
        '
        Me.tsslAdquisicionEstado.AutoSize = False
        Me.tsslAdquisicionEstado.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionEstado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslAdquisicionEstado.Name = "tsslAdquisicionEstado"
        Me.tsslAdquisicionEstado.Size = New System.Drawing.Size(22, 17)
        Me.tsslAdquisicionEstado.Text = "2"
        Me.tsslAdquisicionEstado.ToolTipText = "Adquisición: Estado"
        '
        'tsslAdquisicionInstantaneoMuestrasMaximas
        '
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.AutoSize = False
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.Name = "tsslAdquisicionInstantaneoMuestrasMaximas"
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.Size = New System.Drawing.Size(60, 17)
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.Text = "0"
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.ToolTipText = "Adquisición: Modo Instantáneo -> Muestras Máximas"
        '
        'tsslAdquisicionInstantaneoMuestrasReales
        '
        Me.tsslAdquisicionInstantaneoMuestrasReales.AutoSize = False
        Me.tsslAdquisicionInstantaneoMuestrasReales.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionInstantaneoMuestrasReales.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslAdquisicionInstantaneoMuestrasReales.Name = "tsslAdquisicionInstantaneoMuestrasReales"
        Me.tsslAdquisicionInstantaneoMuestrasReales.Size = New System.Drawing.Size(60, 17)
        Me.tsslAdquisicionInstantaneoMuestrasReales.Text = "0"
        Me.tsslAdquisicionInstantaneoMuestrasReales.ToolTipText = "Adquisición: Modo Instantáneo -> Muestras Máximas Reales"
        '
        'tsslAdquisicionDemamandaProximoDato
        '
        Me.tsslAdquisicionDemamandaProximoDato.AutoSize = False
        Me.tsslAdquisicionDemamandaProximoDato.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionDemamandaProximoDato.Name = "tsslAdquisicionDemamandaProximoDato"
        Me.tsslAdquisicionDemamandaProximoDato.Size = New System.Drawing.Size(110, 17)
        Me.tsslAdquisicionDemamandaProximoDato.ToolTipText = "Adquisición: Modo Demanda -> Próximo Dato"
        '
        'tsslMensajes
        '
        Me.tsslMensajes.Name = "tsslMensajes"
        Me.tsslMensajes.Size = New System.Drawing.Size(491, 17)
        Me.tsslMensajes.Spring = True
        '
        'frmMDIPrincipal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(802, 385)
        Me.Controls.Add(Me.ssBarraEstado)
        Me.Controls.Add(Me.tscPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "frmMDIPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aplicación"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tsBarraHerramientas.ResumeLayout(False)
        Me.tsBarraHerramientas.PerformLayout()
        Me.tscPrincipal.ContentPanel.ResumeLayout(False)
        Me.tscPrincipal.ContentPanel.PerformLayout()
        Me.tscPrincipal.TopToolStripPanel.ResumeLayout(False)
        Me.tscPrincipal.TopToolStripPanel.PerformLayout()
        Me.tscPrincipal.ResumeLayout(False)
        Me.tscPrincipal.PerformLayout()
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.ssBarraEstado.ResumeLayout(False)
        Me.ssBarraEstado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dlgAbrirFichero As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgGrabaBuffer As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdtbSalida As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbGuion1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbAbrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tscPrincipal As System.Windows.Forms.ToolStripContainer
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcAbrir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArcGuardaConfiguracion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcAperturaAutomatica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArcSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVentana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVenTituloHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVenTituloVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVenCascada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVenArrastre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAyuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAyuAcercaDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAyuGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAyuBorrarLicencia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents ssBarraEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslAdquisicionModo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionDispositivo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionEstado As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionInstantaneoMuestrasMaximas As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionInstantaneoMuestrasReales As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionDemamandaProximoDato As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslMensajes As System.Windows.Forms.ToolStripStatusLabel
End Class
