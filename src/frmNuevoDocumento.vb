' A dialog for starting a new document: the user picks a template from a grouped list view, names
' the file and chooses a folder, and after an OK close the caller reads the choices through
' read-only properties. The constructor fills the location box with the current directory, then
' builds the groups from gudtPlantillasGrupo before the items from gudtPlantillas, because each
' item looks up its group. Each item's array position is stored in IndentCount and later reused as
' the key into gudtPlantillas and as the document type. Accepting validates the input, may create
' the folder, stores name and location, and increments the shared gintContadorDocumento that seeds
' the default name.
Option Explicit On

Imports V15_LibClasesVB.frmError
Imports V15_LibClasesVB.modModuloGeneral
Imports V15_LibClasesVB.frmMensaje.enuTiposMensajes

Public Class frmNuevoDocumento

    'Descriptor del formularios
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmNueDoc"

    'Constantes para la gestión de errores y la ayuda
    Private Const CONST_ERROR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Faltan datos"
    Private Const CONST_MENSAJE_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Funcionalidad no activada"

    'Variables a nivel de capa que se utilizarán con las propiedades
    Private _strExtensionFichero As String
    Private _strNombreFichero As String
    Private _strUbicacion As String
    ''' <summary>
    ''' Set on accept to the selected template's array index cast to the enum.
    ''' </summary>
    Private _enuTipoDocumento As enuTipoDocumentoPlantilla

    Public Sub New(ByRef clsError As V15_LibClasesVB.clsError)

        MyBase.New()

        'Llamada requerida por el diseñador de Windows Forms.
        InitializeComponent()

        ' Must follow InitializeComponent, since it fills the designer-created controls.
        subInvocacionDespuesConstructor(clsError)

    End Sub

    Private Sub subInvocacionDespuesConstructor(ByRef clsError As V15_LibClasesVB.clsError)

        cboUbicacion.Text = IO.Directory.GetCurrentDirectory
        ' Groups must exist first, because subPlantillasCrea assigns each item to
        ' lvwListadoPlantillas.Groups(.shtGrupo).
        subGruposCrea(clsError)
        subPlantillasCrea(clsError)

    End Sub

    Private Sub subPlantillasCrea(ByVal clsError As V15_LibClasesVB.clsError)
        Dim lvi As System.Windows.Forms.ListViewItem
        Dim intIndiceIcono As Short
        Try
            ' Entries with an empty name are skipped but the index still advances, so keys stay
            ' equal to array positions; if entry 2 is empty, entry 3 still gets image key "3" and
            ' IndentCount 3.
            For intIndiceIcono = 0 To gudtPlantillas.Length - 1
                With gudtPlantillas(intIndiceIcono)
                    If .strNombre <> "" Then
                        ' Both image lists get the icon under the same key, so ImageKey resolves
                        ' in large-icon and list views alike.
                        ilsTiposArchivosGrandes.Images.Add(CStr(intIndiceIcono), gclsImagenes.iconImagen(.strIcono & ".ico"))
                        ilsTiposArchivosPequenos.Images.Add(CStr(intIndiceIcono), gclsImagenes.iconImagen(.strIcono & ".ico"))
                        lvi = New ListViewItem(.strNombre)
                        lvi.Name = "lvi" & .strNombre
                        lvi.ImageKey = CStr(intIndiceIcono)
                        ' IndentCount holds the array index rather than an indentation;
                        ' SelectedIndexChanged and cmdAceptar_Click read it back to index
                        ' gudtPlantillas.
                        lvi.IndentCount = intIndiceIcono
                        ' The Short widens to the Integer overload, so this is a position in
                        ' Groups, which counts only the groups with non-empty names added by
                        ' subGruposCrea.
                        lvi.Group = lvwListadoPlantillas.Groups(.shtGrupo)
                        lvwListadoPlantillas.Items.Add(lvi)
                    End If
                End With
            Next
        Catch exc As Exception
            ' An exception ends the loop, leaving the items already added; the message goes into
            ' the caller's clsError and is not shown here.
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subPlantillasCrea:" & exc.Message)
        End Try
    End Sub

    Private Sub subGruposCrea(ByVal clsError As V15_LibClasesVB.clsError)
        Dim lvig As System.Windows.Forms.ListViewGroup
        Dim intGrupoIcono As Short
        Try
            For intGrupoIcono = 0 To gudtPlantillasGrupo.Length - 1
                With gudtPlantillasGrupo(intGrupoIcono)
                    If .strNombre <> "" Then
                        lvig = New ListViewGroup(.strNombre, HorizontalAlignment.Left)
                        lvig.Name = "lvi" & .strNombre
                        lvwListadoPlantillas.Groups.Add(lvig)
                    End If
                End With
            Next
        Catch exc As Exception
            ' An exception ends the loop, leaving the groups already added; as in
            ' subPlantillasCrea, the message only goes into the caller's clsError.
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subGruposCrea:" & exc.Message)
        End Try
    End Sub

    Private Sub cmdIconosGrandes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIconosGrandes.Click
        ' The two view buttons toggle, so only the button for the other view stays enabled.
        lvwListadoPlantillas.View = View.LargeIcon
        cmdIconosGrandes.Enabled = False
        cmdIconosLista.Enabled = True
    End Sub

    Private Sub cmdIconosLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIconosLista.Click
        lvwListadoPlantillas.View = View.List
        cmdIconosGrandes.Enabled = True
        cmdIconosLista.Enabled = False
    End Sub

    Private Sub cmdExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExaminar.Click
        Dim strResultado As String
        ' The shared directory form is created on first use and reused on later clicks.
        If gfrmDirectorios Is Nothing Then
            gfrmDirectorios = New frmDirectorioFija
        End If
        strResultado = gfrmDirectorios.strIniciaVentanaDirectorios(IO.Directory.GetCurrentDirectory)
        ' An empty result leaves the current location untouched.
        If strResultado <> "" Then
            cboUbicacion.Text = strResultado
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim clsError As New V15_LibClasesVB.clsError
        Try
            ' Exactly one selected item is required; zero falls to the Else branch, which shows an
            ' error.
            If lvwListadoPlantillas.SelectedItems.Count = 1 Then
                _enuTipoDocumento = CType(lvwListadoPlantillas.SelectedItems(0).IndentCount, enuTipoDocumentoPlantilla)
                ' The name and location checks apply only to templates whose blnNecesitaFichero is
                ' True.
                If gudtPlantillas(lvwListadoPlantillas.SelectedItems(0).IndentCount).blnNecesitaFichero = True Then
                    If txtNombreFichero.Text = "" Then
                        clsError.subAnadeMensaje("Es necesario rellenar el nombre del fichero")
                        Dim clsFormErrores As New V15_LibClasesVB.frmError
                        clsFormErrores.enuMuestraError(CONST_ERROR_1, clsError)
                        Exit Sub
                    End If
                    ' An empty location is reported with the same message as an empty name.
                    If cboUbicacion.Text = "" Then
                        clsError.subAnadeMensaje("Es necesario rellenar el nombre del fichero")
                        Dim clsFormErrores As New V15_LibClasesVB.frmError
                        clsFormErrores.enuMuestraError(CONST_ERROR_1, clsError)
                        Exit Sub
                    End If
                End If
                ' This check runs for every template, including those whose location box is
                ' disabled.
                If IO.Directory.Exists(cboUbicacion.Text) = False Then
                    Using frmMensaje As New V15_LibClasesVB.frmMensaje("Directorio nuevo", "El directorio no existe, ¿Desea crearlo?", Pregunta)
                        ' Only OK creates the folder; any other answer exits with nothing stored
                        ' and the dialog still open.
                        If frmMensaje.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            IO.Directory.CreateDirectory(cboUbicacion.Text)
                        Else
                            Exit Sub
                        End If
                    End Using
                End If
                ' The name and location are stored only after every check has passed, so the
                ' properties keep their earlier values on any failed attempt.
                _strNombreFichero = txtNombreFichero.Text
                _strUbicacion = cboUbicacion.Text
                V15_LibClasesVB.modModuloGeneral.subAnadeValorCombo(cboUbicacion)
                Me.Close()
                ' The increment makes the next showing suggest the next name, for example
                ' Documento3 then Documento4.
                gintContadorDocumento += 1
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                clsError.subAnadeMensaje("Es necesario seleccionar una plantilla")
                Dim clsFormErrores As New V15_LibClasesVB.frmError
                clsFormErrores.enuMuestraError(CONST_ERROR_1, clsError)
                Exit Sub
            End If
        Catch exc As Exception
            ' Any exception, including one from CreateDirectory, is shown under the file-name
            ' message with the exception text appended.
            Dim clsFormError As New V15_LibClasesVB.frmError
            clsError.subAnadeMensaje("Es necesario rellenar el nombre del fichero:" & exc.Message)
            clsFormError.enuMuestraError(CONST_ERROR_1, clsError)
        End Try
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Cancel leaves the stored fields as they were, so the properties still return earlier
        ' values.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAyuda.Click
        'Muestra la ayuda
        Using clsFormMensaje As New V15_LibClasesVB.frmMensaje(CONST_MENSAJE_1, "", Informacion)
            clsFormMensaje.ShowDialog()
        End Using
    End Sub

    Private Sub lvwListadoPlantillas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwListadoPlantillas.SelectedIndexChanged
        ' Only a single selection changes anything; clearing the selection leaves the fields in
        ' their previous enabled state.
        If lvwListadoPlantillas.SelectedItems.Count = 1 Then
            lblTextoAyuda.Text = lvwListadoPlantillas.SelectedItems(0).Text
            ' Same IndentCount lookup as on accept, so a template's inputs are enabled exactly
            ' when accept will validate them.
            If gudtPlantillas(lvwListadoPlantillas.SelectedItems(0).IndentCount).blnNecesitaFichero = True Then
                txtNombreFichero.Enabled = True
                cboUbicacion.Enabled = True
                cmdExaminar.Enabled = True
            Else
                txtNombreFichero.Enabled = False
                cboUbicacion.Enabled = False
                cmdExaminar.Enabled = False
            End If
        End If
    End Sub

    Private Sub frmNuevoDocumento_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' This runs each time the dialog is shown, not on the return from the dialogs this form
        ' opens, and the name is reset to "Documento" plus the counter, for example "Documento3".
        If Me.Visible Then txtNombreFichero.Text = "Documento" & gintContadorDocumento.ToString
    End Sub

    ''' <summary>
    ''' Holds the name from the last successful accept; it is empty until the first one.
    ''' </summary>
    Public ReadOnly Property proNombreArchivo() As String
        Get
            'No admite parámetros
            'DataMember: Not Enabled
            'Descripción: Obtiene el nombre del documento
            proNombreArchivo = _strNombreFichero
        End Get
    End Property

    Public ReadOnly Property proUbicacion() As String
        Get
            'No admite parámetros
            'DataMember: Not Enabled
            'Descripción: Obtiene la ubicación del documento creado.
            proUbicacion = _strUbicacion
        End Get
    End Property

    ''' <summary>
    ''' Returns the selected template's array index as the enum, which is 0 until the first accept.
    ''' </summary>
    Public ReadOnly Property proTipoDocumento() As modDeclaracionesPlataforma.enuTipoDocumentoPlantilla
        Get
            'No admite parámetros
            'DataMember: Not Enabled
            'Descripción: Obtiene el tipo de documento.
            proTipoDocumento = _enuTipoDocumento
        End Get
    End Property

    Public ReadOnly Property proExtensionFichero() As String
        Get
            'No admite parámetros
            'DataMember: Not Enabled
            'Descripción: Obtiene la extensión del documento.
            proExtensionFichero = _strExtensionFichero
        End Get
    End Property

End Class
