Partial Class frmNuevoDocumento
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ilsTiposArchivosGrandes As System.Windows.Forms.ImageList
    Friend WithEvents ilsTiposArchivosPequenos As System.Windows.Forms.ImageList
    Friend WithEvents lblLinea As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta1 As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta2 As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta4 As System.Windows.Forms.Label
    Friend WithEvents txtNombreFichero As System.Windows.Forms.TextBox
    Friend WithEvents cboUbicacion As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAyuda As System.Windows.Forms.Button
    Friend WithEvents cmdExaminar As System.Windows.Forms.Button
    Friend WithEvents lvwListadoPlantillas As System.Windows.Forms.ListView
    Friend WithEvents cmdIconosLista As System.Windows.Forms.Button
    Friend WithEvents cmdIconosGrandes As System.Windows.Forms.Button
    Friend WithEvents lblTextoAyuda As System.Windows.Forms.Label

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNuevoDocumento))
        Me.lvwListadoPlantillas = New System.Windows.Forms.ListView()
        Me.ilsTiposArchivosGrandes = New System.Windows.Forms.ImageList(Me.components)
        Me.ilsTiposArchivosPequenos = New System.Windows.Forms.ImageList(Me.components)
        Me.lblEtiqueta1 = New System.Windows.Forms.Label()
        Me.lblEtiqueta2 = New System.Windows.Forms.Label()
        Me.lblTextoAyuda = New System.Windows.Forms.Label()
        Me.lblLinea = New System.Windows.Forms.Label()
        Me.lblEtiqueta4 = New System.Windows.Forms.Label()
        Me.txtNombreFichero = New System.Windows.Forms.TextBox()
        Me.cboUbicacion = New System.Windows.Forms.ComboBox()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAyuda = New System.Windows.Forms.Button()
        Me.cmdExaminar = New System.Windows.Forms.Button()
        Me.cmdIconosGrandes = New System.Windows.Forms.Button()
        Me.cmdIconosLista = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvwListadoPlantillas
        '
        Me.lvwListadoPlantillas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwListadoPlantillas.LargeImageList = Me.ilsTiposArchivosGrandes
        Me.lvwListadoPlantillas.Location = New System.Drawing.Point(10, 32)
        Me.lvwListadoPlantillas.MultiSelect = False
        Me.lvwListadoPlantillas.Name = "lvwListadoPlantillas"
        Me.lvwListadoPlantillas.Size = New System.Drawing.Size(518, 269)
        Me.lvwListadoPlantillas.SmallImageList = Me.ilsTiposArchivosPequenos
        Me.lvwListadoPlantillas.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwListadoPlantillas.TabIndex = 0
        Me.lvwListadoPlantillas.UseCompatibleStateImageBehavior = False
        '
        'ilsTiposArchivosGrandes
        '
        Me.ilsTiposArchivosGrandes.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilsTiposArchivosGrandes.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilsTiposArchivosGrandes.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilsTiposArchivosPequenos
        '
        Me.ilsTiposArchivosPequenos.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ilsTiposArchivosPequenos.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilsTiposArchivosPequenos.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblEtiqueta1
        '
        Me.lblEtiqueta1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEtiqueta1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta1.Location = New System.Drawing.Point(10, 337)
        Me.lblEtiqueta1.Name = "lblEtiqueta1"
        Me.lblEtiqueta1.Size = New System.Drawing.Size(110, 16)
        Me.lblEtiqueta1.TabIndex = 11
        Me.lblEtiqueta1.Text = "Nombre Fichero:"
        Me.lblEtiqueta1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta2
        '
        Me.lblEtiqueta2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEtiqueta2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta2.Location = New System.Drawing.Point(10, 363)
        Me.lblEtiqueta2.Name = "lblEtiqueta2"
        Me.lblEtiqueta2.Size = New System.Drawing.Size(110, 16)
        Me.lblEtiqueta2.TabIndex = 10
        Me.lblEtiqueta2.Text = "Ubicación:"
        Me.lblEtiqueta2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTextoAyuda
        '
        Me.lblTextoAyuda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTextoAyuda.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTextoAyuda.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTextoAyuda.Location = New System.Drawing.Point(8, 309)
        Me.lblTextoAyuda.Name = "lblTextoAyuda"
        Me.lblTextoAyuda.Size = New System.Drawing.Size(520, 20)
        Me.lblTextoAyuda.TabIndex = 12
        '
        'lblLinea
        '
        Me.lblLinea.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLinea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLinea.Location = New System.Drawing.Point(10, 387)
        Me.lblLinea.Name = "lblLinea"
        Me.lblLinea.Size = New System.Drawing.Size(520, 4)
        Me.lblLinea.TabIndex = 9
        '
        'lblEtiqueta4
        '
        Me.lblEtiqueta4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta4.Location = New System.Drawing.Point(10, 10)
        Me.lblEtiqueta4.Name = "lblEtiqueta4"
        Me.lblEtiqueta4.Size = New System.Drawing.Size(70, 20)
        Me.lblEtiqueta4.TabIndex = 13
        Me.lblEtiqueta4.Text = "Plantillas:"
        '
        'txtNombreFichero
        '
        Me.txtNombreFichero.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombreFichero.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreFichero.Location = New System.Drawing.Point(124, 333)
        Me.txtNombreFichero.Name = "txtNombreFichero"
        Me.txtNombreFichero.Size = New System.Drawing.Size(404, 23)
        Me.txtNombreFichero.TabIndex = 1
        '
        'cboUbicacion
        '
        Me.cboUbicacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboUbicacion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUbicacion.Location = New System.Drawing.Point(124, 359)
        Me.cboUbicacion.Name = "cboUbicacion"
        Me.cboUbicacion.Size = New System.Drawing.Size(314, 24)
        Me.cboUbicacion.TabIndex = 2
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(340, 395)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(92, 26)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(436, 395)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(92, 26)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'cmdAyuda
        '
        Me.cmdAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAyuda.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAyuda.Location = New System.Drawing.Point(10, 395)
        Me.cmdAyuda.Name = "cmdAyuda"
        Me.cmdAyuda.Size = New System.Drawing.Size(92, 26)
        Me.cmdAyuda.TabIndex = 4
        Me.cmdAyuda.Text = "A&yuda"
        '
        'cmdExaminar
        '
        Me.cmdExaminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExaminar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExaminar.Location = New System.Drawing.Point(444, 359)
        Me.cmdExaminar.Name = "cmdExaminar"
        Me.cmdExaminar.Size = New System.Drawing.Size(84, 26)
        Me.cmdExaminar.TabIndex = 3
        Me.cmdExaminar.Text = "&Examinar..."
        '
        'cmdIconosGrandes
        '
        Me.cmdIconosGrandes.AccessibleDescription = ""
        Me.cmdIconosGrandes.AccessibleName = ""
        Me.cmdIconosGrandes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIconosGrandes.Enabled = False
        Me.cmdIconosGrandes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdIconosGrandes.Image = CType(resources.GetObject("cmdIconosGrandes.Image"), System.Drawing.Image)
        Me.cmdIconosGrandes.Location = New System.Drawing.Point(472, 4)
        Me.cmdIconosGrandes.Name = "cmdIconosGrandes"
        Me.cmdIconosGrandes.Size = New System.Drawing.Size(28, 26)
        Me.cmdIconosGrandes.TabIndex = 7
        '
        'cmdIconosLista
        '
        Me.cmdIconosLista.AccessibleDescription = ""
        Me.cmdIconosLista.AccessibleName = ""
        Me.cmdIconosLista.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIconosLista.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdIconosLista.Image = CType(resources.GetObject("cmdIconosLista.Image"), System.Drawing.Image)
        Me.cmdIconosLista.Location = New System.Drawing.Point(500, 4)
        Me.cmdIconosLista.Name = "cmdIconosLista"
        Me.cmdIconosLista.Size = New System.Drawing.Size(28, 26)
        Me.cmdIconosLista.TabIndex = 8
        '
        'frmNuevoDocumento
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(548, 430)
        Me.Controls.Add(Me.cmdIconosGrandes)
        Me.Controls.Add(Me.cmdExaminar)
        Me.Controls.Add(Me.cmdAyuda)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cboUbicacion)
        Me.Controls.Add(Me.txtNombreFichero)
        Me.Controls.Add(Me.cmdIconosLista)
        Me.Controls.Add(Me.lblEtiqueta4)
        Me.Controls.Add(Me.lblLinea)
        Me.Controls.Add(Me.lblTextoAyuda)
        Me.Controls.Add(Me.lblEtiqueta2)
        Me.Controls.Add(Me.lblEtiqueta1)
        Me.Controls.Add(Me.lvwListadoPlantillas)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(514, 372)
        Me.Name = "frmNuevoDocumento"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documento Nuevo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
