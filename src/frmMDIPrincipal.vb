' Runs the main MDI window. At start-up it loads templates, sets menu and toolbar icons, and reads
' the INI configuration. It may then open a file named by the auto-open setting or by the command
' line. Documents open as child windows chosen by file extension, or are created from the
' new-document dialog; a child is attached only when its constructor reports no error. Text, data
' and graphics documents are first checked against open children with the same base name, and
' problems are gathered in one clsError shown at the end. Menu toggles change the configuration
' fields, which are written to the INI file on exit.
Imports V15_LibClasesVB

Public Class frmMDIPrincipal
    ''' <summary>
    ''' Prefix for every message and dialog title below, so each report names this form.
    ''' </summary>
    Public Const CONST_DESCRIPTOR_FORMULARIO = "frmMDI"
    Private Const CONST_ERROR_0 = CONST_DESCRIPTOR_FORMULARIO & "-Error al modificar las propiedades del motor"
    Private Const CONST_ERROR_1 = CONST_DESCRIPTOR_FORMULARIO & "-Error al mostrar las grabaciones del motor"
    Private Const CONST_ERROR_2 = CONST_DESCRIPTOR_FORMULARIO & "-Error al iniciar el motor"
    Private Const CONST_ERROR_3 = CONST_DESCRIPTOR_FORMULARIO & "-Error al parar el motor"
    Private Const CONST_ERROR_4 = CONST_DESCRIPTOR_FORMULARIO & "-Error al grabar el motor"
    Private Const CONST_ERROR_5 = CONST_DESCRIPTOR_FORMULARIO & "-Error al realizar el test"

    ''' <summary>
    ''' Titles passed to frmError.enuMuestraError, one for each operation that can report errors.
    ''' </summary>
    Private Const CONST_ERR_1 = CONST_DESCRIPTOR_FORMULARIO & "-Error al crear un documento nuevo"
    Private Const CONST_ERR_2 = CONST_DESCRIPTOR_FORMULARIO & "-Error al abrir un documento"
    Private Const CONST_ERR_3 = CONST_DESCRIPTOR_FORMULARIO & "-Error al guardar la configuración"
    Private Const CONST_ERR_4 = CONST_DESCRIPTOR_FORMULARIO & "-Error al leer la configuración"
    Private Const CONST_ERR_5 = CONST_DESCRIPTOR_FORMULARIO & "-Error al utilizar las herramientas de análisis de buffers"

    ''' <summary>
    ''' Titles for the yes/no frmMensaje dialogs shown on exit and when choosing the auto-open file.
    ''' </summary>
    Private Const CONST_MEN_1 = CONST_DESCRIPTOR_FORMULARIO & "-Salir aplicación"
    Private Const CONST_MEN_2 = CONST_DESCRIPTOR_FORMULARIO & "-Auto Inicio"

    Private _blnCierraVentana As Boolean
    ''' <summary>
    ''' Full path of the file opened at start-up. It comes from the INI file or from the auto-open
    ''' menu's file dialog, and it is cleared at start-up when the file no longer exists.
    ''' </summary>
    Private _strAperturaAutomaticaFichero As String
    ''' <summary>
    ''' When True, every MDI child is maximized after the auto-open file is loaded at start-up.
    ''' </summary>
    Private _blnAperturaAutomaticaMaximiza As Boolean
    ''' <summary>
    ''' Stored in the INI file as an integer. It is forced to gTraza when reading the configuration
    ''' reports any error.
    ''' </summary>
    Private _enuConfiguracionNivelLog As enuNivelLog

