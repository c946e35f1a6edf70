' Stand-in for the maker's chart library in V15_LibClasesVB (clsGraficoPaginaGrupo, clsGraficoPagina,
' clsGrafico, clsGraficoEje, clsGraficoTrazo): keeps each graph's traces and settings and draws them with
' System.Drawing on the panel it is given. The .grp file is this stand-in's own text format.
Namespace V15_LibClasesVB
    ''' <summary>
    ''' Grupo de páginas de gráficos, cada una en su panel.
    ''' </summary>
    Public Class clsGraficoPaginaGrupo
        Private _strNombre As String
        Private _strUbicacion As String
        Private _lstPaginas As New List(Of clsGraficoPagina)

        Public Sub New(ByRef clsError As clsError, ByVal clsImagenes As clsImagenes, ByVal strNombre As String, ByVal strUbicacion As String)
            _strNombre = strNombre
            _strUbicacion = strUbicacion
        End Sub
        Public Sub subPaginaAnade(ByRef clsError As clsError, ByVal pnlPanel As Panel, ByVal enuDistribucion As clsGraficoPagina.enuDistribucionGraficos)
            _lstPaginas.Add(New clsGraficoPagina(clsError, Nothing, _strNombre, _strUbicacion, pnlPanel, enuDistribucion))
        End Sub
        Public ReadOnly Property proPagina(ByVal intPagina As Integer) As clsGraficoPagina
            Get
                Return _lstPaginas(intPagina)
            End Get
        End Property
        Public Sub subPintadoActualiza(ByRef clsError As clsError)
            For Each clsPagina As clsGraficoPagina In _lstPaginas
                clsPagina.subPintadoActualiza(clsError)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Página de gráficos: los coloca en su panel según la distribución y los pinta; los guarda en el
    ''' fichero .grp (una línea de texto por gráfico, eje, trazo y punto) y los lee de él.
    ''' </summary>
    Public Class clsGraficoPagina
        Public Enum enuDistribucionGraficos
            gMixta
            SIMPLE
            gLongitud
            gAnchura
        End Enum

        Private Const CONST_EXTENSION As String = ".grp"

        Private _strNombre As String
        Private _strUbicacion As String
        Private _pnlPanel As Panel
        Private _lstGraficos As New List(Of clsGrafico)

        Public Sub New(ByRef clsError As clsError, ByVal clsImagenes As clsImagenes, ByVal strNombre As String, ByVal strUbicacion As String,
                       ByVal pnlPanel As Panel, ByVal enuDistribucion As enuDistribucionGraficos)
            _strNombre = strNombre
            _strUbicacion = strUbicacion
            _pnlPanel = pnlPanel
            proGraficosDistribucion = enuDistribucion
            AddHandler pnlPanel.Paint, Sub(sender, e) subDibuja(e.Graphics, True)
            AddHandler pnlPanel.MouseDown, Sub(sender, e) _lstGraficos.ForEach(Sub(clsGrafico) clsGrafico.subRaton(e, 0))
            AddHandler pnlPanel.MouseMove, Sub(sender, e) _lstGraficos.ForEach(Sub(clsGrafico) clsGrafico.subRaton(e, 1))
            AddHandler pnlPanel.MouseUp, Sub(sender, e) _lstGraficos.ForEach(Sub(clsGrafico) clsGrafico.subRaton(e, 2))
        End Sub
        Public ReadOnly Property proGrafico(ByVal intGrafico As Integer) As clsGrafico
            Get
                Return _lstGraficos(intGrafico)
            End Get
        End Property
        Public ReadOnly Property proGraficosNumero() As Integer
            Get
                Return _lstGraficos.Count
            End Get
        End Property
        Public Property proGraficosDistribucion() As enuDistribucionGraficos
        Public Property proGraficosNumeroPaginaImpresa() As Integer = 1

        ''' <summary>
        ''' Añade un gráfico que ocupa, de su celda de la página, las fracciones dadas.
        ''' </summary>
        Public Sub subGraficoAnade(ByRef clsError As clsError, ByVal enuTipo As clsGrafico.enuTipo, ByVal sngX As Single, ByVal sngY As Single, ByVal sngAncho As Single, ByVal sngAlto As Single)
            _lstGraficos.Add(New clsGrafico(_pnlPanel, enuTipo, New RectangleF(sngX, sngY, sngAncho, sngAlto)))
        End Sub
        ''' <summary>
        ''' Borra el contenido (trazos y valores) de los gráficos y los quita de la página.
        ''' </summary>
        Public Sub subGraficoBorra(ByRef clsError As clsError)
            For Each clsGrafico As clsGrafico In _lstGraficos
                clsGrafico.subLiberaMemoria(clsError)
            Next
            _lstGraficos.Clear()
        End Sub
        Public Sub subPintadoActualiza(ByRef clsError As clsError)
            _pnlPanel.Invalidate()
        End Sub

        ''' <summary>
        ''' Zona del gráfico en el panel. SIMPLE superpone los gráficos (multiescala) en todo el panel;
        ''' las demás distribuciones lo reparten en celdas, filas en gLongitud, columnas en gAnchura y
        ''' rejilla en gMixta, y cada gráfico ocupa de la suya las fracciones con que se añadió.
        ''' </summary>
        Private Function rctZonaGrafico(ByVal intGrafico As Integer) As Rectangle
            Dim intColumnas As Integer = Math.Ceiling(Math.Sqrt(_lstGraficos.Count))
            If proGraficosDistribucion = enuDistribucionGraficos.SIMPLE Then Return _pnlPanel.ClientRectangle
            If proGraficosDistribucion = enuDistribucionGraficos.gLongitud Then intColumnas = 1
            If proGraficosDistribucion = enuDistribucionGraficos.gAnchura Then intColumnas = _lstGraficos.Count
            Dim sngAncho As Single = _pnlPanel.ClientSize.Width / intColumnas
            Dim sngAlto As Single = _pnlPanel.ClientSize.Height / Math.Ceiling(_lstGraficos.Count / intColumnas)
            Dim rcfPosicion As RectangleF = _lstGraficos(intGrafico).rcfPosicion
            Return Rectangle.Round(New RectangleF((intGrafico Mod intColumnas + rcfPosicion.X) * sngAncho, (intGrafico \ intColumnas + rcfPosicion.Y) * sngAlto,
                                                  rcfPosicion.Width * sngAncho, rcfPosicion.Height * sngAlto))
        End Function
        Private Sub subDibuja(ByVal grf As Graphics, ByVal blnPantalla As Boolean)
            For intGrafico As Integer = 0 To _lstGraficos.Count - 1
                _lstGraficos(intGrafico).subDibuja(grf, rctZonaGrafico(intGrafico), blnPantalla)
            Next
        End Sub
        Private Function bmpImagen() As Bitmap
            bmpImagen = New Bitmap(_pnlPanel.ClientSize.Width, _pnlPanel.ClientSize.Height)
            Using grf As Graphics = Graphics.FromImage(bmpImagen)
                grf.Clear(_pnlPanel.BackColor)
                subDibuja(grf, False)
            End Using
        End Function
        Private Function fntFicheroElegido(ByVal strFiltro As String) As String
            Using dlgGuarda As New SaveFileDialog With {.Filter = strFiltro, .FileName = _strNombre, .InitialDirectory = _strUbicacion}
                If dlgGuarda.ShowDialog() = DialogResult.OK Then Return dlgGuarda.FileName
            End Using
            Return ""
        End Function

        Public Sub subGuarda(ByRef clsError As clsError)
            Try
                Using stwFichero As New IO.StreamWriter(_strUbicacion & "\" & _strNombre & CONST_EXTENSION)
                    For Each clsGrafico As clsGrafico In _lstGraficos
                        clsGrafico.subEscribe(stwFichero)
                    Next
                End Using
            Catch excError As Exception
                clsError.subAnadeMensaje(excError)
            End Try
        End Sub
        Public Sub subGuardaComo(ByRef clsError As clsError)
            Dim strFichero As String = fntFicheroElegido("Archivo Gráficos Estáticos (*.grp)|*.grp")
            If strFichero <> "" Then
                _strUbicacion = IO.Path.GetDirectoryName(strFichero)
                _strNombre = IO.Path.GetFileNameWithoutExtension(strFichero)
                subGuarda(clsError)
            End If
        End Sub
        ''' <summary>
        ''' Lee strFichero, la ruta sin extensión; con intGrafico -1 (el único valor que se usa) los
        ''' gráficos del fichero sustituyen a los de la página.
        ''' </summary>
        Public Sub subLee(ByRef clsError As clsError, ByVal strFichero As String, ByVal intGrafico As Integer)
            Dim lstGraficos As New List(Of clsGrafico)
            Try
                For Each strLinea As String In IO.File.ReadAllLines(strFichero & CONST_EXTENSION)
                    Dim strCampos() As String = strLinea.Split(vbTab)
                    If strCampos(0) = "Gráfico" Then lstGraficos.Add(New clsGrafico(_pnlPanel, clsGrafico.enuTipo.gEstático, RectangleF.Empty))
                    lstGraficos(lstGraficos.Count - 1).subLeeCampos(strCampos)
                Next
                _lstGraficos = lstGraficos
                _pnlPanel.Invalidate()
            Catch excError As Exception
                clsError.subAnadeMensaje("No es posible leer el gráfico " & strFichero & CONST_EXTENSION & ": " & excError.Message)
            End Try
        End Sub
        Public Sub subImagenGrabaComo(ByRef clsError As clsError)
            Dim strFichero As String = fntFicheroElegido("Imagen PNG (*.png)|*.png|Mapa de bits (*.bmp)|*.bmp")
            Try
                If strFichero <> "" Then bmpImagen().Save(strFichero, If(strFichero.ToLower.EndsWith(".bmp"), Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Png))
            Catch excError As Exception
                clsError.subAnadeMensaje(excError)
            End Try
        End Sub
        Public Sub subImagenCopiaPortaPapeles(ByRef clsError As clsError)
            Try
                Clipboard.SetImage(bmpImagen())
            Catch excError As Exception
                clsError.subAnadeMensaje(excError)
            End Try
        End Sub
        Public Sub subPropiedades(ByRef clsError As clsError)
            subMuestraDialogo("Propiedades de la página", New PropertyGrid With {.SelectedObject = Me})
            _pnlPanel.Invalidate()
        End Sub
        Public Sub subListadoValoresGrafico()
            subMuestraListado(String.Concat(_lstGraficos.Select(Function(clsGrafico) clsGrafico.fntListado())))
        End Sub
    End Class

    ''' <summary>
    ''' Gráfico: título, eje horizontal y vertical y trazos con sus valores. Se pinta en la zona que le da
    ''' su página, se imprime, y con el ratón muestra el cursor (los valores bajo él) y hace zoom.
    ''' </summary>
    Public Class clsGrafico
        Public Enum enuTipo
            gEstático
            MULTIESCALA
        End Enum
        Public Enum enuGrupoEjes
            gX = 0
            gY = 1
        End Enum
        Public Enum enuDatosInstantaneosPosicion
            gDerecha
            BASE
        End Enum

        Friend rcfPosicion As RectangleF
        Private _enuTipo As enuTipo
        Private _pnlPanel As Panel
        Private _clsEjes() As clsGraficoEje = {New clsGraficoEje, New clsGraficoEje}   'grupos horizontal y vertical, un eje cada uno
        Private _lstTrazos As New List(Of clsGraficoTrazo)
        Private _pdcDocumento As New PrintDocument
        Private _blnCursorActivo As Boolean
        Private _blnZoomActivo As Boolean
        Private _dblZoom() As Double                    'X inicial, X final, Y inicial, Y final del zoom; Nothing sin zoom
        Private _dblRango() As Double                   'los mismos rangos del último pintado en pantalla
        Private _rctZona As Rectangle                   'y su zona de trazos
        Private _pntRaton As Point?
        Private _pntZoomInicio As Point?

        Friend Sub New(ByVal pnlPanel As Panel, ByVal enuTipo As enuTipo, ByVal rcfPosicion As RectangleF)
            _pnlPanel = pnlPanel
            _enuTipo = enuTipo
            Me.rcfPosicion = rcfPosicion
            AddHandler _pdcDocumento.PrintPage, AddressOf subImprimePagina
        End Sub

#Region "Propiedades"
        Public Property proTitulo() As String = ""
        Public Property proTituloColor() As Color = Color.Black
        Public Property proFondoColor() As Color = Color.White
        Public Property proMarcoColor() As Color = Color.Black
        Public Property proPintadoZonaTrazosMarco() As Boolean = True
        Public Property proPintadoZonaTrazosMarcoColor() As Color = Color.Black
        Public Property proMenuContextualActivo() As Boolean
        Public Property proDibujoLibreProfundidad() As Integer
        Public Property proDibujoLibreActivo() As Boolean
        Public Property proTrazoGuardaValores() As Boolean
        Public Property proCursorInterrupcionesActivo() As Boolean
        Public Property proBufferDimamicoRapidoTotalMuestras() As Integer
        Public Property proBufferMuestrasUnidad() As Integer
        Public Property proCursorActivo() As Boolean
            Get
                Return _blnCursorActivo
            End Get
            Set(ByVal value As Boolean)
                _blnCursorActivo = value
                _pnlPanel.Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Al activarlo o desactivarlo el gráfico vuelve a sus ejes sin zoom.
        ''' </summary>
        Public Property proZoomActivo() As Boolean
            Get
                Return _blnZoomActivo
            End Get
            Set(ByVal value As Boolean)
                _blnZoomActivo = value
                _dblZoom = Nothing
                _pntZoomInicio = Nothing
                _pnlPanel.Invalidate()
            End Set
        End Property
        Public ReadOnly Property proTrazoNumero() As Integer
            Get
                Return _lstTrazos.Count
            End Get
        End Property
        ' Propiedades de los ejes: intEje es el eje del grupo, que tiene uno solo.
        Public Property proEjeEscalaTipo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As clsGraficoEje.enuEscalaTipo
            Get
                Return _clsEjes(enuGrupo).enuEscala
            End Get
            Set(ByVal value As clsGraficoEje.enuEscalaTipo)
                _clsEjes(enuGrupo).enuEscala = value
            End Set
        End Property
        Public Property proEjeTitulo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As String
            Get
                Return _clsEjes(enuGrupo).strTitulo
            End Get
            Set(ByVal value As String)
                _clsEjes(enuGrupo).strTitulo = value
            End Set
        End Property
        Public Property proEjeEscalaColorTexto(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
            Get
                Return _clsEjes(enuGrupo).clrTexto
            End Get
            Set(ByVal value As Color)
                _clsEjes(enuGrupo).clrTexto = value
            End Set
        End Property
        Public Property proEjeEscalaColor(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
            Get
                Return _clsEjes(enuGrupo).clrEscala
            End Get
            Set(ByVal value As Color)
                _clsEjes(enuGrupo).clrEscala = value
            End Set
        End Property
        Public Property proEjeGridUnidadesTipo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As clsGraficoEje.enuGridTipo
            Get
                Return _clsEjes(enuGrupo).enuGridUnidades
            End Get
            Set(ByVal value As clsGraficoEje.enuGridTipo)
                _clsEjes(enuGrupo).enuGridUnidades = value
            End Set
        End Property
        Public Property proEjeGridUnidadesVisible(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Boolean
            Get
                Return _clsEjes(enuGrupo).blnGridUnidades
            End Get
            Set(ByVal value As Boolean)
                _clsEjes(enuGrupo).blnGridUnidades = value
            End Set
        End Property
        Public Property proEjeGridUnidadesColor(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
            Get
                Return _clsEjes(enuGrupo).clrGridUnidades
            End Get
            Set(ByVal value As Color)
                _clsEjes(enuGrupo).clrGridUnidades = value
            End Set
        End Property
        Public Property proEjeGridEntreUnidadesTipo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As clsGraficoEje.enuGridTipo
            Get
                Return _clsEjes(enuGrupo).enuGridEntreUnidades
            End Get
            Set(ByVal value As clsGraficoEje.enuGridTipo)
                _clsEjes(enuGrupo).enuGridEntreUnidades = value
            End Set
        End Property
        Public Property proEjeGridEntreUnidadesVisible(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Boolean
            Get
                Return _clsEjes(enuGrupo).blnGridEntreUnidades
            End Get
            Set(ByVal value As Boolean)
                _clsEjes(enuGrupo).blnGridEntreUnidades = value
            End Set
        End Property
        Public Property proEjeGridEntreUnidadesColor(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
            Get
                Return _clsEjes(enuGrupo).clrGridEntreUnidades
            End Get
            Set(ByVal value As Color)
                _clsEjes(enuGrupo).clrGridEntreUnidades = value
            End Set
        End Property
        Public Property proEjeUnidadesNumeroDigitosPrecision(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Integer
            Get
                Return _clsEjes(enuGrupo).intDigitos
            End Get
            Set(ByVal value As Integer)
                _clsEjes(enuGrupo).intDigitos = value
            End Set
        End Property
        Public Property proEjeUnidadesUnidadInicial(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Single
            Get
                Return _clsEjes(enuGrupo).sngInicial
            End Get
            Set(ByVal value As Single)
                _clsEjes(enuGrupo).sngInicial = value
            End Set
        End Property
        Public Property proEjeUnidadesUnidadFinal(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Single
            Get
                Return _clsEjes(enuGrupo).sngFinal
            End Get
            Set(ByVal value As Single)
                _clsEjes(enuGrupo).sngFinal = value
            End Set
        End Property
        Public Property proEjeUnidadesNumero(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Integer
            Get
                Return _clsEjes(enuGrupo).intUnidades
            End Get
            Set(ByVal value As Integer)
                _clsEjes(enuGrupo).intUnidades = value
            End Set
        End Property
        ''' <summary>
        ''' Con un valor n distinto de 0 los textos de las unidades se desplazan 1/n de unidad.
        ''' </summary>
        Public Property proEjeEscalaFraccionDesplazamientoVisualizacion(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Single
            Get
                Return _clsEjes(enuGrupo).sngDesplazamiento
            End Get
            Set(ByVal value As Single)
                _clsEjes(enuGrupo).sngDesplazamiento = value
            End Set
        End Property
#End Region

#Region "Trazos"
        Public Sub subTrazoAnade(ByRef clsError As clsError, ByVal clrTrazo As Color, ByVal enuTipo As clsGraficoTrazo.enuTipo, ByVal clrMarcador As Color,
                                 ByVal blnMarcador As Boolean, ByVal intTamanoMarcador As Integer, ByVal intGrosor As Integer, ByVal intEje As Integer,
                                 ByVal blnVisible As Boolean, ByVal enuPosicion As enuDatosInstantaneosPosicion)
            _lstTrazos.Add(New clsGraficoTrazo With {.clrTrazo = clrTrazo, .enuTrazo = enuTipo, .clrMarcador = If(blnMarcador, clrMarcador, clrTrazo),
                                                     .intTamanoMarcador = intTamanoMarcador, .intGrosor = intGrosor, .blnVisible = blnVisible})
        End Sub
        Public Sub subTrazoPintaValorEstatico(ByRef clsError As clsError, ByVal intTrazo As Integer, ByVal dblX As Double, ByVal dblY As Double)
            _lstTrazos(intTrazo).lstPuntos.Add({dblX, dblY})
            _pnlPanel.Invalidate()
        End Sub
        Public Sub subTrazoBufferInicializa(ByRef clsError As clsError)
            For Each clsTrazo As clsGraficoTrazo In _lstTrazos
                clsTrazo.lstPuntos.Clear()
            Next
            _pnlPanel.Invalidate()
        End Sub
        Public Sub subBufferInicializa(ByRef clsError As clsError)
            subTrazoBufferInicializa(clsError)
        End Sub
        Public Sub subTrazoOrdenaDatosEjeX(ByRef clsError As clsError, ByVal intTrazo As Integer)
            _lstTrazos(intTrazo).lstPuntos = _lstTrazos(intTrazo).lstPuntos.OrderBy(Function(dblPunto) dblPunto(0)).ToList
        End Sub
        ''' <summary>
        ''' Ajusta a los valores de los trazos los ejes de escala automática.
        ''' </summary>
        Public Sub subEjeAutoDimension(ByRef clsError As clsError)
            For intEje As Integer = 0 To 1
                Dim intCoordenada As Integer = intEje
                Dim dblValores As List(Of Double) = _lstTrazos.SelectMany(Function(clsTrazo) clsTrazo.lstPuntos).Select(Function(dblPunto) dblPunto(intCoordenada)).ToList
                If dblValores.Count > 0 And _clsEjes(intEje).enuEscala = clsGraficoEje.enuEscalaTipo.gAutomatica Then _clsEjes(intEje).subAjusta(dblValores.Min, dblValores.Max)
            Next
        End Sub
        Public Sub subLiberaMemoria(ByRef clsError As clsError)
            _lstTrazos.Clear()
        End Sub
#End Region

#Region "Impresión, propiedades y listado"
        Public Sub subImprime(ByRef clsError As clsError)
            Try
                ' La vista preliminar de Mono deja en el documento su controlador, que no imprime.
                _pdcDocumento.PrintController = New StandardPrintController
                _pdcDocumento.Print()
            Catch excError As Exception
                clsError.subAnadeMensaje(excError)
            End Try
        End Sub
        ''' <summary>
        ''' Imprime el gráfico como imagen en los márgenes: el texto que Mono dibuja en la impresora sale en
        ''' otra escala que las líneas.
        ''' </summary>
        Private Sub subImprimePagina(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Using bmpPagina As New Bitmap(e.MarginBounds.Width, e.MarginBounds.Height)
                Using grf As Graphics = Graphics.FromImage(bmpPagina)
                    subDibuja(grf, New Rectangle(Point.Empty, bmpPagina.Size), False)
                End Using
                e.Graphics.DrawImage(bmpPagina, e.MarginBounds)
            End Using
        End Sub
        Public Sub subImprimeComo(ByRef clsError As clsError)
            Using dlgImprime As New PrintDialog With {.Document = _pdcDocumento}
                If dlgImprime.ShowDialog() = DialogResult.OK Then subImprime(clsError)
            End Using
        End Sub
        Public Sub subImprimeVistaPreliminar(ByRef clsError As clsError)
            Using dlgVista As New PrintPreviewDialog With {.Document = _pdcDocumento}
                V15_LibClasesVB.modModuloGeneral.subActivaImprimirVistaPreliminar(dlgVista)
                dlgVista.ShowDialog()
            End Using
        End Sub
        Public Sub subImprimePropiedades(ByRef clsError As clsError)
            Using dlgPagina As New PageSetupDialog With {.Document = _pdcDocumento}
                dlgPagina.ShowDialog()
            End Using
        End Sub
        Public Sub subPropiedades(ByRef clsError As clsError)
            subMuestraDialogo("Propiedades del gráfico", New PropertyGrid With {.SelectedObject = Me})
            _pnlPanel.Invalidate()
        End Sub
        Public Sub subListadoValoresGrafico(ByRef clsError As clsError)
            subMuestraListado(fntListado())
        End Sub
        Friend Function fntListado() As String
            fntListado = proTitulo & vbCrLf
            For intTrazo As Integer = 0 To _lstTrazos.Count - 1
                fntListado &= "Trazo " & intTrazo + 1 & vbCrLf & "X" & vbTab & "Y" & vbCrLf
                For Each dblPunto As Double() In _lstTrazos(intTrazo).lstPuntos
                    fntListado &= dblPunto(0) & vbTab & dblPunto(1) & vbCrLf
                Next
            Next
        End Function
#End Region

#Region "Fichero .grp"
        Friend Sub subEscribe(ByVal stwFichero As IO.StreamWriter)
            Dim cinInvariante As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            stwFichero.WriteLine(String.Format(cinInvariante, "Gráfico{0}{1}{0}{2}{0}{3}{0}{4}{0}{5}{0}{6}", vbTab, CInt(_enuTipo), rcfPosicion.X, rcfPosicion.Y, rcfPosicion.Width, rcfPosicion.Height, proTitulo))
            For intEje As Integer = 0 To 1
                With _clsEjes(intEje)
                    stwFichero.WriteLine(String.Format(cinInvariante, "Eje{0}{1}{0}{2}{0}{3:R}{0}{4:R}{0}{5}{0}{6}{0}{7}", vbTab, intEje, CInt(.enuEscala), .sngInicial, .sngFinal, .intUnidades, .intDigitos, .strTitulo))
                End With
            Next
            For Each clsTrazo As clsGraficoTrazo In _lstTrazos
                With clsTrazo
                    stwFichero.WriteLine(String.Format(cinInvariante, "Trazo{0}{1}{0}{2}{0}{3}{0}{4}{0}{5}{0}{6}", vbTab, .clrTrazo.ToArgb, CInt(.enuTrazo), .clrMarcador.ToArgb, .intTamanoMarcador, .intGrosor, .blnVisible))
                End With
                For Each dblPunto As Double() In clsTrazo.lstPuntos
                    stwFichero.WriteLine(String.Format(cinInvariante, "Punto{0}{1:R}{0}{2:R}", vbTab, dblPunto(0), dblPunto(1)))
                Next
            Next
        End Sub
        Friend Sub subLeeCampos(ByVal strCampos() As String)
            Dim cinInvariante As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            Select Case strCampos(0)
                Case "Gráfico"
                    _enuTipo = CInt(strCampos(1))
                    rcfPosicion = New RectangleF(Single.Parse(strCampos(2), cinInvariante), Single.Parse(strCampos(3), cinInvariante),
                                                 Single.Parse(strCampos(4), cinInvariante), Single.Parse(strCampos(5), cinInvariante))
                    proTitulo = strCampos(6)
                Case "Eje"
                    With _clsEjes(CInt(strCampos(1)))
                        .enuEscala = CInt(strCampos(2))
                        .sngInicial = Single.Parse(strCampos(3), cinInvariante)
                        .sngFinal = Single.Parse(strCampos(4), cinInvariante)
                        .intUnidades = CInt(strCampos(5))
                        .intDigitos = CInt(strCampos(6))
                        .strTitulo = strCampos(7)
                    End With
                Case "Trazo"
                    _lstTrazos.Add(New clsGraficoTrazo With {.clrTrazo = Color.FromArgb(CInt(strCampos(1))), .enuTrazo = CInt(strCampos(2)), .clrMarcador = Color.FromArgb(CInt(strCampos(3))),
                                                             .intTamanoMarcador = CInt(strCampos(4)), .intGrosor = CInt(strCampos(5)), .blnVisible = CBool(strCampos(6))})
                Case "Punto"
                    _lstTrazos(_lstTrazos.Count - 1).lstPuntos.Add({Double.Parse(strCampos(1), cinInvariante), Double.Parse(strCampos(2), cinInvariante)})
            End Select
        End Sub
#End Region

#Region "Pintado y ratón"
        ''' <summary>
        ''' Pinta el gráfico en rctGrafico: fondo, marco, título, rejilla, ejes con sus unidades y títulos
        ''' y trazos; en pantalla también el cursor y el rectángulo del zoom.
        ''' </summary>
        Friend Sub subDibuja(ByVal grf As Graphics, ByVal rctGrafico As Rectangle, ByVal blnPantalla As Boolean)
            Dim fntTexto As Font = Control.DefaultFont
            Dim sngLinea As Single = fntTexto.GetHeight(grf)
            Dim fmtCentro As New StringFormat With {.Alignment = StringAlignment.Center}
            Dim fmtDerecha As New StringFormat With {.Alignment = StringAlignment.Far}
            Dim dblRango() As Double = If(_dblZoom, New Double() {_clsEjes(0).sngInicial, _clsEjes(0).sngFinal, _clsEjes(1).sngInicial, _clsEjes(1).sngFinal})
            Dim fntMarca As Func(Of Integer, Integer, Double) = Function(intEje, intMarca) dblRango(2 * intEje) + intMarca * (dblRango(2 * intEje + 1) - dblRango(2 * intEje)) / _clsEjes(intEje).intUnidades
            Dim fntEtiqueta As Func(Of Integer, Integer, String) = Function(intEje, intMarca) fntMarca(intEje, intMarca).ToString(If(_dblZoom Is Nothing, "F" & _clsEjes(intEje).intDigitos, "G4"))
            Dim sngAnchoEtiquetas As Single = 0
            For intMarca As Integer = 0 To _clsEjes(1).intUnidades
                sngAnchoEtiquetas = Math.Max(sngAnchoEtiquetas, grf.MeasureString(fntEtiqueta(1, intMarca), fntTexto).Width)
            Next
            Dim rctZona As Rectangle = Rectangle.FromLTRB(rctGrafico.Left + sngLinea * 1.5 + sngAnchoEtiquetas + 4, rctGrafico.Top + sngLinea * 2.5,
                                                          rctGrafico.Right - sngLinea * 1.5, rctGrafico.Bottom - sngLinea * 3)
            Dim fntPixel As Func(Of Integer, Double, Single) = Function(intEje, dblValor) If(intEje = 0, rctZona.Left + (dblValor - dblRango(0)) / (dblRango(1) - dblRango(0)) * rctZona.Width,
                                                                                             rctZona.Bottom - (dblValor - dblRango(2)) / (dblRango(3) - dblRango(2)) * rctZona.Height)
            Dim subLinea As Action(Of Pen, Integer, Single) = Sub(penLinea, intEje, sngPixel) If intEje = 0 Then grf.DrawLine(penLinea, sngPixel, rctZona.Top, sngPixel, rctZona.Bottom) Else grf.DrawLine(penLinea, rctZona.Left, sngPixel, rctZona.Right, sngPixel)

            grf.FillRectangle(New SolidBrush(proFondoColor), rctGrafico)
            grf.DrawRectangle(New Pen(proMarcoColor), rctGrafico.X, rctGrafico.Y, rctGrafico.Width - 1, rctGrafico.Height - 1)
            grf.DrawString(proTitulo, New Font(fntTexto, FontStyle.Bold), New SolidBrush(proTituloColor), rctGrafico.Left + rctGrafico.Width / 2, rctGrafico.Top + sngLinea / 2, fmtCentro)
            For intEje As Integer = 0 To 1
                Dim clsEje As clsGraficoEje = _clsEjes(intEje)
                Dim dblUnidad As Double = fntMarca(intEje, 1) - fntMarca(intEje, 0)
                Dim dblDesplazamiento As Double = If(clsEje.sngDesplazamiento = 0, 0, dblUnidad / clsEje.sngDesplazamiento)
                For intMarca As Integer = 0 To clsEje.intUnidades
                    If clsEje.blnGridUnidades Then subLinea(New Pen(clsEje.clrGridUnidades) With {.DashStyle = Drawing2D.DashStyle.Dot}, intEje, fntPixel(intEje, fntMarca(intEje, intMarca)))
                    If clsEje.blnGridEntreUnidades And intMarca < clsEje.intUnidades Then subLinea(New Pen(clsEje.clrGridEntreUnidades) With {.DashStyle = Drawing2D.DashStyle.Dot}, intEje, fntPixel(intEje, fntMarca(intEje, intMarca) + dblUnidad / 2))
                    If fntMarca(intEje, intMarca) + dblDesplazamiento <= dblRango(2 * intEje + 1) + dblUnidad / 1000 Then
                        Dim sngPixel As Single = fntPixel(intEje, fntMarca(intEje, intMarca) + dblDesplazamiento)
                        grf.DrawString(fntEtiqueta(intEje, intMarca), fntTexto, New SolidBrush(clsEje.clrTexto), If(intEje = 0, New PointF(sngPixel, rctZona.Bottom + 3), New PointF(rctZona.Left - 3, sngPixel - sngLinea / 2)), If(intEje = 0, fmtCentro, fmtDerecha))
                    End If
                Next
            Next
            grf.DrawLine(New Pen(_clsEjes(0).clrEscala), rctZona.Left, rctZona.Bottom, rctZona.Right, rctZona.Bottom)
            grf.DrawLine(New Pen(_clsEjes(1).clrEscala), rctZona.Left, rctZona.Top, rctZona.Left, rctZona.Bottom)
            If proPintadoZonaTrazosMarco Then grf.DrawRectangle(New Pen(proPintadoZonaTrazosMarcoColor), rctZona)
            grf.DrawString(_clsEjes(0).strTitulo, fntTexto, New SolidBrush(_clsEjes(0).clrTexto), rctZona.Left + rctZona.Width / 2, rctZona.Bottom + sngLinea * 1.5, fmtCentro)
            Dim gstEstado As Drawing2D.GraphicsState = grf.Save()
            grf.TranslateTransform(rctGrafico.Left + 2, rctZona.Top + rctZona.Height / 2)
            grf.RotateTransform(-90)
            grf.DrawString(_clsEjes(1).strTitulo, fntTexto, New SolidBrush(_clsEjes(1).clrTexto), 0, 0, fmtCentro)
            grf.Restore(gstEstado)

            grf.SetClip(rctZona)
            For Each clsTrazo As clsGraficoTrazo In _lstTrazos.Where(Function(clsVisible) clsVisible.blnVisible)
                Dim pntPuntos() As PointF = clsTrazo.lstPuntos.Select(Function(dblPunto) New PointF(fntPixel(0, dblPunto(0)), fntPixel(1, dblPunto(1)))).ToArray
                If clsTrazo.enuTrazo = clsGraficoTrazo.enuTipo.COLUMNA_UNIDAD_PROPORCIONAL_RELATIVO_AREA Then
                    ' Cada columna mide una unidad del eje horizontal y acaba en su X.
                    Dim dblUnidad As Double = (_clsEjes(0).sngFinal - _clsEjes(0).sngInicial) / _clsEjes(0).intUnidades
                    For Each dblPunto As Double() In clsTrazo.lstPuntos
                        Dim rcfColumna As RectangleF = RectangleF.FromLTRB(fntPixel(0, dblPunto(0) - dblUnidad), Math.Min(fntPixel(1, dblPunto(1)), fntPixel(1, 0)),
                                                                           fntPixel(0, dblPunto(0)), Math.Max(fntPixel(1, dblPunto(1)), fntPixel(1, 0)))
                        grf.FillRectangle(New SolidBrush(clsTrazo.clrTrazo), rcfColumna)
                        grf.DrawRectangle(New Pen(proFondoColor), rcfColumna.X, rcfColumna.Y, rcfColumna.Width, rcfColumna.Height)
                    Next
                End If
                If (clsTrazo.enuTrazo = clsGraficoTrazo.enuTipo.gLineas Or clsTrazo.enuTrazo = clsGraficoTrazo.enuTipo.gLineasPuntos) And pntPuntos.Length > 1 Then grf.DrawLines(New Pen(clsTrazo.clrTrazo, clsTrazo.intGrosor), pntPuntos)
                If clsTrazo.enuTrazo = clsGraficoTrazo.enuTipo.gPuntos Or clsTrazo.enuTrazo = clsGraficoTrazo.enuTipo.gLineasPuntos Then
                    For Each pntPunto As PointF In pntPuntos
                        grf.FillEllipse(New SolidBrush(clsTrazo.clrMarcador), New RectangleF(pntPunto.X - clsTrazo.intTamanoMarcador / 2, pntPunto.Y - clsTrazo.intTamanoMarcador / 2, clsTrazo.intTamanoMarcador, clsTrazo.intTamanoMarcador))
                    Next
                End If
            Next

            If blnPantalla Then
                _dblRango = dblRango
                _rctZona = rctZona
                Dim penCursor As New Pen(proTituloColor) With {.DashStyle = Drawing2D.DashStyle.Dash}
                If _blnCursorActivo AndAlso _pntRaton.HasValue AndAlso rctZona.Contains(_pntRaton.Value) Then
                    subLinea(penCursor, 0, _pntRaton.Value.X)
                    subLinea(penCursor, 1, _pntRaton.Value.Y)
                    grf.DrawString("X: " & fntValor(0, _pntRaton.Value.X).ToString("G5") & "  Y: " & fntValor(1, _pntRaton.Value.Y).ToString("G5"), fntTexto,
                                   New SolidBrush(proTituloColor), _pntRaton.Value.X + 4, _pntRaton.Value.Y - sngLinea - 2)
                End If
                If _pntZoomInicio.HasValue Then grf.DrawRectangle(penCursor, rctEntrePuntos(_pntZoomInicio.Value, _pntRaton.Value))
            End If
            grf.ResetClip()
        End Sub

        ''' <summary>
        ''' Ratón sobre el panel (intAccion 0 pulsa, 1 mueve, 2 suelta): mueve el cursor, y con el zoom
        ''' activo el rectángulo arrastrado dentro de la zona de trazos pasa a ser la escala.
        ''' </summary>
        Friend Sub subRaton(ByVal e As MouseEventArgs, ByVal intAccion As Integer)
            _pntRaton = e.Location
            If _blnZoomActivo And intAccion = 0 And _rctZona.Contains(e.Location) Then _pntZoomInicio = e.Location
            If intAccion = 2 And _pntZoomInicio.HasValue Then
                Dim rctZoom As Rectangle = rctEntrePuntos(_pntZoomInicio.Value, e.Location)
                If rctZoom.Width > 2 And rctZoom.Height > 2 Then _dblZoom = {fntValor(0, rctZoom.Left), fntValor(0, rctZoom.Right), fntValor(1, rctZoom.Bottom), fntValor(1, rctZoom.Top)}
                _pntZoomInicio = Nothing
            End If
            If _blnCursorActivo Or _blnZoomActivo Then _pnlPanel.Invalidate()
        End Sub
        Private Function fntValor(ByVal intEje As Integer, ByVal sngPixel As Single) As Double
            If intEje = 0 Then Return _dblRango(0) + (sngPixel - _rctZona.Left) / _rctZona.Width * (_dblRango(1) - _dblRango(0))
            Return _dblRango(2) + (_rctZona.Bottom - sngPixel) / _rctZona.Height * (_dblRango(3) - _dblRango(2))
        End Function
        Private Function rctEntrePuntos(ByVal pntA As Point, ByVal pntB As Point) As Rectangle
            Return Rectangle.FromLTRB(Math.Min(pntA.X, pntB.X), Math.Min(pntA.Y, pntB.Y), Math.Max(pntA.X, pntB.X), Math.Max(pntA.Y, pntB.Y))
        End Function
#End Region
    End Class

    ''' <summary>
    ''' Eje de un gráfico: título, escala (unidad inicial, final y número de unidades), colores y rejilla.
    ''' </summary>
    Public Class clsGraficoEje
        Public Enum enuEscalaTipo
            gAutomatica
            INDEFINIDA_SIN_EJE_STATIC
        End Enum
        Public Enum enuGridTipo
            PUNTOS
        End Enum

        Friend strTitulo As String = ""
        Friend enuEscala As enuEscalaTipo
        Friend clrEscala As Color = Color.Black
        Friend clrTexto As Color = Color.Black
        Friend enuGridUnidades As enuGridTipo
        Friend blnGridUnidades As Boolean = True
        Friend clrGridUnidades As Color = Color.Gray
        Friend enuGridEntreUnidades As enuGridTipo
        Friend blnGridEntreUnidades As Boolean
        Friend clrGridEntreUnidades As Color = Color.LightGray
        Friend intDigitos As Integer = 0
        Friend sngInicial As Single = 0
        Friend sngFinal As Single = 10
        Friend intUnidades As Integer = 5
        Friend sngDesplazamiento As Single

        ''' <summary>
        ''' Ajusta la escala a los valores: una unidad redonda (1, 2 o 5 por una potencia de 10) que da
        ''' unas cinco unidades, extremos múltiplos de ella y los decimales que la muestran. Si todos los
        ''' valores son iguales la escala va de uno menos a uno más.
        ''' </summary>
        Friend Sub subAjusta(ByVal dblMinimo As Double, ByVal dblMaximo As Double)
            If dblMaximo = dblMinimo Then
                dblMinimo -= 1
                dblMaximo += 1
            End If
            Dim dblPotencia As Double = 10 ^ Math.Floor(Math.Log10((dblMaximo - dblMinimo) / 5))
            Dim dblUnidad As Double = dblPotencia * {1, 2, 5, 10}.First(Function(intFactor) intFactor * dblPotencia >= (dblMaximo - dblMinimo) / 5)
            sngInicial = Math.Floor(dblMinimo / dblUnidad) * dblUnidad
            sngFinal = Math.Ceiling(dblMaximo / dblUnidad) * dblUnidad
            intUnidades = Math.Round((sngFinal - sngInicial) / dblUnidad)
            intDigitos = Math.Max(0, -Math.Floor(Math.Log10(dblUnidad)))
        End Sub
    End Class

    ''' <summary>
    ''' Trazo de un gráfico: su aspecto y sus valores (pares X, Y).
    ''' </summary>
    Public Class clsGraficoTrazo
        Public Enum enuTipo
            gPuntos
            gLineas
            gLineasPuntos
            COLUMNA_UNIDAD_PROPORCIONAL_RELATIVO_AREA
        End Enum

        Friend clrTrazo As Color
        Friend enuTrazo As enuTipo
        Friend clrMarcador As Color
        Friend intTamanoMarcador As Integer
        Friend intGrosor As Integer
        Friend blnVisible As Boolean
        Friend lstPuntos As New List(Of Double())
    End Class

    ''' <summary>
    ''' Diálogos de la librería de gráficos: un control (propiedades, listado) y el botón Aceptar.
    ''' </summary>
    Friend Module modGraficosDialogo
        Friend Sub subMuestraDialogo(ByVal strTitulo As String, ByVal ctlContenido As Control)
            Using frmDialogo As New Form With {.Text = strTitulo, .Size = New Size(420, 460), .StartPosition = FormStartPosition.CenterScreen}
                Dim cmdAceptar As New Button With {.Text = "Aceptar", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                ctlContenido.Dock = DockStyle.Fill
                frmDialogo.Controls.Add(ctlContenido)
                frmDialogo.Controls.Add(cmdAceptar)
                frmDialogo.AcceptButton = cmdAceptar
                frmDialogo.ShowDialog()
            End Using
        End Sub
        Friend Sub subMuestraListado(ByVal strListado As String)
            subMuestraDialogo("Listado de datos", New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Text = strListado})
        End Sub
    End Module
End Namespace
