<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Partial Class frmHijoGeneticaDrift
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHijoGeneticaDrift))
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip
        Me.cmdtsbImprimir = New System.Windows.Forms.ToolStripButton
        Me.cmdtsbGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdtsbRun = New System.Windows.Forms.ToolStripButton
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCerrar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPresentacionPreliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImprimir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRun = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEsquema = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlParametros = New System.Windows.Forms.Panel
        Me.lblEtiqueta00 = New System.Windows.Forms.Label
        Me.pnlGrafico = New System.Windows.Forms.Panel
        Me.pnlResultados = New System.Windows.Forms.Panel
        Me.lDatosGrafico = New System.Windows.Forms.Label
        Me.lblPrimerosDatos = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cntJJ = New V10_LibControlesVB.cntTexto
        Me.cntit = New V10_LibControlesVB.cntTexto
        Me.cntm = New V10_LibControlesVB.cntTexto
        Me.cntn = New V10_LibControlesVB.cntTexto
        Me.cntPo = New V10_LibControlesVB.cntTexto
        Me.tsBarraHerramientas.SuspendLayout()
        Me.mnuPrincipal.SuspendLayout()
        Me.pnlParametros.SuspendLayout()
        Me.pnlResultados.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsBarraHerramientas
        '
        Me.tsBarraHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtsbImprimir, Me.cmdtsbGuion01, Me.cmdtsbRun})
        Me.tsBarraHerramientas.Location = New System.Drawing.Point(9, 9)
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        Me.tsBarraHerramientas.Size = New System.Drawing.Size(95, 25)
        Me.tsBarraHerramientas.TabIndex = 1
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
        'cmdtsbGuion01
        '
        Me.cmdtsbGuion01.Name = "cmdtsbGuion01"
        Me.cmdtsbGuion01.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtsbRun
        '
        Me.cmdtsbRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbRun.Image = CType(resources.GetObject("cmdtsbRun.Image"), System.Drawing.Image)
        Me.cmdtsbRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbRun.Name = "cmdtsbRun"
        Me.cmdtsbRun.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbRun.ToolTipText = "Run"
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuHerramientas, Me.mnuAyuda})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(715, 24)
        Me.mnuPrincipal.TabIndex = 3
        Me.mnuPrincipal.Text = "MenuStrip1"
        Me.mnuPrincipal.Visible = False
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCerrar, Me.ToolStripSeparator1, Me.mnuPresentacionPreliminar, Me.mnuImprimir})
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
        Me.mnuCerrar.Size = New System.Drawing.Size(196, 22)
        Me.mnuCerrar.Text = "&Cerrar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator1.MergeIndex = 3
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(193, 6)
        '
        'mnuPresentacionPreliminar
        '
        Me.mnuPresentacionPreliminar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuPresentacionPreliminar.MergeIndex = 4
        Me.mnuPresentacionPreliminar.Name = "mnuPresentacionPreliminar"
        Me.mnuPresentacionPreliminar.Size = New System.Drawing.Size(196, 22)
        Me.mnuPresentacionPreliminar.Text = "&Presentación Preliminar"
        '
        'mnuImprimir
        '
        Me.mnuImprimir.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuImprimir.MergeIndex = 5
        Me.mnuImprimir.Name = "mnuImprimir"
        Me.mnuImprimir.Size = New System.Drawing.Size(196, 22)
        Me.mnuImprimir.Text = "&Imprimir"
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRun})
        Me.mnuHerramientas.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuHerramientas.MergeIndex = 1
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(83, 20)
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuRun
        '
        Me.mnuRun.Name = "mnuRun"
        Me.mnuRun.Size = New System.Drawing.Size(152, 22)
        Me.mnuRun.Text = "&Run"
        '
        'mnuAyuda
        '
        Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEsquema})
        Me.mnuAyuda.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuAyuda.MergeIndex = 0
        Me.mnuAyuda.Name = "mnuAyuda"
        Me.mnuAyuda.Size = New System.Drawing.Size(50, 20)
        Me.mnuAyuda.Text = "Ay&uda"
        '
        'mnuEsquema
        '
        Me.mnuEsquema.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuEsquema.MergeIndex = 1
        Me.mnuEsquema.Name = "mnuEsquema"
        Me.mnuEsquema.Size = New System.Drawing.Size(152, 22)
        Me.mnuEsquema.Text = "&Esquema"
        '
        'pnlParametros
        '
        Me.pnlParametros.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlParametros.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlParametros.Controls.Add(Me.lblEtiqueta00)
        Me.pnlParametros.Controls.Add(Me.cntit)
        Me.pnlParametros.Controls.Add(Me.cntm)
        Me.pnlParametros.Controls.Add(Me.cntn)
        Me.pnlParametros.Controls.Add(Me.cntPo)
        Me.pnlParametros.Location = New System.Drawing.Point(0, 0)
        Me.pnlParametros.Name = "pnlParametros"
        Me.pnlParametros.Size = New System.Drawing.Size(245, 151)
        Me.pnlParametros.TabIndex = 0
        '
        'lblEtiqueta00
        '
        Me.lblEtiqueta00.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta00.Location = New System.Drawing.Point(15, 7)
        Me.lblEtiqueta00.Name = "lblEtiqueta00"
        Me.lblEtiqueta00.Size = New System.Drawing.Size(211, 19)
        Me.lblEtiqueta00.TabIndex = 0
        Me.lblEtiqueta00.Text = "Data Entry"
        Me.lblEtiqueta00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlGrafico
        '
        Me.pnlGrafico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGrafico.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlGrafico.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGrafico.Location = New System.Drawing.Point(245, 30)
        Me.pnlGrafico.Name = "pnlGrafico"
        Me.pnlGrafico.Size = New System.Drawing.Size(463, 411)
        Me.pnlGrafico.TabIndex = 4
        '
        'pnlResultados
        '
        Me.pnlResultados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlResultados.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlResultados.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlResultados.Controls.Add(Me.lDatosGrafico)
        Me.pnlResultados.Controls.Add(Me.lblPrimerosDatos)
        Me.pnlResultados.Controls.Add(Me.Label1)
        Me.pnlResultados.Location = New System.Drawing.Point(0, 150)
        Me.pnlResultados.Name = "pnlResultados"
        Me.pnlResultados.Size = New System.Drawing.Size(245, 291)
        Me.pnlResultados.TabIndex = 2
        '
        'lDatosGrafico
        '
        Me.lDatosGrafico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lDatosGrafico.BackColor = System.Drawing.Color.White
        Me.lDatosGrafico.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lDatosGrafico.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDatosGrafico.Location = New System.Drawing.Point(4, 165)
        Me.lDatosGrafico.Name = "lDatosGrafico"
        Me.lDatosGrafico.Size = New System.Drawing.Size(234, 117)
        Me.lDatosGrafico.TabIndex = 2
        Me.lDatosGrafico.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrimerosDatos
        '
        Me.lblPrimerosDatos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrimerosDatos.BackColor = System.Drawing.Color.White
        Me.lblPrimerosDatos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrimerosDatos.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrimerosDatos.Location = New System.Drawing.Point(4, 44)
        Me.lblPrimerosDatos.Name = "lblPrimerosDatos"
        Me.lblPrimerosDatos.Size = New System.Drawing.Size(234, 117)
        Me.lblPrimerosDatos.TabIndex = 1
        Me.lblPrimerosDatos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-2, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Simulation Of Genetic Drift"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cntJJ
        '
        Me.cntJJ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJJ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJJ.Location = New System.Drawing.Point(248, 4)
        Me.cntJJ.Name = "cntJJ"
        Me.cntJJ.proAutoSize = False
        Me.cntJJ.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntJJ.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntJJ.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntJJ.proCajaEnabled = True
        Me.cntJJ.proCajaLargoTexto = 40
        Me.cntJJ.proCajaLongitud = 32767
        Me.cntJJ.proCajaTexto = ""
        Me.cntJJ.proCajaTextoAyuda = ""
        Me.cntJJ.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJJ.proContextMenuStrip = Nothing
        Me.cntJJ.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntJJ.proEtiquetaTexto = "Graphic Representation Of Generation:"
        Me.cntJJ.SelectionStart = 0
        Me.cntJJ.Size = New System.Drawing.Size(235, 21)
        Me.cntJJ.TabIndex = 3
        '
        'cntit
        '
        Me.cntit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntit.Location = New System.Drawing.Point(15, 117)
        Me.cntit.Name = "cntit"
        Me.cntit.proAutoSize = False
        Me.cntit.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntit.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntit.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntit.proCajaEnabled = True
        Me.cntit.proCajaLargoTexto = 60
        Me.cntit.proCajaLongitud = 32767
        Me.cntit.proCajaTexto = ""
        Me.cntit.proCajaTextoAyuda = ""
        Me.cntit.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntit.proContextMenuStrip = Nothing
        Me.cntit.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntit.proEtiquetaTexto = "Number Of Generations:"
        Me.cntit.SelectionStart = 0
        Me.cntit.Size = New System.Drawing.Size(222, 21)
        Me.cntit.TabIndex = 4
        '
        'cntm
        '
        Me.cntm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntm.Location = New System.Drawing.Point(15, 90)
        Me.cntm.Name = "cntm"
        Me.cntm.proAutoSize = False
        Me.cntm.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntm.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntm.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntm.proCajaEnabled = True
        Me.cntm.proCajaLargoTexto = 60
        Me.cntm.proCajaLongitud = 32767
        Me.cntm.proCajaTexto = ""
        Me.cntm.proCajaTextoAyuda = ""
        Me.cntm.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntm.proContextMenuStrip = Nothing
        Me.cntm.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntm.proEtiquetaTexto = "Number Of Lines:"
        Me.cntm.SelectionStart = 0
        Me.cntm.Size = New System.Drawing.Size(222, 21)
        Me.cntm.TabIndex = 3
        '
        'cntn
        '
        Me.cntn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntn.Location = New System.Drawing.Point(15, 63)
        Me.cntn.Name = "cntn"
        Me.cntn.proAutoSize = False
        Me.cntn.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntn.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntn.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntn.proCajaEnabled = True
        Me.cntn.proCajaLargoTexto = 60
        Me.cntn.proCajaLongitud = 32767
        Me.cntn.proCajaTexto = ""
        Me.cntn.proCajaTextoAyuda = ""
        Me.cntn.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntn.proContextMenuStrip = Nothing
        Me.cntn.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntn.proEtiquetaTexto = "Founders For Each Line:"
        Me.cntn.SelectionStart = 0
        Me.cntn.Size = New System.Drawing.Size(222, 21)
        Me.cntn.TabIndex = 2
        '
        'cntPo
        '
        Me.cntPo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntPo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntPo.Location = New System.Drawing.Point(15, 36)
        Me.cntPo.Name = "cntPo"
        Me.cntPo.proAutoSize = False
        Me.cntPo.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Right
        Me.cntPo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntPo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntPo.proCajaEnabled = True
        Me.cntPo.proCajaLargoTexto = 60
        Me.cntPo.proCajaLongitud = 32767
        Me.cntPo.proCajaTexto = ""
        Me.cntPo.proCajaTextoAyuda = ""
        Me.cntPo.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntPo.proContextMenuStrip = Nothing
        Me.cntPo.proEtiquetaAlineacion = System.Drawing.ContentAlignment.MiddleRight
        Me.cntPo.proEtiquetaTexto = "Initial Allele Frequency (a) :"
        Me.cntPo.SelectionStart = 0
        Me.cntPo.Size = New System.Drawing.Size(222, 21)
        Me.cntPo.TabIndex = 1
        '
        'frmHijoGeneticaDrift
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(715, 443)
        Me.Controls.Add(Me.cntJJ)
        Me.Controls.Add(Me.pnlResultados)
        Me.Controls.Add(Me.pnlGrafico)
        Me.Controls.Add(Me.pnlParametros)
        Me.Controls.Add(Me.tsBarraHerramientas)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(723, 477)
        Me.Name = "frmHijoGeneticaDrift"
        Me.Text = "Simulation of Genetic Drift"
        Me.tsBarraHerramientas.ResumeLayout(False)
        Me.tsBarraHerramientas.PerformLayout()
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.pnlParametros.ResumeLayout(False)
        Me.pnlResultados.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdtsbImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlParametros As System.Windows.Forms.Panel
    Friend WithEvents pnlGrafico As System.Windows.Forms.Panel
    Friend WithEvents pnlResultados As System.Windows.Forms.Panel
    Friend WithEvents cntPo As V10_LibControlesVB.cntTexto
    Friend WithEvents cntn As V10_LibControlesVB.cntTexto
    Friend WithEvents cntm As V10_LibControlesVB.cntTexto
    Friend WithEvents cntit As V10_LibControlesVB.cntTexto
    Friend WithEvents lblEtiqueta00 As System.Windows.Forms.Label
    Friend WithEvents cmdtsbGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtsbRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPrimerosDatos As System.Windows.Forms.Label
    Friend WithEvents cntJJ As V10_LibControlesVB.cntTexto
    Friend WithEvents mnuPresentacionPreliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAyuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsquema As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lDatosGrafico As System.Windows.Forms.Label

End Class
