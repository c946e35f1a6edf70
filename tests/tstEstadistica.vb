' Estadística: distribuciones de probabilidad (frmDistribuciones -> clsCalculosEstadisticos -> librería nativa)
' y análisis de los datos de una ventana de datos, contrastados con valores de tablas o calculados a mano.
Imports V15_LibClasesVB

Public Class tstEstadistica

#Region "Distribuciones"

    Private Shared Function ctlControl(ByVal frm As Form, ByVal strNombre As String) As Control
        Return frm.Controls.Find(strNombre, True)(0)
    End Function

    ''' <summary>
    ''' Elige distribución y modo en los combos, rellena los campos y pulsa Calcular; devuelve txtSalida.
    ''' </summary>
    Private Shared Function strCalculaDistribucion(ByVal intDistribucion As Integer, ByVal intModo As Integer, _
                                                   ByVal ParamArray strCampos() As String) As String
        frmArrancaPrincipal()
        Dim frmDistribucion As New frmDistribuciones
        frmDistribucion.Show()
        CType(ctlControl(frmDistribucion, "cboDistribucion"), ComboBox).SelectedIndex = intDistribucion
        CType(ctlControl(frmDistribucion, "cboModoCalculo"), ComboBox).SelectedIndex = intModo
        For intCampo As Integer = 0 To strCampos.Length - 1
            ctlControl(frmDistribucion, "txtVariable" & (intCampo + 1)).Text = strCampos(intCampo)
        Next
        CType(ctlControl(frmDistribucion, "cmdCalcular"), Button).PerformClick()
        strCalculaDistribucion = ctlControl(frmDistribucion, "txtSalida").Text
        frmDistribucion.Close()
    End Function

    ' Valores de tablas: normal tipificada, t(10), F(5,10), Ji²(10) al 0,95 o 0,975; Poisson(1) y
    ' binomial(10; 0,5) acumuladas hasta 2.
    <Theory>
    <InlineData(0, 0, 10, 0.5, 2, 0.0546875)>
    <InlineData(1, 0, 1, 2, 0, 0.919699)>
    <InlineData(1, 1, 0.919699, 1, 0, 2)>
    <InlineData(1, 2, 0.919699, 2, 0, 1)>
    <InlineData(2, 0, 1.96, 0, 1, 0.975)>
    <InlineData(2, 1, 0.975, 0, 1, 1.95996)>
    <InlineData(2, 2, 0.975, 121.9599, 1, 120)>
    <InlineData(2, 3, 0.975, 19.5996, 0, 10)>
    <InlineData(3, 0, 10, 2.22814, 0, 0.975)>
    <InlineData(3, 1, 0.975, 10, 0, 2.22814)>
    <InlineData(3, 2, 0.975, 2.22814, 0, 10)>
    <InlineData(4, 0, 3.32583, 5, 10, 0.95)>
    <InlineData(4, 1, 0.95, 5, 10, 3.32583)>
    <InlineData(4, 2, 0.95, 10, 3.32583, 5)>
    <InlineData(4, 3, 0.95, 5, 3.32583, 10)>
    <InlineData(5, 0, 18.307, 10, 0, 0.95)>
    <InlineData(5, 1, 0.95, 10, 0, 18.307)>
    <InlineData(5, 2, 0.95, 18.307, 0, 10)>
    Public Sub Distribuciones_CadaModoDaElValorDeLasTablas(ByVal intDistribucion As Integer, ByVal intModo As Integer, _
        ByVal dblCampo1 As Double, ByVal dblCampo2 As Double, ByVal dblCampo3 As Double, ByVal dblEsperado As Double)
        Dim strSalida As String = strCalculaDistribucion(intDistribucion, intModo, dblCampo1.ToString, dblCampo2.ToString, dblCampo3.ToString)

        ' "F(r)=0.97500 1-F(r)=0.02500" o "x=2.22814": el primer número tras "="
        Assert.True(Math.Abs(CDbl(strSalida.Split("="c, " "c)(1)) - dblEsperado) < 0.001, strSalida)
    End Sub

    ' Un texto no numérico lo rechaza el formulario; una s negativa la rechaza la librería (STATUS -1).
    <Theory>
    <InlineData("abc", "en el campo: s:")>
    <InlineData("-1", "udtDistribucionNormal->Parámetro fuera de rango")>
    Public Sub Distribuciones_EntradaErronea_MuestraElError(ByVal strDesviacion As String, ByVal strMensaje As String)
        lstErroresMostrados.Clear()
        strCalculaDistribucion(2, 0, "1", "0", strDesviacion)
        Assert.Contains(strMensaje, lstErroresMostrados.Single)
    End Sub

#End Region

#Region "Análisis"

    ' Columnas: A, B, C (8 datos, A sin ordenar), D-E (X, Y de la regresión), F (3 datos), G-I (tabla 3x3).
    Private Shared ReadOnly _dblDatos()() As Double = {New Double() {5, 2, 9, 4, 7, 4, 5, 4}, New Double() {1, 3, 3, 5, 6, 6, 8, 10},
        New Double() {3, 5, 6, 6, 7, 7, 9, 9}, New Double() {1, 2, 3, 4, 5}, New Double() {2, 4, 5, 4, 5}, New Double() {3, 1, 2},
        New Double() {1, 4, 7}, New Double() {2, 6, 7}, New Double() {3, 5, 9}}
    Private ReadOnly _clsCalculos As New clsCalculosEstadisticos
    Private ReadOnly _clsError As New clsError

    ''' <summary>
    ''' Ventana de datos hija de la principal con los datos de prueba y seleccionados los bloques dados
    ''' como {columna, fila inicial, columna final, fila final}.
    ''' </summary>
    Private Shared Function frmHojaSeleccionada(ByVal ParamArray intBloques()() As Integer) As frmHijoDatos
        Dim frmDatos As frmHijoDatos = frmHojaConDatos(IO.Path.GetTempPath, _dblDatos)
        subSelecciona(frmDatos, intBloques)
        Return frmDatos
    End Function

    Private Shared Sub subCierraVentanas()
        For Each frm As Form In frmArrancaPrincipal().MdiChildren
            frm.Close()
        Next
    End Sub

    ''' <summary>
    ''' El texto de (fila, columna) en la hoja dada de la ventana de resultados abierta.
    ''' </summary>
    Private Shared Function strResultado(ByVal intHoja As Integer, ByVal intFila As Integer, ByVal intColumna As Integer) As String
        Dim frmResultados As frmResultadosEstadisticos = fntFormularioAbierto(Of frmResultadosEstadisticos)()
        frmResultados.AxF1Book.Sheet = intHoja
        Return frmResultados.AxF1Book.TextRC(intFila, intColumna)
    End Function

    ' Parámetros básicos desde el menú: datos en la hoja 1 y resultados junto a sus etiquetas en la 2;
    ' la mediana, de los datos ordenados (2 4 4 4 5 5 7 9).
    <Fact> Public Sub ParametrosBasicos_PorElMenu_AbreSusResultados()
        Dim strEsperados() As String = {"8", "5", "4.5", "4", "2", "4.571428", "2.138089", "0.4", "0.65625", "-0.21875"}

        CType(fntMenu(frmHojaSeleccionada({1, 1, 1, 8}), "mnuParaEstaBasicos"), ToolStripMenuItem).PerformClick()
        Assert.Equal("9", strResultado(1, 6, 2))
        Assert.Equal("Mediana:", strResultado(2, 5, 2))
        For intFila As Integer = 0 To strEsperados.Length - 1
            Assert.StartsWith(strEsperados(intFila), strResultado(2, 3 + intFila, 3))
        Next
        subCierraVentanas()
    End Sub

    ' Contraste sobre la media desde el menú, con µo = 4 en el InputBox: t = (5 - 4)/(s/√8), s = 2,13809.
    <Fact> Public Sub ContrasteMedia_PorElMenu_PreguntaLaMediaObjetivo()
        subContestaInputBox("Contraste sobre la media", "4")
        CType(fntMenu(frmHojaSeleccionada({1, 1, 1, 8}), "mnuContrasteMedia"), ToolStripMenuItem).PerformClick()
        Assert.Equal({"5.00000", "2.13809", "1.32288"}, {strResultado(2, 3, 3), strResultado(2, 4, 3), strResultado(2, 5, 3)})
        Assert.Equal("Se acepta H0 al nivel del 5%", strResultado(2, 7, 2))
        subCierraVentanas()
    End Sub

    ' Histograma desde el menú con 4 intervalos en el InputBox: tabla de frecuencias y gráfico.
    <Fact> Public Sub Histograma_PorElMenu_AbreResultadosYGrafico()
        subContestaInputBox("Histograma", "4")
        CType(fntMenu(frmHojaSeleccionada({1, 1, 1, 8}), "mnuHistogramas"), ToolStripMenuItem).PerformClick()
        Assert.Equal({"4", "8", "[3.75,5.5)", "5"}, {strResultado(2, 3, 4), strResultado(2, 4, 4), strResultado(2, 8, 3), strResultado(2, 8, 4)})
        Assert.NotNull(fntFormularioAbierto(Of frmHijoGraficosEstaticos)())
        subCierraVentanas()
    End Sub

    ' Cada análisis desde su menú abre su ventana de resultados con el valor junto a su etiqueta
    ' (A y B: medias 5 y 5,25, cuasivarianzas 32/7 y 8,5).
    <Theory>
    <InlineData("mnuCuantil", 6, 1, 6, 3, 4, 2, "Pendiente:", "1.03367")>
    <InlineData("mnuRegresionLinealSimple", 4, 1, 5, 5, 6, 2, "Pendiente:", "0.6")>
    <InlineData("mnuConstrasteGrubbs", 1, 1, 1, 8, 4, 2, "Estadístico G:", "1.87083")>
    <InlineData("mnuContrasteDiferencia", 1, 1, 2, 8, 5, 2, "Diferencia de medias:", "-0.25000")>
    <InlineData("mnuContrasteCociente", 1, 1, 2, 8, 5, 2, "Estadístico F:", "0.53782")>
    <InlineData("mnuDisenoUnifactorial", 1, 1, 3, 8, 4, 4, "Estadístico F:", "0.90795")>
    <InlineData("mnuDisenoBifactorialSinReplicas", 7, 1, 9, 3, 6, 4, "Estadístico F del factor A:", "39.45455")>
    Public Sub Analisis_PorElMenu_AbreSusResultados(ByVal strMenu As String, ByVal intColumna As Integer, ByVal intFila As Integer, ByVal intColumnaFinal As Integer, ByVal intFilaFinal As Integer, _
        ByVal intFilaEtiqueta As Integer, ByVal intColumnaEtiqueta As Integer, ByVal strEtiqueta As String, ByVal strValor As String)
        CType(fntMenu(frmHojaSeleccionada({intColumna, intFila, intColumnaFinal, intFilaFinal}), strMenu), ToolStripMenuItem).PerformClick()
        Assert.Equal(strEtiqueta, strResultado(2, intFilaEtiqueta, intColumnaEtiqueta))
        Assert.StartsWith(strValor, strResultado(2, intFilaEtiqueta, intColumnaEtiqueta + 1))
        subCierraVentanas()
    End Sub

    ' Histograma en 4 intervalos de ancho 1,75 sobre 2..9; el último, cerrado, cuenta el máximo.
    <Fact> Public Sub Histograma_CuentaCadaIntervalo()
        Dim intDatos As Integer
        Dim strIntervalos As String = ""
        Dim strFrecuencias As String = ""

        Assert.False(_clsCalculos.blnHistogramas(frmHojaSeleccionada({1, 1, 1, 8}), intDatos, 4, strIntervalos, strFrecuencias, _clsError))
        Assert.Equal("[2,3.75)~[3.75,5.5)~[5.5,7.25)~[7.25,9]~", strIntervalos)
        Assert.Equal("1~5~1~1~", strFrecuencias)

        ' 3,8..12,3 en 6 intervalos: la suma repetida del ancho no llega al máximo, que sigue contando.
        Dim frmDatos As frmHijoDatos = frmHojaConDatos(IO.Path.GetTempPath, New Double() {4.2, 5.1, 3.8, 6.7, 5.5, 4.9, 12.3, 5.0, 4.4, 6.1})
        subSelecciona(frmDatos, {1, 1, 1, 10})
        strFrecuencias = ""
        Assert.False(_clsCalculos.blnHistogramas(frmDatos, intDatos, 6, strIntervalos, strFrecuencias, _clsError))
        Assert.Equal("6~2~1~0~0~1~", strFrecuencias)
        Assert.EndsWith(",12.3]~", strIntervalos)
        subCierraVentanas()
    End Sub

    ' 3, 1, 2 contra los cuantiles normales de 1/6, 1/2, 5/6 (0, ±0,96742): pendiente 1/0,96742.
    <Fact> Public Sub DiagramaCuantil_AjustaLaRectaALosCuantilesNormales()
        Dim dblValores(2), dblCuantil(2), dblMediaX, dblMediaY, dblA, dblB, dblR As Double

        Assert.False(_clsCalculos.blnCuantil(frmHojaSeleccionada({6, 1, 6, 3}), 3, dblMediaX, dblMediaY, dblA, dblB, dblValores, dblCuantil, dblR, _clsError))
        Assert.Equal({1.0, 2.0, 3.0}, dblValores)
        Assert.Equal(0.96742, dblCuantil(2), 5)
        Assert.Equal({1.03368, 2, 1}, {Math.Round(dblA, 5), Math.Round(dblB, 5), Math.Round(dblR, 5)})
        subCierraVentanas()
    End Sub

    ' X 1..5, Y 2 4 5 4 5: y = 0,6x + 2,2, residuos al cuadrado 2,4 entre 3, r = 6/√60.
    <Fact> Public Sub RegresionLinealSimple_DaLaRectaYSuAjuste()
        Dim intDatos As Integer
        Dim dblMinimo, dblMaximo, dblMediaX, dblMediaY, dblA, dblB, dblVarianza, dblR As Double

        Assert.False(_clsCalculos.blnRegresionLinealSimple(frmHojaSeleccionada({4, 1, 5, 5}), intDatos, dblMinimo, dblMaximo, dblMediaX, dblMediaY, dblA, dblB, dblVarianza, dblR, _clsError))
        Assert.Equal({5, 1, 5, 3, 4}, {intDatos, dblMinimo, dblMaximo, dblMediaX, dblMediaY})
        Assert.Equal({0.6, 2.2, 0.8, 0.774597}, {Math.Round(dblA, 6), Math.Round(dblB, 6), Math.Round(dblVarianza, 6), Math.Round(dblR, 6)})
        subCierraVentanas()
    End Sub

    ' G = 4/s con la cuasidesviación s = 2,13809; valor crítico de las tablas de Grubbs (n = 8, 5%): 2,1266.
    <Fact> Public Sub ContrasteGrubbs_ComparaGConSuValorCritico()
        Dim intDatos As Integer
        Dim dblG, dblCritico, dblS As Double

        Assert.False(_clsCalculos.blnContrasteGrubbs(frmHojaSeleccionada({1, 1, 1, 8}), intDatos, 0.05, dblG, dblCritico, dblS, _clsError))
        Assert.Equal(1.87083, dblG, 5)
        Assert.Equal(2.1266, dblCritico, 4)
        subCierraVentanas()
    End Sub

    ' Columnas A y C: medias 5 y 6,5, varianza conjunta 60/14, t = -1,44914 con t(0,975; 14) = 2,14479.
    <Fact> Public Sub ContrasteDiferenciaMedias_UsaNxMasNyMenosDosGrados()
        Dim intDatosX, intDatosY As Integer
        Dim dblMediaX, dblMediaY, dblT, dblCritico As Double

        Assert.False(_clsCalculos.blnConstrasteDiferencias(frmHojaSeleccionada({1, 1, 1, 8}, {3, 1, 3, 8}), intDatosX, intDatosY, 0.05, dblMediaX, dblMediaY, dblT, dblCritico, _clsError))
        Assert.Equal({5, 6.5, -1.44914, 2.14479}, {dblMediaX, dblMediaY, Math.Round(dblT, 5), Math.Round(dblCritico, 5)})
        subCierraVentanas()
    End Sub

    ' Cuasivarianzas 32/7 y 4; F(0,025; 7, 7) = 0,20020 y F(0,975; 7, 7) = 4,99491.
    <Fact> Public Sub ContrasteCocienteVarianzas_AcotaFEntreSusCuantiles()
        Dim intDatosX, intDatosY As Integer
        Dim dblVarianzaX, dblVarianzaY, dblF, dblCriticoA, dblCriticoB As Double

        Assert.False(_clsCalculos.blnConstrasteCociente(frmHojaSeleccionada({1, 1, 1, 8}, {3, 1, 3, 8}), intDatosX, intDatosY, 0.05, dblVarianzaX, dblVarianzaY, dblF, dblCriticoA, dblCriticoB, _clsError))
        Assert.Equal({4.571429, 4, 1.142857, 0.2002, 4.994909}, {Math.Round(dblVarianzaX, 6), dblVarianzaY, Math.Round(dblF, 6), Math.Round(dblCriticoA, 4), Math.Round(dblCriticoB, 6)})
        subCierraVentanas()
    End Sub

    ' Columnas A, B y C: medias 5, 5,25 y 6,5; varianza residual 119,5/21; F = 0,90795 con
    ' F(0,975; 2, 21) = 4,41992.
    <Fact> Public Sub DisenoUnifactorial_UsaNMenosKGradosEnElDenominador()
        Dim udtSeries() As frmHijoDatos.udtSerieDatos = {}
        Dim dblMedias() As Double = {}
        Dim dblVarianza, dblF, dblCriticoA, dblCriticoB As Double

        Assert.False(_clsCalculos.blnDisenoUnifactorial(frmHojaSeleccionada({1, 1, 3, 8}), 0.05, udtSeries, dblMedias, dblVarianza, dblF, dblCriticoA, dblCriticoB, _clsError))
        Assert.Equal({5, 5.25, 6.5, 0}, dblMedias)
        Assert.Equal({5.690476, 0.90795, 4.41992}, {Math.Round(dblVarianza, 6), Math.Round(dblF, 5), Math.Round(dblCriticoB, 5)})
        subCierraVentanas()
    End Sub

    ' Tabla 3x3 (filas 1 2 3 / 4 6 5 / 7 7 9): efectos de fila -26/9 1/9 25/9, de columna -8/9 1/9
    ' 7/9; varianza residual 2,4444/4; F de filas 39,4545 y de columnas 3,4545 con F(0,975; 2, 4) = 10,6491.
    <Fact> Public Sub DisenoBifactorial_DaEfectosYEstadisticosDeAmbosFactores()
        Dim udtSeries() As frmHijoDatos.udtSerieDatos = {}
        Dim dblA() As Double = {}
        Dim dblB() As Double = {}
        Dim dblVarianza, dblFA, dblCriticoAA, dblCriticoAB, dblFB, dblCriticoBA, dblCriticoBB As Double

        Assert.False(_clsCalculos.blnDisenoBifactorialSinReplicas(frmHojaSeleccionada({7, 1, 9, 3}), 0.05, udtSeries, dblA, dblB, dblVarianza, dblFA, dblCriticoAA, dblCriticoAB, dblFB, dblCriticoBA, dblCriticoBB, _clsError))
        Assert.Equal({-2.8889, 0.1111, 2.7778, -0.8889, 0.1111, 0.7778}, dblA.Concat(dblB).Select(Function(d) Math.Round(d, 4)))
        Assert.Equal({0.6111, 39.4545, 3.4545, 10.6491}, {Math.Round(dblVarianza, 4), Math.Round(dblFA, 4), Math.Round(dblFB, 4), Math.Round(dblCriticoBB, 4)})
        subCierraVentanas()
    End Sub

    ' Una selección que el análisis no admite muestra su propio mensaje y no abre resultados.
    <Theory>
    <InlineData("mnuParaEstaBasicos", 2, 8, "Sólo se permite la selección de una columna de datos")>
    <InlineData("mnuConstrasteGrubbs", 1, 2, "Los cálculos no se realizan para más de dos datos")>
    <InlineData("mnuContrasteCociente", 1, 8, "Sólo se permite la selección de dos columnas de datos")>
    <InlineData("mnuDisenoUnifactorial", 1, 8, "Se deben seleccionar dos series de datos como mínimo")>
    Public Sub Analisis_SeleccionErronea_MuestraSuMensaje(ByVal strMenu As String, ByVal intColumnaFinal As Integer, ByVal intFilaFinal As Integer, ByVal strMensaje As String)
        lstErroresMostrados.Clear()
        CType(fntMenu(frmHojaSeleccionada({1, 1, intColumnaFinal, intFilaFinal}), strMenu), ToolStripMenuItem).PerformClick()
        Assert.Contains(strMensaje, lstErroresMostrados.Single)
        Assert.Null(fntFormularioAbierto(Of frmResultadosEstadisticos)())
        subCierraVentanas()
    End Sub

    ' Series de distinta longitud en el diseño bifactorial.
    <Fact> Public Sub DisenoBifactorial_SeriesDeDistintoTamano_DaError()
        Dim udtSeries() As frmHijoDatos.udtSerieDatos = {}
        Dim dblNada() As Double = {}

        Assert.True(_clsCalculos.blnDisenoBifactorialSinReplicas(frmHojaSeleccionada({4, 1, 4, 5}, {6, 1, 6, 3}), 0.05, udtSeries, dblNada, dblNada, 0, 0, 0, 0, 0, 0, 0, _clsError))
        Assert.Contains("La matriz de datos no tiene el mismo tamaño en sus filas", _clsError.proMensajes)
        subCierraVentanas()
    End Sub

#End Region

End Class
