Partial Class frmHijoTexto
    Inherits frmHijo

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHijoTexto))
        Me.rtfTexto = New System.Windows.Forms.RichTextBox
        Me.dlgGrabaFormulario = New System.Windows.Forms.SaveFileDialog
        Me.prnImprimirDocumento = New System.Drawing.Printing.PrintDocument
        Me.dlgOpcionesImpresora = New System.Windows.Forms.PageSetupDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCerrar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuion1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGuardar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuardarComo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuion2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuImprimir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdicion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeshacer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuion3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCortar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopiar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPegar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuion4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSeleccionaTodo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGuion5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuBuscar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSiguiente = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReemplazar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip
        Me.cmdtsbImprimir = New System.Windows.Forms.ToolStripButton
        Me.mnuPrincipal.SuspendLayout()
        Me.tsBarraHerramientas.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtfTexto
        '
        Me.rtfTexto.DetectUrls = False
        Me.rtfTexto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfTexto.Location = New System.Drawing.Point(0, 24)
        Me.rtfTexto.Name = "rtfTexto"
        Me.rtfTexto.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.rtfTexto.Size = New System.Drawing.Size(532, 249)
        Me.rtfTexto.TabIndex = 0
        Me.rtfTexto.Text = ""
        '
        'dlgGrabaFormulario
        '
        Me.dlgGrabaFormulario.FileName = "doc1"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuEdicion})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(532, 24)
        Me.mnuPrincipal.TabIndex = 1
        Me.mnuPrincipal.Text = "MenuStrip1"
        Me.mnuPrincipal.Visible = False
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCerrar, Me.mnuGuion1, Me.mnuGuardar, Me.mnuGuardarComo, Me.mnuGuion2, Me.mnuImprimir})
        Me.mnuArchivo.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuArchivo.MergeIndex = 0
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(60, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuCerrar
        '
        Me.mnuCerrar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuCerrar.MergeIndex = 2
        Me.mnuCerrar.Name = "mnuCerrar"
        Me.mnuCerrar.Size = New System.Drawing.Size(164, 22)
        Me.mnuCerrar.Text = "&Cerrar"
        '
        'mnuGuion1
        '
        Me.mnuGuion1.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuion1.MergeIndex = 3
        Me.mnuGuion1.Name = "mnuGuion1"
        Me.mnuGuion1.Size = New System.Drawing.Size(161, 6)
        '
        'mnuGuardar
        '
        Me.mnuGuardar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuardar.MergeIndex = 4
        Me.mnuGuardar.Name = "mnuGuardar"
        Me.mnuGuardar.Size = New System.Drawing.Size(164, 22)
        Me.mnuGuardar.Text = "&Guardar"
        '
        'mnuGuardarComo
        '
        Me.mnuGuardarComo.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuardarComo.MergeIndex = 5
        Me.mnuGuardarComo.Name = "mnuGuardarComo"
        Me.mnuGuardarComo.Size = New System.Drawing.Size(164, 22)
        Me.mnuGuardarComo.Text = "G&uardar Como ..."
        '
        'mnuGuion2
        '
        Me.mnuGuion2.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuGuion2.MergeIndex = 6
        Me.mnuGuion2.Name = "mnuGuion2"
        Me.mnuGuion2.Size = New System.Drawing.Size(161, 6)
        '
        'mnuImprimir
        '
        Me.mnuImprimir.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuImprimir.MergeIndex = 7
        Me.mnuImprimir.Name = "mnuImprimir"
        Me.mnuImprimir.Size = New System.Drawing.Size(164, 22)
        Me.mnuImprimir.Text = "&Imprimir"
        '
        'mnuEdicion
        '
        Me.mnuEdicion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeshacer, Me.mnuGuion3, Me.mnuCortar, Me.mnuCopiar, Me.mnuPegar, Me.mnuEliminar, Me.mnuGuion4, Me.mnuSeleccionaTodo, Me.mnuGuion5, Me.mnuBuscar, Me.mnuSiguiente, Me.mnuReemplazar})
        Me.mnuEdicion.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuEdicion.MergeIndex = 2
        Me.mnuEdicion.Name = "mnuEdicion"
        Me.mnuEdicion.Size = New System.Drawing.Size(58, 20)
        Me.mnuEdicion.Text = "&Edición"
        '
        'mnuDeshacer
        '
        Me.mnuDeshacer.Name = "mnuDeshacer"
        Me.mnuDeshacer.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuDeshacer.Size = New System.Drawing.Size(176, 22)
        Me.mnuDeshacer.Text = "Des&hacer"
        '
        'mnuGuion3
        '
        Me.mnuGuion3.Name = "mnuGuion3"
        Me.mnuGuion3.Size = New System.Drawing.Size(173, 6)
        '
        'mnuCortar
        '
        Me.mnuCortar.Name = "mnuCortar"
        Me.mnuCortar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuCortar.Size = New System.Drawing.Size(176, 22)
        Me.mnuCortar.Text = "Cor&tar"
        '
        'mnuCopiar
        '
        Me.mnuCopiar.Name = "mnuCopiar"
        Me.mnuCopiar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopiar.Size = New System.Drawing.Size(176, 22)
        Me.mnuCopiar.Text = "&Copiar"
        '
        'mnuPegar
        '
        Me.mnuPegar.Name = "mnuPegar"
        Me.mnuPegar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPegar.Size = New System.Drawing.Size(176, 22)
        Me.mnuPegar.Text = "&Pegar"
        '
        'mnuEliminar
        '
        Me.mnuEliminar.Name = "mnuEliminar"
        Me.mnuEliminar.Size = New System.Drawing.Size(176, 22)
        Me.mnuEliminar.Text = "&Eliminar"
        '
        'mnuGuion4
        '
        Me.mnuGuion4.Name = "mnuGuion4"
        Me.mnuGuion4.Size = New System.Drawing.Size(173, 6)
        '
        'mnuSeleccionaTodo
        '
        Me.mnuSeleccionaTodo.Name = "mnuSeleccionaTodo"
        Me.mnuSeleccionaTodo.Size = New System.Drawing.Size(176, 22)
        Me.mnuSeleccionaTodo.Text = "&Seleccionar Todo  "
        '
        'mnuGuion5
        '
        Me.mnuGuion5.Name = "mnuGuion5"
        Me.mnuGuion5.Size = New System.Drawing.Size(173, 6)
        '
        'mnuBuscar
        '
        Me.mnuBuscar.Name = "mnuBuscar"
        Me.mnuBuscar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuBuscar.Size = New System.Drawing.Size(176, 22)
        Me.mnuBuscar.Text = "&Buscar..."
        '
        'mnuSiguiente
        '
        Me.mnuSiguiente.Name = "mnuSiguiente"
        Me.mnuSiguiente.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuSiguiente.Size = New System.Drawing.Size(176, 22)
        Me.mnuSiguiente.Text = "&Siguiente..."
        '
        'mnuReemplazar
        '
        Me.mnuReemplazar.Name = "mnuReemplazar"
        Me.mnuReemplazar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuReemplazar.Size = New System.Drawing.Size(176, 22)
        Me.mnuReemplazar.Text = "&Reeplazar..."
        '
        'tsBarraHerramientas
        '
        Me.tsBarraHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtsbImprimir})
        Me.tsBarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        Me.tsBarraHerramientas.Size = New System.Drawing.Size(35, 25)
        Me.tsBarraHerramientas.TabIndex = 2
        Me.tsBarraHerramientas.Text = "ToolStrip1"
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
        'frmHijoTexto
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(532, 273)
        Me.Controls.Add(Me.tsBarraHerramientas)
        Me.Controls.Add(Me.rtfTexto)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "frmHijoTexto"
        Me.Text = "frmHijoTexto"
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.tsBarraHerramientas.ResumeLayout(False)
        Me.tsBarraHerramientas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtfTexto As System.Windows.Forms.RichTextBox
    Friend WithEvents dlgGrabaFormulario As System.Windows.Forms.SaveFileDialog
    Friend WithEvents prnImprimirDocumento As New System.Drawing.Printing.PrintDocument
    Friend WithEvents dlgOpcionesImpresora As New System.Windows.Forms.PageSetupDialog
    Friend WithEvents dlgVistaPreliminar As New System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuardarComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdicion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeshacer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCortar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPegar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSeleccionaTodo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBuscar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSiguiente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReemplazar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdtsbImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog

End Class
