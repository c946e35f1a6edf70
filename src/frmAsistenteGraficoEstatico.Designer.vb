Partial Public Class frmAsistenteGraficoEstatico
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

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

    Public WithEvents picAsistente1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta3 As System.Windows.Forms.Label
    Friend WithEvents cboTipoGraficos As System.Windows.Forms.ComboBox
    Friend WithEvents lblEtiqueta1 As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta5 As System.Windows.Forms.Label
    Friend WithEvents lblSeleccion As System.Windows.Forms.Label
    Friend WithEvents lblNumeroTrazos As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta7 As System.Windows.Forms.Label
    Friend WithEvents cmdPropiedadesGrafico As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAsistenteGraficoEstatico))
        Me.lblEtiqueta1 = New System.Windows.Forms.Label
        Me.picAsistente1 = New System.Windows.Forms.PictureBox
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.lblEtiqueta3 = New System.Windows.Forms.Label
        Me.cboTipoGraficos = New System.Windows.Forms.ComboBox
        Me.lblEtiqueta5 = New System.Windows.Forms.Label
        Me.lblSeleccion = New System.Windows.Forms.Label
        Me.lblNumeroTrazos = New System.Windows.Forms.Label
        Me.lblEtiqueta7 = New System.Windows.Forms.Label
        Me.cmdPropiedadesGrafico = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblEtiqueta1
        '
        Me.lblEtiqueta1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta1.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta1.Location = New System.Drawing.Point(14, 132)
        Me.lblEtiqueta1.Name = "lblEtiqueta1"
        Me.lblEtiqueta1.Size = New System.Drawing.Size(400, 3)
        Me.lblEtiqueta1.TabIndex = 38
        Me.lblEtiqueta1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picAsistente1
        '
        Me.picAsistente1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAsistente1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAsistente1.Location = New System.Drawing.Point(12, 12)
        Me.picAsistente1.Name = "picAsistente1"
        Me.picAsistente1.Size = New System.Drawing.Size(88, 110)
        Me.picAsistente1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAsistente1.TabIndex = 37
        Me.picAsistente1.TabStop = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(320, 144)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
        Me.cmdCancelar.TabIndex = 36
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(228, 144)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 35
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'lblEtiqueta3
        '
        Me.lblEtiqueta3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta3.Location = New System.Drawing.Point(106, 14)
        Me.lblEtiqueta3.Name = "lblEtiqueta3"
        Me.lblEtiqueta3.Size = New System.Drawing.Size(118, 22)
        Me.lblEtiqueta3.TabIndex = 40
        Me.lblEtiqueta3.Text = "TipoGráfico:"
        Me.lblEtiqueta3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboTipoGraficos
        '
        Me.cboTipoGraficos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoGraficos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoGraficos.Location = New System.Drawing.Point(226, 12)
        Me.cboTipoGraficos.Name = "cboTipoGraficos"
        Me.cboTipoGraficos.Size = New System.Drawing.Size(186, 24)
        Me.cboTipoGraficos.TabIndex = 39
        '
        'lblEtiqueta5
        '
        Me.lblEtiqueta5.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta5.Location = New System.Drawing.Point(106, 40)
        Me.lblEtiqueta5.Name = "lblEtiqueta5"
        Me.lblEtiqueta5.Size = New System.Drawing.Size(118, 20)
        Me.lblEtiqueta5.TabIndex = 45
        Me.lblEtiqueta5.Text = "Selección:"
        Me.lblEtiqueta5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSeleccion
        '
        Me.lblSeleccion.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeleccion.Location = New System.Drawing.Point(228, 40)
        Me.lblSeleccion.Name = "lblSeleccion"
        Me.lblSeleccion.Size = New System.Drawing.Size(186, 20)
        Me.lblSeleccion.TabIndex = 53
        Me.lblSeleccion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNumeroTrazos
        '
        Me.lblNumeroTrazos.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeroTrazos.Location = New System.Drawing.Point(228, 64)
        Me.lblNumeroTrazos.Name = "lblNumeroTrazos"
        Me.lblNumeroTrazos.Size = New System.Drawing.Size(186, 22)
        Me.lblNumeroTrazos.TabIndex = 56
        Me.lblNumeroTrazos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEtiqueta7
        '
        Me.lblEtiqueta7.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta7.Location = New System.Drawing.Point(106, 64)
        Me.lblEtiqueta7.Name = "lblEtiqueta7"
        Me.lblEtiqueta7.Size = New System.Drawing.Size(118, 22)
        Me.lblEtiqueta7.TabIndex = 55
        Me.lblEtiqueta7.Text = "Nº de Trazos:"
        Me.lblEtiqueta7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdPropiedadesGrafico
        '
        Me.cmdPropiedadesGrafico.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPropiedadesGrafico.Location = New System.Drawing.Point(106, 92)
        Me.cmdPropiedadesGrafico.Name = "cmdPropiedadesGrafico"
        Me.cmdPropiedadesGrafico.Size = New System.Drawing.Size(308, 26)
        Me.cmdPropiedadesGrafico.TabIndex = 57
        Me.cmdPropiedadesGrafico.Text = "&Propiedades Gráfico"
        '
        'frmAsistenteGraficoEstatico
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(420, 175)
        Me.Controls.Add(Me.cmdPropiedadesGrafico)
        Me.Controls.Add(Me.lblNumeroTrazos)
        Me.Controls.Add(Me.lblEtiqueta7)
        Me.Controls.Add(Me.lblSeleccion)
        Me.Controls.Add(Me.lblEtiqueta5)
        Me.Controls.Add(Me.lblEtiqueta3)
        Me.Controls.Add(Me.cboTipoGraficos)
        Me.Controls.Add(Me.lblEtiqueta1)
        Me.Controls.Add(Me.picAsistente1)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAsistenteGraficoEstatico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asistente Gráficos Estáticos"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