#Region " Construccion y Destrucción del formulario "
    ''' <summary>
    ''' The caller's clsError is passed ByRef, so errors from loading templates and reading the
    ''' configuration are added to it.
    ''' </summary>
    Public Sub New(ByRef clsError As clsError)

        _blnCierraVentana = False
        ' Llamada necesaria para el Diseñador Windows Forms.
        InitializeComponent()

        ' Runs after InitializeComponent because it sets properties on menu and toolbar controls
        ' that must already exist.
        Call subInvocacionDespuesConstructor(clsError)

    End Sub
    ''' <summary>
    ''' The order matters: configuration is read before the auto-open step because that step depends
    ''' on the menu check state and the fields that reading fills in.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsError As clsError)
        'Carga de datos al arrancar la plataforma
        Call gsubPlantillasCargaDatos(clsError)

        mnuArcNuevo.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gNuevo)
        mnuArcAbrir.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAbierto)
        mnuArcSalir.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gSalir)

        mnuVenTituloHorizontal.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gTituloHorizontal)
        mnuVenTituloVertical.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gTituloVertical)

        mnuAyuBorrarLicencia.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gTeclave)

        ' The toolbar and status bar share one 16-pixel image list. The ImageIndex values below
        ' are enuIconos16 members, so those enum values must match positions in that list.
        tsBarraHerramientas.ImageList = modDeclaracionesPlataforma.gclsImagenes.proListaImagenes16
        cmdtbSalida.ImageIndex = clsImagenes.enuIconos16.gSalir
        cmdtbNuevo.ImageIndex = clsImagenes.enuIconos16.gNuevo
        cmdtbAbrir.ImageIndex = clsImagenes.enuIconos16.gAbierto

        ssBarraEstado.ImageList = modDeclaracionesPlataforma.gclsImagenes.proListaImagenes16

        Me.Text = CONST_PLATAFORMA001
        ' Set before the form is shown, so the main window opens maximized.
        MyBase.WindowState = FormWindowState.Maximized

        mnuAyuAcercaDe.Text = "Acerca &de " & CONST_PLATAFORMA001 & "..."


        Dim intIndice As Short
        Dim strLicencia As String = modDeclaracionesPlataforma.gstrLicenciaAtributos.Substring(0, 1)
        Dim strClave As String = modDeclaracionesPlataforma.gstrLicenciaAtributos.Substring(1, 1)

        ' Any message in clsError counts as a failure here, including a version mismatch that
        ' still let every key be read. The error is shown and the log level falls back to gTraza.
        Call subLeeConfiguracion(clsError)
        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError

            Call frmError.enuMuestraError(CONST_ERR_4, clsError)

            _enuConfiguracionNivelLog = enuNivelLog.gTraza
        End If

        ' Open-dialog filter in description|pattern pairs: three entries, for text, VTS and Excel
        ' 97 files. It is reused by both file dialogs.
        gstrLicArchivosDisponibles = "Archivo de Texto (*.txt)|*.txt| "
        gstrLicArchivosDisponibles = gstrLicArchivosDisponibles & "Archivo VTS (*.vts)|*.vts|"
        gstrLicArchivosDisponibles = gstrLicArchivosDisponibles & "Archivo Excel 97 (*.xls)|*.xls"

        mnuAyuBorrarLicencia.Enabled = False


        If mnuArcAperturaAutomatica.Checked Then


            ' A missing auto-open file clears the path and unchecks the menu. The next save then
            ' stores auto-open as off.
            If IO.File.Exists(_strAperturaAutomaticaFichero) Then
                Call subAbreDocumento(_strAperturaAutomaticaFichero)
            Else
                _strAperturaAutomaticaFichero = ""
                mnuArcAperturaAutomatica.Checked = False
            End If


            ' Maximizes all children present at this point, not only the one just opened. The loop
            ' runs from the last index down to 0.
            If _blnAperturaAutomaticaMaximiza Then
                For intIndice = MyBase.MdiChildren.Length - 1 To 0 Step -1
                    MyBase.MdiChildren(intIndice).WindowState = FormWindowState.Maximized
                Next
            End If
        End If

        ' A command-line argument is opened after any auto-open file. If it is not an existing
        ' file, nothing is opened and no message is shown.
        If gstrLineaComandos <> "" Then
            Dim strApertura As String = gstrLineaComandos

            ' A leading double quote means the argument is quoted, so both its first and last
            ' characters are removed. For example, "datos.txt" in quotes becomes datos.txt.
            If gstrLineaComandos.Substring(0, 1) = Chr(34) Then
                strApertura = strApertura.Remove(0, 1)
                strApertura = strApertura.Remove(strApertura.Length - 1, 1)
            End If

            ' A name without a directory separator is resolved against the initial directory. For
            ' example, datos.txt becomes gstrDirectorioInicial\datos.txt.
            If strApertura.LastIndexOf(IO.Path.DirectorySeparatorChar) = -1 Then
                strApertura = gstrDirectorioInicial & "\" & strApertura
            End If
            If IO.File.Exists(strApertura) Then
                Call subAbreDocumento(strApertura)
            End If
        End If

    End Sub
    Private Sub subLlamaDestructor()

    End Sub
#End Region

#Region " Funciones y procedimientos asociados al formulario "

    ''' <summary>
    ''' Callers pass the base name without folder or extension. Because of that, files with the same
    ''' base name in different folders, or with different extensions, count as already open. Only
    ''' children of type frmHijo are compared, and the comparison ignores case.
    ''' </summary>
    Private Function blnEncuentraFicheroBase(ByVal strNombreFichero As String) As Boolean
        Dim intIndice As Integer

        For intIndice = 0 To MyBase.MdiChildren.Length - 1
            If TypeOf MyBase.MdiChildren(intIndice) Is frmHijo Then
                If CType(MyBase.MdiChildren(intIndice), frmHijo).proNombreFichero.ToUpper = strNombreFichero.ToUpper Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Returns False only when the user cancels. Otherwise the children are closed, the
    ''' configuration is saved and End stops the process, so the function never returns True.
    ''' </summary>
    Private Function blnSalirAplicacion() As Boolean
        ' -----------------------------------------------------------------------
        ' Evento con el click de sistema de cierre pulsado
        ' -----------------------------------------------------------------------
        Dim frmFormularioDialogoSN As frmMensaje
        Dim intContador As Integer


        frmFormularioDialogoSN = New frmMensaje(CONST_MEN_1, "¿Deseas salir de la aplicación?", frmMensaje.enuTiposMensajes.Pregunta)

        If frmFormularioDialogoSN.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Return False
        End If

        ' Set before any child closes, so the flag is already True while the children process
        ' their own closing.
        gblnSalidaAplicacion = True

        ' Closes children from the last index down to the first.
        For intContador = MyBase.MdiChildren.Length - 1 To 0 Step -1
            Call MyBase.MdiChildren(intContador).Close()
        Next


        ' Saved after the children close and just before End. This is the only point where
        ' settings reach the INI file.
        Call subGuardaConfiguracion()

        End
    End Function

    ''' <summary>
    ''' The dialog form is kept in a global and created only once, so it keeps its choices between
    ''' calls. Errors from every branch go into one clsError, which is shown once at the end.
    ''' </summary>
    Private Sub subNuevoDocumento()
        Dim clsError As New clsError

        Dim frmHijoTexto As frmHijoTexto
        Dim frmHijoDatos As frmHijoDatos
        Dim frmHijoGeneticaDrift As frmHijoGeneticaDrift
        Dim frmError As frmError


        clsError.subBorraMensajesError()
        If gfrmNuevosDocumentos Is Nothing Then
            gfrmNuevosDocumentos = New frmNuevoDocumento(clsError)
        End If

        ' ShowDialog de Mono no borra el resultado de la vez anterior: cerrar con la X daría OK.
        gfrmNuevosDocumentos.DialogResult = Windows.Forms.DialogResult.None
        If gfrmNuevosDocumentos.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Text and data documents are checked for duplicates by name. Genetic-drift windows
            ' are not, so several can be open at once.
            Select Case gfrmNuevosDocumentos.proTipoDocumento
                Case enuTipoDocumentoPlantilla.gDocumentoTexto
                    If Not blnEncuentraFicheroBase(gfrmNuevosDocumentos.proNombreArchivo) Then
                        frmHijoTexto = New frmHijoTexto(gfrmNuevosDocumentos.proNombreArchivo, gfrmNuevosDocumentos.proUbicacion, False, clsError)
                        ' A child whose constructor added an error is never attached or shown.
                        If Not clsError.proHayErrores Then
                            frmHijoTexto.MdiParent = Me
                            Call frmHijoTexto.Show()
                            Call Me.Refresh()
                        End If
                    Else
                        Call clsError.subAnadeMensaje("El archivo ya está abierto")
                    End If

                Case enuTipoDocumentoPlantilla.gDocumentoDatos
                    If Not blnEncuentraFicheroBase(gfrmNuevosDocumentos.proNombreArchivo) Then
                        ' New data documents always use the gF1Book file type. When opened from
                        ' disk, the type comes from the extension instead.
                        frmHijoDatos = New frmHijoDatos(gfrmNuevosDocumentos.proNombreArchivo, gfrmNuevosDocumentos.proUbicacion,
                                                        enuTipoFichero.gF1Book, False, clsError)
                        If Not clsError.proHayErrores Then
                            frmHijoDatos.MdiParent = Me
                            Call frmHijoDatos.Show()
                            Call Me.Refresh()
                        End If
                    Else
                        Call clsError.subAnadeMensaje("El archivo ya está abierto")
                    End If

                Case enuTipoDocumentoPlantilla.gDocumentoGeneticaDrift
                    frmHijoGeneticaDrift = New frmHijoGeneticaDrift(clsError)
                    If Not clsError.proHayErrores Then
                        frmHijoGeneticaDrift.MdiParent = Me
                        Call frmHijoGeneticaDrift.Show()
                        Call Me.Refresh()
                    End If

            End Select
        End If

        If clsError.proHayErrores Then
            frmError = New frmError
            Call frmError.enuMuestraError(CONST_ERR_1, clsError)
        End If
    End Sub
    ''' <summary>
    ''' The dialog starts in the process's current directory. Cancelling opens nothing.
    ''' </summary>
    Private Sub subAbreDocumentoNormal()
        dlgAbrirFichero.Title = "Abrir un Documento"
        dlgAbrirFichero.Filter = gstrLicArchivosDisponibles
        dlgAbrirFichero.InitialDirectory = IO.Directory.GetCurrentDirectory

        If dlgAbrirFichero.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call subAbreDocumento(dlgAbrirFichero.FileName)
        End If

    End Sub
    ''' <summary>
    ''' Chooses the child window from the file's extension, ignoring case. Each extension is tested
    ''' in its own If, so an unmatched extension opens nothing and shows no message. All errors are
    ''' shown once, under the open-document title.
    ''' </summary>
    Private Sub subAbreDocumento(ByVal strFichero As String)
        Dim clsError As New clsError
        Dim strDirectorioBase As String
        Dim strNombreFicheroBase As String
        Dim frmHijoTexto As frmHijoTexto
        Dim frmHijoDatos As frmHijoDatos
        Dim frmHijoGraficosEstaticos As frmHijoGraficosEstaticos
        Dim frmError As frmError
        Dim strExtensionTipo As String
        Dim intTipoEjecucion As Integer

        clsError.subBorraMensajesError()

        'Trazas de texto
        If strFichero.ToUpper.EndsWith(".TXT") Then
            ' The path must contain a directory separator, or LastIndexOf returns -1 and Substring throws.
            ' E.g. "C:\datos\muestra.txt" gives folder "C:\datos" and base name "muestra".
            strDirectorioBase = strFichero.Substring(0, strFichero.LastIndexOf(IO.Path.DirectorySeparatorChar))
            strNombreFicheroBase = strFichero.Substring(strFichero.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
            ' Removes the four-character extension from the base name, so muestra.txt becomes
            ' muestra.
            strNombreFicheroBase = strNombreFicheroBase.Substring(0, strNombreFicheroBase.Length - 4)

            If Not blnEncuentraFicheroBase(strNombreFicheroBase) Then
                frmHijoTexto = New frmHijoTexto(strNombreFicheroBase, strDirectorioBase, True, clsError)
                If Not clsError.proHayErrores Then
                    frmHijoTexto.MdiParent = Me
                    Call frmHijoTexto.Show()
                    Call Me.Refresh()
                End If
            Else
                Call clsError.subAnadeMensaje("El archivo ya está abierto")
            End If
        End If

        'Visiostas o Variable|Valor
        If strFichero.ToUpper.EndsWith(".VTS") Or strFichero.ToUpper.EndsWith(".XLS") Then
            ' Same folder and base-name rule as for text files. For example, D:\x\Hoja.xls gives
            ' folder D:\x, type ".XLS" mapped to gXLS97, and base name Hoja.
            strDirectorioBase = strFichero.Substring(0, strFichero.LastIndexOf(IO.Path.DirectorySeparatorChar))
            ' The type comes from the last four characters.
            strExtensionTipo = strFichero.Substring(strFichero.Length - 4, 4).ToUpper
            If strExtensionTipo = ".VTS" Then
                intTipoEjecucion = enuTipoFichero.gF1Book
            ElseIf strExtensionTipo = ".XLS" Then
                intTipoEjecucion = enuTipoFichero.gXLS97
            End If

            strNombreFicheroBase = strFichero.Substring(strFichero.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
            strNombreFicheroBase = strNombreFicheroBase.Substring(0, strNombreFicheroBase.Length - 4)


            If Not blnEncuentraFicheroBase(strNombreFicheroBase) Then
                frmHijoDatos = New frmHijoDatos(strNombreFicheroBase, strDirectorioBase, intTipoEjecucion, True, clsError)
                If Not clsError.proHayErrores Then
                    frmHijoDatos.MdiParent = Me
                    Call frmHijoDatos.Show()
                    Call Me.Refresh()
                End If
            Else
                Call clsError.subAnadeMensaje("El archivo ya está abierto")
            End If

        End If

        'Gráficos estáticos generados por el toolbox
        If strFichero.ToUpper.EndsWith(".GRP") Then
            strDirectorioBase = strFichero.Substring(0, strFichero.LastIndexOf(IO.Path.DirectorySeparatorChar))
            strNombreFicheroBase = strFichero.Substring(strFichero.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
            strNombreFicheroBase = strNombreFicheroBase.Substring(0, strNombreFicheroBase.Length - 4)

            If Not blnEncuentraFicheroBase(strNombreFicheroBase) Then
                ' The graphics window is created with 1 and gAnchura. It is shown only if both the
                ' constructor and the following data read report no error.
                frmHijoGraficosEstaticos = New frmHijoGraficosEstaticos(strNombreFicheroBase, strDirectorioBase, clsError,
                                                                        1,
                                                                        frmHijoGraficosEstaticos.enuDistribucionGraficos.gAnchura)
                If Not clsError.proHayErrores Then
                    Call frmHijoGraficosEstaticos.subLeeDatosGrafico(clsError)
                    If Not clsError.proHayErrores Then
                        frmHijoGraficosEstaticos.MdiParent = Me
                        Call frmHijoGraficosEstaticos.Show()
                        Call Me.Refresh()
                    End If
                End If
            Else
                Call clsError.subAnadeMensaje("El archivo ya está abierto")
            End If
        End If

        If clsError.proHayErrores Then
            frmError = New frmError
            Call frmError.enuMuestraError(CONST_ERR_2, clsError)
        End If
    End Sub

    ''' <summary>
    ''' A missing INI file returns without changing anything and without an error. A version
    ''' mismatch adds a message, but the remaining keys are still read.
    ''' </summary>
    Public Sub subLeeConfiguracion(ByRef clsError As clsError)
        Dim strFicheroIni As String = gstrDirectorioDatos & "\" & CONST_CONFIGURACION_NOMBRE_FICHERO

        Try
            If Not IO.File.Exists(strFicheroIni) Then
                Exit Sub
            End If

            If fntLeeParametroFicheroINI("General", "versión", strFicheroIni) <> CONST_CONFIGURACION_VERSION Then
                Call clsError.subAnadeMensaje("El fichero de definición no es válido")
            End If

            ' A non-numeric value makes CInt throw. The catch adds the exception and a defaults
            ' note, and the keys after this line are not read.
            _enuConfiguracionNivelLog = CInt(fntLeeParametroFicheroINI("General", "Nivel Log", strFicheroIni))

            ' Checked is set True before the read, so if CBool throws, the menu is left checked.
            mnuArcGuardaConfiguracion.Checked = True

            mnuArcGuardaConfiguracion.Checked = CBool(fntLeeParametroFicheroINI("General", "Guarda Configuración", strFicheroIni))

            mnuArcAperturaAutomatica.Checked = True
            mnuArcAperturaAutomatica.Checked = CBool(fntLeeParametroFicheroINI("General", "Apertura Automática Activa", strFicheroIni))
            _strAperturaAutomaticaFichero = fntLeeParametroFicheroINI("General", "Apertura Automática Fichero", strFicheroIni)
            _blnAperturaAutomaticaMaximiza = CBool(fntLeeParametroFicheroINI("General", "Apertura Automática Maximiza", strFicheroIni))

        Catch e As Exception
            clsError.subAnadeMensaje(e)
            clsError.subAnadeMensaje("Se colocarán los valores por defecto de configuración")
        End Try
    End Sub

    ''' <summary>
    ''' Booleans are written with ToString ("True"/"False") and the log level as an integer string,
    ''' so CBool and CInt in subLeeConfiguracion can read them back. The version key is written only
    ''' in the second part of this method.
    ''' </summary>
    Public Sub subGuardaConfiguracion()
        ' Se guarda la marca siempre, y el resto de claves sólo si está marcada
        Dim strFicheroIni As String = gstrDirectorioDatos & "\" & CONST_CONFIGURACION_NOMBRE_FICHERO

        Try
            subEscribeParametroFicheroINI("General", "Guarda Configuración", mnuArcGuardaConfiguracion.Checked.ToString, strFicheroIni)
            If Not mnuArcGuardaConfiguracion.Checked Then
                Exit Sub
            End If

            subEscribeParametroFicheroINI("General", "versión", CONST_CONFIGURACION_VERSION, strFicheroIni)
            subEscribeParametroFicheroINI("General", "Nivel Log", CInt(_enuConfiguracionNivelLog).ToString, strFicheroIni)
            subEscribeParametroFicheroINI("General", "Apertura Automática Activa", mnuArcAperturaAutomatica.Checked.ToString, strFicheroIni)
            subEscribeParametroFicheroINI("General", "Apertura Automática Fichero", _strAperturaAutomaticaFichero, strFicheroIni)
            subEscribeParametroFicheroINI("General", "Apertura Automática Maximiza", _blnAperturaAutomaticaMaximiza.ToString, strFicheroIni)

        Catch e As Exception
            Dim frmError As New frmError
            Call frmError.enuMuestraError(CONST_ERR_3, e)
        End Try
    End Sub

#End Region

#Region " Eventos con el formulario "

    ''' <summary>
    ''' Cancels the close when the user answers no. When the answer is yes, blnSalirAplicacion ends
    ''' the process before this handler returns.
    ''' </summary>
    Private Sub frmMDIPrincipal_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = Not blnSalirAplicacion()
    End Sub
#End Region

#Region " Eventos con los controles del formulario "

    Private Sub tsBarraHerramientas_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked
        ' The item's position in the toolbar decides the action: 0 exits, 2 creates a new
        ' document, 3 opens one. Any other index does nothing.
        Select Case tsBarraHerramientas.Items.IndexOf(e.ClickedItem)
            Case 0
                'Salir de la aplicación
                Call blnSalirAplicacion()

            Case 2
                Call subNuevoDocumento()

            Case 3
                Call subAbreDocumentoNormal()
        End Select
    End Sub
    ''' <summary>
    ''' Places each content-panel control at the top edge, with x equal to the width of the control
    ''' just before it. For example, a first control 120 pixels wide puts the second at (120, 0).
    ''' Positions are not added up across controls.
    ''' </summary>
    Private Sub tsBarraHerramientas_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsBarraHerramientas.Resize
        Dim udtTamanyoControl As New Size
        Dim intIndice As Integer

        For intIndice = 1 To tscPrincipal.ContentPanel.Controls.Count - 1
            udtTamanyoControl = tscPrincipal.ContentPanel.Controls(intIndice - 1).Size
            tscPrincipal.ContentPanel.Controls(intIndice).Location = New Point(udtTamanyoControl.Width, 0)
        Next
    End Sub

    Private Sub mnuArcNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcNuevo.Click
        Call subNuevoDocumento()
    End Sub
    Private Sub mnuArcAbrir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcAbrir.Click
        Call subAbreDocumentoNormal()
    End Sub

    ''' <summary>
    ''' Keeps the menu icon matching Checked. Because this handles CheckedChanged, it also fires
    ''' when the configuration is read at start-up.
    ''' </summary>
    Private Sub mnuArcGuardaConfiguracion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcGuardaConfiguracion.CheckedChanged
        If mnuArcGuardaConfiguracion.Checked Then
            mnuArcGuardaConfiguracion.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gSeleccionado)
        Else
            mnuArcGuardaConfiguracion.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gNoSeleccionado)
        End If
    End Sub
    ''' <summary>
    ''' Clicking toggles the flag. On exit it decides whether the other settings are saved.
    ''' </summary>
    Private Sub mnuArcGuardaConfiguracion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcGuardaConfiguracion.Click
        mnuArcGuardaConfiguracion.Checked = Not mnuArcGuardaConfiguracion.Checked
    End Sub
    Private Sub mnuArcAperturaAutomatica_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcAperturaAutomatica.CheckedChanged
        If mnuArcAperturaAutomatica.Checked Then
            mnuArcAperturaAutomatica.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gSeleccionado)
        Else
            mnuArcAperturaAutomatica.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gNoSeleccionado)
        End If
    End Sub
    ''' <summary>
    ''' Unchecking only turns auto-open off and keeps the stored path. Checking asks for a file;
    ''' cancelling that dialog unchecks the menu again.
    ''' </summary>
    Private Sub mnuArcAperturaAutomatica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcAperturaAutomatica.Click
        Dim frmFormularioDialogoSN As frmMensaje

        mnuArcAperturaAutomatica.Checked = Not mnuArcAperturaAutomatica.Checked

        If mnuArcAperturaAutomatica.Checked Then
            dlgAbrirFichero.Title = "Fichero para la Apertura Automática"
            dlgAbrirFichero.Filter = gstrLicArchivosDisponibles
            dlgAbrirFichero.InitialDirectory = IO.Directory.GetCurrentDirectory

            If dlgAbrirFichero.ShowDialog = Windows.Forms.DialogResult.OK Then
                _strAperturaAutomaticaFichero = dlgAbrirFichero.FileName

                frmFormularioDialogoSN = New frmMensaje(CONST_MEN_2, "¿Se maximiza al abrir?", frmMensaje.enuTiposMensajes.Informacion Or frmMensaje.enuTiposMensajes.Pregunta)

                ' Only a Yes answer maximizes. Any other result stores False.
                If frmFormularioDialogoSN.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                    _blnAperturaAutomaticaMaximiza = True
                Else
                    _blnAperturaAutomaticaMaximiza = False
                End If
            Else
                mnuArcAperturaAutomatica.Checked = False
            End If
        End If
    End Sub
    Private Sub mnuArcSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcSalir.Click
        blnSalirAplicacion()
    End Sub

    Private Sub mnuVenTituloHorizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVenTituloHorizontal.Click
        Call Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
    End Sub
    Private Sub mnuVenTituloVertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVenTituloVertical.Click
        Call Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub
    Private Sub mnuVenCascada_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVenCascada.Click
        Call Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub
    ''' <summary>
    ''' Arranges the icons of minimized children. The other three handlers tile or cascade the open
    ''' children.
    ''' </summary>
    Private Sub mnuVenArrastre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVenArrastre.Click
        Call Me.LayoutMdi(System.Windows.Forms.MdiLayout.ArrangeIcons)
    End Sub

    Private Sub mnuAyuAcercaDe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAyuAcercaDe.Click
        ' Shown modally, and the reference is dropped once the dialog closes.
        Dim frmAcercaDe As New frmAutores
        frmAcercaDe.ShowDialog()
        frmAcercaDe = Nothing
    End Sub
    ''' <summary>
    ''' This menu is disabled at start-up. When it runs, End stops the application after any error
    ''' report, whether or not the licence was deleted.
    ''' </summary>
    Private Sub mnuAyuBorrarLicencia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAyuBorrarLicencia.Click
        Dim clsError As New clsError
        Dim frmError As frmError

        ' Deletes the licence file, named by this literal, from the initial directory.
        Call gclsLicencia.subLicenciaBorra(clsError, gstrDirectorioInicial, "V4.0-Licencia.ini")
        If clsError.proHayErrores Then
            frmError = New frmError
            Call frmError.enuMuestraError("frmMDI bLicenciaBorrar_Click:", clsError)

        End If
        End
    End Sub

#End Region


End Class
