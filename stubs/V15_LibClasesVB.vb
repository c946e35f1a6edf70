' Stand-in for the maker's class library V15_LibClasesVB (errors, messages, images, INI files,
' search parameters and licence check), written from the calls the program makes.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace V15_LibClasesVB

    ''' <summary>
    ''' With Flags, gPreguntaSinCancelar (3) equals Informacion Or Pregunta, but the constructor's
    ''' Select Case compares exact values, so 3 always gets the Yes/No pair and any other unlisted
    ''' value gets a single OK button.
    ''' </summary>
    Public Enum enuNivelLog
        gTraza
    End Enum

    Public Enum enuInvocaBusqueda
        Busca
        Reemplaza
        BuscaSiguiente
    End Enum

    Public Structure udtParametrosBusqueda
        Dim lngUltimaPosicion As Long
        Dim strPatronBusqueda As String
        Dim udtOpcionesBusqueda As RichTextBoxFinds
    End Structure

    ''' <summary>
    ''' Colección de los mensajes de error de una operación.
    ''' </summary>
    Public Class clsError
        Private _lstMensajes As New List(Of String)

        Public Sub subAnadeMensaje(ByVal strMensaje As String)
            _lstMensajes.Add(strMensaje)
        End Sub
        Public Sub subAnadeMensaje(ByVal excError As Exception)
            _lstMensajes.Add(excError.Message)
        End Sub
        Public Sub subBorraMensajesError()
            _lstMensajes.Clear()
        End Sub
        Public ReadOnly Property proHayErrores() As Boolean
            Get
                Return _lstMensajes.Count > 0
            End Get
        End Property
        Public ReadOnly Property proNumeroErrores() As Integer
            Get
                Return _lstMensajes.Count
            End Get
        End Property
        Public ReadOnly Property proMensajes() As String
            Get
                Return String.Join(vbCrLf, _lstMensajes.ToArray)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Ventana modal que muestra los mensajes de un clsError o de una excepción.
    ''' </summary>
    Public Class frmError
        Inherits Form

        Public Function enuMuestraError(ByVal strTitulo As String, ByVal clsError As clsError) As DialogResult
            Return fntMuestra(strTitulo, clsError.proMensajes)
        End Function
        Public Function enuMuestraError(ByVal strTitulo As String, ByVal excError As Exception) As DialogResult
            Return fntMuestra(strTitulo, excError.Message)
        End Function

        Private Function fntMuestra(ByVal strTitulo As String, ByVal strMensajes As String) As DialogResult
            Dim txtMensajes As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill,
                                                 .ScrollBars = ScrollBars.Vertical, .Text = strMensajes}
            Dim cmdAceptar As New Button With {.Text = "Aceptar", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            Text = strTitulo
            Size = New Size(420, 220)
            StartPosition = FormStartPosition.CenterScreen
            Controls.Add(txtMensajes)
            Controls.Add(cmdAceptar)
            AcceptButton = cmdAceptar
            Return ShowDialog()
        End Function
    End Class

    ''' <summary>
    ''' Ventana modal de mensaje; los botones dependen del tipo.
    ''' </summary>
    Public Class frmMensaje
        Inherits Form

        <Flags()> Public Enum enuTiposMensajes
            Informacion = 1
            Pregunta = 2
            gPreguntaSinCancelar = 3
            gPregunta = 4
        End Enum

        Public Sub New(ByVal strTitulo As String, ByVal strMensaje As String, ByVal enuTipo As enuTiposMensajes)
            Dim udtBotones() As DialogResult
            Dim pnlBotones As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
            Select Case enuTipo
                Case enuTiposMensajes.Pregunta
                    udtBotones = {DialogResult.Cancel, DialogResult.OK}
                Case enuTiposMensajes.gPreguntaSinCancelar
                    udtBotones = {DialogResult.No, DialogResult.Yes}
                Case enuTiposMensajes.gPregunta
                    udtBotones = {DialogResult.Cancel, DialogResult.No, DialogResult.Yes}
                Case Else
                    udtBotones = {DialogResult.OK}
            End Select
            ' The panel flows right to left, so the first array entry sits rightmost: gPregunta
            ' shows Sí, No, Cancelar from left to right. Each button is named "cmd" plus the
            ' DialogResult name (cmdYes, cmdNo, cmdCancel, cmdOK).
            For Each udtBoton As DialogResult In udtBotones
                Dim cmdBoton As New Button With {.DialogResult = udtBoton, .Name = "cmd" & udtBoton.ToString}
                Select Case udtBoton
                    Case DialogResult.OK : cmdBoton.Text = "Aceptar"
                    Case DialogResult.Cancel : cmdBoton.Text = "Cancelar"
                    Case DialogResult.Yes : cmdBoton.Text = "Sí"
                    Case DialogResult.No : cmdBoton.Text = "No"
                End Select
                pnlBotones.Controls.Add(cmdBoton)
            Next
            Text = strTitulo
            Size = New Size(380, 150)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            Controls.Add(New Label With {.Text = strMensaje, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
            Controls.Add(pnlBotones)
        End Sub
    End Class

    ''' <summary>
    ''' Imágenes e iconos de la aplicación: marcadores en blanco con el tamaño de cada uso.
    ''' </summary>
    Public Class clsImagenes
        Public Enum enuIconos16
            gSalir
            gNuevo
            gAbierto
            gTituloHorizontal
            gTituloVertical
            gTeclave
            gSeleccionado
            gNoSeleccionado
            gCerrar
            gGuarda
            gGuardaComo
            gVistaPreliminar_archivo
            gImprimir
            gCortar
            gCopiar
            gPegar
            gBuscar_archivo
            gGraficoAsistente
            HERRAMIENTAS_RUN
            filImpresoraPropiedades
            edtPropiedades
            graCursorActivar
            graZoom
            imgDeshacer
        End Enum

        Public Enum enuImagenes
            grafica
            imgGarmeMex
            imgCymeFen
            imgRallaVik
            imgIxveVik
            imgCysaRen
            imgBinomial
            imgPoisson
            imgNormal
            imgtStudent
            imgFSnedecor
            imgJiPearson
            imgEsquemaGenetica
        End Enum

        Private Const CONST_NUMERO_ICONOS16 As Integer = 37 'frmDirectorioFija usa los índices 34 a 36

        Private _strDirectorio As String
        Private _ilsImagenes16 As New ImageList

        ''' <summary>
        ''' This stub never writes to clsError here and never reads strDirectorio; it only returns
        ''' it from proDirectorio. All 37 list entries are identical white squares.
        ''' </summary>
        Public Sub New(ByVal strDirectorio As String, ByRef clsError As clsError)
            _strDirectorio = strDirectorio
            _ilsImagenes16.ImageSize = New Size(16, 16)
            For intIndice As Integer = 0 To CONST_NUMERO_ICONOS16 - 1
                _ilsImagenes16.Images.Add(fntImagenBlanco(16, 16))
            Next
        End Sub

        Private Function fntImagenBlanco(ByVal intAncho As Integer, ByVal intAlto As Integer) As Bitmap
            Dim bmpImagen As New Bitmap(intAncho, intAlto)
            Using grfImagen As Graphics = Graphics.FromImage(bmpImagen)
                grfImagen.Clear(Color.White)
            End Using
            Return bmpImagen
        End Function

        Public ReadOnly Property proDirectorio() As String
            Get
                Return _strDirectorio
            End Get
        End Property
        Public ReadOnly Property proListaImagenes16() As ImageList
            Get
                Return _ilsImagenes16
            End Get
        End Property
        Public ReadOnly Property proImgIcono16(ByVal enuIcono As enuIconos16) As Image
            Get
                Return _ilsImagenes16.Images(enuIcono)
            End Get
        End Property
        ''' <summary>
        ''' This stub ignores enuImagen. Each read builds a new white 120x90 bitmap, so two reads
        ''' never give the same object, and the caller owns it. bmpImagen (400x300) and iconImagen
        ''' (32x32) ignore their arguments in the same way.
        ''' </summary>
        Public ReadOnly Property proImgImagen(ByVal enuImagen As enuImagenes) As Image
            Get
                Return fntImagenBlanco(120, 90)
            End Get
        End Property
        Public Function bmpImagen(ByVal enuImagen As enuImagenes) As Bitmap
            Return fntImagenBlanco(400, 300)
        End Function
        Public Function iconImagen(ByVal strIcono As String) As Image
            Return fntImagenBlanco(32, 32)
        End Function
    End Class

    Public Module modModuloGeneral
        ''' <summary>
        ''' Color de la paleta de trazos para el número dado (la paleta se repite).
        ''' </summary>
        Public Function clrNumeroColor(ByVal intNumero As Integer) As Color
            Dim clrPaleta() As Color = {Color.Blue, Color.Red, Color.Green, Color.Orange, Color.Purple, Color.Brown, Color.Magenta, Color.Teal}
            ' The index wraps with Mod 8, so trace numbers 0 and 8 both give Blue, and 9 gives
            ' Red.
            Return clrPaleta(intNumero Mod clrPaleta.Length)
        End Function

        ''' <summary>
        ''' Añade el texto del combo a su lista si aún no está en ella.
        ''' </summary>
        Public Sub subAnadeValorCombo(ByVal cboCombo As ComboBox)
            If cboCombo.Text <> "" AndAlso Not cboCombo.Items.Contains(cboCombo.Text) Then
                cboCombo.Items.Add(cboCombo.Text)
            End If
        End Sub

        ''' <summary>
        ''' El botón de imprimir de la vista preliminar de Mono (el primero de su ToolBar) no imprime nada:
        ''' aquí imprime el documento de la vista. Además la vista de Mono sólo usa su controlador si el
        ''' documento no trae el que deja otra vista o PrintDialog, así que se le da uno normal.
        ''' </summary>
        Friend Sub subActivaImprimirVistaPreliminar(ByVal dlgVista As PrintPreviewDialog)
            dlgVista.Document.PrintController = New StandardPrintController
            For Each tlbVista As ToolBar In dlgVista.Controls.OfType(Of ToolBar)()
                AddHandler tlbVista.ButtonClick, Sub(sender, e)
                                                     If tlbVista.Buttons.IndexOf(e.Button) = 0 Then
                                                         dlgVista.Document.PrintController = New StandardPrintController
                                                         dlgVista.Document.Print()
                                                     End If
                                                 End Sub
            Next
        End Sub

        ''' <summary>
        ''' Lines are trimmed, and section and key names are compared without regard to case. The
        ''' first matching key in the section wins. For example, with "[Opciones]" followed by "
        ''' Clave = 5 ", asking for section "opciones" and key "clave" gives "5". A missing key or
        ''' section gives "", and a missing file makes File.ReadAllLines throw.
        ''' </summary>
        Public Function fntLeeParametroFicheroINI(ByVal strSeccion As String, ByVal strClave As String, ByVal strFichero As String) As String
            Dim strSeccionActual As String = ""
            For Each strLinea As String In File.ReadAllLines(strFichero)
                strLinea = strLinea.Trim
                If strLinea.StartsWith("[") AndAlso strLinea.EndsWith("]") Then
                    strSeccionActual = strLinea.Substring(1, strLinea.Length - 2)
                ElseIf strLinea.IndexOf("=") > 0 AndAlso String.Compare(strSeccionActual, strSeccion, True) = 0 Then
                    If String.Compare(strLinea.Substring(0, strLinea.IndexOf("=")).Trim, strClave, True) = 0 Then
                        Return strLinea.Substring(strLinea.IndexOf("=") + 1).Trim
                    End If
                End If
            Next
            Return ""
        End Function

        ''' <summary>
        ''' An existing key's line is replaced by strClave &amp; "=" &amp; strValor exactly as
        ''' passed, so its indentation and spacing are lost. A new key goes after the section's last
        ''' non-blank line. A missing section is appended as a header at the end, with the key after
        ''' it. The file is created if absent.
        ''' </summary>
        Public Sub subEscribeParametroFicheroINI(ByVal strSeccion As String, ByVal strClave As String, ByVal strValor As String, ByVal strFichero As String)
            Dim lstLineas As New List(Of String)
            Dim strSeccionActual As String = Nothing
            Dim intFinSeccion As Integer = -1
            If File.Exists(strFichero) Then lstLineas.AddRange(File.ReadAllLines(strFichero))
            For intIndice As Integer = 0 To lstLineas.Count - 1
                Dim strLinea As String = lstLineas(intIndice).Trim
                If strLinea.StartsWith("[") AndAlso strLinea.EndsWith("]") Then
                    strSeccionActual = strLinea.Substring(1, strLinea.Length - 2)
                ElseIf String.Compare(strSeccionActual, strSeccion, True) = 0 Then
                    If strLinea.IndexOf("=") > 0 AndAlso String.Compare(strLinea.Substring(0, strLinea.IndexOf("=")).Trim, strClave, True) = 0 Then
                        lstLineas(intIndice) = strClave & "=" & strValor
                        File.WriteAllLines(strFichero, lstLineas.ToArray)
                        Exit Sub
                    End If
                End If
                ' The header line itself counts as non-blank, so a section with no entries gets
                ' the new key right after its header. If the section name appears twice, the last
                ' occurrence's last non-blank line is used.
                If String.Compare(strSeccionActual, strSeccion, True) = 0 AndAlso strLinea <> "" Then intFinSeccion = intIndice
            Next
            If intFinSeccion = -1 Then
                lstLineas.Add("[" & strSeccion & "]")
                intFinSeccion = lstLineas.Count - 1
            End If
            lstLineas.Insert(intFinSeccion + 1, strClave & "=" & strValor)
            File.WriteAllLines(strFichero, lstLineas.ToArray)
        End Sub
    End Module

    ''' <summary>
    ''' Stand-in del servidor de licencias: siempre rechaza y nunca concede una licencia.
    ''' </summary>
    Public Class clsSeguridad
        Private Const CONST_ERROR_LICENCIA As String = "Servidor de licencias no disponible: licencia rechazada"

        Public Function blnLicenciaEntrada(ByRef clsError As clsError, ByVal strDirectorio As String, ByVal strFichero As String,
                                           ByVal strProductoCodigo As String, ByVal strProductoDescripcion As String,
                                           ByRef strProducto As String, ByRef strAtributos As String, ByRef strClave As String,
                                           ByRef dtmFechaInicio As Date, ByRef dtmFechaFin As Date) As Boolean
            clsError.subAnadeMensaje(CONST_ERROR_LICENCIA)
            Return False
        End Function
        Public Sub subLicenciaAplica(ByRef clsError As clsError, ByVal strDirectorio As String, ByVal strFichero As String,
                                     ByVal strProductoCodigo As String, ByVal strProductoDescripcion As String)
            clsError.subAnadeMensaje(CONST_ERROR_LICENCIA)
        End Sub
        Public Sub subLicenciaBorra(ByRef clsError As clsError, ByVal strDirectorio As String, ByVal strFichero As String)
            clsError.subAnadeMensaje(CONST_ERROR_LICENCIA)
        End Sub
    End Class

End Namespace
