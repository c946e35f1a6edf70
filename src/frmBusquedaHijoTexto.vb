' Provides a find and find-and-replace window that works on the rich text box of a frmHijoTexto
' form. subAbreVentanaBusquedaReemplazo stores the target form and the mode, resets the fields and
' shows the window. The Find and Replace buttons then call blnRealizaBusqueda, which searches from
' the position saved in the target form's proDatosBusqueda, selects the match and saves back the
' pattern, the options and the position just past the match. subBuscaSiguiente reuses that saved
' state to repeat the last search without showing the window. Closing only hides the window unless
' the application is exiting, so the same instance is reused.
Imports System.ComponentModel
Imports V15_LibClasesVB

Public Class frmBusquedaHijoTexto

#Region "DECLARACIONES"
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmBusHijTex"
    Private _frmFormularioTexto As frmHijoTexto
    ''' <summary>
    ''' Set to True by the first successful match and reset to False when the window is opened; it
    ''' drives the caption change of cmdBuscar.
    ''' </summary>
    Private _blnPrimeraBusqueda As Boolean
    ''' <summary>
    ''' In BuscaSiguiente mode the search takes its options from the saved state instead of the
    ''' check boxes.
    ''' </summary>
    Private _enuTipoVentana As enuInvocaBusqueda
#End Region

    Public Sub New()
        InitializeComponent()
        subInvocacionDespuesConstructor()
    End Sub

#Region "SUBRUTINAS DE EVENTOS"
    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Dim blnEncontro As Boolean
        blnEncontro = Me.blnRealizaBusqueda(_frmFormularioTexto)
        ' This is checked after the search, so the caption changes to "&Siguiente" on the first
        ' search that finds a match.
        If _blnPrimeraBusqueda = True Then
            cmdBuscar.Text = "&Siguiente"
        End If
        ' Replace is enabled only after a match in replace mode. cboBuscar_TextChanged disables it
        ' again, so an edited pattern must be found before Replace is available.
        If blnEncontro And _enuTipoVentana = enuInvocaBusqueda.Reemplaza Then
            cmdReemplazar.Enabled = True
        End If
    End Sub

    Private Sub cmdReemplazar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReemplazar.Click
        Dim udtParametros As udtParametrosBusqueda
        ' Replace only when the selection is the pattern, then move on to the next match after the
        ' replacement, whatever its length.
        If String.Compare(_frmFormularioTexto.rtfTexto.SelectedText, Me.cboBuscar.Text, Not Me.chkMayusculas.Checked) = 0 Then
            _frmFormularioTexto.rtfTexto.SelectedText = Me.cboReemplazar.Text
            udtParametros = _frmFormularioTexto.proDatosBusqueda
            ' Setting SelectedText leaves the caret after the inserted text. For example,
            ' replacing "ab" at 10 with "xyz" gives SelectionStart 13, so the search starts at 13.
            udtParametros.lngUltimaPosicion = _frmFormularioTexto.rtfTexto.SelectionStart
            _frmFormularioTexto.proDatosBusqueda = udtParametros
        End If
        ' This search also runs when the selection did not match, so Replace then only moves to
        ' the next occurrence.
        Me.blnRealizaBusqueda(_frmFormularioTexto)
        modModuloGeneral.subAnadeValorCombo(Me.cboReemplazar)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Call Me.Hide()
    End Sub

    Private Sub frmBusquedaHijoTexto_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The close is cancelled unless the global exit flag is set.
        e.Cancel = Not gblnSalidaAplicacion
        Me.Hide()
    End Sub

    Private Sub cboBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBuscar.TextChanged
        Me.cmdBuscar.Enabled = True
        Me.cmdReemplazar.Enabled = False
    End Sub
#End Region

#Region "SUBRUTINAS DE DECLARACIONES"
    Private Sub subInvocacionDespuesConstructor()
        ' Searches are case sensitive by default.
        Me.chkMayusculas.CheckState = Windows.Forms.CheckState.Checked 'Coincidir mayúsculas y minúsculas
    End Sub

    ''' <summary>
    ''' Builds the options from the check boxes. Both checked gives WholeWord Or MatchCase, and
    ''' neither checked gives None, which is a case-insensitive search.
    ''' </summary>
    Private Function enuOpcionesBusqueda() As RichTextBoxFinds
        Dim enuOpciones As RichTextBoxFinds
        If Me.chkCompletas.Checked = True Then
            enuOpciones = RichTextBoxFinds.WholeWord
        Else
            enuOpciones = RichTextBoxFinds.None
        End If
        If Me.chkMayusculas.Checked = True Then
            'Sensible a mayúsculas y minúsculas
            enuOpciones = enuOpciones Or RichTextBoxFinds.MatchCase
        Else
            'Sin distinguir mayúsculas y minúsculas
            enuOpciones = enuOpciones Or RichTextBoxFinds.None
        End If
        Return enuOpciones
    End Function
