' MDI child window that takes the parameters of a genetic drift run, checks them against the GEN_
' range constants, runs subGenRealizaCalculos, and shows the results as two text panels and an
' 11-column bar chart. The chart objects are built once from the constructor through
' subVisualizaConfigura, and every later drawing, printing or clearing step works on _clsGrafico.
' The results it prints (JFO, FA, G, PM and so on) are not fields of this form; they are read only
' after subGenRealizaCalculos or subGenGraficoDatos has run. Editing Po, n, m or it clears the
' results and disables cntJJ until Run is pressed again; changing cntJJ afterwards redraws only
' the chart for that generation. The form's toolbar lives in the MDI parent's tool strip
' container: it is added and shown on activation, hidden on deactivation and disposed on close.
#Region "Importaciones"
Imports V15_LibClasesVB
Imports V10_LibControlesVB
#End Region

Public Class frmHijoGeneticaDrift

#Region "Declaraciones y Constantes"
    Public Const CONST_EXTENSION_frmHijoTexto As String = ".TXT"
    Public Const CONST_FILTRO_NUEVO_frmHijoTexto As String = "Archivo de Texto (*.txt)|*.txt"
    'Constantes
    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHijGenDri"
    'Variables de Datos
    Private _strTextoImpreso As String
    'Variables de Estado
    Private _blnCambiaTexto As Boolean
    ''' <summary>
    ''' Set True at the start of Closing and back to False only when the user cancels; the
    ''' Enter/Activated handler checks it so the toolbar is not re-added while the window is
    ''' closing.
    ''' </summary>
    Private _blnCierraVentana As Boolean
    'Objetos Gráficos
    Private _clsGraficoPaginaGrupo As clsGraficoPaginaGrupo
    ''' <summary>
    ''' Page 0 of the page group, taken once the page has been added in subVisualizaConfigura.
    ''' </summary>
    Private _clsGraficoPagina As clsGraficoPagina
    ''' <summary>
    ''' The single chart on page 0; Nothing until subVisualizaConfigura runs, and
    ''' subEjecucionGraficoMuestraDatos and subVisualizaLimpiaResultados test for that before
    ''' drawing.
    ''' </summary>
    Private _clsGrafico As clsGrafico
#End Region

#Region "Formulario: Evento Eventos Formulario"
    ''' <summary>
    ''' Setup errors are caught into the caller's clsError instead of being thrown, so the caller
    ''' must check proHayErrores before showing the form, as mnuEsquema_Click does with its schema
    ''' form.
    ''' </summary>
    Public Sub New(ByRef clsError As clsError)

        MyBase.New()

        'Necesario para diseñadores de Windows Forms.
        Me._blnCierraVentana = False
        InitializeComponent()

        ' Must follow InitializeComponent because it sets properties on designer-created controls
        ' and builds the chart inside pnlGrafico.
        Call Me.subInvocacionDespuesConstructor(clsError)

    End Sub
    Private Sub tlbBarraHerramientas_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked
        ' Dispatches on the clicked item's position in the toolbar, not on its identity: position
        ' 0 prints and 2 runs, so reordering or inserting toolbar items changes which action a
        ' button fires.
        Select Case Me.tsBarraHerramientas.Items.IndexOf(e.ClickedItem)
            Case 0
                'Imprimir
                Call Me.subImprimir()
            Case 2
                'Run
                Call Me.subEjecucionEjecuta()
        End Select
    End Sub
    Private Sub mnuCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCerrar.Click
        'Cerrar
        Me.Close()
    End Sub
    Private Sub mnuPresentacionPreliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPresentacionPreliminar.Click
        'Presentación Preliminar
        Call Me.subPresentacionPreliminar()
    End Sub
    Private Sub mnuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImprimir.Click
        'Imprimir
        Call Me.subImprimir()
    End Sub
    Private Sub mnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRun.Click
        'Run
        Call Me.subEjecucionEjecuta()
    End Sub
    ''' <summary>
    ''' Creates the schema window with a fresh clsError, and shows it only if its constructor
    ''' reported no errors; it joins the same MDI parent as this form.
    ''' </summary>
    Private Sub mnuEsquema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsquema.Click
        'Esquema.

        'Declaraciones.
        Dim objFormEsquema As frmHijoGeneticaEsquema
        Dim clsError As clsError
        Dim objFormError As frmError

        'Declaraciones de objetos.
        clsError = New clsError()

        'Crea formulario de esquema.
        objFormEsquema = New frmHijoGeneticaEsquema(clsError)
        'Visualiza formulario de esquema.
        If Not clsError.proHayErrores Then
            objFormEsquema.MdiParent = Me.MdiParent
            objFormEsquema.Show()
        End If
        'Error al crear formulario de esquema.
        If clsError.proHayErrores Then
            objFormError = New frmError()
            objFormError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuEsquema_Click:", clsError)
        End If
    End Sub
