Option Strict On
Option Explicit On
Imports V1_5_LibreriaClasesVB.claFuncionesComunes
Imports V1_5_LibreriaClasesVB.claMostrarMensajes
Imports V1_5_LibreriaClasesVB.claFicheros

Partial Public MustInherit Class frmHijo

#Region " Código generado por el Diseñador de Windows Forms "
#Region " Variables Generales del Formulario "
    Private _blnCierraVentana As Boolean = False       'Si true cierra la ventana sin guardar cambios
#End Region
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicializacion después de la llamada a InitializeComponent()
        'Inicializar Variables
        subInvocacionDespuesConstructor()
    End Sub

#End Region
#Region " Variables Generales del Formulario "
    Private _strNombreFichero As String                 'Nombre del fichero abierto
    Private _strUbicacion As String                     'Directorio donde se ha abierto
#End Region
#Region " Funciones y Procedimientos del Formulario "
    ''' <summary>
    ''' Runs after InitializeComponent, so both fields start as empty strings rather than Nothing
    ''' and callers can test their length without a null check.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor()
        'FUNCIÓN: Inicializar variables y propiedades del formulario '
        _strNombreFichero = ""
        _strUbicacion = ""
    End Sub
#End Region
#Region " Propiedades del Formulario "
    ''' <summary>
    ''' The setter stores any value unchanged, including Nothing, so the empty-string start is not
    ''' kept once a caller assigns.
    ''' </summary>
    Public Property proNombreFichero() As String
        Get
            Return _strNombreFichero
        End Get
        Set(ByVal Value As String)
            _strNombreFichero = Value
        End Set
    End Property

    Public Property proUbicacionFichero() As String
        Get
            Return _strUbicacion
        End Get
        Set(ByVal Value As String)
            _strUbicacion = Value
        End Set
    End Property

    ''' <summary>
    ''' This class only stores the flag and never reads it itself.
    ''' </summary>
    Public Property proCierraVentana() As Boolean
        Get
            Return _blnCierraVentana
        End Get
        Set(ByVal Value As Boolean)
            _blnCierraVentana = Value
        End Set
    End Property
#End Region
End Class
