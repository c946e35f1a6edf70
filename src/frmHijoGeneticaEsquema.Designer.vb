<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHijoGeneticaEsquema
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHijoGeneticaEsquema))
        Me.pbImagenEsquema = New System.Windows.Forms.PictureBox()
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCerrar = New System.Windows.Forms.ToolStripMenuItem()

        CType(Me.pbImagenEsquema, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPrincipal.SuspendLayout
        Me.SuspendLayout()

        '
        'pbImagenEsquema
        '
        Me.pbImagenEsquema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbImagenEsquema.Location = New System.Drawing.Point(0, 0)
        Me.pbImagenEsquema.Name = "pbImagenEsquema"
        Me.pbImagenEsquema.Size = New System.Drawing.Size(640, 219)
        Me.pbImagenEsquema.TabIndex = 0
        Me.pbImagenEsquema.TabStop = false
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(674, 24)
        Me.mnuPrincipal.TabIndex = 4
        Me.mnuPrincipal.Text = "MenuStrip1"
        Me.mnuPrincipal.Visible = false
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCerrar})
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
        Me.mnuCerrar.Size = New System.Drawing.Size(116, 22)
        Me.mnuCerrar.Text = "&Cerrar"
        '
        'frmHijoGeneticaEsquema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 219)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.Controls.Add(Me.pbImagenEsquema)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MaximumSize = New System.Drawing.Size(646, 251)
        Me.MinimumSize = New System.Drawing.Size(646, 251)
        Me.Name = "frmHijoGeneticaEsquema"
        Me.Text = "Esquema Simulación"
        CType(Me.pbImagenEsquema, System.ComponentModel.ISupportInitialize).EndInit
        Me.mnuPrincipal.ResumeLayout(false)
        Me.mnuPrincipal.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents pbImagenEsquema As System.Windows.Forms.PictureBox
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCerrar As System.Windows.Forms.ToolStripMenuItem
End Class
