Option Strict Off
Option Explicit On

<Assembly: CLSCompliant(True)> 
''' <summary>
''' Works on ranges selected in the AxF1Book grid of a frmHijoDatos and obtains distribution values
''' from the native library. Every bln method follows one contract. It returns True with messages in
''' clsError when validation fails. Otherwise it reaches End Function without assigning its name and
''' so returns False, with its ByRef outputs filled.
''' </summary>
Public Class clsCalculosEstadisticos

    '------------------------------------------------------------------------------------
    'Funciones estadísticas de NAG
    Private Declare Function salcdfbet Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal X As Double, ByVal Y As Double, ByVal A As Double, ByVal B As Double, ByVal STATUS As Double, _
    ByVal BOUND As Double) As udtResuldadoCalculos

    ''' <summary>
    ''' Like salcdfbet above, each declaration passes every argument ByVal as Double. Results come
    ''' back only through the returned udtResuldadoCalculos, so a computed value is read from a
    ''' field such as T or F, never from an argument. The library is loaded on the first call, so a
    ''' missing DLL raises an exception at that call rather than when the class is created.
    ''' </summary>
    Private Declare Function salcdfbin Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal S As Double, ByVal XN As Double, ByVal PR As Double, ByVal OMPR As Double, _
    ByVal STATUS As Double, ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcdfchi Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal X As Double, ByVal DF As Double, ByVal STATUS As Double, ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcdfchn Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal X As Double, ByVal DF As Double, ByVal PNONC As Double, ByVal STATUS As Double, _
    ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcdff Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal F As Double, ByVal DFN As Double, ByVal DFD As Double, ByVal STATUS As Double, _
    ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcdffnc Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal F As Double, ByVal DFN As Double, ByVal DFD As Double, ByVal PNONC As Double, _
    ByVal STATUS As Double, ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcdfgam Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal X As Double, ByVal SHAPE As Double, ByVal SCAL As Double, ByVal STATUS As Double, _
    ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcdfnbn Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal S As Double, ByVal XN As Double, ByVal PR As Double, ByVal OMPR As Double, _
    ByVal STATUS As Double, ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcdfnor Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal X As Double, ByVal MEAN As Double, ByVal SD As Double, ByVal STATUS As Double, _
    ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcdfpoi Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal S As Double, ByVal XLAM As Double, ByVal STATUS As Double, ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcdft Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal T As Double, ByVal DF As Double, ByVal STATUS As Double, ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcdftnc Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal WHICH As Double, ByVal P As Double, ByVal Q As Double, _
    ByVal T As Double, ByVal DF As Double, ByVal PNONC As Double, ByVal STATUS As Double, _
    ByVal BOUND As Double) As udtResuldadoCalculos

    Private Declare Function salcumbin Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal s As Double, ByVal xn As Double, ByVal pr As Double, _
    ByVal ompr As Double, ByVal cum As Double, ByVal ccum As Double) As udtResuldadoCalculos

    ''' <summary>
    ''' This takes only a probability. blnCuantil reads the X field of its result.
    ''' </summary>
    Private Declare Function salstvaln Lib "V1.0-LibreriaFuncionesMatematicas.dll" (ByVal P As Double) As udtResuldadoCalculos

    '------------------------------------------------------------------------------------

    'Descriptor del código del formulario
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "clsCalEst"

    'Constantes de errores de la clase
    Private Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: udtDistribucionNormal->"
    ''' <summary>
    ''' Each CONST_ERR_n prefixes its messages with the class descriptor and the method name, so a
    ''' message in clsError shows which method added it.
    ''' </summary>
    Private Const CONST_ERR_2 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: udtDistribucionPoisson->"
    Private Const CONST_ERR_3 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: udtDistribuciontStudent->"
    Private Const CONST_ERR_4 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: blnParametrosEstadisticosBasicos->"
    Private Const CONST_ERR_5 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: blnHistogramas->"
    Private Const CONST_ERR_6 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: blnCuantil->"
    Private Const CONST_ERR_7 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: blnRegresionLinealSimple->"
    Private Const CONST_ERR_8 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: blnContrasteGrubbs->"
    Private Const CONST_ERR_9 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: blnContrasteMedia->"
    Private Const CONST_ERR_10 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: blnConstrasteDiferencias->"
    Private Const CONST_ERR_11 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: blnConstrasteCociente->"
    Private Const CONST_ERR_12 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: blnDisenoUnifactorial->"
    Private Const CONST_ERR_13 As String = CONST_DESCRIPTOR_FORMULARIO & _
    "-Acceso al método: blnDisenoBifactorialSinReplicas->"

    'Enumeración con los distintos tipos de resultados estadísticos que se gestionan
    Public Enum enuResultadosEstadisticos As Integer
        ''' <summary>
        ''' Members take implicit values from 0 in declaration order, so inserting one shifts every
        ''' later value.
        ''' </summary>
        gParametrosEstadisticosBasicos
        gHistogramas
        gRegresionLinealSimple
        gDiagramaCuantil
        gContrasteGrubbs
        gContrasteMedia
        gContrasteDiferenciaMedias
        gContrasteCocienteVarianzas
        gDisenoUnifactorial
        gDisenoBifactorialSinReplicas
    End Enum

    'Enumeración con los distintos tipos de distribuciones admitidas para el uso de la librería de 
    'funciones estadísticas de NAG por los programadores
    Public Enum enuTiposDistribucion As Integer
        ''' <summary>
        ''' Values are implicit from 0 in declaration order, as in enuResultadosEstadisticos.
        ''' </summary>
        gBinomial
        gPoisson
        gNormal
        gtStudent
        gFSnedecor
        gJiPearson
    End Enum

    'Estructura de resultados de las distintas funciones disponibles
    Public Structure udtResuldadoCalculos

        ''' <summary>
        ''' The native functions return this structure by value. A Structure is laid out in
        ''' declaration order, so that order and the Double type of each field decide which returned
        ''' value lands in which field. Adding, removing or reordering fields changes what every
        ''' call reads back.
        ''' </summary>
        Public A As Double
        Public B As Double
        Public F As Double
        Public P As Double
        Public Q As Double
        Public S As Double
        Public T As Double
        Public X As Double
        Public Y As Double
        Public DF As Double
        Public PR As Double
        Public SD As Double
        Public XN As Double
        Public DFD As Double
        Public DFN As Double
        Public MEAN As Double
        Public OMPR As Double
        Public XLAM As Double
        Public BOUND As Double
        Public PNONC As Double
        Public WHICH As Double
        Public SCALE As Double
        Public SHAPE As Double
        Public STATUS As Double
        Public CCUM As Double
        Public CUM As Double

    End Structure

    ''' <summary>
    ''' Q is always sent as 1 - dblProbabilidad, so P + Q = 1 holds up to rounding; for example, P =
    ''' 0.975 sends Q = 0.025. STATUS and BOUND go in as 0.0, and their values after the call are
    ''' read from the returned structure.
    ''' </summary>
    Public Function udtDistribucionNormal(ByVal dblTipoCalculo As Double, ByVal dblProbabilidad As Double, _
                                          ByVal x As Double, ByVal dblMedia As Double, _
                                          ByVal dblDesviacion As Double, _
                                          ByRef clsError As V15_LibClasesVB.clsError) _
                                          As clsCalculosEstadisticos.udtResuldadoCalculos

        'Función estadística del NAG encargada de resolver distambos cálculos referentes a la
        'distribución normal
        '-Primer parámetro. Kind of parameter to be calculated
        '  -Dejar el parámetro adecuado del enumerado que hay definido (dblTipoCalculo)
        '-Segundo parámetro. The lower tail probability. If ip is either 1 or 2, 0.0 <= p <= 1.0
        '-Tercer parámetro. The upper tail probability equal to (1.0 -p), (0.0 <= q <= 1.0)
        '  -No tiene que dejar valor alguno este parámetro de ahí que se deje el segundo restado de la unidad
        '-Cuarto parámetro. The upper limit of integration
        '-Quinto parámetro. The mean of the Normal distribution
        '-Sexto parámetro. The standard deviation of the Normal distribution
        '-Séptimo parámetro, status shows whether or not the required value has been successfully calculated
        '  -Normal termination, no error
        '  -Function value is at most the smallest positive number
        '  -Functionvalue is not less than the largest positive real number
        '  -CDFNOR: p+Q=1
        '-Octavo parámetro, se ha de dejar a cero cuando el cálculo a realizar es acumulativo.
        'Cuando no es acumulativo se dejan los bits 8,9,10 y 11 a uno.
        Dim Resultados As udtResuldadoCalculos
        'Al ser dos parámetros en forma probabilistica y por lo tanto redundantes, se debe de dejar el segundo
        'de ellos restado de la unidad
        Resultados = salcdfnor(dblTipoCalculo, dblProbabilidad, 1.0 - dblProbabilidad, x, dblMedia, dblDesviacion, _
                               0.0, 0.0)

        'Se controlan los error que se puedan producir, mediante el parámetro "status"
        ' Only STATUS values -1, 1, 2 and 3 add a message, and any other value adds nothing.
        ' Resultados is returned in every case, so a caller detects failure through clsError, not
        ' through the result.
        Select Case Resultados.STATUS
            Case -1
                clsError.subAnadeMensaje(CONST_ERR_1 & _
                "Parámetro fuera de rango")
            Case 1
                clsError.subAnadeMensaje(CONST_ERR_1 & _
                "El valor calculado es menor que el número menor")
            Case 2
                clsError.subAnadeMensaje(CONST_ERR_1 & _
                "El valor calculado es mayor que el número mayor")
            Case 3
                clsError.subAnadeMensaje(CONST_ERR_1 & _
                "P + Q no suman 1")
        End Select

        'Se devuelve el resultado de cálculo
        udtDistribucionNormal = Resultados

    End Function

    Public Function udtDistribucionPoisson(ByVal dblTipoCalculo As Double, ByVal dblProbabilidad As Double, _
                                          ByVal dblArgumento As Double, ByVal dblMedia As Double, _
                                          ByRef clsError As V15_LibClasesVB.clsError) _
                                          As clsCalculosEstadisticos.udtResuldadoCalculos

        'Función estadística del NAG encargada de resolver distambos cálculos referentes a la
        'distribución de Poisson
        '-Primer parámetro. Kind of parameter to be calculated
        '  -Dejar el parámetro adecuado del enumerado que hay definido (dblTipoCalculo)
        '-Segundo parámetro. The lower tail probability. If ip is either 1 or 2, 0.0 <= p <= 1.0
        '-Tercer parámetro. The upper tail probability equal to (1.0 -p), (0.0 <= q <= 1.0)
        '  -No tiene que dejar valor alguno este parámetro de ahí que se deje el segundo restado de la unidad
        '-Cuarto parámetro. The argumento of value at which the distribución function
        '  is to be evaluated
        '-Quinto parámetro. LAM, Poisson parameter indicating mean. LAMBDA > O 0
        '-Sexto parámetro, status shows whether or not the required value has been successfully calculated
        '  -Normal termination, no error
        '  -Function value is at most the smallest positive number
        '  -Functionvalue is not less than the largest positive real number
        '  -CDFNOR: p+Q=1
        '-Séptimo parámetro, se ha de dejar a cero cuando el cálculo a realizar es acumulativo.
        'Cuando no es acumulativo se dejan los bits 8,9,10 y 11 a uno.
        Dim Resultados As udtResuldadoCalculos
        'Al ser dos parámetros en forma probabilistica y por lo tanto redundantes, se debe de dejar el segundo
        'de ellos restado de la unidad
        Resultados = salcdfpoi(dblTipoCalculo, dblProbabilidad, 1.0 - dblProbabilidad, dblArgumento, dblMedia, _
                               0.0, 0.0)

        'Se controlan los error que se puedan producir, mediante el parámetro "status"
        ' Same STATUS mapping as in udtDistribucionNormal, with the CONST_ERR_2 prefix.
        Select Case Resultados.STATUS
            Case -1
                clsError.subAnadeMensaje(CONST_ERR_2 & _
                "Parámetro fuera de rango")
            Case 1
                clsError.subAnadeMensaje(CONST_ERR_2 & _
                "El valor calculado es menor que el número menor")
            Case 2
                clsError.subAnadeMensaje(CONST_ERR_2 & _
                "El valor calculado es mayor que el número mayor")
            Case 3
                clsError.subAnadeMensaje(CONST_ERR_2 & _
                "P + Q no suman 1")
        End Select

        'Se devuelve el resultado de cálculo
        udtDistribucionPoisson = Resultados

    End Function

    ''' <summary>
    ''' Every caller in this class passes dblTipoCalculo = 2 with the target probability in P and 0
    ''' as the argument, then reads the quantile from the T field. Q is sent as 1 - P, so P + Q = 1
    ''' holds up to rounding.
    ''' </summary>
    Public Function udtDistribuciontStudent(ByVal dblTipoCalculo As Double, ByVal dblProbabilidad As Double, _
                                          ByVal dblArgumento As Double, ByVal dblGradosLibertad As Double, _
                                          ByRef clsError As V15_LibClasesVB.clsError) _
                                          As clsCalculosEstadisticos.udtResuldadoCalculos

        'Función estadística del NAG encargada de resolver distambos cálculos referentes, en este caso,
        'a la distribución t-Student
        '-Primer parámetro. Kind of parameter to be calculated
        '  -Dejar el parámetro adecuado del enumerado que hay definido (dblTipoCalculo)
        '-Segundo parámetro. The lower tail probability. If ip is either 1 or 2, 0.0 <= p <= 1.0
        '-Tercer parámetro. The upper tail probability equal to (1.0 -p), (0.0 <= q <= 1.0)
        '  -No tiene que dejar valor alguno este parámetro de ahí que se deje el segundo restado de la unidad
        '-Cuarto parámetro, T, The argument of value at which the distribución function is to be evaluated.
        'In general the difference between the mean and t : if the mean is subtracted off this gives a t-
        'distribución centred on zero :
        't = (x-MEAN)/S
        '-Quinto parámetro. DF, The degrees of freedom of the t-distribución, DF >= 1
        '-Sexto parámetro, status shows whether or not the required value has been successfully calculated
        '  -Normal termination, no error
        '  -Function value is at most the smallest positive number
        '  -Functionvalue is not less than the largest positive real number
        '  -CDFT : p+Q=1
        '-Séptimo parámetro, se ha de dejar a cero cuando el cálculo a realizar es acumulativo.
        'Cuando no es acumulativo se dejan los bits 8,9,10 y 11 a uno.
        Dim Resultados As udtResuldadoCalculos
        'Al ser dos parámetros en forma probabilistica y por lo tanto redundantes, se debe de dejar el segundo
        'de ellos restado de la unidad
        Resultados = salcdft(dblTipoCalculo, dblProbabilidad, 1.0 - dblProbabilidad, dblArgumento, dblGradosLibertad, _
                               0.0, 0.0)

        'Se controlan los error que se puedan producir, mediante el parámetro "status"
        ' Same STATUS mapping as in udtDistribucionNormal, with the CONST_ERR_3 prefix.
        Select Case Resultados.STATUS
            Case -1
                clsError.subAnadeMensaje(CONST_ERR_3 & _
                "Parámetro fuera de rango")
            Case 1
                clsError.subAnadeMensaje(CONST_ERR_3 & _
                "El valor calculado es menor que el número menor")
            Case 2
                clsError.subAnadeMensaje(CONST_ERR_3 & _
                "El valor calculado es mayor que el número mayor")
            Case 3
                clsError.subAnadeMensaje(CONST_ERR_3 & _
                "P + Q no suman 1")
        End Select

        'Se devuelve el resultado de cálculo
        udtDistribuciontStudent = Resultados

    End Function

    ''' <summary>
    ''' This takes no calculation kind. salcumbin receives dblArgumento, dblNumeroMuestras, P and 1
    ''' - P, with CUM and CCUM passed as 0.0, and the cumulative values are read from the CUM and
    ''' CCUM fields of the result. clsError is not written here.
    ''' </summary>
    Public Function udtDistribucionBinomial(ByVal dblArgumento As Double, ByVal dblNumeroMuestras As Double, _
                                          ByVal dblProbabilidad As Double, _
                                          ByRef clsError As V15_LibClasesVB.clsError) _
                                          As clsCalculosEstadisticos.udtResuldadoCalculos

        'Función estadística del NAG encargada de resolver distambos cálculos referentes, en este caso,
        'a la distribución binomial
        '-Primer parámetro. The upper limit of cumulation of the binomial distribución function
        '-Segundo parámetro, XN, The mean of binomial distribución lambda
        '-Tercer parámetro. The value of the single parameter of the binomial distribution function (0.0<=P<=1.0)
        '-Cuarto parámetro. The value of the complement (1-P) (0.0 <= Q <= 1.0)
        '-Quinto parámetro. The cumulative binomial distribución function
        '-Sexto parámetro. One minus the cumulative binomial distribución function
        Dim Resultados As udtResuldadoCalculos
        'No se puede saber cuál de los valores de probabilidad que se han de suministrar a la función
        'salcumbin es mayor por lo tanto se le pasa el parámetro restándoselo a 1
        Resultados = salcumbin(dblArgumento, dblNumeroMuestras, dblProbabilidad, 1.0 - dblProbabilidad, _
                               0.0, 0.0)

        'Se devuelve el resultado de cálculo
        udtDistribucionBinomial = Resultados

    End Function

    ''' <summary>
    ''' Unlike the normal, Poisson and t wrappers, this one adds no message to clsError. STATUS
    ''' stays in the returned structure for the caller to read. Callers in this class pass 2, a
    ''' probability and 0, then read the F field.
    ''' </summary>
    Public Function udtDistribucionFSnedecor(ByVal dblTipoCalculo As Double, ByVal dblProbabilidad As Double, _
                                          ByVal dblF As Double, ByVal dblGradosLibertadNumerador As Double, _
                                          ByVal dblGradosLibertadDenominador As Double, _
                                          ByRef clsError As V15_LibClasesVB.clsError) _
                                          As clsCalculosEstadisticos.udtResuldadoCalculos

        'Función estadística del NAG encargada de resolver distambos cálculos referentes, en este caso,
        'a la distribución de Snedecor
        '-Primer parámetro. Kind of parameter to be calculated
        '  -Dejar el parámetro adecuado del enumerado que hay definido (dblTipoCalculo)
        '-Segundo parámetro. The lower tail probability. If ip is either 1 or 2, 0.0 <= p <= 1.0
        '-Tercer parámetro. The upper tail probability equal to (1.0 -p), (0.0 <= q <= 1.0)
        '  -No tiene que dejar valor alguno este parámetro de ahí que se deje el segundo restado de la unidad
        '-Cuarto parámetro, F, The argument of value at which the distribución function is to be evaluated.
        '-Quinto parámetro. DFN, The degrees of freedom of the numerator
        '-Sexto parámetro. DFD, The degrees of freedom of the denominator
        '-Séptimo parámetro, status shows whether or not the required value has been successfully calculated
        '  -Normal termination, no error
        '  -Function value is at most the smallest positive number
        '  -Functionvalue is not less than the largest positive real number
        '  -CDFF : p+Q=1
        '-Octavo parámetro, se ha de dejar a cero cuando el cálculo a realizar es acumulativo.
        'Cuando no es acumulativo se dejan los bits 8,9,10 y 11 a uno.
        Dim Resultados As udtResuldadoCalculos
        'Al ser dos parámetros en forma probabilistica y por lo tanto redundantes, se debe de dejar el segundo
        'de ellos restado de la unidad
        Resultados = salcdff(dblTipoCalculo, dblProbabilidad, 1.0 - dblProbabilidad, dblF, _
                             dblGradosLibertadNumerador, dblGradosLibertadDenominador, 0.0, 0.0)

        'Se devuelve el resultado de cálculo
        udtDistribucionFSnedecor = Resultados

    End Function

    ''' <summary>
    ''' Like the F wrapper, this one adds no message to clsError, and STATUS stays in the returned
    ''' structure for the caller to read.
    ''' </summary>
    Public Function udtDistribucionjiPearson(ByVal dblTipoCalculo As Double, ByVal dblProbabilidad As Double, _
                                          ByVal dblArgumento As Double, ByVal dblGradosLibertad As Double, _
                                          ByRef clsError As V15_LibClasesVB.clsError) _
                                          As clsCalculosEstadisticos.udtResuldadoCalculos

        'Función estadística del NAG encargada de resolver distambos cálculos referentes, en este caso,
        'a la distribución ji-Pearson
        '-Primer parámetro. Kind of parameter to be calculated
        '  -Dejar el parámetro adecuado del enumerado que hay definido (dblTipoCalculo)
        '-Segundo parámetro. The lower tail probability. If ip is either 1 or 2, 0.0 <= p <= 1.0
        '-Tercer parámetro. The upper tail probability equal to (1.0 -p), (0.0 <= q <= 1.0)
        '  -No tiene que dejar valor alguno este parámetro de ahí que se deje el segundo restado de la unidad
        '-Cuarto parámetro, X, The argument of value at which the distribución function is to be evaluated.
        'X >= 0
        '-Quinto parámetro. DF, The number of degrees of freedom, DF > 0
        '-Sexto parámetro, status shows whether or not the required value has been successfully calculated
        '  -Normal termination, no error
        '  -Function value is at most the smallest positive number
        '  -Functionvalue is not less than the largest positive real number
        '  -CDFCHI : p+Q=1
        '-Séptimo parámetro, se ha de dejar a cero cuando el cálculo a realizar es acumulativo.
        'Cuando no es acumulativo se dejan los bits 8,9,10 y 11 a uno.
        Dim Resultados As udtResuldadoCalculos
        'Al ser dos parámetros en forma probabilistica y por lo tanto redundantes, se debe de dejar el segundo
        'de ellos restado de la unidad
        Resultados = salcdfchi(dblTipoCalculo, dblProbabilidad, 1.0 - dblProbabilidad, dblArgumento, dblGradosLibertad, _
                             0.0, 0.0)

        'Se devuelve el resultado de cálculo
        udtDistribucionjiPearson = Resultados

    End Function

    ''' <summary>
    ''' This needs exactly one selected column of at least three rows. The variance, standard
    ''' deviation and shape coefficients use divisor n, and the cuasi forms use n - 1.
    ''' </summary>
    Public Function blnParametrosEstadisticosBasicos(ByVal frmDatos As frmHijoDatos, _
                                                     ByRef intNumeroDatos As Integer, _
                                                     ByRef dblMedia As Double, ByRef dblMediana As Double, _
                                                     ByRef dblVarianza As Double, _
                                                     ByRef dblDesviacionTipica As Double, _
                                                     ByRef dblCuasiVarianza As Double, _
                                                     ByRef dblCuasiDesviacionTipica As Double, _
                                                     ByRef dblCoeficienteVariacion As Double, _
                                                     ByRef dblCoeficienteSimetria As Double, _
                                                     ByRef dblCoeficienteApuntamiento As Double, _
                                                     ByRef clsError As V15_LibClasesVB.clsError) As Boolean

        'Función que se encarga de calcular los parámetros estadísticos básicos, siempre
        'y cuando el usuario ha seleccionado una, y solo una, columna de datos.
        'Además las mediciones deben de ser superiores a dos realizándose los cálculos para más de una sola
        'tabla, ya que puede hacerlo de forma cíclica.
        'Devuelve false cuando la ejecución ha sido satisfactoria y true en caso de que hubieran errores
        'durante su ejecución,  siendo los errores almacenados en la clase pasada a la función por parámetro.
        'De forma adicional se crean en la hoja activa las celdas con la información calculada

        Dim indice_columna, indice_inf_fila, indice_sup_fila As Integer
        Dim dblTemp As Double
        Dim dblTemp_2 As Double
        Dim dblTemp_3 As Double
        Dim dblTemp_5 As Double
        Dim dblValores() As Double
        Dim indice_fila As Integer

        'Se controla el número de series de datos seleccionadas
        If frmDatos.intNumeroSeleccionesGrid <> 1 Then
            clsError.subAnadeMensaje(CONST_ERR_4 & _
            "Sólo se permite la selección de una columna de datos")
        End If

        'Si hubo errores en la selección de datos se aborta la
        'ejecución de la función
        If clsError.proNumeroErrores <> 0 Then
            ' The count covers every message in clsError, including any added before this call. A
            ' caller must pass an object with no messages, or this returns True without computing
            ' anything.
            blnParametrosEstadisticosBasicos = True
            Exit Function
        End If

        'Se adquieren los rangos de selección de datos
        frmDatos.subInformacionSeleccion1ColumnasDatos(indice_columna, indice_inf_fila, indice_sup_fila)

        'Se calcula el número de datos que se van a usar para
        'realizar los cálculos
        intNumeroDatos = indice_sup_fila - indice_inf_fila + 1

        'Se controla el número de datos a tratar, los cuales han de ser
        'superior a dos para que los cálculos se puedan llevar a cabo
        If intNumeroDatos < 3 Then
            clsError.subAnadeMensaje(CONST_ERR_4 & _
            "Los cálculos no se realizan para más de dos datos")
        End If

        'Si hubo errores en el número de datos seleccionados
        If clsError.proNumeroErrores <> 0 Then
            blnParametrosEstadisticosBasicos = True
            Exit Function
        End If

        'Se reutiliza la variable que almacena el número de datos
        intNumeroDatos = indice_sup_fila - indice_inf_fila + 1

        'Se pasa a calcular la media aritmética
        dblMedia = 0.0
        ' n ≥ 3 is guaranteed here, so the division after this loop cannot be by zero.
        ReDim dblValores(intNumeroDatos - 1)
        For indice_fila = 0 To intNumeroDatos - 1
            dblValores(indice_fila) = frmDatos.AxF1Book.NumberRC(indice_inf_fila + indice_fila, indice_columna)
            dblMedia = dblMedia + dblValores(indice_fila)
        Next indice_fila
        dblMedia = dblMedia / intNumeroDatos

        'Se pasa, en el mismo bucle, a calcular diferentes magnitudes
        'estadísticas referentes
        dblTemp = 0.0
        dblTemp_2 = 0.0
        dblTemp_3 = 0.0
        ' One pass over the deviations accumulates their 2nd, 3rd and 4th powers, which is why the
        ' mean must be complete before this loop starts. For example, values 1, 2, 3 give mean 2
        ' and sums 2, 0 and 2.
        For indice_fila = 0 To intNumeroDatos - 1
            dblTemp_5 = frmDatos.AxF1Book.NumberRC(indice_inf_fila + indice_fila, indice_columna) - dblMedia
            dblTemp = dblTemp + dblTemp_5 ^ 2
            dblTemp_2 = dblTemp_2 + dblTemp_5 ^ 3
            dblTemp_3 = dblTemp_3 + dblTemp_5 ^ 4
        Next indice_fila

        'Se calcula la mediana, para tal cálculo se queda a la izquierda para aquellos valores
        'del número de tendencia central con decimales. Para los que su valor se encuentre
        'entre los dos valores estadísticos se calcula la media de éstos, con los datos ordenados
        Array.Sort(dblValores)
        If intNumeroDatos Mod 2 <> 0 Then
            dblMediana = dblValores(CInt((intNumeroDatos + 1) / 2 - 1))
        Else
            dblMediana = dblValores(CInt(intNumeroDatos / 2 - 1))
            dblMediana = dblMediana + dblValores(CInt(intNumeroDatos / 2))
            dblMediana = dblMediana / 2
        End If

        'Se calcula la varianza y las derivadas del mismo concepto
        dblVarianza = (1 / intNumeroDatos) * dblTemp
        ' With 1, 2, 3 the varianza is 2/3 and the cuasivarianza is 2/2 = 1.
        dblDesviacionTipica = Math.Sqrt(dblVarianza)
        dblCuasiVarianza = (1 / (intNumeroDatos - 1)) * dblTemp
        dblCuasiDesviacionTipica = Math.Sqrt(dblCuasiVarianza)
        ' A mean of 0 gives Infinity or NaN in Double division, not an exception.
        dblCoeficienteVariacion = dblDesviacionTipica / dblMedia
        ' The shape coefficients use the divisor-n standard deviation. If all values are equal
        ' that deviation is 0, and both coefficients become NaN (0/0).
        dblCoeficienteSimetria = (1 / intNumeroDatos) * dblTemp_2 / (dblDesviacionTipica ^ 3)
        ' Subtracting 3 makes a normal sample give a value near 0.
        dblCoeficienteApuntamiento = (1 / intNumeroDatos) * dblTemp_3 / (dblDesviacionTipica ^ 4) - 3

    End Function

    ''' <summary>
    ''' The range [min, max] is split into intNumeroIntervalos equal widths, and bounds and counts
    ''' are returned as strings with each item ended by "~". strIntervalos is cleared here, but
    ''' strFrecuencias is only appended to, so the caller must pass it empty. The ByRef outputs are
    ''' written only after both validation checks pass.
    ''' </summary>
    Public Function blnHistogramas(ByVal frmDatos As frmHijoDatos, _
                                   ByRef intNumeroDatos As Integer, ByVal intNumeroIntervalos As Integer, _
                                   ByRef strIntervalos As String, ByRef strFrecuencias As String, _
                                   ByRef clsError As V15_LibClasesVB.clsError) As Boolean

        'Función que se encarga de calcular las frecuencias del histograma, siempre
        'y cuando el usuario ha seleccionado una, y solo una, columna de datos.
        'Además las mediciones deben de ser superiores a dos realizándose los cálculos para más de una sola
        'tabla, ya que puede hacerlo de forma cíclica.
        'Devuelve false cuando la ejecución ha sido satisfactoria y true en caso de que hubieran errores
        'durante su ejecución,  siendo los errores almacenados en la clase pasada a la función por parámetro.
        'De forma adicional se crean en la hoja activa las celdas con la información calculada

        Dim indice_columna, indice_inf_fila, indice_sup_fila As Integer
        Dim dblP_Max As Double
        Dim dblP_Min As Double
        Dim dblTemp_4 As Double
        Dim indice_fila As Integer
        Dim indice_Tabla As Integer
        Dim intCont As Integer
        Dim dblIntervalo As Double
        Dim dblLimite_Inf As Double
        Dim dblDatos As Double

        'Se controla el número de series de datos seleccionadas
        If frmDatos.intNumeroSeleccionesGrid <> 1 Then
            clsError.subAnadeMensaje(CONST_ERR_5 & _
            "Sólo se permite la selección de una columna de datos")
        End If

        'Si hubo errores en la selección de datos se aborta la
        'ejecución de la función
        If clsError.proNumeroErrores <> 0 Then
            blnHistogramas = True
            Exit Function
        End If

        'Se adquieren los rangos de selección de datos
        frmDatos.subInformacionSeleccion1ColumnasDatos(indice_columna, indice_inf_fila, indice_sup_fila)

        'Se calcula el número de datos que se van a usar para
        'realizar los cálculos
        intNumeroDatos = indice_sup_fila - indice_inf_fila + 1

        'Se controla el número de datos a tratar, los cuales han de ser
        'superior a dos para que los cálculos se puedan llevar a cabo
        If intNumeroDatos < 3 Then
            clsError.subAnadeMensaje(CONST_ERR_5 & _
            "Los cálculos no se realizan para más de dos datos")
        End If

        'Si hubo errores en el número de datos seleccionados
        If clsError.proNumeroErrores <> 0 Then
            blnHistogramas = True
            Exit Function
        End If

        'Se reutiliza la variable que almacena el número de datos
        intNumeroDatos = indice_sup_fila - indice_inf_fila + 1

        'Se calculan los valores máximos y mínimos de las mediciones
        dblP_Max = -1.0E+99
        dblP_Min = 1.0E+99
        For indice_fila = 0 To intNumeroDatos - 1
            dblDatos = frmDatos.AxF1Book.NumberRC(indice_inf_fila + indice_fila, indice_columna)
            If dblP_Max < dblDatos Then dblP_Max = dblDatos
            If dblP_Min > dblDatos Then dblP_Min = dblDatos
        Next indice_fila

        'Se pasa a calcular los intervalos y las frecuencias
        dblIntervalo = (dblP_Max - dblP_Min) / intNumeroIntervalos
        strIntervalos = ""
        dblLimite_Inf = dblP_Min
        For indice_Tabla = 0 To intNumeroIntervalos - 1
            'Se calcula el límite superior del intervalo, que, al ser coincidente con el
            'inferior del segundo, se reutiliza el valor para ahorrar tiempo de cálculo
            dblDatos = dblIntervalo + dblLimite_Inf
            'El último intervalo acaba en el máximo: la suma repetida del ancho puede quedarse corta
            If indice_Tabla = intNumeroIntervalos - 1 Then dblDatos = dblP_Max

            'Se muestran los intervalos en su forma normal. Salvo para el último en cuyo
            'caso la forma es claramente cerrada
            strIntervalos = strIntervalos & "["
            ' ToString follows the current culture. The comma is replaced by a period because a
            ' comma already separates the two bounds of each interval.
            If indice_Tabla = intNumeroIntervalos - 1 Then
                strIntervalos = strIntervalos & dblLimite_Inf.ToString.Replace(",", ".") & "," & _
                                dblDatos.ToString.Replace(",", ".") & "]~"
            Else
                strIntervalos = strIntervalos & dblLimite_Inf.ToString.Replace(",", ".") & "," & _
                                dblDatos.ToString.Replace(",", ".") & ")~"
            End If

            'Se calculan las frecuencias
            intCont = 0
            ' The whole column is read again for every interval, so the cost is rows × intervals
            ' cell reads.
            For indice_fila = 0 To intNumeroDatos - 1
                'Se lee el dato de la celda donde debe de estar
                dblTemp_4 = frmDatos.AxF1Book.NumberRC(indice_inf_fila + indice_fila, indice_columna)
                'Se pasa a calcular los límites
                If (dblTemp_4 >= dblLimite_Inf) And (dblTemp_4 < dblDatos) Then
                    intCont = intCont + 1
                End If
                'Para el último intervalo se va a dejar cerrado el intervalo superiormente para asegurar
                'que así se coja las mediciones que estén cercanas al valor más alto
                If (dblTemp_4 = dblDatos) And (indice_Tabla = intNumeroIntervalos - 1) Then
                    ' Only the last interval counts values equal to its upper bound. The maximum
                    ' lands there, and no value is counted twice.
                    intCont = intCont + 1
                End If
            Next indice_fila
            'Se hace adicional de forma obligada a la medición con la unión de intervalos dada una forma
            'de leerlas arriba para hacerlas más comprensibles para las personas no leidas en estadística.
            strFrecuencias = strFrecuencias & intCont.ToString & "~"

            'Se actualiza el valor inferior del intervalo
            dblLimite_Inf = dblDatos
        Next indice_Tabla

    End Function

    ''' <summary>
    ''' dblValores and dblCuantil must already hold at least intNumeroDatos elements. Array.Sort
    ''' orders the whole of dblValores, so any extra slots would be sorted in among the data.
    ''' Plotting positions are (k - 0.5)/n, which for n = 4 gives 0.125, 0.375, 0.625 and 0.875,
    ''' always strictly between 0 and 1. A straight line is then fitted with the quantiles as X and
    ''' the sorted data as Y.
    ''' </summary>
    Public Function blnCuantil(ByVal frmDatos As frmHijoDatos, _
                               ByRef intNumeroDatos As Integer, _
                               ByRef dblMediaX As Double, ByRef dblMediaY As Double, _
                               ByRef dbla As Double, ByRef dblb As Double, _
                               ByRef dblValores() As Double, ByRef dblCuantil() As Double, _
                               ByRef dblCoeficienteCorrelacion As Double, _
                               ByRef clsError As V15_LibClasesVB.clsError) As Boolean

        'Función que se encarga de llevar a cabo un diagrama cuantil, siempre
        'y cuando el usuario ha seleccionado una, y solo una, columna de datos.
        'Devuelve false cuando la ejecución ha sido satisfactoria y true en caso de que hubieran errores
        'durante su ejecución,  siendo los errores almacenados en la clase pasada a la función por parámetro.
        'De forma adicional se crean en la hoja activa las celdas con la información calculada

        Dim indice_columna, indice_inf_fila, indice_sup_fila As Integer
        Dim dblP As Double
        Dim dblY As Double
        Dim dblTemp_2 As Double
        Dim dblTemp_3 As Double
        Dim dblTemp_4 As Double
        Dim indice_fila As Integer
        Dim indice_Tabla As Integer

        'Se controla el número de series de datos seleccionadas
        If frmDatos.intNumeroSeleccionesGrid <> 1 Then
            clsError.subAnadeMensaje(CONST_ERR_6 & _
            "Sólo se permite la selección de una columna de datos")
        End If

        'Si hubo errores en la selección de datos se aborta la
        'ejecución de la función
        If clsError.proNumeroErrores <> 0 Then
            blnCuantil = True
            Exit Function
        End If

        'Se adquieren los rangos de selección de datos
        frmDatos.subInformacionSeleccion1ColumnasDatos(indice_columna, indice_inf_fila, indice_sup_fila)

        'Se calcula el número de datos que se van a usar para
        'realizar los cálculos
        intNumeroDatos = indice_sup_fila - indice_inf_fila + 1

        'Se controla el número de datos a tratar, los cuales han de ser
        'superior a dos para que los cálculos se puedan llevar a cabo
        If intNumeroDatos < 3 Then
            clsError.subAnadeMensaje(CONST_ERR_6 & _
            "Los cálculos no se realizan para más de dos datos")
        End If

        'Si hubo errores en el número de datos seleccionados
        If clsError.proNumeroErrores <> 0 Then
            blnCuantil = True
            Exit Function
        End If

        'Se pasa a adquirir todos los datos en el vector que los almacena
        For indice_fila = 0 To intNumeroDatos - 1
            dblValores(indice_fila) = frmDatos.AxF1Book.NumberRC(indice_inf_fila + indice_fila, indice_columna)
        Next indice_fila
        'Se reordenan el vector de menor a mayor a los efectos de trabajar posteriormente con él
        Array.Sort(dblValores)

        'Se calculan los valores del cuantil, para ello se va a necesitar de la t-Student
        For indice_Tabla = 1 To intNumeroDatos
            'Se calcula el valor k-p
            dblP = (indice_Tabla - 0.5) / intNumeroDatos
            'Se calcula a que cuartil se corresponde, adicionalmente se almacena el valor del cálculo
            dblCuantil(indice_Tabla - 1) = salstvaln(dblP).X
        Next indice_Tabla

        'Se calcula las diferentes medias aritméticas
        dblMediaX = 0.0
        ' The quantile mean is taken over the same positions as the sorted data so the two stay
        ' paired by index.
        For indice_Tabla = 0 To intNumeroDatos - 1
            dblMediaX = dblMediaX + dblCuantil(indice_Tabla)
        Next indice_Tabla
        dblMediaX = dblMediaX / intNumeroDatos
        dblMediaY = 0.0
        For indice_Tabla = 0 To intNumeroDatos - 1
            dblMediaY = dblMediaY + dblValores(indice_Tabla)
        Next indice_Tabla
        dblMediaY = dblMediaY / intNumeroDatos

        'Se calculan las magnitudes de cálculo de la recta de regresión
        dblTemp_2 = 0.0
        dblTemp_3 = 0.0
        dblTemp_4 = 0.0
        For indice_Tabla = 0 To intNumeroDatos - 1
            dblP = dblCuantil(indice_Tabla)
            dblY = dblValores(indice_Tabla)
            dblTemp_2 = dblTemp_2 + (dblP - dblMediaX) * (dblY - dblMediaY)
            dblTemp_3 = dblTemp_3 + (dblP - dblMediaX) ^ 2
            dblTemp_4 = dblTemp_4 + (dblY - dblMediaY) ^ 2
        Next indice_Tabla

        'Se calcula la recta de regresión
        dbla = dblTemp_2 / dblTemp_3
        dblb = (dblMediaY) - (dbla * dblMediaX)

        'Se calcula el coeficiente de correlación
        dblCoeficienteCorrelacion = dblTemp_2 / Math.Sqrt(dblTemp_3 * dblTemp_4)

    End Function

    ''' <summary>
    ''' This needs exactly two selected columns of equal row count and at least three rows. X comes
    ''' from the first range returned by subInformacionSeleccion2ColumnasDatos and Y from the
    ''' second, paired row by row from each range's start.
    ''' </summary>
    Public Function blnRegresionLinealSimple(ByVal frmDatos As frmHijoDatos, _
                                             ByRef intNumeroDatos As Integer, ByRef dblValorMinimoX As Double, _
                                             ByRef dblValorMaximoX As Double, _
                                             ByRef dblMediaX As Double, ByRef dblMediaY As Double, _
                                             ByRef dbla As Double, ByRef dblb As Double, _
                                             ByRef dblVarianzaResidual As Double, _
                                             ByRef dblCoeficienteCorrelacion As Double, _
                                             ByRef clsError As V15_LibClasesVB.clsError) As Boolean

        'Función que se encarga de llevar a cabo una regresión lineal simple, siempre
        'y cuando el usuario ha seleccionado una, y solo una, columna de datos.
        'Devuelve false cuando la ejecución ha sido satisfactoria y true en caso de que hubieran errores
        'durante su ejecución,  siendo los errores almacenados en la clase pasada a la función por parámetro.
        'De forma adicional se crean en la hoja activa las celdas con la información calculada

        Dim indice_columnaX, indice_columnaY, indice_inf_filaX, indice_inf_filaY As Integer
        Dim indice_sup_filaX, indice_sup_filaY As Integer
        Dim dblX As Double
        Dim dblY As Double
        Dim dblTemp_2 As Double
        Dim dblTemp_3 As Double
        Dim dblTemp_4 As Double
        Dim indice As Integer

        'Se controla el número de series de datos seleccionadas
        If frmDatos.intNumeroSeleccionesGrid <> 2 Then
            clsError.subAnadeMensaje(CONST_ERR_7 & _
            "Sólo se permite la selección de dos columnas de datos")
        End If

        'Si hubo errores en la selección de datos se aborta la
        'ejecución de la función
        If clsError.proNumeroErrores <> 0 Then
            blnRegresionLinealSimple = True
            Exit Function
        End If

        'Se adquieren los rangos de selección de datos
        frmDatos.subInformacionSeleccion2ColumnasDatos(indice_columnaX, indice_inf_filaX, indice_sup_filaX, _
                                                       indice_columnaY, indice_inf_filaY, indice_sup_filaY)

        'Se controla que se haya seleccionado en ambas columnas los
        'mismos tamaños de elementos, lo cual sería lógico
        If indice_sup_filaX - indice_inf_filaX <> indice_sup_filaY - indice_inf_filaY Then
            clsError.subAnadeMensaje(CONST_ERR_7 & _
            "Se han seleccionado dos columnas de tamaños diferentes")
        End If

        'Se controla el número de datos a tratar, los cuales han de ser
        'superior a dos para que los cálculos se puedan llevar a cabo
        If indice_sup_filaX - indice_inf_filaX < 2 Then
            ' sup - inf < 2 rejects fewer than three rows. With three rows the residual divisor n
            ' - 2 is 1.
            clsError.subAnadeMensaje(CONST_ERR_7 & _
            "Los cálculos no se realizan para menos de 2 datos")
        End If

        'Si hubo errores en el número de datos seleccionados
        If clsError.proNumeroErrores <> 0 Then
            blnRegresionLinealSimple = True
            Exit Function
        End If

        'Se calcula el número de datos que van a ser necesarios para los dos cálculos
        intNumeroDatos = indice_sup_filaX - indice_inf_filaX + 1

        'Se calculan las diferentes medias aritméticas
        dblMediaX = 0.0
        For indice = 0 To intNumeroDatos - 1
            dblMediaX = dblMediaX + frmDatos.AxF1Book.NumberRC(indice_inf_filaX + indice, indice_columnaX)
        Next indice
        dblMediaX = dblMediaX / intNumeroDatos
        dblMediaY = 0.0
        For indice = 0 To intNumeroDatos - 1
            dblMediaY = dblMediaY + frmDatos.AxF1Book.NumberRC(indice_inf_filaY + indice, indice_columnaY)
        Next indice
        dblMediaY = dblMediaY / intNumeroDatos

        'Se calcula la recta de regresión
        'Se calculan las magnitudes de cálculo de la recta de rregresión
        dblTemp_2 = 0.0
        dblTemp_3 = 0.0
        dblTemp_4 = 0.0
        ' These sentinels are replaced by the first X read, since at least three rows are
        ' guaranteed.
        dblValorMinimoX = 1.0E+99
        dblValorMaximoX = -1.0E+99
        For indice = 0 To intNumeroDatos - 1
            dblX = frmDatos.AxF1Book.NumberRC(indice_inf_filaX + indice, indice_columnaX)
            dblY = frmDatos.AxF1Book.NumberRC(indice_inf_filaY + indice, indice_columnaY)
            dblTemp_2 = dblTemp_2 + (dblX - dblMediaX) * (dblY - dblMediaY)
            dblTemp_3 = dblTemp_3 + (dblX - dblMediaX) ^ 2
            dblTemp_4 = dblTemp_4 + (dblY - dblMediaY) ^ 2

            'Se buscan los valores máximos y mínimos de los datos leidos en X
            If dblValorMinimoX > dblX Then
                dblValorMinimoX = dblX
            End If
            If dblValorMaximoX < dblX Then
                dblValorMaximoX = dblX
            End If
        Next indice

        'Se calcula la recta de regresión
        dbla = dblTemp_2 / dblTemp_3
        dblb = (dblMediaY) - (dbla * dblMediaX)

        'Se calcula el coeficiente de correlación
        dblCoeficienteCorrelacion = dblTemp_2 / Math.Sqrt(dblTemp_3 * dblTemp_4)

        'Se calcula la varianza residual
        dblTemp_2 = 0.0
        dblTemp_3 = 0.0
        dblTemp_4 = 0.0
        For indice = 0 To intNumeroDatos - 1
            dblX = frmDatos.AxF1Book.NumberRC(indice_inf_filaX + indice, indice_columnaX)
            dblY = frmDatos.AxF1Book.NumberRC(indice_inf_filaY + indice, indice_columnaY)
            dblTemp_2 = dblTemp_2 + (dblX - dblMediaX) ^ 2
            dblTemp_3 = dblTemp_3 + (dblY - dbla * dblX - dblb) ^ 2
        Next indice
        ' The squared residuals y - a·x - b are divided by n - 2; for example, n = 10 divides by
        ' 8.
        dblVarianzaResidual = (1 / (intNumeroDatos - 2)) * dblTemp_3


    End Function

    ''' <summary>
    ''' G = max|x - mean| / s, where s uses divisor n - 1. The critical value takes the t quantile at P
    ''' = alfa/(2n) with n - 2 degrees of freedom, then computes (n - 1)/√n · √(t²/(t² + n - 2)).
    ''' For example, alfa 0.05 and n = 10 give P = 0.0025 and df 8.
    ''' </summary>
    Public Function blnContrasteGrubbs(ByVal frmDatos As frmHijoDatos, _
                                   ByRef intNumeroDatos As Integer, ByVal dblAlfa As Double, _
                                   ByRef dblG As Double, ByRef dblValorCritico As Double, _
                                   ByRef dblDesviacionTipica As Double, _
                                   ByRef clsError As V15_LibClasesVB.clsError) As Boolean

        'Función que se encarga de llevar a cabo un contraste de la media, siempre
        'y cuando el usuario ha seleccionado una, y solo una, columna de datos.
        'Devuelve false cuando la ejecución ha sido satisfactoria y true en caso de que hubieran errores
        'durante su ejecución,  siendo los errores almacenados en la clase pasada a la función por parámetro.
        'De forma adicional se crean en la hoja activa las celdas con la información calculada

        Dim indice_columna, indice_inf_fila, indice_sup_fila As Integer
        Dim resDatos As udtResuldadoCalculos
        Dim clsCalculos As clsCalculosEstadisticos
        Dim dblDatos As Double
        Dim dblMedia As Double
        ' This starts below any absolute deviation, so the first one read replaces it.
        Dim dblTemp As Double = -1.0E+99
        Dim dblTemp_2 As Double
        Dim dblTemp_3 As Double
        Dim indice_fila As Integer

        'Se controla el número de series de datos seleccionadas
        If frmDatos.intNumeroSeleccionesGrid <> 1 Then
            clsError.subAnadeMensaje(CONST_ERR_8 & _
            "Sólo se permite la selección de una columna de datos")
        End If

        'Si hubo errores en la selección de datos se aborta la
        'ejecución de la función
        If clsError.proNumeroErrores <> 0 Then
            blnContrasteGrubbs = True
            Exit Function
        End If

        'Se adquieren los rangos de selección de datos
        frmDatos.subInformacionSeleccion1ColumnasDatos(indice_columna, indice_inf_fila, indice_sup_fila)

        'Se calcula el número de datos que se van a usar para
        'realizar los cálculos
        intNumeroDatos = indice_sup_fila - indice_inf_fila + 1

        'Se controla el número de datos a tratar, los cuales han de ser
        'superior a dos para que los cálculos se puedan llevar a cabo
        If intNumeroDatos < 3 Then
            clsError.subAnadeMensaje(CONST_ERR_8 & _
            "Los cálculos no se realizan para más de dos datos")
        End If

        'Si hubo errores en el número de datos seleccionados
        If clsError.proNumeroErrores <> 0 Then
            blnContrasteGrubbs = True
            Exit Function
        End If

        'Se reutiliza la variable que almacena el número de datos y se pasa a calcular la media
        dblMedia = 0.0
        For indice_fila = 0 To intNumeroDatos - 1
            dblMedia = dblMedia + frmDatos.AxF1Book.NumberRC(indice_inf_fila + indice_fila, indice_columna)
        Next indice_fila
        dblMedia = dblMedia / intNumeroDatos

        'Se pasa a calcular la varianza corregida 
        dblTemp_2 = 0.0
        ' One pass keeps both the sum of squared deviations and the largest absolute deviation.
        For indice_fila = 0 To intNumeroDatos - 1
            dblDatos = frmDatos.AxF1Book.NumberRC(indice_inf_fila + indice_fila, indice_columna) - dblMedia
            dblTemp_3 = Math.Abs(dblDatos)
            dblTemp_2 = dblTemp_2 + dblDatos ^ 2
            'Se buscan los valores máximos y mínimos de la tabla
            If dblTemp_3 > dblTemp Then dblTemp = dblTemp_3
        Next indice_fila
        dblTemp_2 = (1 / (intNumeroDatos - 1)) * dblTemp_2
        dblDesviacionTipica = Math.Sqrt(dblTemp_2)

        'Se calcula el cociente G
        dblG = dblTemp / dblDesviacionTipica

        'Se calcula el valor crítico
        'Necesito calcular la t de Student
        clsCalculos = New clsCalculosEstadisticos
        resDatos = clsCalculos.udtDistribuciontStudent(2, dblAlfa / (2 * intNumeroDatos), _
                                                       0, intNumeroDatos - 2, clsError)
        'Se obtiene el valor de la t de Student
        dblDatos = resDatos.T
        'Se pasa a calcular la Z
        dblDatos = dblDatos ^ 2
        ' t has been squared just above, so the sign of the lower-tail quantile returned for a
        ' small P does not affect the critical value.
        dblValorCritico = ((intNumeroDatos - 1) / Math.Sqrt(intNumeroDatos)) * _
                          Math.Sqrt((dblDatos / (dblDatos + intNumeroDatos - 2)))

    End Function

    ''' <summary>
    ''' t = (mean - target)/(s/√n), with s using divisor n - 1. The critical value is the t quantile at
    ''' P = 1 - alfa/2 with n - 1 degrees of freedom; for example, alfa 0.05 and n = 12 give P =
    ''' 0.975 and df 11.
    ''' </summary>
    Public Function blnContrasteMedia(ByVal frmDatos As frmHijoDatos, _
                                      ByRef intNumeroDatos As Integer, ByVal dblAlfa As Double, _
                                      ByVal dblMediaObjetivo As Double, ByRef dblT As Double, _
                                      ByRef dblValorCritico As Double, _
                                      ByRef dblMedia As Double, ByRef dblDesviacionTipica As Double, _
                                      ByRef clsError As V15_LibClasesVB.clsError) As Boolean

        'Función que se encarga de llevar a cabo un contraste de la media, siempre
        'y cuando el usuario ha seleccionado una, y solo una, columna de datos.
        'Devuelve false cuando la ejecución ha sido satisfactoria y true en caso de que hubieran errores
        'durante su ejecución,  siendo los errores almacenados en la clase pasada a la función por parámetro.
        'De forma adicional se crean en la hoja activa las celdas con la información calculada

        Dim indice_columna, indice_inf_fila, indice_sup_fila As Integer
        Dim resDatos As udtResuldadoCalculos
        Dim clsCalculos As clsCalculosEstadisticos
        Dim dblDatos As Double
        Dim dblTemp_2 As Double
        Dim dblTemp_3 As Double
        Dim indice_fila As Integer

        'Se controla el número de series de datos seleccionadas
        If frmDatos.intNumeroSeleccionesGrid <> 1 Then
            clsError.subAnadeMensaje(CONST_ERR_9 & _
            "Sólo se permite la selección de una columna de datos")
        End If

        'Si hubo errores en la selección de datos se aborta la
        'ejecución de la función
        If clsError.proNumeroErrores <> 0 Then
            blnContrasteMedia = True
            Exit Function
        End If

        'Se adquieren los rangos de selección de datos
        frmDatos.subInformacionSeleccion1ColumnasDatos(indice_columna, indice_inf_fila, indice_sup_fila)

        'Se calcula el número de datos que se van a usar para
        'realizar los cálculos
        intNumeroDatos = indice_sup_fila - indice_inf_fila + 1

        'Se controla el número de datos a tratar, los cuales han de ser
        'superior a dos para que los cálculos se puedan llevar a cabo
        If intNumeroDatos < 3 Then
            clsError.subAnadeMensaje(CONST_ERR_9 & _
            "Los cálculos no se realizan para más de dos datos")
        End If

        'Si hubo errores en el número de datos seleccionados
        If clsError.proNumeroErrores <> 0 Then
            blnContrasteMedia = True
            Exit Function
        End If

        'Se reutiliza la variable que almacena el número de datos
        'y se pasa a calcular la media
        dblMedia = 0.0
        For indice_fila = 0 To intNumeroDatos - 1
            dblMedia = dblMedia + frmDatos.AxF1Book.NumberRC(indice_inf_fila + indice_fila, indice_columna)
        Next indice_fila
        dblMedia = dblMedia / intNumeroDatos

        'Se pasa a calcular la varianza corregida y a calcular la t
        dblTemp_2 = 0.0
        For indice_fila = 0 To intNumeroDatos - 1
            dblDatos = frmDatos.AxF1Book.NumberRC(indice_inf_fila + indice_fila, indice_columna) - dblMedia
            dblTemp_2 = dblTemp_2 + dblDatos ^ 2
        Next indice_fila
        'Se calcula la varianza corregida y la desviación o cuasidesviación típica
        dblTemp_3 = (1 / (intNumeroDatos - 1)) * dblTemp_2
        dblDesviacionTipica = Math.Sqrt(dblTemp_3)

        'Se calcula la t
        dblT = (dblMedia - dblMediaObjetivo) / (dblDesviacionTipica / Math.Sqrt(intNumeroDatos))

        'Se calcula el valor tabular
        'Necesito calcular la t de Student
        clsCalculos = New clsCalculosEstadisticos
        resDatos = clsCalculos.udtDistribuciontStudent(2, 1 - dblAlfa / 2, _
                                                       0, intNumeroDatos - 1, clsError)
        'Se obtiene el valor de la t de Student
        dblValorCritico = resDatos.T

    End Function

    ''' <summary>
    ''' X and Y lengths are taken separately and may differ. A is the two-sample statistic with
    ''' pooled variance ((nX - 1)s²X + (nY - 1)s²Y)/(nX + nY - 2), scaled by √(1/nX + 1/nY). For
    ''' example, nX = 5 and nY = 7 give a pooled divisor of 10 and a scale of √(1/5 + 1/7).
    ''' </summary>
    Public Function blnConstrasteDiferencias(ByVal frmDatos As frmHijoDatos, _
                                      ByRef intNumeroDatosX As Integer, ByRef intNumeroDatosY As Integer, _
                                      ByVal dblAlfa As Double, _
                                      ByRef dblMediaX As Double, ByRef dblMediaY As Double, _
                                      ByRef dblA As Double, ByRef dblValorCritico As Double, _
                                      ByRef clsError As V15_LibClasesVB.clsError) As Boolean

        'Función que se encarga de llevar a cabo un ocntraste de diferencias de medias, siempre
        'y cuando el usuario ha seleccionado dos, y solo dos, columnas de datos.
        'Devuelve false cuando la ejecución ha sido satisfactoria y true en caso de que hubieran errores
        'durante su ejecución,  siendo los errores almacenados en la clase pasada a la función por parámetro.
        'De forma adicional se crean en la hoja activa las celdas con la información calculada

        Dim indice_columnaX, indice_columnaY, indice_inf_filaX, indice_inf_filaY As Integer
        Dim indice_sup_filaX, indice_sup_filaY As Integer
        Dim resDatos As udtResuldadoCalculos
        Dim clsCalculos As clsCalculosEstadisticos
        Dim dblTemp_2 As Double
        Dim dblTemp_3 As Double
        Dim dblTemp_4 As Double
        Dim indice As Integer

        'Se controla el número de series de datos seleccionadas
        If frmDatos.intNumeroSeleccionesGrid <> 2 Then
            clsError.subAnadeMensaje(CONST_ERR_10 & _
            "Sólo se permite la selección de dos columnas de datos")
        End If

        'Si hubo errores en la selección de datos se aborta la
        'ejecución de la función
        If clsError.proNumeroErrores <> 0 Then
            blnConstrasteDiferencias = True
            Exit Function
        End If

        'Se adquieren los rangos de selección de datos
        frmDatos.subInformacionSeleccion2ColumnasDatos(indice_columnaX, indice_inf_filaX, indice_sup_filaX, _
                                                       indice_columnaY, indice_inf_filaY, indice_sup_filaY)

        'Se controla el número de datos a tratar, los cuales han de ser
        'superior a dos para que los cálculos se puedan llevar a cabo
        If indice_sup_filaX - indice_inf_filaX < 2 Or indice_sup_filaY - indice_inf_filaY < 2 Then
            clsError.subAnadeMensaje(CONST_ERR_10 & _
            "Los cálculos no se realizan para menos de 2 datos")
        End If

        'Si hubo errores en el número de datos seleccionados
        If clsError.proNumeroErrores <> 0 Then
            blnConstrasteDiferencias = True
            Exit Function
        End If

        'Se calcula el número de datos que van a ser necesarios para los dos cálculos
        intNumeroDatosX = indice_sup_filaX - indice_inf_filaX + 1
        intNumeroDatosY = indice_sup_filaY - indice_inf_filaY + 1

        'Se calculan las diferentes medias aritméticas
        dblMediaX = 0.0
        For indice = 0 To intNumeroDatosX - 1
            dblMediaX = dblMediaX + frmDatos.AxF1Book.NumberRC(indice_inf_filaX + indice, indice_columnaX)
        Next indice
        dblMediaX = dblMediaX / intNumeroDatosX
        dblMediaY = 0.0
        For indice = 0 To intNumeroDatosY - 1
            dblMediaY = dblMediaY + frmDatos.AxF1Book.NumberRC(indice_inf_filaY + indice, indice_columnaY)
        Next indice
        dblMediaY = dblMediaY / intNumeroDatosY

        'Se pasa a calcular la varianza corregida 
        dblTemp_4 = 0.0
        For indice = 0 To intNumeroDatosX - 1
            dblTemp_4 = dblTemp_4 + _
            (frmDatos.AxF1Book.NumberRC(indice_inf_filaX + indice, indice_columnaX) - dblMediaX) ^ 2
        Next indice
        ' dblTemp_4 holds both sums of squares, so it is reset before the Y loop. dblTemp_2 and
        ' dblTemp_3 are the cuasivarianzas with divisors nX - 1 and nY - 1.
        dblTemp_2 = (1 / (intNumeroDatosX - 1)) * dblTemp_4
        dblTemp_4 = 0.0
        For indice = 0 To intNumeroDatosY - 1
            dblTemp_4 = dblTemp_4 + _
            (frmDatos.AxF1Book.NumberRC(indice_inf_filaY + indice, indice_columnaY) - dblMediaY) ^ 2
        Next indice
        dblTemp_3 = (1 / (intNumeroDatosY - 1)) * dblTemp_4

        'Se calcula el valor de A
        dblA = (dblMediaX - dblMediaY) / (Math.Sqrt(((intNumeroDatosX - 1) * dblTemp_2 + _
               (intNumeroDatosY - 1) * dblTemp_3) / _
               (intNumeroDatosY + intNumeroDatosX - 2)) * _
                Math.Sqrt(1 / intNumeroDatosX + 1 / intNumeroDatosY))

        'Se calcula el valor crítico
        'Necesito calcular la t de Student
        clsCalculos = New clsCalculosEstadisticos
        resDatos = clsCalculos.udtDistribuciontStudent(2, 1 - dblAlfa / 2, _
                                                       0, intNumeroDatosX + intNumeroDatosY - 2, clsError)
        'Se obtiene el valor de la t de Student
        dblValorCritico = resDatos.T

    End Function

    ''' <summary>
    ''' A = s²X / s²Y, each with divisor n - 1. Two F quantiles bound the acceptance region: the
    ''' lower one at P = alfa/2 and the upper one at 1 - alfa/2, both with (nX - 1, nY - 1) degrees
    ''' of freedom. For example, alfa 0.1 gives 0.05 and 0.95.
    ''' </summary>
    Public Function blnConstrasteCociente(ByVal frmDatos As frmHijoDatos, _
                                      ByRef intNumeroDatosX As Integer, ByRef intNumeroDatosY As Integer, _
                                      ByVal dblAlfa As Double, _
                                      ByRef dblCuasiVarianzaX As Double, ByRef dblCuasiVarianzaY As Double, _
                                      ByRef dblA As Double, ByRef dblValorCriticoA As Double, _
                                      ByRef dblValorCriticoB As Double, _
                                      ByRef clsError As V15_LibClasesVB.clsError) As Boolean

        'Función que se encarga de llevar a cabo un contraste de cociente de varianzas, siempre
        'y cuando el usuario ha seleccionado dos, y solo dos, columnas de datos.
        'Devuelve false cuando la ejecución ha sido satisfactoria y true en caso de que hubieran errores
        'durante su ejecución,  siendo los errores almacenados en la clase pasada a la función por parámetro.
        'De forma adicional se crean en la hoja activa las celdas con la información calculada

        Dim indice_columnaX, indice_columnaY, indice_inf_filaX, indice_inf_filaY As Integer
        Dim indice_sup_filaX, indice_sup_filaY As Integer
        Dim resDatos As udtResuldadoCalculos
        Dim clsCalculos As clsCalculosEstadisticos
        Dim dblMediaX As Double
        Dim dblMediaY As Double
        Dim dblTemp_2 As Double
        Dim indice As Integer

        'Se controla el número de series de datos seleccionadas
        If frmDatos.intNumeroSeleccionesGrid <> 2 Then
            clsError.subAnadeMensaje(CONST_ERR_11 & _
            "Sólo se permite la selección de dos columnas de datos")
        End If

        'Si hubo errores en la selección de datos se aborta la
        'ejecución de la función
        If clsError.proNumeroErrores <> 0 Then
            blnConstrasteCociente = True
            Exit Function
        End If

        'Se adquieren los rangos de selección de datos
        frmDatos.subInformacionSeleccion2ColumnasDatos(indice_columnaX, indice_inf_filaX, indice_sup_filaX, _
                                                       indice_columnaY, indice_inf_filaY, indice_sup_filaY)

        'Se controla el número de datos a tratar, los cuales han de ser
        'superior a dos para que los cálculos se puedan llevar a cabo
        If indice_sup_filaX - indice_inf_filaX < 2 Or indice_sup_filaY - indice_inf_filaY < 2 Then
            clsError.subAnadeMensaje(CONST_ERR_11 & _
            "Los cálculos no se realizan para menos de 2 datos")
        End If

        'Si hubo errores en el número de datos seleccionados
        If clsError.proNumeroErrores <> 0 Then
            blnConstrasteCociente = True
            Exit Function
        End If

        'Se calcula el número de datos que van a ser necesarios para los dos cálculos
        intNumeroDatosX = indice_sup_filaX - indice_inf_filaX + 1
        intNumeroDatosY = indice_sup_filaY - indice_inf_filaY + 1

        'Se calculan las diferentes medias aritméticas
        dblMediaX = 0.0
        For indice = 0 To intNumeroDatosX - 1
            dblMediaX = dblMediaX + frmDatos.AxF1Book.NumberRC(indice_inf_filaX + indice, indice_columnaX)
        Next indice
        dblMediaX = dblMediaX / intNumeroDatosX
        dblMediaY = 0.0
        For indice = 0 To intNumeroDatosY - 1
            dblMediaY = dblMediaY + frmDatos.AxF1Book.NumberRC(indice_inf_filaY + indice, indice_columnaY)
        Next indice
        dblMediaY = dblMediaY / intNumeroDatosY

        'Se pasa a calcular la varianza corregida 
        dblTemp_2 = 0.0
        For indice = 0 To intNumeroDatosX - 1
            dblTemp_2 = dblTemp_2 + _
            (frmDatos.AxF1Book.NumberRC(indice_inf_filaX + indice, indice_columnaX) - dblMediaX) ^ 2
        Next indice
        dblCuasiVarianzaX = (1 / (intNumeroDatosX - 1)) * dblTemp_2
        dblTemp_2 = 0.0
        For indice = 0 To intNumeroDatosY - 1
            dblTemp_2 = dblTemp_2 + _
            (frmDatos.AxF1Book.NumberRC(indice_inf_filaY + indice, indice_columnaY) - dblMediaY) ^ 2
        Next indice
        dblCuasiVarianzaY = (1 / (intNumeroDatosY - 1)) * dblTemp_2

        'Se calcula el valor de A
        dblA = dblCuasiVarianzaX / dblCuasiVarianzaY

        'Se calcula el valor crítico
        'Necesito calcular la F
        clsCalculos = New clsCalculosEstadisticos
        ' resDatos is overwritten by the second call, so the first F is copied out before it.
        resDatos = clsCalculos.udtDistribucionFSnedecor(2, dblAlfa / 2, _
                                                       0, intNumeroDatosX - 1, intNumeroDatosY - 1, clsError)
        'Se obtiene el valor de la F de Snedecor
        dblValorCriticoA = resDatos.F

        'Se calcula el valor crítico
        'Necesito calcular la F
        resDatos = clsCalculos.udtDistribucionFSnedecor(2, 1 - dblAlfa / 2, _
                                                       0, intNumeroDatosX - 1, intNumeroDatosY - 1, clsError)
        'Se obtiene el valor de la F de Snedecor
        dblValorCriticoB = resDatos.F

    End Function


    ''' <summary>
    ''' This runs a one-way analysis over at least two selected series of any lengths. The output
    ''' arrays are re-dimensioned here, which discards their incoming contents. dblTemp_2 ends as
    ''' the total count N and dblTemp_4 as the number of series k.
    ''' </summary>
    Public Function blnDisenoUnifactorial(ByVal frmDatos As frmHijoDatos, ByVal dblAlfa As Double, _
                                      ByRef udtSerieDatos() As frmHijoDatos.udtSerieDatos, _
                                      ByRef dblMediasSeries() As Double, ByRef dblVarianzaResidual As Double, _
                                      ByRef dblA As Double, ByRef dblValorCriticoA As Double, _
                                      ByRef dblValorCriticoB As Double, _
                                      ByRef clsError As V15_LibClasesVB.clsError) As Boolean

        'Función que se encarga de llevar a cabo un ANOVA unifactorial que supere las dos series, siempre
        'y cuando el usuario ha seleccionado las series, mayores de 1, columnas de datos.
        'Devuelve false cuando la ejecución ha sido satisfactoria y true en caso de que hubieran errores
        'durante su ejecución,  siendo los errores almacenados en la clase pasada a la función por parámetro.
        'De forma adicional se crean en la hoja activa las celdas con la información calculada

        Dim resDatos As udtResuldadoCalculos
        Dim clsCalculos As clsCalculosEstadisticos
        Dim dblTemp_1 As Double
        Dim dblTemp_2 As Double
        Dim dblTemp_4 As Double
        Dim indice_fila, indice As Integer
        Dim indiceSeriesDatos As Integer
        Dim dblT As Double

        'Se controla el número de series de datos seleccionadas
        If frmDatos.intNumeroSeleccionesGrid < 2 Then
            clsError.subAnadeMensaje(CONST_ERR_12 & _
            "Se deben seleccionar dos series de datos como mínimo")
        End If

        'Si hubo errores en la selección de datos se aborta la
        'ejecución de la función
        If clsError.proNumeroErrores <> 0 Then
            blnDisenoUnifactorial = True
            Exit Function
        End If

        'Se dimensiona en función del número de series de datos el
        'vector que almacena la información del tamaño de las series leidas
        ReDim udtSerieDatos(frmDatos.intNumeroSeleccionesGrid - 1)
        'Se dimensiona el vector que va a almacenar las medias de las series
        ReDim dblMediasSeries(UBound(udtSerieDatos) + 1)

        'Se adquieren los rangos de selección de datos
        frmDatos.subInformacionSeleccionMultipleColumnasDatos(udtSerieDatos)

        'Se pasa a calcular la media de cada una de las series
        For indiceSeriesDatos = 0 To UBound(udtSerieDatos)
            'Se inicializa la variable que almacena las medias
            dblMediasSeries(indiceSeriesDatos) = 0.0

            ' A series with zero rows would give 0/0, so its mean becomes NaN.
            For indice_fila = 0 To udtSerieDatos(indiceSeriesDatos).intNumeroDatos - 1
                dblMediasSeries(indiceSeriesDatos) = dblMediasSeries(indiceSeriesDatos) + _
                frmDatos.AxF1Book.NumberRC(udtSerieDatos(indiceSeriesDatos).intInicioFila + indice_fila, _
                udtSerieDatos(indiceSeriesDatos).intColumna)
            Next indice_fila
            dblMediasSeries(indiceSeriesDatos) = dblMediasSeries(indiceSeriesDatos) / _
                                 udtSerieDatos(indiceSeriesDatos).intNumeroDatos
        Next indiceSeriesDatos

        'Se calcula el número de datos que se van a usar para realizar los cálculos
        dblTemp_2 = 0.0
        For indice = 0 To UBound(udtSerieDatos)
            dblTemp_2 = dblTemp_2 + udtSerieDatos(indice).intNumeroDatos
        Next indice
        ' k is kept as Double so the later divisions are done in floating point.
        dblTemp_4 = udtSerieDatos.Length

        'En este punto ya está realizado el primer apartado, se pasa a calcular la varianza residual 
        dblVarianzaResidual = 0.0
        For indiceSeriesDatos = 0 To UBound(udtSerieDatos)
            dblTemp_1 = 0.0
            For indice_fila = 0 To udtSerieDatos(indiceSeriesDatos).intNumeroDatos - 1
                dblTemp_1 = dblTemp_1 + _
                        (frmDatos.AxF1Book.NumberRC(udtSerieDatos(indiceSeriesDatos).intInicioFila + indice_fila, _
                        udtSerieDatos(indiceSeriesDatos).intColumna) - _
                        dblMediasSeries(indiceSeriesDatos)) ^ 2
            Next indice_fila
            dblVarianzaResidual = dblVarianzaResidual + dblTemp_1
        Next indiceSeriesDatos
        ' The within-series sum of squares is divided by N - k; for example, 3 series of 5 rows
        ' give N = 15 and a divisor of 12.
        dblVarianzaResidual = 1 / (dblTemp_2 - dblTemp_4) * dblVarianzaResidual

        'En este punto ya está realizada la segunda cuestión, se pasa a calcular la t del estadístico
        dblT = 0.0
        For indiceSeriesDatos = 0 To UBound(udtSerieDatos)
            For indice_fila = 0 To udtSerieDatos(indiceSeriesDatos).intNumeroDatos - 1
                dblT = dblT + _
                        (frmDatos.AxF1Book.NumberRC(udtSerieDatos(indiceSeriesDatos).intInicioFila + indice_fila, _
                        udtSerieDatos(indiceSeriesDatos).intColumna))
            Next indice_fila
        Next indiceSeriesDatos
        ' The grand mean is taken over all values, so longer series weigh more than in a plain
        ' mean of the series means.
        dblT = 1 / dblTemp_2 * dblT

        'En este punto ya está realizada la tercera cuestión, se pasa a calcular la A del estadístico
        dblA = 0.0
        For indiceSeriesDatos = 0 To UBound(udtSerieDatos)
            dblA = dblA + (udtSerieDatos(indiceSeriesDatos).intNumeroDatos * _
                   (dblMediasSeries(indiceSeriesDatos) - dblT) ^ 2)
        Next indiceSeriesDatos
        ' A = Σ nᵢ(meanᵢ - grand mean)² / ((k - 1) · residual variance).
        dblA = 1 / (dblVarianzaResidual * (dblTemp_4 - 1)) * dblA

        'Se calcula el valor crítico
        'Necesito calcular la F
        clsCalculos = New clsCalculosEstadisticos
        ' The lower and upper quantiles are taken at alfa/2 and 1 - alfa/2 with k - 1 numerator
        ' degrees of freedom, and resDatos is overwritten between the two calls.
        resDatos = clsCalculos.udtDistribucionFSnedecor(2, dblAlfa / 2, _
                                                       0, dblTemp_4 - 1, dblTemp_2 - dblTemp_4, clsError)
        'Se obtiene el valor de la F de Snedecor
        dblValorCriticoA = resDatos.F

        'Se calcula el valor crítico
        'Necesito calcular la F
        resDatos = clsCalculos.udtDistribucionFSnedecor(2, 1 - dblAlfa / 2, _
                                                       0, dblTemp_4 - 1, dblTemp_2 - dblTemp_4, clsError)
        'Se obtiene el valor de la F de Snedecor
        dblValorCriticoB = resDatos.F

    End Function

    Public Function blnDisenoBifactorialSinReplicas(ByVal frmDatos As frmHijoDatos, ByVal dblAlfa As Double, _
                                      ByRef udtSerieDatos() As frmHijoDatos.udtSerieDatos, _
                                      ByRef dblCoeficientesA() As Double, ByRef dblCoeficientesB() As Double, _
                                      ByRef dblVarianzaResidual As Double, _
                                      ByRef dblA As Double, ByRef dblValorCriticoAA As Double, _
                                      ByRef dblValorCriticoAB As Double, _
                                      ByRef dblB As Double, ByRef dblValorCriticoBA As Double, _
                                      ByRef dblValorCriticoBB As Double, _
                                      ByRef clsError As V15_LibClasesVB.clsError) As Boolean

        'Función que se encarga de llevar a cabo un ANOVA bifactorial con una sola réplica por cada celda,
        'y más de dos niveles por cada factor, siempre
        'y cuando el usuario ha seleccionado las series, mayores de 1, columnas de datos.
        'Devuelve false cuando la ejecución ha sido satisfactoria y true en caso de que hubieran errores
        'durante su ejecución,  siendo los errores almacenados en la clase pasada a la función por parámetro.
        'De forma adicional se crean en la hoja activa las celdas con la información calculada

        Dim resDatos As udtResuldadoCalculos
        Dim clsCalculos As clsCalculosEstadisticos
        Dim dblIJ As Double
        Dim dblI As Double
        Dim indice_fila, indice As Integer
        Dim indiceSeriesDatos, intNumeroSeriesDatos As Integer

        'Se controla el número de series de datos seleccionadas
        If frmDatos.intNumeroSeleccionesGrid < 2 Then
            ' This message does not stop execution yet. Ranges are read and lengths compared
            ' first, and the single abort check below reports both kinds of error together. With
            ' no selection, ReDim to -1 gives an empty array and the size loop does not run.
            clsError.subAnadeMensaje(CONST_ERR_13 & _
            "Se deben seleccionar dos series de datos como mínimo")
        End If

        'Se dimensiona en función del número de series de datos el
        'vector que almacena la información del tamaño de las series leidas
        ReDim udtSerieDatos(frmDatos.intNumeroSeleccionesGrid - 1)

        'Se adquieren los rangos de selección de datos
        frmDatos.subInformacionSeleccionMultipleColumnasDatos(udtSerieDatos)

        'Se controla el tamaño de las matrices de datos a tratar, que ha de ser el mismo para todas
        'las series
        For indice_fila = 0 To UBound(udtSerieDatos)
            If udtSerieDatos(indice_fila).intNumeroDatos <> _
               udtSerieDatos(0).intNumeroDatos Then
                clsError.subAnadeMensaje(CONST_ERR_13 & _
                                         "La matriz de datos no tiene el mismo tamaño en sus filas")
                ' Stops at the first mismatch, so only one size message is added however many
                ' series differ.
                Exit For
            End If
        Next indice_fila

        'Si hubo errores en el número de datos seleccionados
        If clsError.proNumeroErrores <> 0 Then
            blnDisenoBifactorialSinReplicas = True
            Exit Function
        End If

        'Se dimensionan el vector que guarda los coeficientes 
        intNumeroSeriesDatos = udtSerieDatos.Length
        dblI = udtSerieDatos(0).intNumeroDatos
        ' ReDim fills both arrays with zeros, which the accumulation loops below rely on.
        ReDim dblCoeficientesA(CInt(dblI - 1))
        ReDim dblCoeficientesB(intNumeroSeriesDatos - 1)

        'Se pasa a calcular la media total del conjunto
        dblIJ = 0.0
        For indiceSeriesDatos = 0 To intNumeroSeriesDatos - 1
            For indice_fila = 0 To dblI - 1
                dblIJ = dblIJ + frmDatos.AxF1Book.NumberRC(udtSerieDatos(indiceSeriesDatos).intInicioFila + _
                                                           indice_fila, udtSerieDatos(indiceSeriesDatos).intColumna)
            Next indice_fila
        Next indiceSeriesDatos
        ' The grand mean is taken over all I·J values.
        dblIJ = 1 / (intNumeroSeriesDatos * dblI) * dblIJ

        'Se pasa a calcular los coeficientes asociados al factor A
        For indice_fila = 0 To dblI - 1
            ' Row effect αᵢ is the mean over the J series of (x - grand mean).
            For indice = 0 To intNumeroSeriesDatos - 1
                dblCoeficientesA(indice_fila) = dblCoeficientesA(indice_fila) + _
                                                (frmDatos.AxF1Book.NumberRC(udtSerieDatos(indice).intInicioFila + _
                                                                           indice_fila, _
                                                                           udtSerieDatos(indice).intColumna) - _
                                                 dblIJ)
            Next indice
            dblCoeficientesA(indice_fila) = 1 / intNumeroSeriesDatos * dblCoeficientesA(indice_fila)
        Next indice_fila

        'Se pasa a calcular los coeficientes asociados al factor B
        For indiceSeriesDatos = 0 To intNumeroSeriesDatos - 1
            For indice_fila = 0 To dblI - 1
                dblCoeficientesB(indiceSeriesDatos) = dblCoeficientesB(indiceSeriesDatos) + _
                                                      (frmDatos.AxF1Book.NumberRC(udtSerieDatos(indiceSeriesDatos).intInicioFila + _
                                                                                 indice_fila, _
                                                                                 udtSerieDatos(indiceSeriesDatos).intColumna) - _
                                                      dblIJ)
            Next indice_fila
            dblCoeficientesB(indiceSeriesDatos) = 1 / dblI * dblCoeficientesB(indiceSeriesDatos)
        Next indiceSeriesDatos

        'Se pasa a calcular la varianza residual del proceso
        dblVarianzaResidual = 0.0
        ' Each residual is x - grand mean - αᵢ - βⱼ. The squares are divided by (I - 1)(J - 1),
        ' which for I = 4 and J = 3 is 6.
        For indice_fila = 0 To dblI - 1
            For indiceSeriesDatos = 0 To intNumeroSeriesDatos - 1
                dblVarianzaResidual = dblVarianzaResidual + (frmDatos.AxF1Book.NumberRC(udtSerieDatos(indiceSeriesDatos).intInicioFila + _
                                                           indice_fila, udtSerieDatos(indiceSeriesDatos).intColumna) - _
                                                           dblIJ - dblCoeficientesA(indice_fila) - _
                                                           dblCoeficientesB(indiceSeriesDatos)) ^ 2
            Next indiceSeriesDatos
        Next indice_fila
        dblVarianzaResidual = 1 / ((dblI - 1) * (intNumeroSeriesDatos - 1)) * dblVarianzaResidual

        'Se pasa a calcular el valor del estadístico A
        dblA = 0.0
        For indice_fila = 0 To dblI - 1
            dblA = dblA + (dblCoeficientesA(indice_fila) ^ 2)
        Next indice_fila
        ' A = J·Σα² / ((I - 1)·residual variance).
        dblA = intNumeroSeriesDatos * (1 / ((dblI - 1) * dblVarianzaResidual)) * dblA
        'Se pasa a calcular los valores críticos
        clsCalculos = New clsCalculosEstadisticos
        ' The factor A quantiles are taken at alfa/2 and 1 - alfa/2, with I - 1 and (I - 1)(J - 1)
        ' degrees of freedom.
        resDatos = clsCalculos.udtDistribucionFSnedecor(2, dblAlfa / 2, 0, _
                                              dblI - 1, (dblI - 1) * (intNumeroSeriesDatos - 1), clsError)
        dblValorCriticoAA = resDatos.F
        resDatos = clsCalculos.udtDistribucionFSnedecor(2, 1 - dblAlfa / 2, 0, _
                                              dblI - 1, (dblI - 1) * (intNumeroSeriesDatos - 1), clsError)
        dblValorCriticoAB = resDatos.F

        'Se pasa a calcular el valor del estadístico B
        dblB = 0.0
        For indiceSeriesDatos = 0 To intNumeroSeriesDatos - 1
            dblB = dblB + (dblCoeficientesB(indiceSeriesDatos) ^ 2)
        Next indiceSeriesDatos
        ' B = I·Σβ² / ((J - 1)·residual variance), and its quantiles below use J - 1 numerator
        ' degrees of freedom.
        dblB = dblI * (1 / ((intNumeroSeriesDatos - 1) * dblVarianzaResidual)) * dblB
        'Se pasa a calcular los valores críticos
        resDatos = clsCalculos.udtDistribucionFSnedecor(2, dblAlfa / 2, 0, _
                                              intNumeroSeriesDatos - 1, (dblI - 1) * (intNumeroSeriesDatos - 1), clsError)
        dblValorCriticoBA = resDatos.F
        resDatos = clsCalculos.udtDistribucionFSnedecor(2, 1 - dblAlfa / 2, 0, _
                                              intNumeroSeriesDatos - 1, (dblI - 1) * (intNumeroSeriesDatos - 1), clsError)
        dblValorCriticoBB = resDatos.F

    End Function

End Class
