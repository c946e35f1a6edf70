Public Partial Class frmDirectorioFija
    Inherits System.Windows.Forms.Form

    'Formulario reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdAyuda As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblLinea As System.Windows.Forms.Label
    Friend WithEvents cboUbicacion As System.Windows.Forms.ComboBox
    Friend WithEvents lblEtiqueta2 As System.Windows.Forms.Label
    Friend WithEvents treSubdirectorios As System.Windows.Forms.TreeView
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDirectorioFija))
        Me.treSubdirectorios = New System.Windows.Forms.TreeView()
        Me.cmdAyuda = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.lblLinea = New System.Windows.Forms.Label()
        Me.cboUbicacion = New System.Windows.Forms.ComboBox()
        Me.lblEtiqueta2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'treSubdirectorios
        '
        Me.treSubdirectorios.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treSubdirectorios.ImageIndex = -1
        Me.treSubdirectorios.Location = New System.Drawing.Point(2, 2)
        Me.treSubdirectorios.Name = "treSubdirectorios"
        Me.treSubdirectorios.SelectedImageIndex = -1
        Me.treSubdirectorios.Size = New System.Drawing.Size(548, 266)
        Me.treSubdirectorios.TabIndex = 2
        '
        'cmdAyuda
        '
        Me.cmdAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAyuda.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAyuda.Location = New System.Drawing.Point(6, 304)
        Me.cmdAyuda.Name = "cmdAyuda"
        Me.cmdAyuda.Size = New System.Drawing.Size(92, 26)
        Me.cmdAyuda.TabIndex = 10
        Me.cmdAyuda.Text = "A&yuda"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(456, 304)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(92, 26)
        Me.cmdCancelar.TabIndex = 12
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(354, 304)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(92, 26)
        Me.cmdAceptar.TabIndex = 11
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'lblLinea
        '
        Me.lblLinea.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLinea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLinea.Location = New System.Drawing.Point(2, 296)
        Me.lblLinea.Name = "lblLinea"
        Me.lblLinea.Size = New System.Drawing.Size(548, 4)
        Me.lblLinea.TabIndex = 13
        '
        'cboUbicacion
        '
        Me.cboUbicacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboUbicacion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUbicacion.Location = New System.Drawing.Point(124, 270)
        Me.cboUbicacion.Name = "cboUbicacion"
        Me.cboUbicacion.Size = New System.Drawing.Size(426, 24)
        Me.cboUbicacion.TabIndex = 14
        '
        'lblEtiqueta2
        '
        Me.lblEtiqueta2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEtiqueta2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta2.Location = New System.Drawing.Point(10, 274)
        Me.lblEtiqueta2.Name = "lblEtiqueta2"
        Me.lblEtiqueta2.Size = New System.Drawing.Size(112, 16)
        Me.lblEtiqueta2.TabIndex = 15
        Me.lblEtiqueta2.Text = "Ubicación:"
        Me.lblEtiqueta2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmDirectorioFija
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(554, 341)
        Me.Controls.Add(Me.cboUbicacion)
        Me.Controls.Add(Me.lblEtiqueta2)
        Me.Controls.Add(Me.cmdAyuda)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.lblLinea)
        Me.Controls.Add(Me.treSubdirectorios)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(550, 368)
        Me.Name = "frmFijaDirectorio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ubicación de la Pantilla"
        Me.ResumeLayout(False)

    End Sub

End Class
