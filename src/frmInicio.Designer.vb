Partial Class frmInicio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpMarco As System.Windows.Forms.GroupBox
    Friend WithEvents bAutores As System.Windows.Forms.Button
    Friend WithEvents Plataforma001 As System.Windows.Forms.Label
    Friend WithEvents Plataforma002 As System.Windows.Forms.Label
    Friend WithEvents Plataforma003 As System.Windows.Forms.Label
    Friend WithEvents PlataForma004 As System.Windows.Forms.Label
    Friend WithEvents PlataForma005 As System.Windows.Forms.Label
    Friend WithEvents tmrInicioAplicacion As System.Windows.Forms.Timer
    Friend WithEvents bSalir As System.Windows.Forms.Button
    Friend WithEvents bLicenciaAplica As System.Windows.Forms.Button
    Friend WithEvents bLicenciaBorrar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta As System.Windows.Forms.Label
    Protected WithEvents picLogotipo As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInicio))
        Me.grpMarco = New System.Windows.Forms.GroupBox()
        Me.bLicenciaBorrar = New System.Windows.Forms.Button()
        Me.bLicenciaAplica = New System.Windows.Forms.Button()
        Me.bSalir = New System.Windows.Forms.Button()
        Me.PlataForma005 = New System.Windows.Forms.Label()
        Me.PlataForma004 = New System.Windows.Forms.Label()
        Me.lblEtiqueta = New System.Windows.Forms.Label()
        Me.Plataforma003 = New System.Windows.Forms.Label()
        Me.Plataforma002 = New System.Windows.Forms.Label()
        Me.bAutores = New System.Windows.Forms.Button()
        Me.picLogotipo = New System.Windows.Forms.PictureBox()
        Me.Plataforma001 = New System.Windows.Forms.Label()
        Me.tmrInicioAplicacion = New System.Windows.Forms.Timer(Me.components)
        Me.grpMarco.SuspendLayout()
        CType(Me.picLogotipo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpMarco
        '
        Me.grpMarco.Controls.Add(Me.bLicenciaBorrar)
        Me.grpMarco.Controls.Add(Me.bLicenciaAplica)
        Me.grpMarco.Controls.Add(Me.bSalir)
        Me.grpMarco.Controls.Add(Me.PlataForma005)
        Me.grpMarco.Controls.Add(Me.PlataForma004)
        Me.grpMarco.Controls.Add(Me.lblEtiqueta)
        Me.grpMarco.Controls.Add(Me.Plataforma003)
        Me.grpMarco.Controls.Add(Me.Plataforma002)
        Me.grpMarco.Controls.Add(Me.bAutores)
        Me.grpMarco.Controls.Add(Me.picLogotipo)
        Me.grpMarco.Controls.Add(Me.Plataforma001)
        Me.grpMarco.Location = New System.Drawing.Point(4, 4)
        Me.grpMarco.Name = "grpMarco"
        Me.grpMarco.Size = New System.Drawing.Size(414, 324)
        Me.grpMarco.TabIndex = 0
        Me.grpMarco.TabStop = False
        '
        'bLicenciaBorrar
        '
        Me.bLicenciaBorrar.Image = CType(resources.GetObject("bLicenciaBorrar.Image"), System.Drawing.Image)
        Me.bLicenciaBorrar.Location = New System.Drawing.Point(350, 212)
        Me.bLicenciaBorrar.Name = "bLicenciaBorrar"
        Me.bLicenciaBorrar.Size = New System.Drawing.Size(48, 46)
        Me.bLicenciaBorrar.TabIndex = 10
        '
        'bLicenciaAplica
        '
        Me.bLicenciaAplica.Image = CType(resources.GetObject("bLicenciaAplica.Image"), System.Drawing.Image)
        Me.bLicenciaAplica.Location = New System.Drawing.Point(302, 212)
        Me.bLicenciaAplica.Name = "bLicenciaAplica"
        Me.bLicenciaAplica.Size = New System.Drawing.Size(48, 46)
        Me.bLicenciaAplica.TabIndex = 9
        '
        'bSalir
        '
        Me.bSalir.Image = CType(resources.GetObject("bSalir.Image"), System.Drawing.Image)
        Me.bSalir.Location = New System.Drawing.Point(254, 212)
        Me.bSalir.Name = "bSalir"
        Me.bSalir.Size = New System.Drawing.Size(48, 46)
        Me.bSalir.TabIndex = 8
        '
        'PlataForma005
        '
        Me.PlataForma005.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlataForma005.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.PlataForma005.Location = New System.Drawing.Point(192, 290)
        Me.PlataForma005.Name = "PlataForma005"
        Me.PlataForma005.Size = New System.Drawing.Size(206, 27)
        Me.PlataForma005.TabIndex = 7
        Me.PlataForma005.Text = "PlataForma005"
        Me.PlataForma005.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlataForma004
        '
        Me.PlataForma004.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlataForma004.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.PlataForma004.Location = New System.Drawing.Point(16, 290)
        Me.PlataForma004.Name = "PlataForma004"
        Me.PlataForma004.Size = New System.Drawing.Size(174, 27)
        Me.PlataForma004.TabIndex = 6
        Me.PlataForma004.Text = "PlataForma004"
        Me.PlataForma004.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEtiqueta
        '
        Me.lblEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta.Location = New System.Drawing.Point(14, 260)
        Me.lblEtiqueta.Name = "lblEtiqueta"
        Me.lblEtiqueta.Size = New System.Drawing.Size(386, 3)
        Me.lblEtiqueta.TabIndex = 5
        Me.lblEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Plataforma003
        '
        Me.Plataforma003.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plataforma003.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Plataforma003.Location = New System.Drawing.Point(16, 268)
        Me.Plataforma003.Name = "Plataforma003"
        Me.Plataforma003.Size = New System.Drawing.Size(382, 20)
        Me.Plataforma003.TabIndex = 3
        Me.Plataforma003.Text = "Plataforma003"
        Me.Plataforma003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Plataforma002
        '
        Me.Plataforma002.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plataforma002.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Plataforma002.Location = New System.Drawing.Point(140, 106)
        Me.Plataforma002.Name = "Plataforma002"
        Me.Plataforma002.Size = New System.Drawing.Size(260, 154)
        Me.Plataforma002.TabIndex = 1
        Me.Plataforma002.Text = "Plataforma002"
        '
        'bAutores
        '
        Me.bAutores.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bAutores.Location = New System.Drawing.Point(12, 152)
        Me.bAutores.Name = "bAutores"
        Me.bAutores.Size = New System.Drawing.Size(124, 28)
        Me.bAutores.TabIndex = 2
        Me.bAutores.Text = "A&utores"
        '
        'picLogotipo
        '
        Me.picLogotipo.Location = New System.Drawing.Point(12, 26)
        Me.picLogotipo.Name = "picLogotipo"
        Me.picLogotipo.Size = New System.Drawing.Size(123, 118)
        Me.picLogotipo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogotipo.TabIndex = 4
        Me.picLogotipo.TabStop = False
        '
        'Plataforma001
        '
        Me.Plataforma001.Font = New System.Drawing.Font("Tahoma", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plataforma001.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Plataforma001.Location = New System.Drawing.Point(140, 28)
        Me.Plataforma001.Name = "Plataforma001"
        Me.Plataforma001.Size = New System.Drawing.Size(260, 74)
        Me.Plataforma001.TabIndex = 0
        Me.Plataforma001.Text = "Plataforma001"
        '
        'tmrInicioAplicacion
        '
        Me.tmrInicioAplicacion.Interval = 1000
        '
        'frmInicio
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 333)
        Me.Controls.Add(Me.grpMarco)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInicio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licencia"
        Me.grpMarco.ResumeLayout(False)
        CType(Me.picLogotipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
