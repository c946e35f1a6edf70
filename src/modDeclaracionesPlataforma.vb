#Region "Librerias del modulo"
Imports System.IO.IOException
Imports V15_LibClasesVB
Imports V10_ControlesVB
#End Region

''' <summary>
''' Modulo de Declaraciones Generales del Proyecto
''' </summary>
''' <remarks>
''' Modulo Padre\n
''' Funciones y Procedimientos esenciales para el funcionamiento del entorno
''' </remarks>
Public Module modDeclaracionesPlataforma

    '**************************************************************************************************
    '
    '               DECLARACIONES GENERALES AL ENTORNO
    '
    '**************************************************************************************************

#Region "Constantes"
    'Constantes
    Public Const CONST_PLATAFORMA000 As String = "http://bioinfo.example/"
    Public Const CONST_PLATAFORMA001 As String = "Simulation of Genetic Drift"
    Public Const CONST_PLATAFORMA002 As String = ""
    Public Const CONST_PLATAFORMA003 As String = "Genética V4.0"
    Public Const CONST_DIRECTORIO_CONFIGURACION As String = "\"
    Public Const CONST_DIRECTORIO_LOG As String = "\Log"
    Public Const CONST_DIRECTORIO_BUFFER As String = "\GrabacionesBuffer"
    Public Const CONST_DIRECTORIO_ICONOS As String = "\Iconos"
    Public Const CONST_DIRECTORIO_PLANTILLAS As String = "\Plantillas"
    Public Const CONST_DIRECTORIO_AYUDA As String = "\Ayuda"
    Public Const CONST_DIRECTORIO_PRACTICAS As String = "Prácticas Datos\Genética 4.0"

    ''' <summary>
    ''' Each ";" entry becomes one group, in this order, and only the text before any "~" is kept as
    ''' its name.
    ''' </summary>
    Public Const CONST_NUEVO_GRUPOS As String = "General;" _
                                              & "Genética;"

    ''' <summary>
    ''' Each template is four "~" fields separated by ";": name, the text kept in strIcono, group
    ''' and needs-file flag. The last two are read with CShort and CBool, so they must stay numeric
    ''' text: "-1" reads as True and "0" as False.
    ''' </summary>
    Public Const CONST_NUEVO_PLANTILLAS As String = "Archivo de Texto~frmHijoTexto~0~-1;" _
                                                  & "Archivo de Datos~frmHijoDatos~0~-1;" _
                                                  & "Simulation of Genetic Drift~frmHijoGeneticaDrift~1~0"
    'Declaraciones del fichero de configuracion

    Public Const CONST_CONFIGURACION_NOMBRE_FICHERO As String = "V4.0-Genetica.ini"
    Public Const CONST_CONFIGURACION_VERSION As String = "Versión 1.0"

    'Declaraciones del fichero de licencia

    Public Const CONST_LICENCIA_ACTIVA As Boolean = False
    Public Const CONST_LICENCIA_FICHERO_REGISTRO As String = "V4.0-Licencia.ini"
    Public Const CONST_LICENCIA_PRODUCTO_CODIGO As String = "019"
    Public Const CONST_LICENCIA_PRODUCTO_DESCRIPCION As String = "Genética V4.0"

    'Valores que se toman de la licencia
    Public CONST_PLATAFORMA004 As String = "Fecha Fin : --/--/----"
    ''' <summary>
    ''' Despite the CONST_ prefix these two are public variables, not constants, so other code can
    ''' overwrite them.
    ''' </summary>
    Public CONST_PLATAFORMA005 As String = "Número de Días: --------------"

#End Region