#End Region

#Region "SUBRUTINAS"
    ''' <summary>
    ''' Realiza la búsqueda
    ''' </summary>
    Private Function blnRealizaBusqueda(ByVal frmFormularioTexto As frmHijoTexto) As Boolean
        Dim enuOpciones As RichTextBoxFinds
        Dim udtParametros As udtParametrosBusqueda
        subAnadeValorCombo(cboBuscar)
        udtParametros = frmFormularioTexto.proDatosBusqueda
        ' In BuscaSiguiente mode the check boxes are ignored, so a repeated search keeps the
        ' options of the earlier one.
        If _enuTipoVentana = enuInvocaBusqueda.BuscaSiguiente Then
            enuOpciones = udtParametros.udtOpcionesBusqueda
        Else
            enuOpciones = enuOpcionesBusqueda()
        End If
        ' The loop repeats only when the user accepts wrapping around, which restarts the search
        ' at 0. If the pattern is absent, the question comes back each time OK is chosen.
        Do
            ' Find searches from the saved position (at most the end of a text that has since been
            ' shortened) to the end of the text and returns -1 when there is no further match.
            udtParametros.lngUltimaPosicion = frmFormularioTexto.rtfTexto.Find(Me.cboBuscar.Text, Math.Min(udtParametros.lngUltimaPosicion, frmFormularioTexto.rtfTexto.TextLength), frmFormularioTexto.rtfTexto.TextLength, enuOpciones)
            If udtParametros.lngUltimaPosicion = -1 Then
                'no hay más coincidencias; con esta ventana (TopMost) como dueña, la pregunta sale delante
                If MessageBox.Show(Me, "No hay más coincidencias, ¿desea iniciar la búsqueda?", "Atención", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                    udtParametros.lngUltimaPosicion = 0
                Else
                    frmFormularioTexto.Focus()
                    frmFormularioTexto.rtfTexto.Focus()
                    blnRealizaBusqueda = False
                    Exit Function
                End If
            Else
                frmFormularioTexto.rtfTexto.Select(CInt(udtParametros.lngUltimaPosicion), Me.cboBuscar.Text.Length)
                _blnPrimeraBusqueda = True
                Exit Do
            End If
        Loop
        ' Focus goes back to the text form so the selection is visible.
        frmFormularioTexto.Focus()
        frmFormularioTexto.rtfTexto.Focus()
        udtParametros.strPatronBusqueda = Me.cboBuscar.Text
        udtParametros.udtOpcionesBusqueda = enuOpciones
        ' The saved position is just past the match. For example, "cat" found at 5 saves 8.
        ' Overlapping matches are skipped: "aa" in "aaa" is found at 0, and the next search starts
        ' at 2.
        udtParametros.lngUltimaPosicion = udtParametros.lngUltimaPosicion + Me.cboBuscar.Text.Length()
        frmFormularioTexto.proDatosBusqueda = udtParametros

        Return True

    End Function

    ''' <summary>
    ''' Llamada a la ventana
    ''' </summary>
    Public Sub subAbreVentanaBusquedaReemplazo(ByVal enuTipoVentanaLlamada As enuInvocaBusqueda, ByVal frmFormulario As frmHijoTexto)
        _frmFormularioTexto = frmFormulario
        _enuTipoVentana = enuTipoVentanaLlamada
        'establece los campos por defecto
        cboBuscar.Text = ""
        cboReemplazar.Text = ""
        _blnPrimeraBusqueda = False
        cmdBuscar.Text = "&Buscar"
        Select Case enuTipoVentanaLlamada
            Case enuInvocaBusqueda.Busca
                Me.Text = "Buscar"
                Me.cmdBuscar.Enabled = False
                Me.cmdReemplazar.Enabled = False
                Me.lblEtiqueta2.Enabled = False
                Me.cboReemplazar.Enabled = False
            Case enuInvocaBusqueda.Reemplaza
                Me.Text = "Buscar y Reemplazar"
                Me.cmdBuscar.Enabled = False
                Me.cmdReemplazar.Enabled = False
                Me.lblEtiqueta2.Enabled = True
                Me.cboReemplazar.Enabled = True
        End Select

        Me.Show()

    End Sub


    Public Sub subBuscaSiguiente(ByVal frmFormulario As frmHijoTexto)
        ' An empty pattern means no earlier search, so nothing is done. The saved pattern goes back
        ' into the combo, which reopening the window empties.
        If frmFormulario.proDatosBusqueda.strPatronBusqueda <> "" Then
            ' The mode stays BuscaSiguiente until the window is reopened. Until then, Find clicks
            ' also use the saved options.
            Me._enuTipoVentana = enuInvocaBusqueda.BuscaSiguiente
            Me.cboBuscar.Text = frmFormulario.proDatosBusqueda.strPatronBusqueda
            blnRealizaBusqueda(frmFormulario)
        End If
    End Sub

#End Region

End Class
