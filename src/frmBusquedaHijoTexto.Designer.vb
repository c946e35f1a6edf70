<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBusquedaHijoTexto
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: El Diseñador de Windows Forms necesita o se puede modificar este procedimiento con el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBusquedaHijoTexto))
        Me.cboBuscar = New System.Windows.Forms.ComboBox
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.lblEtiqueta1 = New System.Windows.Forms.Label
        Me.lblEtiqueta2 = New System.Windows.Forms.Label
        Me.cboReemplazar = New System.Windows.Forms.ComboBox
        Me.cmdReemplazar = New System.Windows.Forms.Button
        Me.grpMarco1 = New System.Windows.Forms.GroupBox
        Me.chkCompletas = New System.Windows.Forms.CheckBox
        Me.chkMayusculas = New System.Windows.Forms.CheckBox
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.AyudaControles = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpMarco1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboBuscar
        '
        Me.cboBuscar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBuscar.Location = New System.Drawing.Point(110, 10)
        Me.cboBuscar.Name = "cboBuscar"
        Me.cboBuscar.Size = New System.Drawing.Size(230, 24)
        Me.cboBuscar.TabIndex = 0
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscar.Location = New System.Drawing.Point(344, 10)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(92, 24)
        Me.cmdBuscar.TabIndex = 3
        Me.cmdBuscar.Text = "&Buscar"
        Me.AyudaControles.SetToolTip(Me.cmdBuscar, "Buscar el Siguiente")
        '
        'lblEtiqueta1
        '
        Me.lblEtiqueta1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta1.Location = New System.Drawing.Point(2, 12)
        Me.lblEtiqueta1.Name = "lblEtiqueta1"
        Me.lblEtiqueta1.Size = New System.Drawing.Size(106, 20)
        Me.lblEtiqueta1.TabIndex = 6
        Me.lblEtiqueta1.Text = "Buscar:"
        Me.lblEtiqueta1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta2
        '
        Me.lblEtiqueta2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta2.Location = New System.Drawing.Point(0, 40)
        Me.lblEtiqueta2.Name = "lblEtiqueta2"
        Me.lblEtiqueta2.Size = New System.Drawing.Size(112, 20)
        Me.lblEtiqueta2.TabIndex = 7
        Me.lblEtiqueta2.Text = "Reemplazar con:"
        Me.lblEtiqueta2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboReemplazar
        '
        Me.cboReemplazar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReemplazar.Location = New System.Drawing.Point(110, 38)
        Me.cboReemplazar.Name = "cboReemplazar"
        Me.cboReemplazar.Size = New System.Drawing.Size(230, 24)
        Me.cboReemplazar.TabIndex = 1
        '
        'cmdReemplazar
        '
        Me.cmdReemplazar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReemplazar.Location = New System.Drawing.Point(344, 38)
        Me.cmdReemplazar.Name = "cmdReemplazar"
        Me.cmdReemplazar.Size = New System.Drawing.Size(92, 24)
        Me.cmdReemplazar.TabIndex = 4
        Me.cmdReemplazar.Text = "&Reemplazar"
        Me.AyudaControles.SetToolTip(Me.cmdReemplazar, "Reemplazar")
        '
        'grpMarco1
        '
        Me.grpMarco1.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkCompletas, Me.chkMayusculas})
        Me.grpMarco1.Location = New System.Drawing.Point(8, 68)
        Me.grpMarco1.Name = "grpMarco1"
        Me.grpMarco1.Size = New System.Drawing.Size(332, 72)
        Me.grpMarco1.TabIndex = 2
        Me.grpMarco1.TabStop = False
        '
        'chkCompletas
        '
        Me.chkCompletas.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompletas.Location = New System.Drawing.Point(48, 46)
        Me.chkCompletas.Name = "chkCompletas"
        Me.chkCompletas.Size = New System.Drawing.Size(246, 18)
        Me.chkCompletas.TabIndex = 1
        Me.chkCompletas.Text = "&Sólo palabras completas"
        '
        'chkMayusculas
        '
        Me.chkMayusculas.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMayusculas.Location = New System.Drawing.Point(48, 24)
        Me.chkMayusculas.Name = "chkMayusculas"
        Me.chkMayusculas.Size = New System.Drawing.Size(246, 20)
        Me.chkMayusculas.TabIndex = 0
        Me.chkMayusculas.Text = "Coincidir m&ayúsculas y minúsculas"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(344, 66)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(92, 24)
        Me.cmdCancelar.TabIndex = 5
        Me.cmdCancelar.Text = "&Cancelar"
        Me.AyudaControles.SetToolTip(Me.cmdCancelar, "Cerrar la ventana")
        '
        'frmBusquedaHijoTexto
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(446, 147)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdCancelar, Me.grpMarco1, Me.cmdReemplazar, Me.cboReemplazar, Me.lblEtiqueta2, Me.lblEtiqueta1, Me.cmdBuscar, Me.cboBuscar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBusquedaHijoTexto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmBusquedaHijoTexto"
        Me.TopMost = True
        Me.grpMarco1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cboBuscar As System.Windows.Forms.ComboBox
    Friend WithEvents lblEtiqueta1 As System.Windows.Forms.Label
    Friend WithEvents cmdReemplazar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta2 As System.Windows.Forms.Label
    Friend WithEvents cboReemplazar As System.Windows.Forms.ComboBox
    Friend WithEvents grpMarco1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMayusculas As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompletas As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents AyudaControles As System.Windows.Forms.ToolTip
End Class