#Region "Variables Globales"
    'Cadenas de texto
    Public gclsLicencia As New clsSeguridad

    Public gstrLicenciaProducto As String
    Public gstrLicenciaAtributos As String
    Public gstrLicenciaClave As String

    Public gdtmLicenciaFechaInicio As Date
    Public gdtmLicenciaFechaFin As Date

    Public gstrLicArchivosDisponibles As String
    ''' <summary>
    ''' Folder holding the running assembly, taken once when the module is first used.
    ''' </summary>
    Public gstrDirectorioInicial As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)   'Asignación del directorio del proyecto o de ejecución
    Public gstrDirectorioDatos As String

    Public gstrLineaComandos As String

    Public gintContadorVentana As Integer = 0     'Parámetro de control del número de ventanas creadas
    Public gintContadorTimer As Integer = 0
    Public gintContadorDocumento As Integer = 0

    'Plantillas
    Public gudtPlantillas() As udtPlantilla
    Public gudtPlantillasGrupo() As udtPlantillaGrupo

    'Formularios
    Public gfrmBusquedaReemplazosTexto As frmBusquedaHijoTexto
    Public gfrmNuevosDocumentos As frmNuevoDocumento
    Public gfrmDirectorios As frmDirectorioFija

    'Clases varias
    Public gclsImagenes As clsImagenes

    'Variables que condicionan el cierre
    Public gblnSalidaAplicacion As Boolean
#End Region

#Region "Enumeraciones"
    'Tipos de fichero de la hoja de cálculo
    Public Enum enuTipoFichero
        gXLS97 = 11
        gF1Book = 12
    End Enum
#End Region

#Region "Estructuras"
    'Estructuras
    Public Enum enuTipoDocumentoPlantilla
        gDocumentoTexto
        gDocumentoDatos
        gDocumentoGeneticaDrift
    End Enum

    ''' <summary>
    ''' Holds one entry of CONST_NUEVO_PLANTILLAS, filled by gsubPlantillasCargaDatos.
    ''' </summary>
    Public Structure udtPlantilla
        Dim strNombre As String
        Dim strIcono As String
        Dim shtGrupo As Short
        Dim blnNecesitaFichero As Boolean
    End Structure

    Public Structure udtPlantillaGrupo
        Dim strNombre As String
    End Structure

#End Region

    '***************************************************************************************************
    '       ARRANQUE DE LA PLATAFORMA DE GarroVo
    '***************************************************************************************************

#Region "Arranque"
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmInicio)
    End Sub
#End Region

    '***************************************************************************************************
    '       PROCEDIMIENTOS GENERALES DEL ENTORNO
    '
    '               CARGAR VARIABLES GENERALES DE PLANTILLAS
    '***************************************************************************************************

#Region "Cargas Generales"
    ''' <summary>
    ''' Asignación de las variables particulares de nombres de grupos, plantillas, etc.
    ''' </summary>
    Public Sub gsubPlantillasCargaDatos(ByRef clsError As clsError)

        'Asignación de las variables de las plantillas
        Dim I As Short
        Dim arrstrEntradas() As String
        Dim arrstrCampos() As String

        ' The template arrays are Nothing until this runs, so it must come before any code that
        ' reads gudtPlantillas or gudtPlantillasGrupo.
        arrstrEntradas = CONST_NUEVO_GRUPOS.Split(";"c)  'Obtención del número de elementos disponibles

        ' ReDim without Preserve replaces the array, so calling this again reloads the entries
        ' rather than adding to them.
        ReDim gudtPlantillasGrupo(arrstrEntradas.Length - 1)
        For I = 0 To arrstrEntradas.Length - 1
            arrstrCampos = arrstrEntradas(I).Split("~"c)

            gudtPlantillasGrupo(I).strNombre = arrstrCampos(0)

        Next

        arrstrEntradas = CONST_NUEVO_PLANTILLAS.Split(";"c)  'Obtención del número de elementos disponibles
        ' Every template entry needs all four fields. Fewer fields raise IndexOutOfRangeException
        ' at arrstrCampos(1) to arrstrCampos(3), and non-numeric group or flag text raises
        ' InvalidCastException.
        ReDim gudtPlantillas(arrstrEntradas.Length - 1)
        For I = 0 To arrstrEntradas.Length - 1
            arrstrCampos = arrstrEntradas(I).Split("~"c)

            gudtPlantillas(I).strNombre = arrstrCampos(0)
            gudtPlantillas(I).strIcono = arrstrCampos(1)
            gudtPlantillas(I).shtGrupo = CShort(arrstrCampos(2))
            gudtPlantillas(I).blnNecesitaFichero = CBool(arrstrCampos(3))
        Next

    End Sub
#End Region

End Module
