Partial Class frmAutores
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutores))
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.lblEtiqueta3 = New System.Windows.Forms.Label
        Me.lnkLocalizaciónWEB = New System.Windows.Forms.LinkLabel
        Me.grpMarco1 = New System.Windows.Forms.GroupBox
        Me.lblEtiqueta1 = New System.Windows.Forms.Label
        Me.lblEtiqueta2 = New System.Windows.Forms.Label
        Me.picImagen2 = New System.Windows.Forms.PictureBox
        Me.picImagen1 = New System.Windows.Forms.PictureBox
        Me.picImagen4 = New System.Windows.Forms.PictureBox
        Me.picImagen3 = New System.Windows.Forms.PictureBox
        Me.lblEtiqueta4 = New System.Windows.Forms.Label
        Me.picImagen5 = New System.Windows.Forms.PictureBox
        Me.grpMarco1.SuspendLayout()
        CType(Me.picImagen2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImagen1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImagen4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImagen3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImagen5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(184, 423)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(84, 26)
        Me.cmdAceptar.TabIndex = 8
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'lblEtiqueta3
        '
        Me.lblEtiqueta3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEtiqueta3.Location = New System.Drawing.Point(106, 357)
        Me.lblEtiqueta3.Name = "lblEtiqueta3"
        Me.lblEtiqueta3.Size = New System.Drawing.Size(178, 20)
        Me.lblEtiqueta3.TabIndex = 10
        Me.lblEtiqueta3.Text = "Más Información en:"
        Me.lblEtiqueta3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkLocalizaciónWEB
        '
        Me.lnkLocalizaciónWEB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkLocalizaciónWEB.Location = New System.Drawing.Point(106, 393)
        Me.lnkLocalizaciónWEB.Name = "lnkLocalizaciónWEB"
        Me.lnkLocalizaciónWEB.Size = New System.Drawing.Size(234, 18)
        Me.lnkLocalizaciónWEB.TabIndex = 11
        Me.lnkLocalizaciónWEB.TabStop = True
        Me.lnkLocalizaciónWEB.Text = "Plataforma 000"
        Me.lnkLocalizaciónWEB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpMarco1
        '
        Me.grpMarco1.Controls.Add(Me.lblEtiqueta4)
        Me.grpMarco1.Controls.Add(Me.picImagen5)
        Me.grpMarco1.Controls.Add(Me.lblEtiqueta1)
        Me.grpMarco1.Controls.Add(Me.lblEtiqueta2)
        Me.grpMarco1.Controls.Add(Me.picImagen2)
        Me.grpMarco1.Controls.Add(Me.picImagen1)
        Me.grpMarco1.Location = New System.Drawing.Point(10, 6)
        Me.grpMarco1.Name = "grpMarco1"
        Me.grpMarco1.Size = New System.Drawing.Size(430, 323)
        Me.grpMarco1.TabIndex = 12
        Me.grpMarco1.TabStop = False
        '
        'lblEtiqueta1
        '
        Me.lblEtiqueta1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta1.Location = New System.Drawing.Point(148, 196)
        Me.lblEtiqueta1.Name = "lblEtiqueta1"
        Me.lblEtiqueta1.Size = New System.Drawing.Size(210, 20)
        Me.lblEtiqueta1.TabIndex = 11
        Me.lblEtiqueta1.Text = "Luis Herrera Campos"
        '
        'lblEtiqueta2
        '
        Me.lblEtiqueta2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta2.Location = New System.Drawing.Point(148, 96)
        Me.lblEtiqueta2.Name = "lblEtiqueta2"
        Me.lblEtiqueta2.Size = New System.Drawing.Size(202, 20)
        Me.lblEtiqueta2.TabIndex = 10
        Me.lblEtiqueta2.Text = "Pablo Ortega Ríos"
        '
        'picImagen2
        '
        Me.picImagen2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picImagen2.Location = New System.Drawing.Point(74, 128)
        Me.picImagen2.Name = "picImagen2"
        Me.picImagen2.Size = New System.Drawing.Size(72, 88)
        Me.picImagen2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picImagen2.TabIndex = 9
        Me.picImagen2.TabStop = False
        '
        'picImagen1
        '
        Me.picImagen1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picImagen1.Location = New System.Drawing.Point(74, 28)
        Me.picImagen1.Name = "picImagen1"
        Me.picImagen1.Size = New System.Drawing.Size(72, 88)
        Me.picImagen1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picImagen1.TabIndex = 8
        Me.picImagen1.TabStop = False
        '
        'picImagen4
        '
        Me.picImagen4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picImagen4.Location = New System.Drawing.Point(10, 333)
        Me.picImagen4.Name = "picImagen4"
        Me.picImagen4.Size = New System.Drawing.Size(90, 88)
        Me.picImagen4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picImagen4.TabIndex = 17
        Me.picImagen4.TabStop = False
        '
        'picImagen3
        '
        Me.picImagen3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picImagen3.Location = New System.Drawing.Point(350, 335)
        Me.picImagen3.Name = "picImagen3"
        Me.picImagen3.Size = New System.Drawing.Size(90, 88)
        Me.picImagen3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picImagen3.TabIndex = 18
        Me.picImagen3.TabStop = False
        '
        'lblEtiqueta4
        '
        Me.lblEtiqueta4.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta4.Location = New System.Drawing.Point(148, 297)
        Me.lblEtiqueta4.Name = "lblEtiqueta4"
        Me.lblEtiqueta4.Size = New System.Drawing.Size(210, 20)
        Me.lblEtiqueta4.TabIndex = 13
        Me.lblEtiqueta4.Text = "Carlos R. Vidal"
        '
        'picImagen5
        '
        Me.picImagen5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picImagen5.Location = New System.Drawing.Point(74, 229)
        Me.picImagen5.Name = "picImagen5"
        Me.picImagen5.Size = New System.Drawing.Size(72, 88)
        Me.picImagen5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picImagen5.TabIndex = 12
        Me.picImagen5.TabStop = False
        '
        'frmAutores
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(450, 461)
        Me.Controls.Add(Me.picImagen3)
        Me.Controls.Add(Me.picImagen4)
        Me.Controls.Add(Me.grpMarco1)
        Me.Controls.Add(Me.lnkLocalizaciónWEB)
        Me.Controls.Add(Me.lblEtiqueta3)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acerca de los Autores ..."
        Me.grpMarco1.ResumeLayout(False)
        CType(Me.picImagen2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImagen1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImagen4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImagen3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImagen5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lnkLocalizaciónWEB As System.Windows.Forms.LinkLabel
    Friend WithEvents lblEtiqueta3 As System.Windows.Forms.Label
    Friend WithEvents grpMarco1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblEtiqueta1 As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta2 As System.Windows.Forms.Label
    Friend WithEvents picImagen2 As System.Windows.Forms.PictureBox
    Friend WithEvents picImagen1 As System.Windows.Forms.PictureBox
    Friend WithEvents picImagen4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblEtiqueta4 As System.Windows.Forms.Label
    Friend WithEvents picImagen5 As System.Windows.Forms.PictureBox
    Friend WithEvents picImagen3 As System.Windows.Forms.PictureBox
End Class
