<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHijoGraficosEstaticos
    Inherits frmHijo

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHijoGraficosEstaticos))
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCerrar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuion1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGuardar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuardarComo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuardarImagenComo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuion2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPresentacionPreliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPropiedadesImpresion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImprimir1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImprimir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdicion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopiarImagen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuion4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPropiedades = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuListadoDatos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVentana = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuion3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuContenidoHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuContenidoVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuContenidoMixto = New System.Windows.Forms.ToolStripMenuItem
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip
        Me.cmdtsbImprimir = New System.Windows.Forms.ToolStripButton
        Me.cmdtsbVistaPreliminar = New System.Windows.Forms.ToolStripButton
        Me.cmdtssGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdtsbPropiedades = New System.Windows.Forms.ToolStripButton
        Me.cmdtsbCursores = New System.Windows.Forms.ToolStripButton
        Me.cmdtsbZoom = New System.Windows.Forms.ToolStripButton
        Me.mnuPrincipal.SuspendLayout()
        Me.tsBarraHerramientas.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuEdicion, Me.mnuVentana})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(822, 24)
        Me.mnuPrincipal.TabIndex = 1
        Me.mnuPrincipal.Text = "MenuStrip1"
        Me.mnuPrincipal.Visible = False
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCerrar, Me.mnuGuion1, Me.mnuGuardar, Me.mnuGuardarComo, Me.mnuGuardarImagenComo, Me.mnuGuion2, Me.mnuPresentacionPreliminar, Me.mnuPropiedadesImpresion, Me.mnuImprimir1, Me.mnuImprimir})
        Me.mnuArchivo.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(55, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuCerrar
        '
        Me.mnuCerrar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuCerrar.MergeIndex = 2
        Me.mnuCerrar.Name = "mnuCerrar"
        Me.mnuCerrar.Size = New System.Drawing.Size(209, 22)
        Me.mnuCerrar.Text = "&Cerrar"
        '
        'mnuGuion1
        '
        Me.mnuGuion1.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuion1.MergeIndex = 3
        Me.mnuGuion1.Name = "mnuGuion1"
        Me.mnuGuion1.Size = New System.Drawing.Size(206, 6)
        '
        'mnuGuardar
        '
        Me.mnuGuardar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuardar.MergeIndex = 4
        Me.mnuGuardar.Name = "mnuGuardar"
        Me.mnuGuardar.Size = New System.Drawing.Size(209, 22)
        Me.mnuGuardar.Text = "&Guardar"
        '
        'mnuGuardarComo
        '
        Me.mnuGuardarComo.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuardarComo.MergeIndex = 5
        Me.mnuGuardarComo.Name = "mnuGuardarComo"
        Me.mnuGuardarComo.Size = New System.Drawing.Size(209, 22)
        Me.mnuGuardarComo.Text = "G&uardar Como ..."
        '
        'mnuGuardarImagenComo
        '
        Me.mnuGuardarImagenComo.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuardarImagenComo.MergeIndex = 6
        Me.mnuGuardarImagenComo.Name = "mnuGuardarImagenComo"
        Me.mnuGuardarImagenComo.Size = New System.Drawing.Size(209, 22)
        Me.mnuGuardarImagenComo.Text = "Gua&rdar Imagen Como ..."
        '
        'mnuGuion2
        '
        Me.mnuGuion2.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuion2.MergeIndex = 7
        Me.mnuGuion2.Name = "mnuGuion2"
        Me.mnuGuion2.Size = New System.Drawing.Size(206, 6)
        '
        'mnuPresentacionPreliminar
        '
        Me.mnuPresentacionPreliminar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuPresentacionPreliminar.MergeIndex = 8
        Me.mnuPresentacionPreliminar.Name = "mnuPresentacionPreliminar"
        Me.mnuPresentacionPreliminar.Size = New System.Drawing.Size(209, 22)
        Me.mnuPresentacionPreliminar.Text = "&Presentación Preliminar"
        '
        'mnuPropiedadesImpresion
        '
        Me.mnuPropiedadesImpresion.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuPropiedadesImpresion.MergeIndex = 9
        Me.mnuPropiedadesImpresion.Name = "mnuPropiedadesImpresion"
        Me.mnuPropiedadesImpresion.Size = New System.Drawing.Size(209, 22)
        Me.mnuPropiedadesImpresion.Text = "P&ropiedades de Impresión"
        '
        'mnuImprimir1
        '
        Me.mnuImprimir1.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuImprimir1.MergeIndex = 10
        Me.mnuImprimir1.Name = "mnuImprimir1"
        Me.mnuImprimir1.Size = New System.Drawing.Size(209, 22)
        Me.mnuImprimir1.Text = "Imprimir ..."
        '
        'mnuImprimir
        '
        Me.mnuImprimir.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuImprimir.MergeIndex = 11
        Me.mnuImprimir.Name = "mnuImprimir"
        Me.mnuImprimir.Size = New System.Drawing.Size(209, 22)
        Me.mnuImprimir.Text = "&Imprimir"
        '
        'mnuEdicion
        '
        Me.mnuEdicion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopiarImagen, Me.mnuGuion4, Me.mnuPropiedades, Me.mnuListadoDatos})
        Me.mnuEdicion.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuEdicion.MergeIndex = 2
        Me.mnuEdicion.Name = "mnuEdicion"
        Me.mnuEdicion.Size = New System.Drawing.Size(52, 20)
        Me.mnuEdicion.Text = "&Edición"
        '
        'mnuCopiarImagen
        '
        Me.mnuCopiarImagen.Name = "mnuCopiarImagen"
        Me.mnuCopiarImagen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopiarImagen.Size = New System.Drawing.Size(194, 22)
        Me.mnuCopiarImagen.Text = "&Copiar Imagen"
        '
        'mnuGuion4
        '
        Me.mnuGuion4.Name = "mnuGuion4"
        Me.mnuGuion4.Size = New System.Drawing.Size(191, 6)
        '
        'mnuPropiedades
        '
        Me.mnuPropiedades.Name = "mnuPropiedades"
        Me.mnuPropiedades.Size = New System.Drawing.Size(194, 22)
        Me.mnuPropiedades.Text = "&Propiedades"
        '
        'mnuListadoDatos
        '
        Me.mnuListadoDatos.Name = "mnuListadoDatos"
        Me.mnuListadoDatos.Size = New System.Drawing.Size(194, 22)
        Me.mnuListadoDatos.Text = "&Listado de Datos"
        '
        'mnuVentana
        '
        Me.mnuVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGuion3, Me.mnuContenidoHorizontal, Me.mnuContenidoVertical, Me.mnuContenidoMixto})
        Me.mnuVentana.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuVentana.MergeIndex = 6
        Me.mnuVentana.Name = "mnuVentana"
        Me.mnuVentana.Size = New System.Drawing.Size(59, 20)
        Me.mnuVentana.Text = "Ve&ntana"
        '
        'mnuGuion3
        '
        Me.mnuGuion3.Name = "mnuGuion3"
        Me.mnuGuion3.Size = New System.Drawing.Size(182, 6)
        '
        'mnuContenidoHorizontal
        '
        Me.mnuContenidoHorizontal.Name = "mnuContenidoHorizontal"
        Me.mnuContenidoHorizontal.Size = New System.Drawing.Size(185, 22)
        Me.mnuContenidoHorizontal.Text = "Contenido &Horizontal"
        '
        'mnuContenidoVertical
        '
        Me.mnuContenidoVertical.Name = "mnuContenidoVertical"
        Me.mnuContenidoVertical.Size = New System.Drawing.Size(185, 22)
        Me.mnuContenidoVertical.Text = "Contenido &Vertical"
        '
        'mnuContenidoMixto
        '
        Me.mnuContenidoMixto.Name = "mnuContenidoMixto"
        Me.mnuContenidoMixto.Size = New System.Drawing.Size(185, 22)
        Me.mnuContenidoMixto.Text = "Contenido &Mixto"
        '
        'tsBarraHerramientas
        '
        Me.tsBarraHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtsbImprimir, Me.cmdtsbVistaPreliminar, Me.cmdtssGuion01, Me.cmdtsbPropiedades, Me.cmdtsbCursores, Me.cmdtsbZoom})
        Me.tsBarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        Me.tsBarraHerramientas.Size = New System.Drawing.Size(164, 25)
        Me.tsBarraHerramientas.TabIndex = 2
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
        'cmdtsbPropiedades
        '
        Me.cmdtsbPropiedades.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbPropiedades.Image = CType(resources.GetObject("cmdtsbPropiedades.Image"), System.Drawing.Image)
        Me.cmdtsbPropiedades.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbPropiedades.Name = "cmdtsbPropiedades"
        Me.cmdtsbPropiedades.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbPropiedades.Text = "ToolStripButton1"
        '
        'cmdtsbCursores
        '
        Me.cmdtsbCursores.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbCursores.Image = CType(resources.GetObject("cmdtsbCursores.Image"), System.Drawing.Image)
        Me.cmdtsbCursores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbCursores.Name = "cmdtsbCursores"
        Me.cmdtsbCursores.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbCursores.ToolTipText = "Cursores"
        '
        'cmdtsbZoom
        '
        Me.cmdtsbZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbZoom.Image = CType(resources.GetObject("cmdtsbZoom.Image"), System.Drawing.Image)
        Me.cmdtsbZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbZoom.Name = "cmdtsbZoom"
        Me.cmdtsbZoom.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbZoom.ToolTipText = "Zoom"
        '
        'frmHijoGraficosEstaticos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(822, 409)
        Me.Controls.Add(Me.tsBarraHerramientas)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHijoGraficosEstaticos"
        Me.Text = "frmHijoGraficosEstaticos"
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.tsBarraHerramientas.ResumeLayout(False)
        Me.tsBarraHerramientas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuardarComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuardarImagenComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPresentacionPreliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPropiedadesImpresion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImprimir1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdicion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopiarImagen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPropiedades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListadoDatos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVentana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuContenidoHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContenidoVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContenidoMixto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdtsbImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbVistaPreliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtssGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtsbPropiedades As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbCursores As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbZoom As System.Windows.Forms.ToolStripButton
End Class
