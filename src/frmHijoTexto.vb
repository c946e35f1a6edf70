' Implements an MDI child window that edits a plain text file in a RichTextBox: it loads the file
' when constructed, writes it back on Guardar, Guardar como or a confirmed close, and prints it
' through a page-setup dialog and a preview. Cut, paste and delete store the previous text so that
' Deshacer can restore it, and TextChanged marks the document as modified for the closing prompt.
' Search and replace go through a window held in gfrmBusquedaReemplazosTexto, which reads and
' writes this form's search state through proDatosBusqueda. The form's own toolbar is put in the
' MDI parent's tscPrincipal content panel when the form is activated, hidden when it is
' deactivated and disposed when it closes.
#Region "Opciones"
Option Explicit On
Option Strict On
#End Region

Public Class frmHijoTexto

#Region "Declaraciones"
    ''' <summary>
    ''' Guardar como compares it upper-cased and opening uses it as it stands, while writes append
    ''' it lower-cased.
    ''' </summary>
    Public Const CONST_EXTENSION_frmHijoTexto As String = ".TXT"
    Public Const CONST_FILTRO_NUEVO_frmHijoTexto As String = "Archivo de Texto (*.txt)|*.txt"
    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHijTex"
    ''' <summary>
    ''' Search state for the search window; it is created empty during construction and exchanged
    ''' through proDatosBusqueda.
    ''' </summary>
    Private _udtPropiedadBusqueda As V15_LibClasesVB.udtParametrosBusqueda
    ''' <summary>
    ''' Copy of the text taken when printing starts, so PrintPage paginates a fixed string.
    ''' </summary>
    Private _strTextoImpreso As String
    ''' <summary>
    ''' Set by every TextChanged and cleared by subGuardaCambios; the closing prompt is shown only
    ''' while it is True.
    ''' </summary>
    Dim _blnCambiaTexto As Boolean
    ''' <summary>
    ''' True from the start of Closing until the user cancels, so the Enter/Activated handler does
    ''' not put the toolbar back in the parent while the window is closing.
    ''' </summary>
    Private _blnCierraVentana As Boolean = False
    ' Texto anterior a la última edición (la de Deshacer): se toma al abrir, al guardar y antes de
    ' cortar, pegar o eliminar.
    Private _strTextoDeshacer As String = ""

#End Region

#Region "Métodos Crear / Dispose"

    ''' <summary>
    ''' An exception during setup or file loading is added to udtError instead of being thrown, so
    ''' the caller must inspect it after construction.
    ''' </summary>
    Public Sub New(ByVal strNombreFichero As String, ByVal strUbicacion As String, ByVal blnAbrir As Boolean, _
        ByRef udtError As V15_LibClasesVB.clsError)

        'Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Must run after InitializeComponent, because it sets images and handlers on the
        ' designer's controls.
        subInvocacionDespuesConstructor(strNombreFichero, strUbicacion, blnAbrir, udtError)

    End Sub

#End Region

#Region "Controles Menú"

    Private Sub mnuCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCerrar.Click
        Me.Close()
    End Sub

    Private Sub mnuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGuardar.Click
        subGuardaCambios()
    End Sub

    Private Sub mnuGuardarComo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGuardarComo.Click
        dlgGrabaFormulario.Title = "Guarda Como..."
        dlgGrabaFormulario.Filter = CONST_FILTRO_NUEVO_frmHijoTexto
        dlgGrabaFormulario.InitialDirectory = proUbicacionFichero
        dlgGrabaFormulario.FileName = proNombreFichero
        ' Cancelling, or choosing a name that does not end in .txt in any letter case, leaves the
        ' file and the stored name unchanged.
        If dlgGrabaFormulario.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'comprobar que la extensión del arhivo guardado es .txt
            If dlgGrabaFormulario.FileName.ToUpper.EndsWith(CONST_EXTENSION_frmHijoTexto) Then
                ' Splits the chosen path at its last separator: C:\docs\notas.TXT gives the folder
                ' C:\docs and the name notas.TXT, and the next two lines drop the four extension
                ' characters to leave notas.
                proUbicacionFichero = dlgGrabaFormulario.FileName.Substring(0, dlgGrabaFormulario.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
                proNombreFichero = dlgGrabaFormulario.FileName.Substring(dlgGrabaFormulario.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                proNombreFichero = proNombreFichero.Substring(0, proNombreFichero.Length - 4)
                Me.Text = proNombreFichero
                ' The path is rebuilt with a backslash and the lower-case extension, so the
                ' example is written as C:\docs\notas.txt; the modified flag and the undo snapshot
                ' are left as they were.
                IO.File.WriteAllText(proUbicacionFichero + "\" + proNombreFichero + CONST_EXTENSION_frmHijoTexto.ToLower, rtfTexto.Text, System.Text.Encoding.Default)
            End If
        End If
    End Sub

    Private Sub mnuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImprimir.Click
        subImprimir()
    End Sub

#End Region

#Region "Controles Edición"

    ''' <summary>
    ''' A single level of undo: the stored text is put back and not replaced, so repeating Deshacer
    ''' gives the same text, and typing done since the last snapshot is discarded with it.
    ''' </summary>
    Private Sub mnuDeshacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeshacer.Click
        ' RichTextBox.Undo de Mono borra otro tramo del texto.
        rtfTexto.Text = _strTextoDeshacer
    End Sub

    Private Sub mnuCortar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCortar.Click
        _strTextoDeshacer = rtfTexto.Text
        rtfTexto.Cut()
    End Sub

    Private Sub mnuCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopiar.Click
        rtfTexto.Copy()
    End Sub

    Private Sub mnuPegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPegar.Click
        ' The snapshot is taken before the attempt, so a failed paste still replaces the earlier
        ' undo point with the unchanged text.
        _strTextoDeshacer = rtfTexto.Text
        Try
            rtfTexto.Paste()
        Catch ex As Exception
            Dim frm As New V15_LibClasesVB.frmError
            frm.enuMuestraError("No es posible pegar el contenido del portapapeles", ex)
        End Try
    End Sub

    Private Sub mnuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEliminar.Click
        _strTextoDeshacer = rtfTexto.Text
        ' Replacing the selection with an empty string deletes it; with nothing selected the text
        ' stays the same.
        rtfTexto.SelectedText = ""
    End Sub

    Private Sub mnuSeleccionaTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSeleccionaTodo.Click
        rtfTexto.SelectAll()
    End Sub

    Private Sub mnuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuscar.Click
        ' The search window is created on first use and kept in gfrmBusquedaReemplazosTexto;
        ' passing Me tells it which form to work on.
        If gfrmBusquedaReemplazosTexto Is Nothing Then gfrmBusquedaReemplazosTexto = New frmBusquedaHijoTexto
        gfrmBusquedaReemplazosTexto.subAbreVentanaBusquedaReemplazo(V15_LibClasesVB.enuInvocaBusqueda.Busca, Me)
    End Sub

    Private Sub mnuSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSiguiente.Click
        ' Buscar siguiente does nothing until Buscar or Reemplazar has created the search window.
        If gfrmBusquedaReemplazosTexto Is Nothing Then Exit Sub
        gfrmBusquedaReemplazosTexto.subBuscaSiguiente(Me)
    End Sub

    Private Sub mnuReemplazar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReemplazar.Click
        If gfrmBusquedaReemplazosTexto Is Nothing Then gfrmBusquedaReemplazosTexto = New frmBusquedaHijoTexto
        gfrmBusquedaReemplazosTexto.subAbreVentanaBusquedaReemplazo(V15_LibClasesVB.enuInvocaBusqueda.Reemplaza, Me)
    End Sub

#End Region

#Region "Propiedades versión 1.0"

    ''' <summary>
    ''' Runs from the constructor: sets the stored name and folder, the caption, the menu and
    ''' toolbar icons, hooks the preview's print button and, when blnAbrir is True, loads
    ''' folder\name.TXT with the system default encoding.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByVal strNombreFichero As String, ByVal strUbicacionFichero As String,
                                                ByVal blnAbrir As Boolean, ByRef clsError As V15_LibClasesVB.clsError)

        Try
            proNombreFichero = strNombreFichero
            proUbicacionFichero = strUbicacionFichero
            Me.Text = proNombreFichero
            'Colocar imágenes a los menús de este formulario
            mnuCerrar.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gCerrar)
            mnuGuardar.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gGuarda)
            mnuGuardarComo.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gGuardaComo)
            mnuImprimir.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gImprimir)
            mnuDeshacer.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.imgDeshacer)
            mnuCortar.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gCortar)
            mnuCopiar.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gCopiar)
            mnuPegar.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gPegar)
            mnuBuscar.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gBuscar_archivo)

            ' ----------------------- BARRA DE HERRAMIENTAS ------------------------------------------------
            tsBarraHerramientas.ImageList = gclsImagenes.proListaImagenes16
            ' The toolbar's print button takes its image from the 16-pixel list assigned just
            ' above, using the enum value as its index.
            cmdtsbImprimir.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gImprimir
            ' ----------------------- FIN BARRA DE HERRAMIENTAS ----------------------------------------------

            _udtPropiedadBusqueda = New V15_LibClasesVB.udtParametrosBusqueda
            ' Every ToolBar inside the preview dialog gets subVistaPreliminarImprime as a click
            ' handler; this happens once per form, so printing again does not add the handler a
            ' second time.
            For Each ctlVista As Control In dlgVistaPreliminar.Controls
                If TypeOf ctlVista Is ToolBar Then AddHandler CType(ctlVista, ToolBar).ButtonClick, AddressOf subVistaPreliminarImprime
            Next
            ' If the read throws, the Catch below records it and the undo snapshot on the next
            ' line is not taken, so the snapshot stays empty.
            If blnAbrir Then rtfTexto.Text = IO.File.ReadAllText(proUbicacionFichero + "\" + proNombreFichero + CONST_EXTENSION_frmHijoTexto, System.Text.Encoding.Default)
            _strTextoDeshacer = rtfTexto.Text
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Used by Guardar and by a Yes answer when closing: it creates the folder if missing, writes
    ''' with the default encoding, and resets the modified flag and the undo point to the saved
    ''' text. Write errors are not caught here.
    ''' </summary>
    Private Sub subGuardaCambios()
        If Not IO.Directory.Exists(proUbicacionFichero) Then IO.Directory.CreateDirectory(proUbicacionFichero)
        IO.File.WriteAllText(proUbicacionFichero + "\" + proNombreFichero + CONST_EXTENSION_frmHijoTexto.ToLower, rtfTexto.Text, System.Text.Encoding.Default)
        _blnCambiaTexto = False
        _strTextoDeshacer = rtfTexto.Text
    End Sub

#Region "Impresión"

    ''' <summary>
    ''' Freezes the text to print, lets the user choose page settings starting from the document's
    ''' defaults, and on OK shows the preview, which drives prnImprimirDocumento_PrintPage; actual
    ''' printing starts from the preview's first toolbar button.
    ''' </summary>
    Private Sub subImprimir()
        _strTextoImpreso = rtfTexto.Text
        Try
            dlgOpcionesImpresora.PageSettings = prnImprimirDocumento.DefaultPageSettings
            If dlgOpcionesImpresora.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                prnImprimirDocumento.DefaultPageSettings = dlgOpcionesImpresora.PageSettings
                dlgVistaPreliminar.Document = prnImprimirDocumento
                dlgVistaPreliminar.ShowDialog()
            End If
        Catch ex As Exception
            Dim frm As New V15_LibClasesVB.frmError
            frm.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subImprimir:", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The print button of Mono's preview dialog (the first of its ToolBar) prints nothing by itself.
    ''' </summary>
    Private Sub subVistaPreliminarImprime(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        If CType(sender, ToolBar).Buttons.IndexOf(e.Button) = 0 Then
            ' StandardPrintController prints without the status dialog that the default controller
            ' shows, and Print then raises PrintPage once per page.
            prnImprimirDocumento.PrintController = New System.Drawing.Printing.StandardPrintController
            prnImprimirDocumento.Print()
        End If
    End Sub

#End Region

#End Region

#Region "Propiedades versión 2.0"

    ''' <summary>
    ''' The last position, the search pattern and the search options are copied in and out.
    ''' </summary>
    Public Property proDatosBusqueda() As V15_LibClasesVB.udtParametrosBusqueda
        Get
            ' The Get fills the property's implicit return variable one field at a time.
            proDatosBusqueda.lngUltimaPosicion = _udtPropiedadBusqueda.lngUltimaPosicion
            proDatosBusqueda.strPatronBusqueda = _udtPropiedadBusqueda.strPatronBusqueda
            proDatosBusqueda.udtOpcionesBusqueda = _udtPropiedadBusqueda.udtOpcionesBusqueda
        End Get
        Set(ByVal value As V15_LibClasesVB.udtParametrosBusqueda)
            _udtPropiedadBusqueda.lngUltimaPosicion = value.lngUltimaPosicion
            _udtPropiedadBusqueda.strPatronBusqueda = value.strPatronBusqueda
            _udtPropiedadBusqueda.udtOpcionesBusqueda = value.udtOpcionesBusqueda
        End Set
    End Property


#End Region

#Region "BarraHerramientas"
    Private Enum enuBotones
        cmdImpr
    End Enum

    ''' <summary>
    ''' The clicked item's position in the toolbar selects the action: position 0 matches
    ''' enuBotones.cmdImpr and prints, and any other position does nothing.
    ''' </summary>
    Private Sub tlbBarraHerramientas_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked
        Dim intButton As Integer
        intButton = tsBarraHerramientas.Items.IndexOf(e.ClickedItem)
        Select Case intButton
            Case enuBotones.cmdImpr
                subImprimir()
        End Select

    End Sub
#End Region

#Region "Closing"

    Private Sub frmHijoTexto_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim frmMsg As V15_LibClasesVB.frmMensaje
        ' gblnSalidaAplicacion chooses between the two question styles; only a Cancel result
        ' further down stops the close.
        If gblnSalidaAplicacion Then
            frmMsg = New V15_LibClasesVB.frmMensaje("Atención", "¿Desea guardar los Cambios?", V15_LibClasesVB.frmMensaje.enuTiposMensajes.gPregunta)
        Else
            frmMsg = New V15_LibClasesVB.frmMensaje("Atención", "¿Desea guardar los Cambios?", V15_LibClasesVB.frmMensaje.enuTiposMensajes.gPreguntaSinCancelar)
        End If

        _blnCierraVentana = True
        ' With no changes, the window closes without asking.
        If _blnCambiaTexto Then
            Select Case frmMsg.ShowDialog
                Case Windows.Forms.DialogResult.Yes
                    subGuardaCambios()
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    _blnCierraVentana = False
            End Select
        End If
        If _blnCierraVentana Then
            ' The toolbar is disposed only if it is still in the parent's content panel, where it
            ' is found by its index.
            If Not CType(MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas) = -1 Then _
                CType(MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item _
                (CType(MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Dispose()
        End If
    End Sub

#End Region

#Region "Printing"

    ''' <summary>
    ''' Called once per page: it measures how much of the remaining text fits in the printable
    ''' rectangle, draws it, and advances a Static counter that keeps its value between pages.
    ''' </summary>
    Private Sub prnImprimirDocumento_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prnImprimirDocumento.PrintPage
        Dim intCaracteresQueRepresenta As Integer
        Static intCaracteresImpresos As Integer
        Dim intLineasPorPagina As Integer
        Dim intAltoLinea As Integer
        Dim intAltoPagina As Integer
        Dim intX As Integer
        Dim intY As Integer
        Dim rectanguloTexto As System.Drawing.RectangleF
        Dim intAnchoLinea As Integer
        Dim fmtFormatoCadenas As System.Drawing.StringFormat

        ' Creo una fuente con la que se va a imprimir.
        Dim fntFuenteLetra As System.Drawing.Font = New System.Drawing.Font("Tahoma", 10)

        ' Calculo el numero de líneas por pagina
        intLineasPorPagina = CType(intAltoPagina / fntFuenteLetra.Height, Integer)

        'Obtengo los parámetros adecuados de para imprimir
        fmtFormatoCadenas = New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.LineLimit)

        Dim intAuxiliar As Integer

        With Me.prnImprimirDocumento.DefaultPageSettings
            ' The printable area is the paper size minus the margins, in hundredths of an inch;
            ' for example, 850 by 1100 with margins of 100 gives a line width of 650 and a page
            ' height of 900.
            intAltoPagina = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            intAnchoLinea = .PaperSize.Width - .Margins.Left - .Margins.Right

            intX = Me.prnImprimirDocumento.DefaultPageSettings.Margins.Left
            intY = Me.prnImprimirDocumento.DefaultPageSettings.Margins.Top
        End With

        ' Paper size is given in portrait order, so in landscape the two sizes are swapped and the
        ' example becomes 900 wide and 650 high.
        If Me.prnImprimirDocumento.DefaultPageSettings.Landscape = True Then
            intAuxiliar = intAltoPagina
            intAltoPagina = intAnchoLinea
            intAnchoLinea = intAuxiliar
        End If

        '  rectanguloTexto
        rectanguloTexto = New System.Drawing.RectangleF(intX, intY, intAnchoLinea, intAltoPagina)

        ' Mid from intCaracteresImpresos + 1 gives the text not yet printed; MeasureString with
        ' LineLimit reports in intCaracteresQueRepresenta how many characters fill whole lines in
        ' the area, and DrawString below renders the same substring inside it.
        e.Graphics.MeasureString(Microsoft.VisualBasic.Mid(_strTextoImpreso, intCaracteresImpresos + 1), fntFuenteLetra, New System.Drawing.SizeF(intAnchoLinea, intAltoPagina), fmtFormatoCadenas, intCaracteresQueRepresenta, intAltoLinea)
        e.Graphics.DrawString(Microsoft.VisualBasic.Mid(_strTextoImpreso, intCaracteresImpresos + 1), fntFuenteLetra, System.Drawing.Brushes.Black, rectanguloTexto, fmtFormatoCadenas)
        ' For 5000 characters at 2100 per page, the count is 2100 after page 1 and 4200 after page
        ' 2, both below 5000 so more pages follow; page 3 fits the last 800, reaches 5000 and ends
        ' the job.
        intCaracteresImpresos += intCaracteresQueRepresenta 'Incremento el número de caracteres impresos
        If intCaracteresImpresos < _strTextoImpreso.Length Then
            ' Si no se han impreso todas las líneas debe haber más páginas y se imprimen...
            e.HasMorePages = True
        Else
            ' Si se han impreso todas las líneas, no hay más páginas que imprimir...
            e.HasMorePages = False
            ' Reset so that the next preview or print starts again from the first character.
            intCaracteresImpresos = 0
        End If
        fntFuenteLetra.Dispose()
        fmtFormatoCadenas.Dispose()
    End Sub

#End Region

#Region "frmHijoTexto_Enter"
    Private Sub rtfTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfTexto.TextChanged
        ' Any change marks the document as modified, including text set by code such as loading
        ' the file or Deshacer.
        _blnCambiaTexto = True

    End Sub

    ''' <summary>
    ''' On Enter and Activated it adds the form's toolbar to the parent's content panel if it is not
    ''' there yet, placing it beside the panel's first control, and makes it visible; nothing
    ''' happens once closing has started. The casts require the parent to be a frmMDIPrincipal.
    ''' </summary>
    Private Sub frmHijoTexto_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter, Me.Activated

        If Not _blnCierraVentana Then


            If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas) = -1 Then
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Add(tsBarraHerramientas)
                ' X is the width of the panel's control at index 0, so the toolbar sits just to
                ' the right of that control on the same row.
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item _
                (CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)). _
                Location = New System.Drawing.Point(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item(0).Width, 0)
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item _
                (CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)). _
                    Visible = True
            Else
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item _
                (CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)). _
                    Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' On Leave and Deactivate the toolbar stays in the parent panel but is hidden, so the next
    ''' activation only has to show it again.
    ''' </summary>
    Private Sub frmHijoTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave, Me.Deactivate
        If Not CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas) = -1 Then _
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item _
            (CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)). _
                Visible = False
    End Sub
#End Region

End Class
