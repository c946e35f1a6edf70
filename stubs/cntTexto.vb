' Stand-in for the maker's labelled text box V10_LibControlesVB.cntTexto: a label and a text box.
Namespace V10_LibControlesVB
    Public Class cntTexto
        Inherits UserControl

        Public Event evtTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event evtTextValidated(ByVal sender As Object, ByVal e As EventArgs)

        Private WithEvents lblEtiqueta As New Label With {.Dock = DockStyle.Fill, .AutoSize = False}
        Private WithEvents txtCaja As New TextBox With {.Dock = DockStyle.Right}
        Private ttpAyuda As New ToolTip With {.ShowAlways = True}
        Private _intCajaLargoTexto As Integer = 40

        Public Sub New()
            Controls.Add(lblEtiqueta)
            Controls.Add(txtCaja)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            ' The box width is reset to proCajaLargoTexto (40 by default) on every resize,
            ' whatever the control's width. The docked label takes the remaining space.
            txtCaja.Width = _intCajaLargoTexto
        End Sub

        Private Sub txtCaja_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCaja.TextChanged
            ' Both events are re-raised with this control as sender, not the inner TextBox.
            RaiseEvent evtTextChanged(Me, e)
        End Sub
        Private Sub txtCaja_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtCaja.Validated
            RaiseEvent evtTextValidated(Me, e)
        End Sub

        Public Property proEtiquetaTexto() As String
            Get
                Return lblEtiqueta.Text
            End Get
            Set(ByVal value As String)
                lblEtiqueta.Text = value
            End Set
        End Property
        Public Property proEtiquetaAlineacion() As ContentAlignment
            Get
                Return lblEtiqueta.TextAlign
            End Get
            Set(ByVal value As ContentAlignment)
                lblEtiqueta.TextAlign = value
            End Set
        End Property
        Public Property proCajaTexto() As String
            Get
                Return txtCaja.Text
            End Get
            Set(ByVal value As String)
                txtCaja.Text = value
            End Set
        End Property
        ''' <summary>
        ''' Text reads and writes the box, like proCajaTexto. The label's text is only reachable
        ''' through proEtiquetaTexto.
        ''' </summary>
        Public Overrides Property Text() As String
            Get
                Return txtCaja.Text
            End Get
            Set(ByVal value As String)
                txtCaja.Text = value
            End Set
        End Property
        Public Property proCajaTextoAyuda() As String
            Get
                Return ttpAyuda.GetToolTip(txtCaja)
            End Get
            Set(ByVal value As String)
                ttpAyuda.SetToolTip(txtCaja, value)
            End Set
        End Property
        Public Property proCajaAlineacion() As HorizontalAlignment
            Get
                Return txtCaja.TextAlign
            End Get
            Set(ByVal value As HorizontalAlignment)
                txtCaja.TextAlign = value
            End Set
        End Property
        Public Property proCajaColorFondo() As Color
            Get
                Return txtCaja.BackColor
            End Get
            Set(ByVal value As Color)
                txtCaja.BackColor = value
            End Set
        End Property
        Public Property proCajaColorLetra() As Color
            Get
                Return txtCaja.ForeColor
            End Get
            Set(ByVal value As Color)
                txtCaja.ForeColor = value
            End Set
        End Property
        Public Property proCajaEnabled() As Boolean
            Get
                Return txtCaja.Enabled
            End Get
            Set(ByVal value As Boolean)
                txtCaja.Enabled = value
            End Set
        End Property
        Public Property proCajaLargoTexto() As Integer
            Get
                Return _intCajaLargoTexto
            End Get
            Set(ByVal value As Integer)
                _intCajaLargoTexto = value
                ' OnResize is called directly so the new width applies at once. This also raises
                ' the base Resize event.
                OnResize(EventArgs.Empty)
            End Set
        End Property
        Public Property proCajaLongitud() As Integer
            Get
                Return txtCaja.MaxLength
            End Get
            Set(ByVal value As Integer)
                txtCaja.MaxLength = value
            End Set
        End Property
        Public Property proCajaTipoLetra() As Font
            Get
                Return txtCaja.Font
            End Get
            Set(ByVal value As Font)
                txtCaja.Font = value
            End Set
        End Property
        Public Property proContextMenuStrip() As ContextMenuStrip
            Get
                Return txtCaja.ContextMenuStrip
            End Get
            Set(ByVal value As ContextMenuStrip)
                txtCaja.ContextMenuStrip = value
            End Set
        End Property
        Public Property proAutoSize() As Boolean
            Get
                Return AutoSize
            End Get
            Set(ByVal value As Boolean)
                AutoSize = value
            End Set
        End Property
        Public Property SelectionStart() As Integer
            Get
                Return txtCaja.SelectionStart
            End Get
            Set(ByVal value As Integer)
                txtCaja.SelectionStart = value
            End Set
        End Property
    End Class
End Namespace