#End Region

#Region "Formulario: Métodos"
    ''' <summary>
    ''' Sets the default inputs and the range help texts, assigns menu and toolbar icons, then
    ''' builds the chart; any exception is added to clsError so the constructor never throws.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsError As clsError)
        'Realiza las acciones que dependen del constructor.

        Try
            'Propiedades de Data Entry.
            Me.cntPo.proCajaTexto = 0.5
            ' Help text comes from the same GEN_ constants that subEjecucionTestaEntrada enforces,
            ' so changing a constant updates both the hint and the check.
            Me.cntPo.proCajaTextoAyuda = "Valores entre " & GEN_Po_MINIMO.ToString & " y " & GEN_Po_MAXIMO.ToString

            Me.cntn.proCajaTexto = 10
            Me.cntn.proCajaTextoAyuda = "Valores entre " & GEN_n_MINIMO.ToString & " y " & GEN_n_MAXIMO.ToString

            Me.cntm.proCajaTexto = 10
            Me.cntm.proCajaTextoAyuda = "Valores entre " & GEN_m_MINIMO.ToString & " y " & GEN_m_MAXIMO.ToString

            Me.cntit.proCajaTexto = 10
            Me.cntit.proCajaTextoAyuda = "Valores entre " & GEN_it_MINIMO.ToString & " y " & GEN_it_MAXIMO.ToString

            ' cntJJ gets no help text because its upper bound is not a constant; it is checked
            ' against whatever cntit holds (1 to it).
            Me.cntJJ.proCajaTexto = 1

            'Iconos de Menúes.
            Me.mnuCerrar.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCerrar)
            Me.mnuImprimir.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gImprimir)
            Me.mnuRun.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.HERRAMIENTAS_RUN)
            'Iconos de Barras de Herramientas.
            Me.tsBarraHerramientas.ImageList = gclsImagenes.proListaImagenes16
            'Iconos.
            Me.cmdtsbImprimir.ImageIndex = clsImagenes.enuIconos16.gImprimir
            Me.cmdtsbRun.ImageIndex = clsImagenes.enuIconos16.HERRAMIENTAS_RUN
            'Configura Visualización.
            Call Me.subVisualizaConfigura(clsError)

        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        End Try

    End Sub

    ''' <summary>
    ''' Only clears the change flag; no data is written anywhere, so answering Yes in Closing just
    ''' lets the window close.
    ''' </summary>
    Private Sub subGuardaCambios()
        'Guarda los cambios hechos en el texto.
        Me._blnCambiaTexto = False
    End Sub
    ''' <summary>
    ''' Delegates the preview to the chart object; failures come back through clsError and are shown
    ''' with the form descriptor as prefix.
    ''' </summary>
    Private Sub subPresentacionPreliminar()
        'Visualiza la Presentación Preliminar.

        'Declaraciones
        Dim clsError As clsError
        Dim objFormError As frmError

        'Declaraciones de objetos.
        clsError = New clsError()

        'Visualiza Presentación Preliminar.
        Call _clsGrafico.subImprimeVistaPreliminar(clsError)
        'Error al visualizar la presentación preliminar.
        If clsError.proHayErrores Then
            objFormError = New frmError()
            objFormError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subPresentacionPreliminar:", clsError)
        End If

    End Sub
    ''' <summary>
    ''' Prints the chart through the chart object; like the preview, errors are reported in frmError
    ''' rather than thrown.
    ''' </summary>
    Private Sub subImprimir()
        'Imprime la Imagen Activa.

        'Declaraciones
        Dim clsError As clsError
        Dim objFormError As frmError

        'Declaraciones de objetos.
        clsError = New clsError()

        'Imprime.
        Call _clsGrafico.subImprime(clsError)
        'Error al imprimir.
        If clsError.proHayErrores Then
            objFormError = New frmError()
            objFormError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subImprimir:", clsError)
        End If

    End Sub

    ''' <summary>
    ''' Note the argument order: maximum before minimum. Bounds are inclusive. An out-of-range value
    ''' is reset to the minimum, not clamped to the nearer bound: with cntit holding 10, a cntJJ of
    ''' 15 or 0 both become 1. Text that CDbl cannot convert throws, and the catch writes the
    ''' minimum through Text instead of proCajaTexto.
    ''' </summary>
    Private Sub subEjecucionTestaEntrada(ByRef cntCampo As cntTexto, ByVal dblMaximo As Double, ByVal dblMinimo As Double)
        'Realiza aceptación de valores correctos de los Data Entry.
        Try
            Dim dblValor As Double = CDbl(cntCampo.proCajaTexto)
            If dblValor < dblMinimo Or dblValor > dblMaximo Then
                cntCampo.proCajaTexto = dblMinimo
            End If
        Catch excepcion As Exception
            cntCampo.Text = dblMinimo
        End Try
    End Sub
    Private Sub subEjecucionEjecuta()
        Dim dblPO As Double
        Dim dblN As Double
        Dim dblM As Double
        Dim dblIT As Double

        'Valida la entrada en edición antes del cálculo: la barra de herramientas no toma el foco.
        Me.cntPo.Focus()
        ' Enabling cntJJ lets its change handler redraw the chart again; while disabled that
        ' handler exits at once.
        Me.cntJJ.Enabled = True
        'Testear entrada por teclado.
        'El límite superior se define por la tabla utilizada en el cálculo.
        Call Me.subEjecucionTestaEntrada(Me.cntPo, GEN_Po_MAXIMO, GEN_Po_MINIMO)
        Call Me.subEjecucionTestaEntrada(Me.cntn, GEN_n_MAXIMO, GEN_n_MINIMO)
        Call Me.subEjecucionTestaEntrada(Me.cntm, GEN_m_MAXIMO, GEN_m_MINIMO)
        Call Me.subEjecucionTestaEntrada(Me.cntit, GEN_it_MAXIMO, GEN_it_MINIMO)
        ' cntit is validated on the line before so that cntJJ is limited by a checked generation
        ' count; swapping the order would test cntJJ against an unchecked value.
        Call Me.subEjecucionTestaEntrada(Me.cntJJ, Me.cntit.proCajaTexto, 1)
        ' Reads the checked values through implicit conversion from proCajaTexto to Double.
        dblPO = Me.cntPo.proCajaTexto
        dblN = Me.cntn.proCajaTexto
        dblM = Me.cntm.proCajaTexto
        dblIT = Me.cntit.proCajaTexto
        ' Fills the shared result values read below (JFO, IFO, JF1, IF1, strGenFijaLineas, FA,
        ' PFA, FB, PFB), so it must run before the label is built.
        Call subGenRealizaCalculos(dblPO, dblN, dblM, dblIT)

        'Visualiza datos existentes hasta el momento.

        'plotear las primeras generaciones
        Me.lblPrimerosDatos.Text = ""

        ' A zero JFO (or JF1 below) leaves out that allele's line; strGenFijaLineas is added only
        ' when non-empty.
        If JFO <> 0 Then
            Me.lblPrimerosDatos.Text = Me.lblPrimerosDatos.Text + "ALLELE A   LINE  " + JFO.ToString("0") + "  GENERATION " + IFO.ToString("0") + vbCrLf
        End If
        If JF1 <> 0 Then
            Me.lblPrimerosDatos.Text = Me.lblPrimerosDatos.Text + "ALLELE a   LINE  " + JF1.ToString("0") + "  GENERATION " + IF1.ToString("0") + vbCrLf
        End If
        If strGenFijaLineas <> "" Then
            Me.lblPrimerosDatos.Text = Me.lblPrimerosDatos.Text + strGenFijaLineas + vbCrLf
        End If
        ' Counts and percentages use the "0" format, so fractions are rounded for display: a PFA
        ' of 33.3 shows as "33 %".
        Me.lblPrimerosDatos.Text = Me.lblPrimerosDatos.Text + "LINES FIXED FOR (A) " + FA.ToString("0") + "  " + PFA.ToString("0") + " %" + vbCrLf
        Me.lblPrimerosDatos.Text = Me.lblPrimerosDatos.Text + "LINES FIXED FOR (a) " + FB.ToString("0") + "  " + PFB.ToString("0") + " %" + vbCrLf
        ' Draws the chart for the generation currently in cntJJ, which may have just been reset to
        ' 1 by the range check.
        Call subEjecucionGraficoMuestraDatos()

    End Sub
    ''' <summary>
    ''' Fetches the per-class data for the generation in cntJJ through subGenGraficoDatos, rescales
    ''' the Y axis to the largest class, refreshes the chart, and rewrites lDatosGrafico with the
    ''' summary, the 11 class values and their total. Exceptions are gathered into clsError and
    ''' shown at the end, so a failure mid-way leaves the label partly written.
    ''' </summary>
    Private Sub subEjecucionGraficoMuestraDatos()
        'Realiza representación gráfica de los datos y los visualiza.

        'Declaraciones.
        Dim clsError As clsError
        Dim shtIG As Int16
        Dim shtLG As Int16
        Dim sngMG As Single
        Dim objFrmError As frmError
        Dim shtJJ As Int16

        'Declaraciones de objetos.
        clsError = New clsError()

        ' If the chart was never built there is nothing to draw, so the method returns quietly
        ' without an error message.
        Try

            'Objeto gráfico activado.
            If IsNothing(Me._clsGrafico) Then
                Exit Sub
            End If

            'Inicializaciones.

            shtJJ = Me.cntJJ.proCajaTexto
            'Obtiene datos.
            Call subGenGraficoDatos(shtJJ)

            'Muestra Datos
            '-------------
            'Inicializa Buffers del Trazado.
            Call Me._clsGrafico.subTrazoBufferInicializa(clsError)
            'Actualiza el Máximo Autoescalado Máximo.
            sngMG = 0
            ' Largest of the 11 class values G(1)..G(11); it sets the top of the Y axis.
            For shtIG = 1 To 11
                If G(shtIG) > sngMG Then
                    sngMG = G(shtIG)
                End If
            Next shtIG
            'Título del Gráfico.
            Me._clsGrafico.proTitulo = "Generation " & CType(Me.cntJJ.proCajaTexto, Int16)
            'Números Ejes.
            Me._clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gY, Nothing) = 0
            ' Rounds the maximum up to an even number: for 7, Floor(3.5)=3 plus 7 Mod 2 = 1 gives
            ' (3+1)*2 = 8; for 8, 4+0 gives 8. An all-zero G gives a top of 0.
            Me._clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gY, Nothing) = CType((Math.Floor(sngMG / 2) + sngMG Mod 2) * 2, Single)
            ' Picks the number of Y divisions from the axis top: above 100 one division per 6
            ' units, above 40 per 4, otherwise per 2. A top of 8 gives 4 divisions, 60 gives 15,
            ' 120 gives 20; the Int16 conversion rounds, so 130/6 becomes 22.
            If Me._clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gY, Nothing) > 100 Then
                Me._clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gY, Nothing) = CType(Me._clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gY, Nothing) / 6, Int16)
            ElseIf Me._clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gY, Nothing) > 40 Then
                Me._clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gY, Nothing) = CType(Me._clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gY, Nothing) / 4, Int16)
            Else
                Me._clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gY, Nothing) = CType(Me._clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gY, Nothing) / 2, Int16)
            End If
            'Refresca gráfico.
            Call subVisualizaRefrescoGraficos(clsError)

            ' The label is rebuilt from scratch on every call, so earlier generations' text never
            ' piles up.
            Me.lDatosGrafico.Text = vbCrLf
            shtLG = 0
            Me.lDatosGrafico.Text = Me.lDatosGrafico.Text + vbCrLf + "AVERAGE GENE FREQUENCY " + PM.ToString("000.0") + " VARIANCE " + S2.ToString("000.0")
            Me.lDatosGrafico.Text = Me.lDatosGrafico.Text + vbCrLf + "FIXED LINES FOR A: " + G(1).ToString("00.0") + " (" + PG1.ToString("00.0") + "%)"
            Me.lDatosGrafico.Text = Me.lDatosGrafico.Text + vbCrLf + "FIXED LINES FOR a: " + G(11).ToString("00.0") + " (" + PG11.ToString("00.0") + "%)"

            Me.lDatosGrafico.Text = Me.lDatosGrafico.Text + vbCrLf + vbCrLf
            Me.lDatosGrafico.Text = Me.lDatosGrafico.Text + vbCrLf + "Data Generation " + CType(Me.cntJJ.proCajaTexto, Integer).ToString + vbCrLf + vbCrLf

            For shtIG = 1 To 11
                ' Each row shows the class value (shtIG-1)/10, from 0.00 to 1.00, followed by its
                ' count.
                Me.lDatosGrafico.Text = Me.lDatosGrafico.Text + "   " + ((shtIG - 1) / 10).ToString("0.00") + "-" + G(shtIG).ToString("000") + vbCrLf
                ' Running total for the "Total" line; each Single value is converted to Int16 when
                ' added.
                shtLG = shtLG + G(shtIG)
                ' Each column is drawn at x = shtIG/10, from 0.1 to 1.1, inside the 0 to 1.1 X
                ' range set in subVisualizaConfigura.
                Call Me._clsGrafico.subTrazoPintaValorEstatico(clsError, Nothing, (shtIG / 10), G(shtIG))
            Next

            Me.lDatosGrafico.Text = Me.lDatosGrafico.Text + vbCrLf + "Total: " + shtLG.ToString("0")

        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        End Try

        'Error ocurrido.
        If clsError.proHayErrores Then
            objFrmError = New frmError()
            objFrmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subEjecucionGraficoMuestraDatos:", clsError)
        End If

    End Sub

    ''' <summary>
    ''' Builds a page group on pnlGrafico with one SIMPLE page holding one MULTIESCALA chart, then
    ''' sets its axes, colours, single column trace and buffers. Each step reads an object the step
    ''' before it created (page 0, then chart 0), so the order cannot change.
    ''' </summary>
    Private Sub subVisualizaConfigura(ByRef clsError As clsError)
        'Configura los gráficos con sus propiedades genéricas.


        'Crea gráficos a la ventana.
        '---------------------------
        Me._clsGraficoPaginaGrupo = New clsGraficoPaginaGrupo(clsError, _
                                                            gclsImagenes, _
                                                            "Genética", _
                                                            System.IO.Directory.GetCurrentDirectory())
        ' The page must exist before proPagina(0) is read on the next line.
        Me._clsGraficoPaginaGrupo.subPaginaAnade(clsError, Me.pnlGrafico, clsGraficoPagina.enuDistribucionGraficos.SIMPLE)
        Me._clsGraficoPagina = Me._clsGraficoPaginaGrupo.proPagina(0)
        '----------------------------
        'Gráficos por página impresa.
        '.-------------------------
        Me._clsGraficoPagina.proGraficosNumeroPaginaImpresa = 1
        '.------------------------------------------------
        'Gráficos a anadir en la Primera Página (FONDO).
        With Me._clsGraficoPaginaGrupo.proPagina(0)
            ' Adds the only chart on the page; _clsGrafico is taken as proGrafico(0) just below.
            Call .subGraficoAnade(clsError, clsGrafico.enuTipo.MULTIESCALA, 0, 0, 0.3, 0.3)
        End With
        '----------------------------
        'Gráficos a anadir en esta (TRAZOS).
        Me._clsGrafico = Me._clsGraficoPaginaGrupo.proPagina(0).proGrafico(0)
        '.------------------------------------------------------------------------
        'Configuración de gráficos.
        '.------------------------------------------------------------------------
        'Propiedades.
        With Me._clsGrafico
            ' cntJJ already holds 1 because subInvocacionDespuesConstructor set it before calling
            ' this method.
            .proTitulo = "Generation " & CType(Me.cntJJ.proCajaTexto, Integer).ToString
            .proCursorActivo = False
            .proCursorInterrupcionesActivo = False
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gX, Nothing) = " "
            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gX, Nothing) = System.Drawing.Color.White
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gX, Nothing) = Drawing.Color.White
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gX, Nothing) = clsGraficoEje.enuGridTipo.PUNTOS
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gX, Nothing) = True
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gX, Nothing) = Drawing.Color.White
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gX, Nothing) = clsGraficoEje.enuGridTipo.PUNTOS
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gX, Nothing) = False
            .proEjeGridEntreUnidadesColor(clsGrafico.enuGrupoEjes.gX, Nothing) = Drawing.Color.White
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gX, Nothing) = clsGraficoEje.enuEscalaTipo.INDEFINIDA_SIN_EJE_STATIC
            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gX, Nothing) = 1
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gX, Nothing) = 0
            ' X runs from 0 to 1.1 in 11 units, one gridline every 0.1, lining up with the 11
            ' columns drawn at shtIG/10.
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gX, Nothing) = 1.1
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gX, Nothing) = 11
            .proEjeEscalaFraccionDesplazamientoVisualizacion(clsGrafico.enuGrupoEjes.gX, Nothing) = 2.0F

            .proEjeTitulo(clsGrafico.enuGrupoEjes.gY, Nothing) = " "
            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gY, Nothing) = System.Drawing.Color.White
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gY, Nothing) = Drawing.Color.White
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gY, Nothing) = clsGraficoEje.enuGridTipo.PUNTOS
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gY, Nothing) = True
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gY, Nothing) = Drawing.Color.White
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gY, Nothing) = clsGraficoEje.enuGridTipo.PUNTOS
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gY, Nothing) = False
            .proEjeGridEntreUnidadesColor(clsGrafico.enuGrupoEjes.gY, Nothing) = Drawing.Color.White
            ' Y has no decimals and starts at 0; its top is set later by
            ' subEjecucionGraficoMuestraDatos or subVisualizaLimpiaResultados.
            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gY, Nothing) = 0
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gY, Nothing) = 0.0F
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gY, Nothing) = 5
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gY, Nothing) = clsGraficoEje.enuEscalaTipo.INDEFINIDA_SIN_EJE_STATIC
            .proTituloColor = Color.White
            .proFondoColor = Color.Black
            .proMarcoColor = Color.Black
            .proPintadoZonaTrazosMarco = True
            .proPintadoZonaTrazosMarcoColor = Color.White
            .proMenuContextualActivo = True
            .proDibujoLibreProfundidad = 0
            .proDibujoLibreActivo = False
            .proTrazoGuardaValores = False

            '.-------------------------------------
            'TrazoPias.
            Call .subTrazoAnade(clsError, _
                                Color.White, _
                                clsGraficoTrazo.enuTipo.COLUMNA_UNIDAD_PROPORCIONAL_RELATIVO_AREA, _
                                Color.Red, _
                                False, _
                                1, _
                                1, _
                                1, _
                                True, _
                                clsGrafico.enuDatosInstantaneosPosicion.BASE)
            '.-------------------------------------
            'Propiedades del Gráfico.
            .proBufferDimamicoRapidoTotalMuestras = 100
            ' Buffer sizes are set first because subBufferInicializa on the next line sizes the
            ' buffers from them.
            .proBufferMuestrasUnidad = 100
            Call .subBufferInicializa(clsError)

            'Refresca gráfico.
            Call subVisualizaRefrescoGraficos(clsError)
        End With

    End Sub

    ''' <summary>
    ''' Repaints the page group; it does nothing while the group is not built or the window is
    ''' minimized, and returns without an error in both cases.
    ''' </summary>
    Private Sub subVisualizaRefrescoGraficos(ByRef clsError As clsError)
        'Actualiza el refresco de los gráficos si están creados.

        'Actualiza sólo si existen los gráficos.
        If Not IsNothing(Me._clsGraficoPaginaGrupo) Then
            'Actualiza sólo si la ventana no está minimizada.
            If Me.WindowState = FormWindowState.Minimized Then
                Exit Sub
            End If
            Call Me._clsGraficoPaginaGrupo.subPintadoActualiza(clsError)
        End If

    End Sub

    ''' <summary>
    ''' Clears both result labels and resets the chart to an empty state. Called from the change
    ''' handlers of Po, n, m and it, so the display never shows results that do not match the
    ''' inputs.
    ''' </summary>
    Private Sub subVisualizaLimpiaResultados()
        'Limpia resultados, los de tablas de texto y los de gráficos.

        'Declaraciones.
        Dim clsError As clsError
        Dim objFrmError As frmError

        'Declaraciones de objetos.
        clsError = New clsError()

        'Limpia Tablas de Texto.
        Me.lblPrimerosDatos.Text = ""
        ' cntJJ is disabled before it is set back to 1, so its change handler exits early and does
        ' not redraw stale data.
        Me.lDatosGrafico.Text = ""
        'Una nueva actualización del cálculo se lanza desde el botón RUN.
        Me.cntJJ.Enabled = False
        'Limpia gráficos.
        'Sólo en el caso de que exista.
        If Not IsNothing(Me._clsGrafico) Then

            'Propiedades y Buffers del Gráfico.
            Me.cntJJ.proCajaTexto = 1
            Call Me._clsGrafico.subTrazoBufferInicializa(clsError)
            Me._clsGrafico.proTitulo = "Generation " & CType(Me.cntJJ.proCajaTexto, Int16)
            'Números Ejes.
            Me._clsGrafico.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gY, Nothing) = 0
            ' Empty-chart Y axis: 0 to 10 in 10 divisions (10 / 1).
            Me._clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gY, Nothing) = 10
            Me._clsGrafico.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gY, Nothing) = CType(Me._clsGrafico.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gY, Nothing) / 1, Int16)

            'Refresca gráfico.
            Call subVisualizaRefrescoGraficos(clsError)

            'La ejecución debe relanzarse una nueva ejecución.
        End If

        'Error ocurrido.
        If clsError.proHayErrores Then
            objFrmError = New frmError()
            objFrmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subVisualizaLimpiaResultados:", clsError)
        End If

    End Sub
#End Region

#Region "Formulario: Control de la Ventana."
    ''' <summary>
    ''' Asks about saving only when _blnCambiaTexto is set. The dialog offers Cancel only when
    ''' gblnSalidaAplicacion is True; Cancel alone keeps the window open and clears
    ''' _blnCierraVentana. In every other case the toolbar is removed from the MDI parent.
    ''' </summary>
    Private Sub frmHijoGeneticaDrift_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Comprueba si hay que guardar los cambios antes de cerrar.

        'Declaraciones.
        Dim objFrmMensaje As frmMensaje
        Dim enuResultados As System.Windows.Forms.DialogResult

        'Declaraciones de objetos.
        If gblnSalidaAplicacion Then
            objFrmMensaje = New frmMensaje("Atención", "¿Desea guardar los Cambios?", frmMensaje.enuTiposMensajes.gPregunta)
        Else
            objFrmMensaje = New frmMensaje("Atención", "¿Desea guardar los Cambios?", frmMensaje.enuTiposMensajes.gPreguntaSinCancelar)
        End If
        'Se va a cerrar la ventana.
        Me._blnCierraVentana = True
        'Hay cambios en la ejecución.
        If Me._blnCambiaTexto Then
            ' With no changes pending the dialog is never shown and the window closes directly.
            enuResultados = objFrmMensaje.ShowDialog()
            'Selecciona acción
            Select Case enuResultados
                Case DialogResult.Yes
                    'Realiza los cambios
                    Call Me.subGuardaCambios()
                Case DialogResult.No
                    'No hace nada
                Case DialogResult.Cancel
                    'No cierra la ventana.
                    e.Cancel = True
                    Me._blnCierraVentana = False
            End Select
        End If
        'Cierra ventana
        If Me._blnCierraVentana Then
            'Borra Barra de Herramientas del MDI Padre.
            If Not CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas) = -1 Then
                ' Disposing the toolbar also removes it from the parent's ContentPanel, so another
                ' child's toolbar is not left next to a gap.
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Dispose()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Handles both Enter and Activated. On first activation it adds the toolbar to the parent's
    ''' ContentPanel, placed on row 0 just right of Controls(0); later activations only show it. It
    ''' assumes MdiParent is a frmMDIPrincipal, otherwise the CType throws.
    ''' </summary>
    Private Sub frmHijoGeneticaDrift_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Enter, Me.Activated
        'La ventana recibe el foco.
        'Suprime la acción si la ventana está cerrándose.
        If Not Me._blnCierraVentana Then
            'Inserta Barra de Herramientas a la barra de Estado.
            If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas) = -1 Then
                'Añade la barra de Herramientas por primera vez.
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Add(Me.tsBarraHerramientas)
                ' The new toolbar is placed at the width of Controls(0), so it sits directly after
                ' whatever control is first in the panel.
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Location = New Point(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(0).Width, 0)
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Visible = True
            Else
                'Visualiza la barra de Herramientas.
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides rather than removes the toolbar, so the next activation only has to show it again and
    ''' only the active child's toolbar is visible.
    ''' </summary>
    Private Sub frmHijoGeneticaDrift_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Leave, Me.Deactivate
        'La ventana pierde el foco.

        'Oculta la Barra de Herramientas de la barra de Estado.
        If Not CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas) = -1 Then
            'Oculta la barra de Herramientas.
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Visible = False
        End If

    End Sub
#End Region

#Region "Controles: Eventos de Modificación de datos de los controles."
    ''' <summary>
    ''' Any edit to Po throws away the current results; the range check waits until the field is
    ''' validated.
    ''' </summary>
    Private Sub cntPo_evtTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntPo.evtTextChanged
        Call subVisualizaLimpiaResultados()
    End Sub
    ''' <summary>
    ''' Po's validation only checks the range; clearing is left to its change handler.
    ''' </summary>
    Private Sub cntPo_evtTextValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntPo.evtTextValidated
        Call Me.subEjecucionTestaEntrada(Me.cntPo, GEN_Po_MAXIMO, GEN_Po_MINIMO)
    End Sub
    Private Sub cntn_evtTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntn.evtTextChanged
        Call subVisualizaLimpiaResultados()
    End Sub
    ''' <summary>
    ''' Besides the range check, n, m and it clear the labels and disable cntJJ again, so a reset
    ''' from the check cannot leave old results on screen.
    ''' </summary>
    Private Sub cntn_evtTextValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntn.evtTextValidated
        Call Me.subEjecucionTestaEntrada(Me.cntn, GEN_n_MAXIMO, GEN_n_MINIMO)
        Me.lblPrimerosDatos.Text = ""
        Me.lDatosGrafico.Text = ""
        'Una nueva actualización del cálculo se lanza desde el botón RUN.
        Me.cntJJ.Enabled = False
    End Sub
    Private Sub cntm_evtTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntm.evtTextChanged
        Call subVisualizaLimpiaResultados()
    End Sub
    ''' <summary>
    ''' Same pattern as n: range check, clear labels, and require a new Run.
    ''' </summary>
    Private Sub cntm_evtTextValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntm.evtTextValidated
        Call Me.subEjecucionTestaEntrada(Me.cntm, GEN_m_MAXIMO, GEN_m_MINIMO)
        Me.lblPrimerosDatos.Text = ""
        Me.lDatosGrafico.Text = ""
        'Una nueva actualización del cálculo se lanza desde el botón RUN.
        Me.cntJJ.Enabled = False
    End Sub
    Private Sub cntit_evtTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntit.evtTextChanged
        Call subVisualizaLimpiaResultados()
    End Sub
    ''' <summary>
    ''' Same pattern: the it limits also bound cntJJ at the next Run.
    ''' </summary>
    Private Sub cntit_evtTextValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntit.evtTextValidated
        Call Me.subEjecucionTestaEntrada(Me.cntit, GEN_it_MAXIMO, GEN_it_MINIMO)
        Me.lblPrimerosDatos.Text = ""
        Me.lDatosGrafico.Text = ""
        'Una nueva actualización del cálculo se lanza desde el botón RUN.
        Me.cntJJ.Enabled = False
    End Sub
    ''' <summary>
    ''' Lets the user browse generations after a Run without recalculating: it checks the new value
    ''' against 1 to cntit and redraws only the chart. It exits while cntJJ is disabled (before the
    ''' next Run) or while its text is not numeric, such as mid-edit.
    ''' </summary>
    Private Sub cntJJ_evtTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntJJ.evtTextChanged
        'Caso de que se elijan los datos antes de los cálculos
        If Not Me.cntJJ.Enabled Then Exit Sub
        If IsNothing(Me.cntJJ) Then Exit Sub
        If IsNumeric(Me.cntJJ.proCajaTexto) = False Then Exit Sub

        'Limita entrada por teclado.
        Call Me.subEjecucionTestaEntrada(Me.cntJJ, Me.cntit.proCajaTexto, 1)
        'Muestra los datos.
        Call subEjecucionGraficoMuestraDatos()
    End Sub
#End Region

#Region "Controles: Eventos de Gráficos"
    'RESIZE
    Private Sub pnlGrafico_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlGrafico.Resize
        'Declaraciones.
        Dim clsError As clsError
        ' Repaints after a resize; the refresh itself skips the minimized case.
        Dim objFrmError As frmError

        'Declaraciones de objetos.
        clsError = New clsError()

        'Actualiza gráfico.
        Call subVisualizaRefrescoGraficos(clsError)
        'Error ocurrido.
        If clsError.proHayErrores Then
            objFrmError = New frmError()
            objFrmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " pnlGrafico_Resize", clsError)
        End If

    End Sub
#End Region

End Class
