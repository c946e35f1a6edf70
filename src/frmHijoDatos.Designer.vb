Public Partial Class frmHijoDatos
    Inherits frmHijo

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHijoDatos))
        Me.dlgGrabaFormulario = New System.Windows.Forms.SaveFileDialog()
        Me.AxF1Book = New AxTTF160.AxF1Book()
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuion1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuardarComo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuion2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuConfigurarPagina = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVistaPreliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdicion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCortar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopiar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPegar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuion4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReemplazar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEstadistica = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalisisNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContrasteMedia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContrasteDiferencia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContrasteCociente = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuionEstadistica3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDisenoExperimentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisenoUnifactorial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisenoBifactorialSinReplicas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuionEstadistica4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDistribucionesProbabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuionEstadistica1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExploracionDatos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConstrasteGrubbs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCuantil = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHistogramas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParaEstaBasicos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuionEstadistica2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRegresiones = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegresionLinealSimple = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuion3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGrafico = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuion5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.cmdtsbImprimir = New System.Windows.Forms.ToolStripButton()
        Me.cmdtsbVistaPreliminar = New System.Windows.Forms.ToolStripButton()
        Me.cmdtssGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtsbGrafico = New System.Windows.Forms.ToolStripButton()
        CType(Me.AxF1Book, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPrincipal.SuspendLayout()
        Me.tsBarraHerramientas.SuspendLayout()
        Me.SuspendLayout()
        '
        'dlgGrabaFormulario
        '
        Me.dlgGrabaFormulario.FileName = "doc1"
        '
        'AxF1Book
        '
        Me.AxF1Book.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxF1Book.Location = New System.Drawing.Point(0, 0)
        Me.AxF1Book.Name = "AxF1Book"
        Me.AxF1Book.OcxState = CType(resources.GetObject("AxF1Book.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxF1Book.Size = New System.Drawing.Size(610, 331)
        Me.AxF1Book.TabIndex = 1
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuEdicion, Me.mnuHerramientas})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(610, 24)
        Me.mnuPrincipal.TabIndex = 2
        Me.mnuPrincipal.Text = "MenuStrip1"
        Me.mnuPrincipal.Visible = False
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCerrar, Me.mnuGuion1, Me.mnuGuardar, Me.mnuGuardarComo, Me.mnuGuion2, Me.mnuConfigurarPagina, Me.mnuVistaPreliminar, Me.mnuImprimir})
        Me.mnuArchivo.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuArchivo.MergeIndex = 0
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(55, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuCerrar
        '
        Me.mnuCerrar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuCerrar.MergeIndex = 2
        Me.mnuCerrar.Name = "mnuCerrar"
        Me.mnuCerrar.Size = New System.Drawing.Size(171, 22)
        Me.mnuCerrar.Text = "&Cerrar"
        '
        'mnuGuion1
        '
        Me.mnuGuion1.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuion1.MergeIndex = 3
        Me.mnuGuion1.Name = "mnuGuion1"
        Me.mnuGuion1.Size = New System.Drawing.Size(168, 6)
        '
        'mnuGuardar
        '
        Me.mnuGuardar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuardar.MergeIndex = 4
        Me.mnuGuardar.Name = "mnuGuardar"
        Me.mnuGuardar.Size = New System.Drawing.Size(171, 22)
        Me.mnuGuardar.Text = "&Guardar"
        '
        'mnuGuardarComo
        '
        Me.mnuGuardarComo.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuardarComo.MergeIndex = 5
        Me.mnuGuardarComo.Name = "mnuGuardarComo"
        Me.mnuGuardarComo.Size = New System.Drawing.Size(171, 22)
        Me.mnuGuardarComo.Text = "G&uardar Como ..."
        '
        'mnuGuion2
        '
        Me.mnuGuion2.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuion2.MergeIndex = 6
        Me.mnuGuion2.Name = "mnuGuion2"
        Me.mnuGuion2.Size = New System.Drawing.Size(168, 6)
        '
        'mnuConfigurarPagina
        '
        Me.mnuConfigurarPagina.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuConfigurarPagina.MergeIndex = 7
        Me.mnuConfigurarPagina.Name = "mnuConfigurarPagina"
        Me.mnuConfigurarPagina.Size = New System.Drawing.Size(171, 22)
        Me.mnuConfigurarPagina.Text = "Configu&rar Página"
        '
        'mnuVistaPreliminar
        '
        Me.mnuVistaPreliminar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuVistaPreliminar.MergeIndex = 8
        Me.mnuVistaPreliminar.Name = "mnuVistaPreliminar"
        Me.mnuVistaPreliminar.Size = New System.Drawing.Size(171, 22)
        Me.mnuVistaPreliminar.Text = "Vista Preli&minar"
        '
        'mnuImprimir
        '
        Me.mnuImprimir.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuImprimir.MergeIndex = 9
        Me.mnuImprimir.Name = "mnuImprimir"
        Me.mnuImprimir.Size = New System.Drawing.Size(171, 22)
        Me.mnuImprimir.Text = "&Imprimir..."
        '
        'mnuEdicion
        '
        Me.mnuEdicion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCortar, Me.mnuCopiar, Me.mnuPegar, Me.mnuEliminar, Me.mnuGuion4, Me.mnuBuscar, Me.mnuReemplazar})
        Me.mnuEdicion.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuEdicion.MergeIndex = 2
        Me.mnuEdicion.Name = "mnuEdicion"
        Me.mnuEdicion.Size = New System.Drawing.Size(52, 20)
        Me.mnuEdicion.Text = "&Edición"
        '
        'mnuCortar
        '
        Me.mnuCortar.Name = "mnuCortar"
        Me.mnuCortar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuCortar.Size = New System.Drawing.Size(184, 22)
        Me.mnuCortar.Text = "Cor&tar"
        '
        'mnuCopiar
        '
        Me.mnuCopiar.Name = "mnuCopiar"
        Me.mnuCopiar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopiar.Size = New System.Drawing.Size(184, 22)
        Me.mnuCopiar.Text = "&Copiar"
        '
        'mnuPegar
        '
        Me.mnuPegar.Name = "mnuPegar"
        Me.mnuPegar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPegar.Size = New System.Drawing.Size(184, 22)
        Me.mnuPegar.Text = "&Pegar"
        '
        'mnuEliminar
        '
        Me.mnuEliminar.Name = "mnuEliminar"
        Me.mnuEliminar.Size = New System.Drawing.Size(184, 22)
        Me.mnuEliminar.Text = "&Eliminar"
        '
        'mnuGuion4
        '
        Me.mnuGuion4.Name = "mnuGuion4"
        Me.mnuGuion4.Size = New System.Drawing.Size(181, 6)
        '
        'mnuBuscar
        '
        Me.mnuBuscar.Name = "mnuBuscar"
        Me.mnuBuscar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuBuscar.Size = New System.Drawing.Size(184, 22)
        Me.mnuBuscar.Text = "&Buscar..."
        '
        'mnuReemplazar
        '
        Me.mnuReemplazar.Name = "mnuReemplazar"
        Me.mnuReemplazar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuReemplazar.Size = New System.Drawing.Size(184, 22)
        Me.mnuReemplazar.Text = "&Reeplazar..."
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEstadistica, Me.mnuGuion3, Me.mnuGrafico, Me.mnuGuion5})
        Me.mnuHerramientas.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuHerramientas.MergeIndex = 3
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(83, 20)
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuEstadistica
        '
        Me.mnuEstadistica.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAnalisisNormal, Me.mnuGuionEstadistica3, Me.mnuDisenoExperimentos, Me.mnuGuionEstadistica4, Me.mnuDistribucionesProbabilidad, Me.mnuGuionEstadistica1, Me.mnuExploracionDatos, Me.mnuGuionEstadistica2, Me.mnuRegresiones})
        Me.mnuEstadistica.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuEstadistica.MergeIndex = 0
        Me.mnuEstadistica.Name = "mnuEstadistica"
        Me.mnuEstadistica.Size = New System.Drawing.Size(139, 22)
        Me.mnuEstadistica.Text = "&Estadística "
        '
        'mnuAnalisisNormal
        '
        Me.mnuAnalisisNormal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuContrasteMedia, Me.mnuContrasteDiferencia, Me.mnuContrasteCociente})
        Me.mnuAnalisisNormal.Name = "mnuAnalisisNormal"
        Me.mnuAnalisisNormal.Size = New System.Drawing.Size(227, 22)
        Me.mnuAnalisisNormal.Text = "&Análisis Normal"
        '
        'mnuContrasteMedia
        '
        Me.mnuContrasteMedia.Name = "mnuContrasteMedia"
        Me.mnuContrasteMedia.Size = New System.Drawing.Size(281, 22)
        Me.mnuContrasteMedia.Text = "&Contraste sobre la Media"
        '
        'mnuContrasteDiferencia
        '
        Me.mnuContrasteDiferencia.Name = "mnuContrasteDiferencia"
        Me.mnuContrasteDiferencia.Size = New System.Drawing.Size(281, 22)
        Me.mnuContrasteDiferencia.Text = "C&ontraste sobre la diferencia de medias"
        '
        'mnuContrasteCociente
        '
        Me.mnuContrasteCociente.Name = "mnuContrasteCociente"
        Me.mnuContrasteCociente.Size = New System.Drawing.Size(281, 22)
        Me.mnuContrasteCociente.Text = "Co&ntraste sobre el cociente de varianzas"
        '
        'mnuGuionEstadistica3
        '
        Me.mnuGuionEstadistica3.Name = "mnuGuionEstadistica3"
        Me.mnuGuionEstadistica3.Size = New System.Drawing.Size(224, 6)
        '
        'mnuDisenoExperimentos
        '
        Me.mnuDisenoExperimentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDisenoUnifactorial, Me.mnuDisenoBifactorialSinReplicas})
        Me.mnuDisenoExperimentos.Name = "mnuDisenoExperimentos"
        Me.mnuDisenoExperimentos.Size = New System.Drawing.Size(227, 22)
        Me.mnuDisenoExperimentos.Text = "D&iseño de Experimentos"
        '
        'mnuDisenoUnifactorial
        '
        Me.mnuDisenoUnifactorial.Name = "mnuDisenoUnifactorial"
        Me.mnuDisenoUnifactorial.Size = New System.Drawing.Size(271, 22)
        Me.mnuDisenoUnifactorial.Text = "Di&seño Unifactorial"
        '
        'mnuDisenoBifactorialSinReplicas
        '
        Me.mnuDisenoBifactorialSinReplicas.Name = "mnuDisenoBifactorialSinReplicas"
        Me.mnuDisenoBifactorialSinReplicas.Size = New System.Drawing.Size(271, 22)
        Me.mnuDisenoBifactorialSinReplicas.Text = "Dis&eño Bifactorial completo sin Réplicas"
        '
        'mnuGuionEstadistica4
        '
        Me.mnuGuionEstadistica4.Name = "mnuGuionEstadistica4"
        Me.mnuGuionEstadistica4.Size = New System.Drawing.Size(224, 6)
        '
        'mnuDistribucionesProbabilidad
        '
        Me.mnuDistribucionesProbabilidad.Name = "mnuDistribucionesProbabilidad"
        Me.mnuDistribucionesProbabilidad.Size = New System.Drawing.Size(227, 22)
        Me.mnuDistribucionesProbabilidad.Text = "&Distribuciones de Probabilidad"
        '
        'mnuGuionEstadistica1
        '
        Me.mnuGuionEstadistica1.Name = "mnuGuionEstadistica1"
        Me.mnuGuionEstadistica1.Size = New System.Drawing.Size(224, 6)
        '
        'mnuExploracionDatos
        '
        Me.mnuExploracionDatos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConstrasteGrubbs, Me.mnuCuantil, Me.mnuHistogramas, Me.mnuParaEstaBasicos})
        Me.mnuExploracionDatos.Name = "mnuExploracionDatos"
        Me.mnuExploracionDatos.Size = New System.Drawing.Size(227, 22)
        Me.mnuExploracionDatos.Text = "E&xploración de Datos      "
        '
        'mnuConstrasteGrubbs
        '
        Me.mnuConstrasteGrubbs.Name = "mnuConstrasteGrubbs"
        Me.mnuConstrasteGrubbs.Size = New System.Drawing.Size(237, 22)
        Me.mnuConstrasteGrubbs.Text = "&Contraste de Grubbs"
        '
        'mnuCuantil
        '
        Me.mnuCuantil.Name = "mnuCuantil"
        Me.mnuCuantil.Size = New System.Drawing.Size(237, 22)
        Me.mnuCuantil.Text = "&Diagrama cuantil-cuantil"
        '
        'mnuHistogramas
        '
        Me.mnuHistogramas.Name = "mnuHistogramas"
        Me.mnuHistogramas.Size = New System.Drawing.Size(237, 22)
        Me.mnuHistogramas.Text = "&Histogramas"
        '
        'mnuParaEstaBasicos
        '
        Me.mnuParaEstaBasicos.Name = "mnuParaEstaBasicos"
        Me.mnuParaEstaBasicos.Size = New System.Drawing.Size(237, 22)
        Me.mnuParaEstaBasicos.Text = "&Parámetros Estadísticos Básicos"
        '
        'mnuGuionEstadistica2
        '
        Me.mnuGuionEstadistica2.Name = "mnuGuionEstadistica2"
        Me.mnuGuionEstadistica2.Size = New System.Drawing.Size(224, 6)
        '
        'mnuRegresiones
        '
        Me.mnuRegresiones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRegresionLinealSimple})
        Me.mnuRegresiones.Name = "mnuRegresiones"
        Me.mnuRegresiones.Size = New System.Drawing.Size(227, 22)
        Me.mnuRegresiones.Text = "&Regresiones"
        '
        'mnuRegresionLinealSimple
        '
        Me.mnuRegresionLinealSimple.Name = "mnuRegresionLinealSimple"
        Me.mnuRegresionLinealSimple.Size = New System.Drawing.Size(196, 22)
        Me.mnuRegresionLinealSimple.Text = "R&egresión Lineal Simple"
        '
        'mnuGuion3
        '
        Me.mnuGuion3.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuion3.MergeIndex = 1
        Me.mnuGuion3.Name = "mnuGuion3"
        Me.mnuGuion3.Size = New System.Drawing.Size(136, 6)
        '
        'mnuGrafico
        '
        Me.mnuGrafico.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGrafico.MergeIndex = 2
        Me.mnuGrafico.Name = "mnuGrafico"
        Me.mnuGrafico.Size = New System.Drawing.Size(139, 22)
        Me.mnuGrafico.Text = "&Gráfico"
        '
        'mnuGuion5
        '
        Me.mnuGuion5.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuion5.MergeIndex = 3
        Me.mnuGuion5.Name = "mnuGuion5"
        Me.mnuGuion5.Size = New System.Drawing.Size(136, 6)
        '
        'tsBarraHerramientas
        '
        Me.tsBarraHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtsbImprimir, Me.cmdtsbVistaPreliminar, Me.cmdtssGuion01, Me.cmdtsbGrafico})
        Me.tsBarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        Me.tsBarraHerramientas.Size = New System.Drawing.Size(87, 25)
        Me.tsBarraHerramientas.TabIndex = 3
        '
        'cmdtsbImprimir
        '
        Me.cmdtsbImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbImprimir.Image = CType(resources.GetObject("cmdtsbImprimir.Image"), System.Drawing.Image)
        Me.cmdtsbImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbImprimir.Name = "cmdtsbImprimir"
        Me.cmdtsbImprimir.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbImprimir.ToolTipText = "Imprimir"
        '
        'cmdtsbVistaPreliminar
        '
        Me.cmdtsbVistaPreliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbVistaPreliminar.Image = CType(resources.GetObject("cmdtsbVistaPreliminar.Image"), System.Drawing.Image)
        Me.cmdtsbVistaPreliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbVistaPreliminar.Name = "cmdtsbVistaPreliminar"
        Me.cmdtsbVistaPreliminar.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbVistaPreliminar.ToolTipText = "Vista Preliminar"
        '
        'cmdtssGuion01
        '
        Me.cmdtssGuion01.Name = "cmdtssGuion01"
        Me.cmdtssGuion01.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtsbGrafico
        '
        Me.cmdtsbGrafico.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbGrafico.Image = CType(resources.GetObject("cmdtsbGrafico.Image"), System.Drawing.Image)
        Me.cmdtsbGrafico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbGrafico.Name = "cmdtsbGrafico"
        Me.cmdtsbGrafico.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbGrafico.Text = "Crea Gráfico"
        '
        'frmHijoDatos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(610, 331)
        Me.Controls.Add(Me.tsBarraHerramientas)
        Me.Controls.Add(Me.AxF1Book)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "frmHijoDatos"
        Me.Text = "frmHijoDatos"
        CType(Me.AxF1Book, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.tsBarraHerramientas.ResumeLayout(False)
        Me.tsBarraHerramientas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dlgGrabaFormulario As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgVistaPreliminar As System.Windows.Forms.PrintPreviewDialog
    <CLSCompliant(False)> Public WithEvents AxF1Book As AxTTF160.AxF1Book
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuardarComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuConfigurarPagina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVistaPreliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdicion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCortar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPegar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBuscar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReemplazar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEstadistica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnalisisNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContrasteMedia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuionEstadistica3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDisenoExperimentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuionEstadistica4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDistribucionesProbabilidad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuionEstadistica1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExploracionDatos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuionEstadistica2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRegresiones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuGrafico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContrasteDiferencia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContrasteCociente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisenoUnifactorial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisenoBifactorialSinReplicas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConstrasteGrubbs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCuantil As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHistogramas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParaEstaBasicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdtsbImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbVistaPreliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtssGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtsbGrafico As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuRegresionLinealSimple As System.Windows.Forms.ToolStripMenuItem

End Class
