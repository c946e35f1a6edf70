' An MDI child form that shows a page of static graphs, managed by
' V15_LibClasesVB.clsGraficoPagina and drawn inside a panel that fills the form. The constructor
' runs InitializeComponent and then subInvocacionDespuesConstructor, which creates the panel,
' records the file name and location, sets the menu and toolbar icons, builds the page and adds
' graph 0. Each menu or toolbar action creates a new clsError, hands the work to the page or to
' its graph 0, and shows frmError if that object recorded errors. The form's toolbar is moved into
' the main window's content panel on activation and hidden on deactivation. On close, the graphs
' are freed and the toolbar is disposed; the _blnCierraVentana flag keeps Closing and Closed from
' doing that cleanup twice. Data is loaded only when a caller invokes subLeeDatosGrafico after
' construction.
Option Strict Off
Option Explicit On

Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsGraficoPagina

''' <summary>
''' Derives from frmHijo; proNombreFichero and proUbicacionFichero are used through Me without being
''' declared here, so they come from that base.
''' </summary>
Public Class frmHijoGraficosEstaticos
    Inherits frmHijo

    'Declaracion del descriptor de la ventana
    '   Es una cadena que identifica las instancias de esta venta cuando, se ha hecro
    '   la llamada de persistencia desde el menu de acceso a ventanas.
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHijGraEst"

    ''' <summary>
    ''' The extension in upper case matches the lower-case pattern *.grp in CONST_FILTRO_NUEVO,
    ''' because Windows file names are case-insensitive.
    ''' </summary>
    Public Const CONST_EXTENSION As String = ".GRP" 'extensión del archivo de gráficos de datos
    ''' <summary>
    ''' Uses the FileDialog.Filter format, where the text shown to the user and the wildcard pattern
    ''' are separated by a single vertical bar.
    ''' </summary>
    Public Const CONST_FILTRO_NUEVO As String = "Archivo Gráficos Estáticos (*.grp)|*.grp"

    ''' <summary>
    ''' The form's own layout enum, stored in _udtColocacionPantalla; the layout menu handlers use
    ''' the enum of the same name that clsGraficoPagina declares, not this one.
    ''' </summary>
    Enum enuDistribucionGraficos
        gLongitud
        gAnchura
        gMixta
    End Enum

    Enum enuTiposGraficoEstaticos
        gBarras
        gBarrasPareadas
        gDispersión
        gErrorSimple
    End Enum

    ''' <summary>
    ''' These are consecutive positions from 1 to 13; CONST_POS_INICIO_VOLCADO_DATOS is the first
    ''' position after the twelve named ones, so a new named position would push it up by one.
    ''' </summary>
    Protected Const CONST_POS_TITULO As Integer = 1
    Protected Const CONST_POS_TIPOGRAFICO As Integer = 2
    Protected Const CONST_POS_NUMEROFILAS As Integer = 3
    Protected Const CONST_POS_NUMEROEJES As Integer = 4
    Protected Const CONST_POS_TITULOEJE As Integer = 5
    Protected Const CONST_POS_TIPOEJE As Integer = 6
    Protected Const CONST_POS_TRAZOEJEYESTILO As Integer = 7
    Protected Const CONST_POS_TRAZOEJEYColor As Integer = 8
    Protected Const CONST_POS_TRAZOEJEYMarcador As Integer = 9
    Protected Const CONST_POS_TRAZOEJEYTamanoMarcador As Integer = 10
    Protected Const CONST_POS_TRAZOEJEYEstiloMarcador As Integer = 11
    Protected Const CONST_POS_COLUMNADATOSCARGA As Integer = 12
    Protected Const CONST_POS_INICIO_VOLCADO_DATOS As Integer = 13

    '  Declaracion del control de errores
    Protected Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-No posible abrir el fichero"
    ''' <summary>
    ''' Each message starts with the form descriptor, so a shown message identifies which window
    ''' type produced it.
    ''' </summary>
    Protected Const CONST_ERR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-No es posible imprimir"
    Protected Const CONST_ERR_3 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al actualizar el gráfico"

    '********************* Variables *********************
    Private _clsPaginaGraficosBase As V15_LibClasesVB.clsGraficoPagina
    ''' <summary>
    ''' Set from the constructor argument, which defaults to 1; the page's actual graph count is
    ''' read from proGraficosNumero instead.
    ''' </summary>
    Private _intNumeroGraficos As Integer
    ''' <summary>
    ''' Holds the constructor's layout choice; the page itself is built with the library's gMixta
    ''' layout whatever this value is.
    ''' </summary>
    Private _udtColocacionPantalla As enuDistribucionGraficos
    ''' <summary>
    ''' Becomes True once the close cleanup has run. Closed checks it to skip a second cleanup, and
    ''' Enter checks it so the toolbar is not put back into the main window during close.
    ''' </summary>
    Private _blnCierraVentana As Boolean

    ''' <summary>
    ''' Created at runtime and passed to clsGraficoPagina as the surface the graphs are drawn on.
    ''' </summary>
    Private WithEvents _pnlGrafico As Panel

    ' Constructor de la clase
    ' Parámetros: Nombre y ubicación del fichero, número de gráficos y su distribución
    ' Fecha de creación: Año 2005
    Public Sub New(ByVal strNombreFichero As String, ByVal strUbicacionFichero As String, ByRef udtError As clsError, Optional ByVal intNumeroGraficos As Integer = 1, Optional ByVal udtPosicion As enuDistribucionGraficos = enuDistribucionGraficos.gAnchura)
        ' Llamada necesaria para el Diseñador.
        _blnCierraVentana = False

        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent(). 
        Call subInvocacionDespuesConstructor(strNombreFichero, strUbicacionFichero, udtError, intNumeroGraficos, udtPosicion)
    End Sub 'New

    ' Localizaciones de los procedimientos del formulario
    '   Previos a la inicialización
    '   Procedimientos de la inicialización
    '   Procedimientos asociados a eventos de la inicialización, 
    '       el teclado, 
    '       el ratón, 
    '       los controles,
    '       la generación de informes
    '   Procedimientos de control de ventana
    '   Procedimientos auxiliares

    ' ******  Procedimientos asociados a eventos del teclado *********
    Private Sub tlbBarraHerramientas_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked
        'Fecha: Año 2005
        Select Case tsBarraHerramientas.Items.IndexOf(e.ClickedItem)
            ' Cases follow the item order in tsBarraHerramientas. Index 2 has no case, so clicking
            ' it does nothing, and inserting a toolbar item shifts every later index.
            Case 0
                Call subImprimir()
            Case 1
                Call subVistaPreliminar()
            Case 3
                Call subPropiedades()
            Case 4
                Call subCursores()
            Case 5
                Call subZoom()
        End Select
    End Sub

    ' ******  Procedimientos de la inicialización *********

    ' ******  Procedimientos asociados a eventos de la inicialización, el teclado, el ratón, los controles *********
    Private Sub mnuCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCerrar.Click
        ' Close raises Closing and then Closed, where the graph memory is freed and the toolbar is
        ' disposed.
        Me.Close()
    End Sub 'mnuCerrar_Click

    Private Sub mnuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGuardar.Click
        ' Saves to the page's current file; Guardar como lets the page pick a new one.
        Call subGuardaCambios()
    End Sub 'mnuGuardar_Click

    Private Sub mnuGuardarComo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGuardarComo.Click
        ' A new error object is made on each call, so errors from an earlier action are never
        ' reported again here.
        Dim clsError As New clsError


        Call _clsPaginaGraficosBase.subGuardaComo(clsError)

        ' The text passed with the error names the form and the handler, so a shown error tells
        ' where it came from.
        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuGuardarComo_Click", clsError)
        End If
    End Sub 'mnuGuardarComo_Click

    Private Sub mnuGuardarImagenComo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGuardarImagenComo.Click
        Dim clsError As New clsError

        ' Saving the image is done at page level, so it covers the whole page rather than only
        ' graph 0.
        Call _clsPaginaGraficosBase.subImagenGrabaComo(clsError)

        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuGuardarImagenComo_Click", clsError)
        End If
    End Sub

    Private Sub mnuPresentacionPreliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPresentacionPreliminar.Click
        Dim clsError As New clsError


        ' Preview, print properties and printing act on graph 0 only, even when the page holds
        ' more graphs.
        Call _clsPaginaGraficosBase.proGrafico(0).subImprimeVistaPreliminar(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuPresentacionPreliminar_Click", clsError)
        End If
    End Sub 'mnuPresentacionPreliminar_Click

    Private Sub mnuPropiedadesImpresion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPropiedadesImpresion.Click
        Dim clsError As New clsError


        Call _clsPaginaGraficosBase.proGrafico(0).subImprimePropiedades(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuPropiedadesImpresion_Click", clsError)
        End If
    End Sub 'mnuPropiedadesImpresion_Click

    Private Sub mnuImprimir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImprimir1.Click
        Dim clsError As New clsError


        ' Uses subImprimeComo, unlike subImprimir, which the toolbar print button also uses and
        ' which calls subImprime.
        Call _clsPaginaGraficosBase.proGrafico(0).subImprimeComo(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuImprimir1_Click", clsError)
        End If
    End Sub 'mnuImprimir1_Click

    Private Sub mnuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImprimir.Click
        Call subImprimir()
    End Sub 'mnuImprimir_Click

    Private Sub mnuCopiarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopiarImagen.Click
        Dim clsError As New clsError


        ' Clipboard copy is done at page level, like mnuGuardarImagenComo.
        Call _clsPaginaGraficosBase.subImagenCopiaPortaPapeles(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuCopiarImagen_Click", clsError)
        End If
    End Sub 'mnuCopiarImagen_Click

    Private Sub mnuPropiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPropiedades.Click
        Dim clsError As New clsError


        ' With exactly one graph, that graph's own properties are shown. With any other count, for
        ' example 2, the page-level properties are shown instead.
        If _clsPaginaGraficosBase.proGraficosNumero = 1 Then
            Call _clsPaginaGraficosBase.proGrafico(0).subPropiedades(clsError)
        Else
            Call _clsPaginaGraficosBase.subPropiedades(clsError)
        End If

        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuPropiedades_Click", clsError)
        End If
    End Sub 'mnuPropiedades_Click

    Private Sub mnuListadoDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListadoDatos.Click
        Dim clsError As New clsError

        ' The same one-graph test as mnuPropiedades_Click. The page-level listing is called
        ' without clsError, so this handler's error check can only report failures from the
        ' single-graph branch.
        If _clsPaginaGraficosBase.proGraficosNumero = 1 Then
            Call _clsPaginaGraficosBase.proGrafico(0).subListadoValoresGrafico(clsError)
        Else
            Call _clsPaginaGraficosBase.subListadoValoresGrafico()
        End If

        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuListadoDatos_Click", clsError)
        End If
    End Sub 'mnuListadoDatos_Click

    Private Sub mnuContenidoHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContenidoHorizontal.Click
        Dim clsError As New clsError


        ' Setting the layout property is followed by subPintadoActualiza to redraw the page; the
        ' same pair is used in all three layout handlers.
        _clsPaginaGraficosBase.proGraficosDistribucion = clsGraficoPagina.enuDistribucionGraficos.gLongitud
        Call _clsPaginaGraficosBase.subPintadoActualiza(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuContenidoHorizontal_Click", clsError)
        End If
    End Sub

    Private Sub mnuContenidoMixto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContenidoMixto.Click
        Dim clsError As New clsError


        ' The mixed layout is also the one the page is created with in
        ' subInvocacionDespuesConstructor.
        _clsPaginaGraficosBase.proGraficosDistribucion = clsGraficoPagina.enuDistribucionGraficos.gMixta
        Call _clsPaginaGraficosBase.subPintadoActualiza(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuContenidoMixto_Click", clsError)
        End If
    End Sub

    Private Sub mnuContenidoVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContenidoVertical.Click
        Dim clsError As New clsError


        ' The vertical menu entry maps to gAnchura, and the horizontal one maps to gLongitud.
        _clsPaginaGraficosBase.proGraficosDistribucion = clsGraficoPagina.enuDistribucionGraficos.gAnchura
        Call _clsPaginaGraficosBase.subPintadoActualiza(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuContenidoVertical_Click", clsError)
        End If
    End Sub
    ' ******  Procedimientos de control de ventana *********

    ' ******  Procedimientos auxiliares *********
    Private Sub subInvocacionDespuesConstructor(ByVal strNombreFichero As String, ByVal strUbicacionFichero As String, ByRef clsError As clsError, ByVal intNumeroGraficos As Integer, ByVal enuPosicion As enuDistribucionGraficos)
        ' Parámetros: Nombre y ubicación del fichero, número de gráficos y su distribución
        ' Fecha de creación: Año 2005

        ' Asignamos las variables globales
        Me._pnlGrafico = New Panel

        ' The panel is added to the form and docked with Fill, so it follows every resize;
        ' SizeChanged then only has to redraw the graphs.
        Me.Controls.Add(Me._pnlGrafico)
        Me._pnlGrafico.Location = New Point(0, 0)
        Me._pnlGrafico.Dock = DockStyle.Fill

        ' The name and location must be set before the page is built, because the clsGraficoPagina
        ' constructor receives them, and before Me.Text copies the name.
        Me.proNombreFichero = strNombreFichero
        Me.proUbicacionFichero = strUbicacionFichero

        ' Stored for reference only; nothing below passes these values to the page.
        Me._intNumeroGraficos = intNumeroGraficos
        Me._udtColocacionPantalla = enuPosicion

        ' Asignamos el titulo a la ventana
        Me.Text = Me.proNombreFichero

        ' Ponemos las imagenes / iconos en los menus
        Me.mnuCerrar.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gCerrar)
        ' All menu icons come from the shared gclsImagenes instance, so the form loads no images
        ' of its own.
        Me.mnuGuardar.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gGuarda)
        Me.mnuGuardarComo.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gGuardaComo)
        Me.mnuPresentacionPreliminar.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gVistaPreliminar_archivo)
        Me.mnuPropiedadesImpresion.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.filImpresoraPropiedades)
        Me.mnuImprimir.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gImprimir)
        Me.mnuCopiarImagen.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gCopiar)
        Me.mnuPropiedades.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.edtPropiedades)


        ' Ponemos las imagenes / iconos en la barra de herramientas
        Me.tsBarraHerramientas.ImageList = modDeclaracionesPlataforma.gclsImagenes.proListaImagenes16
        ' ImageIndex is given the enum value itself, so each enuIconos16 value must equal the
        ' position of its icon in proListaImagenes16.
        Me.cmdtsbImprimir.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gImprimir
        Me.cmdtsbVistaPreliminar.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gVistaPreliminar_archivo
        Me.cmdtsbPropiedades.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.edtPropiedades
        Me.cmdtsbCursores.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.graCursorActivar
        Me.cmdtsbZoom.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.graZoom


        ' The page is given the panel created above and the mixed layout; clsError is filled if
        ' construction fails, and later steps still run.
        Me._clsPaginaGraficosBase = New V15_LibClasesVB.clsGraficoPagina(clsError, modDeclaracionesPlataforma.gclsImagenes, Me.proNombreFichero, Me.proUbicacionFichero, Me._pnlGrafico, V15_LibClasesVB.clsGraficoPagina.enuDistribucionGraficos.gMixta)

        ' Adds graph 0, which every handler reaches through proGrafico(0), so this must run before
        ' any menu or toolbar action.
        Me.proPaginaGraficos.subGraficoAnade(clsError, clsGrafico.enuTipo.gEstático, 0.0F, 0.0F, 1.0F, 0.92F)
        ' Axis 0 of the X axis group of graph 0 is set to autoscale.
        Me.proPaginaGraficos.proGrafico(0).proEjeEscalaTipo(V15_LibClasesVB.clsGrafico.enuGrupoEjes.gX, 0) = V15_LibClasesVB.clsGraficoEje.enuEscalaTipo.gAutomatica
        ' Set on graph 0 right after it is added, before any data is read through
        ' subLeeDatosGrafico.
        Me.proPaginaGraficos.proGrafico(0).proTrazoGuardaValores = True
    End Sub 'subInvocacionDespuesConstructor

    ''' <summary>
    ''' Shared by mnuGuardar_Click; the page saves to the file it already knows.
    ''' </summary>
    Private Sub subGuardaCambios()
        Dim clsError As New clsError


        Call _clsPaginaGraficosBase.subGuarda(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subGuardaCambios", clsError)
        End If
    End Sub 'subGuardaCambios

    ''' <summary>
    ''' Shared by the Imprimir menu item and toolbar button 0.
    ''' </summary>
    Private Sub subImprimir()
        Dim clsError As New clsError

        Call _clsPaginaGraficosBase.proGrafico(0).subImprime(clsError)

        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subImprimir", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Toolbar button 1; it does the same thing as mnuPresentacionPreliminar_Click.
    ''' </summary>
    Private Sub subVistaPreliminar()
        Dim clsError As New clsError

        Call _clsPaginaGraficosBase.proGrafico(0).subImprimeVistaPreliminar(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subVistaPreliminar", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Unlike mnuPropiedades_Click, the toolbar button always opens graph 0's properties, whatever
    ''' the graph count.
    ''' </summary>
    Private Sub subPropiedades()
        Dim clsError As New clsError

        Call _clsPaginaGraficosBase.proGrafico(0).subPropiedades(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subPropiedades", clsError)
        End If
    End Sub

    Private Sub subCursores()
        ' The cursor flag and the cursor-interruption flag are each inverted. If one was True and
        ' the other False beforehand, they stay different after the toggle.
        _clsPaginaGraficosBase.proGrafico(0).proCursorActivo = Not _clsPaginaGraficosBase.proGrafico(0).proCursorActivo

        _clsPaginaGraficosBase.proGrafico(0).proCursorInterrupcionesActivo = Not _clsPaginaGraficosBase.proGrafico(0).proCursorInterrupcionesActivo

        ' Both buttons are re-read from the graph rather than flipped locally, so their checked
        ' state always shows the graph's current values.
        Me.cmdtsbCursores.Checked = _clsPaginaGraficosBase.proGrafico(0).proCursorActivo
        Me.cmdtsbZoom.Checked = _clsPaginaGraficosBase.proGrafico(0).proZoomActivo
    End Sub

    Private Sub subZoom()
        ' Only the zoom flag is flipped; the cursor button is refreshed as well, so both buttons
        ' stay in step with the graph.
        _clsPaginaGraficosBase.proGrafico(0).proZoomActivo = Not _clsPaginaGraficosBase.proGrafico(0).proZoomActivo


        Me.cmdtsbCursores.Checked = _clsPaginaGraficosBase.proGrafico(0).proCursorActivo
        Me.cmdtsbZoom.Checked = _clsPaginaGraficosBase.proGrafico(0).proZoomActivo
    End Sub


    ''' <summary>
    ''' SizeChanged can be raised while InitializeComponent sets the form's size, before
    ''' subInvocacionDespuesConstructor has created the page, so the field may still be Nothing.
    ''' </summary>
    Private Sub frmHijoGraficosDatos_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Dim clsError As New clsError


        If IsNothing(_clsPaginaGraficosBase) Then
            Return
        End If

        ' Redraws the page so the graphs fit the new size of the filled panel.
        Call _clsPaginaGraficosBase.subPintadoActualiza(clsError)


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " frmHijoGraficosDatos_SizeChanged", clsError)
        End If
    End Sub 'frmHijoGraficosDatos_SizeChanged

    ''' <summary>
    ''' Unless the application as a whole is exiting, closing is allowed and cleanup is left to
    ''' Closed. On application exit, the cleanup runs here instead.
    ''' </summary>
    Private Sub frmHijoGraficosDatos_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim clsError As New clsError

        If Not gblnSalidaAplicacion Then
            e.Cancel = False
            Exit Sub
        End If

        ' Setting the flag before cleanup makes Closed return at once and stops Enter from adding
        ' the toolbar back.
        Me._blnCierraVentana = True

        ' Graph 0's memory is freed before the graphs are removed from the page, while graph 0 can
        ' still be reached through proGrafico(0).
        Call _clsPaginaGraficosBase.proGrafico(0).subLiberaMemoria(clsError)
        Call _clsPaginaGraficosBase.subGraficoBorra(clsError)


        ' The toolbar lives in the main window's content panel while this form is active. IndexOf
        ' returns -1 when it is not there, so it is disposed only if found.
        If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas) <> -1 Then
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Dispose()
        End If


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " frmHijoGraficosDatos_Closing", clsError)
        End If
    End Sub 'frmHijoGraficosDatos_Closing

    ''' <summary>
    ''' Handles every close that did not happen during application exit, with the same cleanup steps
    ''' as Closing.
    ''' </summary>
    Private Sub frmHijoGraficosEstaticos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim clsError As New clsError

        ' At application exit Closing has already deleted the graphs and the toolbar.
        If Me._blnCierraVentana Then Exit Sub
        ' Set before cleanup so that an Activated or Enter event raised during cleanup does not
        ' add the toolbar again.
        Me._blnCierraVentana = True

        Call _clsPaginaGraficosBase.proGrafico(0).subLiberaMemoria(clsError)
        Call _clsPaginaGraficosBase.subGraficoBorra(clsError)


        If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas) <> -1 Then
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Dispose()
        End If


        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " frmHijoGraficosEstaticos_Closed", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Handles both Enter and Activated. The first time, the toolbar is added to the main window's
    ''' content panel just right of that panel's first control; for example, a first control 200
    ''' pixels wide puts it at (200, 0). After that, it is only made visible again.
    ''' </summary>
    Private Sub frmHijoGraficosEstaticos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        If Not Me._blnCierraVentana Then
            If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas) = -1 Then
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Add(Me.tsBarraHerramientas)
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Location = New System.Drawing.Point(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item(0).Width, 0)
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Visible = True
            Else
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Visible = True
            End If
        End If
    End Sub 'frmHijoGraficosEstaticos_Enter

    ''' <summary>
    ''' The toolbar is hidden but left in the main window, so the next activation only needs to make
    ''' it visible; it is removed only when the form closes.
    ''' </summary>
    Private Sub frmHijoGraficosEstaticos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave, MyBase.Deactivate
        If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas) <> -1 Then
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Visible = False
        End If
    End Sub 'frmHijoGraficosEstaticos_Leave

#Region "Propiedades"
    ''' <summary>
    ''' Returns the same object held in _clsPaginaGraficosBase. The setter replaces the page that
    ''' every handler uses, including the cleanup on close.
    ''' </summary>
    Public Property proPaginaGraficos() As V15_LibClasesVB.clsGraficoPagina
        Get
            Return Me._clsPaginaGraficosBase
        End Get
        Set(ByVal value As V15_LibClasesVB.clsGraficoPagina)
            Me._clsPaginaGraficosBase = value
        End Set
    End Property
#End Region

#Region "Métodos Públicos"
    Public Sub subLeeDatosGrafico(ByVal clsError As clsError)
        ' The full path is the location, a backslash and the file name; location D and name x.grp
        ' give D\x.grp. Must be called after construction, because it uses the page created there.
        Call Me._clsPaginaGraficosBase.subLee(clsError, Me.proUbicacionFichero & "\" & Me.proNombreFichero, -1)
    End Sub
#End Region
End Class
