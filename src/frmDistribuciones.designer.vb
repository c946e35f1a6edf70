<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDistribuciones
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdAyuda As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblLinea As System.Windows.Forms.Label
    Friend WithEvents imgDistribucion As System.Windows.Forms.PictureBox
    Friend WithEvents cboDistribucion As System.Windows.Forms.ComboBox
    Public WithEvents lblEtiqueta2 As System.Windows.Forms.Label

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Friend WithEvents marMarco1 As System.Windows.Forms.GroupBox
    Friend WithEvents marMarco2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboModoCalculo As System.Windows.Forms.ComboBox
    Public WithEvents lblEtiqueta1 As System.Windows.Forms.Label
    Friend WithEvents cmdCalcular As System.Windows.Forms.Button
    Friend WithEvents txtVariable1 As System.Windows.Forms.TextBox
    Friend WithEvents txtVariable2 As System.Windows.Forms.TextBox
    Friend WithEvents txtVariable3 As System.Windows.Forms.TextBox
    Friend WithEvents txtVariable4 As System.Windows.Forms.TextBox
    Friend WithEvents txtVariable5 As System.Windows.Forms.TextBox
    Friend WithEvents txtVariable6 As System.Windows.Forms.TextBox
    Friend WithEvents txtSalida As System.Windows.Forms.TextBox
    Friend WithEvents lblVariable1 As System.Windows.Forms.Label
    Friend WithEvents lblVariable3 As System.Windows.Forms.Label
    Friend WithEvents lblVariable5 As System.Windows.Forms.Label
    Friend WithEvents lblVariable2 As System.Windows.Forms.Label
    Friend WithEvents lblVariable4 As System.Windows.Forms.Label
    Friend WithEvents lblVariable6 As System.Windows.Forms.Label
    Friend WithEvents tolAyudaFormulario As System.Windows.Forms.ToolTip
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDistribuciones))
        Me.cmdAyuda = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.lblLinea = New System.Windows.Forms.Label()
        Me.marMarco1 = New System.Windows.Forms.GroupBox()
        Me.imgDistribucion = New System.Windows.Forms.PictureBox()
        Me.cboDistribucion = New System.Windows.Forms.ComboBox()
        Me.lblEtiqueta2 = New System.Windows.Forms.Label()
        Me.marMarco2 = New System.Windows.Forms.GroupBox()
        Me.lblVariable6 = New System.Windows.Forms.Label()
        Me.lblVariable4 = New System.Windows.Forms.Label()
        Me.lblVariable2 = New System.Windows.Forms.Label()
        Me.lblVariable5 = New System.Windows.Forms.Label()
        Me.lblVariable3 = New System.Windows.Forms.Label()
        Me.lblVariable1 = New System.Windows.Forms.Label()
        Me.txtSalida = New System.Windows.Forms.TextBox()
        Me.txtVariable6 = New System.Windows.Forms.TextBox()
        Me.txtVariable5 = New System.Windows.Forms.TextBox()
        Me.txtVariable4 = New System.Windows.Forms.TextBox()
        Me.txtVariable3 = New System.Windows.Forms.TextBox()
        Me.txtVariable2 = New System.Windows.Forms.TextBox()
        Me.txtVariable1 = New System.Windows.Forms.TextBox()
        Me.cboModoCalculo = New System.Windows.Forms.ComboBox()
        Me.lblEtiqueta1 = New System.Windows.Forms.Label()
        Me.cmdCalcular = New System.Windows.Forms.Button()
        Me.tolAyudaFormulario = New System.Windows.Forms.ToolTip(Me.components)
        Me.marMarco1.SuspendLayout()
        Me.marMarco2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAyuda
        '
        Me.cmdAyuda.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAyuda.Location = New System.Drawing.Point(8, 234)
        Me.cmdAyuda.Name = "cmdAyuda"
        Me.cmdAyuda.Size = New System.Drawing.Size(92, 26)
        Me.cmdAyuda.TabIndex = 14
        Me.cmdAyuda.Text = "A&yuda"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(608, 234)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(92, 26)
        Me.cmdAceptar.TabIndex = 15
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'lblLinea
        '
        Me.lblLinea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLinea.Location = New System.Drawing.Point(8, 224)
        Me.lblLinea.Name = "lblLinea"
        Me.lblLinea.Size = New System.Drawing.Size(692, 4)
        Me.lblLinea.TabIndex = 17
        '
        'marMarco1
        '
        Me.marMarco1.Controls.AddRange(New System.Windows.Forms.Control() {Me.imgDistribucion, Me.cboDistribucion, Me.lblEtiqueta2})
        Me.marMarco1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.marMarco1.Location = New System.Drawing.Point(6, 4)
        Me.marMarco1.Name = "marMarco1"
        Me.marMarco1.Size = New System.Drawing.Size(412, 212)
        Me.marMarco1.TabIndex = 26
        Me.marMarco1.TabStop = False
        Me.marMarco1.Text = "1er Paso"
        '
        'imgDistribucion
        '
        Me.imgDistribucion.Image = CType(resources.GetObject("imgDistribucion.Image"), System.Drawing.Bitmap)
        Me.imgDistribucion.Location = New System.Drawing.Point(8, 54)
        Me.imgDistribucion.Name = "imgDistribucion"
        Me.imgDistribucion.Size = New System.Drawing.Size(400, 150)
        Me.imgDistribucion.TabIndex = 28
        Me.imgDistribucion.TabStop = False
        '
        'cboDistribucion
        '
        Me.cboDistribucion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistribucion.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDistribucion.Location = New System.Drawing.Point(108, 24)
        Me.cboDistribucion.Name = "cboDistribucion"
        Me.cboDistribucion.Size = New System.Drawing.Size(298, 26)
        Me.cboDistribucion.TabIndex = 27
        '
        'lblEtiqueta2
        '
        Me.lblEtiqueta2.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta2.Location = New System.Drawing.Point(10, 26)
        Me.lblEtiqueta2.Name = "lblEtiqueta2"
        Me.lblEtiqueta2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta2.Size = New System.Drawing.Size(96, 21)
        Me.lblEtiqueta2.TabIndex = 26
        Me.lblEtiqueta2.Text = "Distribución:"
        Me.lblEtiqueta2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'marMarco2
        '
        Me.marMarco2.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblVariable6, Me.lblVariable4, Me.lblVariable2, Me.lblVariable5, Me.lblVariable3, Me.lblVariable1, Me.txtSalida, Me.txtVariable6, Me.txtVariable5, Me.txtVariable4, Me.txtVariable3, Me.txtVariable2, Me.txtVariable1, Me.cboModoCalculo, Me.lblEtiqueta1})
        Me.marMarco2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.marMarco2.Location = New System.Drawing.Point(422, 4)
        Me.marMarco2.Name = "marMarco2"
        Me.marMarco2.Size = New System.Drawing.Size(280, 212)
        Me.marMarco2.TabIndex = 28
        Me.marMarco2.TabStop = False
        Me.marMarco2.Text = "2º Paso"
        '
        'lblVariable6
        '
        Me.lblVariable6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariable6.Location = New System.Drawing.Point(146, 134)
        Me.lblVariable6.Name = "lblVariable6"
        Me.lblVariable6.Size = New System.Drawing.Size(76, 20)
        Me.lblVariable6.TabIndex = 39
        Me.lblVariable6.Text = "lblVariable6"
        Me.lblVariable6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVariable4
        '
        Me.lblVariable4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariable4.Location = New System.Drawing.Point(146, 102)
        Me.lblVariable4.Name = "lblVariable4"
        Me.lblVariable4.Size = New System.Drawing.Size(76, 20)
        Me.lblVariable4.TabIndex = 38
        Me.lblVariable4.Text = "lblVariable4"
        Me.lblVariable4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVariable2
        '
        Me.lblVariable2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariable2.Location = New System.Drawing.Point(146, 74)
        Me.lblVariable2.Name = "lblVariable2"
        Me.lblVariable2.Size = New System.Drawing.Size(76, 20)
        Me.lblVariable2.TabIndex = 37
        Me.lblVariable2.Text = "lblVariable2"
        Me.lblVariable2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVariable5
        '
        Me.lblVariable5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariable5.Location = New System.Drawing.Point(8, 134)
        Me.lblVariable5.Name = "lblVariable5"
        Me.lblVariable5.Size = New System.Drawing.Size(76, 20)
        Me.lblVariable5.TabIndex = 36
        Me.lblVariable5.Text = "lblVariable5"
        Me.lblVariable5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVariable3
        '
        Me.lblVariable3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariable3.Location = New System.Drawing.Point(8, 104)
        Me.lblVariable3.Name = "lblVariable3"
        Me.lblVariable3.Size = New System.Drawing.Size(76, 20)
        Me.lblVariable3.TabIndex = 35
        Me.lblVariable3.Text = "lblVariable3"
        Me.lblVariable3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVariable1
        '
        Me.lblVariable1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariable1.Location = New System.Drawing.Point(8, 74)
        Me.lblVariable1.Name = "lblVariable1"
        Me.lblVariable1.Size = New System.Drawing.Size(76, 20)
        Me.lblVariable1.TabIndex = 34
        Me.lblVariable1.Text = "lblVariable1"
        Me.lblVariable1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSalida
        '
        Me.txtSalida.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalida.Location = New System.Drawing.Point(8, 160)
        Me.txtSalida.Multiline = True
        Me.txtSalida.Name = "txtSalida"
        Me.txtSalida.Size = New System.Drawing.Size(268, 44)
        Me.txtSalida.TabIndex = 33
        Me.txtSalida.Text = "Salida"
        Me.txtSalida.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVariable6
        '
        Me.txtVariable6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVariable6.Location = New System.Drawing.Point(224, 132)
        Me.txtVariable6.Name = "txtVariable6"
        Me.txtVariable6.Size = New System.Drawing.Size(50, 22)
        Me.txtVariable6.TabIndex = 32
        Me.txtVariable6.Text = "txtVariable6"
        Me.txtVariable6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVariable5
        '
        Me.txtVariable5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVariable5.Location = New System.Drawing.Point(86, 132)
        Me.txtVariable5.Name = "txtVariable5"
        Me.txtVariable5.Size = New System.Drawing.Size(50, 22)
        Me.txtVariable5.TabIndex = 31
        Me.txtVariable5.Text = "txtVariable5"
        Me.txtVariable5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVariable4
        '
        Me.txtVariable4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVariable4.Location = New System.Drawing.Point(224, 102)
        Me.txtVariable4.Name = "txtVariable4"
        Me.txtVariable4.Size = New System.Drawing.Size(50, 22)
        Me.txtVariable4.TabIndex = 30
        Me.txtVariable4.Text = "txtVariable4"
        Me.txtVariable4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVariable3
        '
        Me.txtVariable3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVariable3.Location = New System.Drawing.Point(86, 102)
        Me.txtVariable3.Name = "txtVariable3"
        Me.txtVariable3.Size = New System.Drawing.Size(50, 22)
        Me.txtVariable3.TabIndex = 29
        Me.txtVariable3.Text = "txtVariable3"
        Me.txtVariable3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVariable2
        '
        Me.txtVariable2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVariable2.Location = New System.Drawing.Point(224, 72)
        Me.txtVariable2.Name = "txtVariable2"
        Me.txtVariable2.Size = New System.Drawing.Size(50, 22)
        Me.txtVariable2.TabIndex = 28
        Me.txtVariable2.Text = "txtVariable2"
        Me.txtVariable2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVariable1
        '
        Me.txtVariable1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVariable1.Location = New System.Drawing.Point(86, 72)
        Me.txtVariable1.Name = "txtVariable1"
        Me.txtVariable1.Size = New System.Drawing.Size(50, 22)
        Me.txtVariable1.TabIndex = 27
        Me.txtVariable1.Text = "txtVariable1"
        Me.txtVariable1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tolAyudaFormulario.SetToolTip(Me.txtVariable1, "a")
        '
        'cboModoCalculo
        '
        Me.cboModoCalculo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModoCalculo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboModoCalculo.Location = New System.Drawing.Point(6, 42)
        Me.cboModoCalculo.Name = "cboModoCalculo"
        Me.cboModoCalculo.Size = New System.Drawing.Size(268, 24)
        Me.cboModoCalculo.TabIndex = 26
        '
        'lblEtiqueta1
        '
        Me.lblEtiqueta1.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta1.Location = New System.Drawing.Point(6, 20)
        Me.lblEtiqueta1.Name = "lblEtiqueta1"
        Me.lblEtiqueta1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta1.Size = New System.Drawing.Size(110, 21)
        Me.lblEtiqueta1.TabIndex = 25
        Me.lblEtiqueta1.Text = "Modo de Cálculo:"
        Me.lblEtiqueta1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCalcular
        '
        Me.cmdCalcular.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcular.Location = New System.Drawing.Point(510, 234)
        Me.cmdCalcular.Name = "cmdCalcular"
        Me.cmdCalcular.Size = New System.Drawing.Size(92, 26)
        Me.cmdCalcular.TabIndex = 29
        Me.cmdCalcular.Text = "&Calcular"
        '
        'frmDistribuciones
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(708, 265)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdCalcular, Me.marMarco2, Me.marMarco1, Me.cmdAyuda, Me.cmdAceptar, Me.lblLinea})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDistribuciones"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo de las funciones de distribución"
        Me.marMarco1.ResumeLayout(False)
        Me.marMarco2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
