' Stand-in for the maker's chart library in V15_LibClasesVB (clsGraficoPaginaGrupo, clsGraficoPagina,
' clsGrafico, clsGraficoEje, clsGraficoTrazo).
Namespace V15_LibClasesVB
    Public Class clsGraficoPaginaGrupo
        Public Sub New(ByRef clsError As clsError, ByVal clsImagenes As clsImagenes, ByVal strNombre As String, ByVal strUbicacion As String)
        End Sub
        Public Sub subPaginaAnade(ByRef clsError As clsError, ByVal pnlPanel As Panel, ByVal enuDistribucion As clsGraficoPagina.enuDistribucionGraficos)
        End Sub
        Public ReadOnly Property proPagina(ByVal intPagina As Integer) As clsGraficoPagina
            Get
                Return Nothing
            End Get
        End Property
        Public Sub subPintadoActualiza(ByRef clsError As clsError)
        End Sub
    End Class

    Public Class clsGraficoPagina
        Public Enum enuDistribucionGraficos
            gMixta
            SIMPLE
            gLongitud
            gAnchura
        End Enum
        Public Sub New(ByRef clsError As clsError, ByVal clsImagenes As clsImagenes, ByVal strNombre As String, ByVal strUbicacion As String,
                       ByVal pnlPanel As Panel, ByVal enuDistribucion As enuDistribucionGraficos)
        End Sub
        Public ReadOnly Property proGrafico(ByVal intGrafico As Integer) As clsGrafico
            Get
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property proGraficosNumero() As Integer
            Get
                Return 0
            End Get
        End Property
        Public Property proGraficosDistribucion() As enuDistribucionGraficos
        Public Property proGraficosNumeroPaginaImpresa() As Integer
        Public Sub subGraficoAnade(ByRef clsError As clsError, ByVal enuTipo As clsGrafico.enuTipo, ByVal sngX As Single, ByVal sngY As Single, ByVal sngAncho As Single, ByVal sngAlto As Single)
        End Sub
        Public Sub subGraficoBorra(ByRef clsError As clsError)
        End Sub
        Public Sub subPintadoActualiza(ByRef clsError As clsError)
        End Sub
        Public Sub subGuarda(ByRef clsError As clsError)
        End Sub
        Public Sub subGuardaComo(ByRef clsError As clsError)
        End Sub
        Public Sub subLee(ByRef clsError As clsError, ByVal strFichero As String, ByVal intGrafico As Integer)
        End Sub
        Public Sub subImagenGrabaComo(ByRef clsError As clsError)
        End Sub
        Public Sub subImagenCopiaPortaPapeles(ByRef clsError As clsError)
        End Sub
        Public Sub subPropiedades(ByRef clsError As clsError)
        End Sub
        Public Sub subListadoValoresGrafico()
        End Sub
    End Class

    Public Class clsGrafico
        Public Enum enuTipo
            gEstático
            MULTIESCALA
        End Enum
        Public Enum enuGrupoEjes
            gX = 0
            HORIZONTAL = 0
            gY = 1
            VERTICAL = 1
        End Enum
        Public Enum enuDatosInstantaneosPosicion
            gDerecha
            BASE
        End Enum

        Public Property proTitulo() As String
        Public Property proTituloColor() As Color
        Public Property proFondoColor() As Color
        Public Property proMarcoColor() As Color
        Public Property proPintadoZonaTrazosMarco() As Boolean
        Public Property proPintadoZonaTrazosMarcoColor() As Color
        Public Property proMenuContextualActivo() As Boolean
        Public Property proDibujoLibreProfundidad() As Integer
        Public Property proDibujoLibreActivo() As Boolean
        Public Property proTrazoGuardaValores() As Boolean
        Public Property proCursorActivo() As Boolean
        Public Property proCursorInterrupcionesActivo() As Boolean
        Public Property proDatosInstantaneosActivo() As Boolean
        Public Property proZoomActivo() As Boolean
        Public Property proBufferDimamicoRapidoTotalMuestras() As Integer
        Public Property proBufferMuestrasUnidad() As Integer
        Public ReadOnly Property proTrazoNumero() As Integer
            Get
                Return 0
            End Get
        End Property
        Public Property proEjeEscalaTipo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As clsGraficoEje.enuEscalaTipo
            Get
                Return Nothing
            End Get
            Set(ByVal value As clsGraficoEje.enuEscalaTipo)
            End Set
        End Property
        Public Property proEjeTitulo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property
        Public Property proEjeEscalaColorTexto(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
            Get
                Return Nothing
            End Get
            Set(ByVal value As Color)
            End Set
        End Property
        Public Property proEjeEscalaColor(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
            Get
                Return Nothing
            End Get
            Set(ByVal value As Color)
            End Set
        End Property
        Public Property proEjeGridUnidadesTipo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As clsGraficoEje.enuGridTipo
            Get
                Return Nothing
            End Get
            Set(ByVal value As clsGraficoEje.enuGridTipo)
            End Set
        End Property
        Public Property proEjeGridUnidadesVisible(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Boolean
            Get
                Return Nothing
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
        Public Property proEjeGridUnidadesColor(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
            Get
                Return Nothing
            End Get
            Set(ByVal value As Color)
            End Set
        End Property
        Public Property proEjeGridEntreUnidadesTipo(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As clsGraficoEje.enuGridTipo
            Get
                Return Nothing
            End Get
            Set(ByVal value As clsGraficoEje.enuGridTipo)
            End Set
        End Property
        Public Property proEjeGridEntreUnidadesVisible(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Boolean
            Get
                Return Nothing
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
        Public Property proEjeGridEntreUnidadesColor(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Color
            Get
                Return Nothing
            End Get
            Set(ByVal value As Color)
            End Set
        End Property
        Public Property proEjeUnidadesNumeroDigitosPrecision(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Integer
            Get
                Return Nothing
            End Get
            Set(ByVal value As Integer)
            End Set
        End Property
        Public Property proEjeUnidadesUnidadInicial(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Single
            Get
                Return Nothing
            End Get
            Set(ByVal value As Single)
            End Set
        End Property
        Public Property proEjeUnidadesUnidadFinal(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Single
            Get
                Return Nothing
            End Get
            Set(ByVal value As Single)
            End Set
        End Property
        Public Property proEjeUnidadesNumero(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Integer
            Get
                Return Nothing
            End Get
            Set(ByVal value As Integer)
            End Set
        End Property
        Public Property proEjeEscalaFraccionDesplazamientoVisualizacion(ByVal enuGrupo As enuGrupoEjes, ByVal intEje As Integer) As Single
            Get
                Return Nothing
            End Get
            Set(ByVal value As Single)
            End Set
        End Property
        Public Sub subTrazoAnade(ByRef clsError As clsError, ByVal clrTrazo As Color, ByVal enuTipo As clsGraficoTrazo.enuTipo, ByVal clrMarcador As Color,
                                 ByVal blnMarcador As Boolean, ByVal intTamanoMarcador As Integer, ByVal intGrosor As Integer, ByVal intEje As Integer,
                                 ByVal blnVisible As Boolean, ByVal enuPosicion As enuDatosInstantaneosPosicion)
        End Sub
        Public Sub subTrazoPintaValorEstatico(ByRef clsError As clsError, ByVal intTrazo As Integer, ByVal dblX As Double, ByVal dblY As Double)
        End Sub
        Public Sub subTrazoBufferInicializa(ByRef clsError As clsError)
        End Sub
        Public Sub subTrazoOrdenaDatosEjeX(ByRef clsError As clsError, ByVal intTrazo As Integer)
        End Sub
        Public Sub subEjeAutoDimension(ByRef clsError As clsError)
        End Sub
        Public Sub subBufferInicializa(ByRef clsError As clsError)
        End Sub
        Public Sub subImprime(ByRef clsError As clsError)
        End Sub
        Public Sub subImprimeComo(ByRef clsError As clsError)
        End Sub
        Public Sub subImprimeVistaPreliminar(ByRef clsError As clsError)
        End Sub
        Public Sub subImprimePropiedades(ByRef clsError As clsError)
        End Sub
        Public Sub subPropiedades(ByRef clsError As clsError)
        End Sub
        Public Sub subListadoValoresGrafico(ByRef clsError As clsError)
        End Sub
        Public Sub subLiberaMemoria(ByRef clsError As clsError)
        End Sub
    End Class

    Public Class clsGraficoEje
        Public Enum enuEscalaTipo
            gAutomatica
            gAutoescala = gAutomatica
            INDEFINIDA_SIN_EJE_STATIC
        End Enum
        Public Enum enuGridTipo
            PUNTOS
        End Enum
    End Class

    Public Class clsGraficoTrazo
        Public Enum enuTipo
            gPuntos
            gLineas
            gLineasPuntos
            COLUMNA_UNIDAD_PROPORCIONAL_RELATIVO_AREA
        End Enum
    End Class
End Namespace
