' Hosts a spreadsheet grid as an MDI child that loads and saves VTS or Excel 97 files and runs
' statistics on the selected cells. Each statistics handler passes this form to a
' clsCalculosEstadisticos method, re-parses the selection to locate the source cells, and copies
' those cells and the returned figures into a new results form, sometimes adding a chart form.
' Selection helpers all build on subValoresSeleccion, which splits one range such as $A$5:$B$14. A
' dirty flag, set by the grid's ModifiedEvent and cleared on load or successful save, drives the
' prompt on close, and the toolbar moves into the MDI parent while the form is active.
Option Explicit On

Imports V15_LibClasesVB
Imports V15_LibClasesVB.modModuloGeneral

''' <summary>
''' Each statistics method in clsCalculosEstadisticos receives this form as its first argument. The
''' form exposes public grid read, write and selection helpers alongside its private menu and
''' toolbar handlers.
''' </summary>
Public Class frmHijoDatos
    Inherits frmHijo

    ''' <summary>
    ''' Describes one selected column of data. When subInformacionSeleccionMultipleColumnasDatos
    ''' fills it, intNumeroDatos is intFinFila - intInicioFila + 1, so rows 3 to 12 give 10. The
    ''' design-of-experiments handlers receive arrays of it from the calculation class and read
    ''' intColumna, intInicioFila and intNumeroDatos to copy each series.
    ''' </summary>
    Public Structure udtSerieDatos
        Dim intColumna As Integer
        Dim intInicioFila As Integer
        Dim intFinFila As Integer
        Dim intNumeroDatos As Integer
    End Structure

    ''' <summary>
    ''' These are appended unchanged when a file is opened in subInvocacionDespuesConstructor, but
    ''' lowercased with ToLower whenever a file is written.
    ''' </summary>
    Public Const CONST_EXTENSION_frmHijoDatos_VTS As String = ".VTS"
    Public Const CONST_EXTENSION_frmHijoDatos_XLS As String = ".XLS"

    ''' <summary>
    ''' Prefixed to every CONST_ERR_ text, so each message shown by frmError begins with
    ''' "frmHijDat-".
    ''' </summary>
    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHijDat"

    ''' <summary>
    ''' The two entries match the two extension constants and the two enuTipoFichero values this
    ''' form reads and writes.
    ''' </summary>
    Private Const CONST_FILTRO_NUEVO_frmHijoDatos As String = "Archivo VTS (*.vts)|*.vts|Archivo Excel 97 (*.xls)|*.xls"

    ''' <summary>
    ''' Used for write failures in both Save As and subGuardaCambios, not only when opening.
    ''' </summary>
    Private Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-No posible abrir el fichero"
    ''' <summary>
    ''' Shared by page setup and print preview failures; subImprimir reports its own literal text
    ''' instead.
    ''' </summary>
    Private Const CONST_ERR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-No es posible imprimir"
    Private Const CONST_ERR_3 As String = CONST_DESCRIPTOR_FORMULARIO & "-No es posible pegar el contenido del portapapeles"
    Private Const CONST_ERR_4 As String = CONST_DESCRIPTOR_FORMULARIO & "-Generación de parámetros estadísticos básicos"
    Private Const CONST_ERR_5 As String = CONST_DESCRIPTOR_FORMULARIO & "-Generación del histograma"
    Private Const CONST_ERR_6 As String = CONST_DESCRIPTOR_FORMULARIO & "-Regresión lineal simple"
    Private Const CONST_ERR_7 As String = CONST_DESCRIPTOR_FORMULARIO & "-Diagrama Cuantil-Cuantil"
    Private Const CONST_ERR_8 As String = CONST_DESCRIPTOR_FORMULARIO & "-Contraste de Grubbs"
    Private Const CONST_ERR_9 As String = CONST_DESCRIPTOR_FORMULARIO & "-Contraste sobre la media"
    Private Const CONST_ERR_10 As String = CONST_DESCRIPTOR_FORMULARIO & "-Contraste sobre la diferencia de medias"
    Private Const CONST_ERR_11 As String = CONST_DESCRIPTOR_FORMULARIO & "-Contraste sobre el cociente de las varianzas"
    Private Const CONST_ERR_12 As String = CONST_DESCRIPTOR_FORMULARIO & "-Diseño de experimentos: Diseño unifactorial"
    Private Const CONST_ERR_13 As String = CONST_DESCRIPTOR_FORMULARIO & "-Diseño de experimentos: Diseño bifactorial completo con réplicas"
    Private Const CONST_ERR_14 As String = CONST_DESCRIPTOR_FORMULARIO & "-Generación de gráficos"

    ''' <summary>
    ''' Selects both the extension and the format argument passed to AxF1Book.Read and Write. It is
    ''' set by the constructor and changed by Save As. Only gF1Book and gXLS97 are matched anywhere
    ''' in this form.
    ''' </summary>
    Private _intTipoFichero As Integer = enuTipoFichero.gF1Book
    ''' <summary>
    ''' Dirty flag. AxF1Book_ModifiedEvent sets it, while loading and each successful
    ''' subGuardaCambios clear it. frmHijoDatos_Closing asks to save only while it is True.
    ''' </summary>
    Private _blnCambiaDatos As Boolean
    ''' <summary>
    ''' Becomes True at the start of closing and returns to False only if the user cancels. While it
    ''' is True, frmHijoDatos_Enter does not put the toolbar back into the MDI parent.
    ''' </summary>
    Private _blnCierraVentana As Boolean = False

    ''' <summary>
    ''' Failures during setup or file reading are appended to the caller's udtError rather than
    ''' thrown, so the caller must check it after construction. InitializeComponent must run first
    ''' because the setup assigns images to menu items and reads into AxF1Book.
    ''' </summary>
    Public Sub New(ByVal strNombreFichero As String, ByVal strUbicacion As String, _
        ByVal intTipoFichero As Integer, ByVal blnAbrir As Boolean, ByRef udtError As clsError)

        ' Llamada requerida por el Diseñador.
        InitializeComponent()

        'Invocación del método después de InitializeComponent
        subInvocacionDespuesConstructor(strNombreFichero, strUbicacion, intTipoFichero, blnAbrir, udtError)
    End Sub

    ''' <summary>
    ''' Actions are picked by the clicked item's position in the toolbar, so reordering items in the
    ''' designer changes what runs. Position 2 has no action, and print preview here runs without
    ''' the Try used by the menu version.
    ''' </summary>
    Private Sub tsBarraHerramientas_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked
        Select Case tsBarraHerramientas.Items.IndexOf(e.ClickedItem)
            Case 0 : subImprimir()
            Case 1 : AxF1Book.FilePrintPreview()
            Case 3 : subAsistenteGraficosEstaticos()
        End Select
    End Sub

    ''' <summary>
    ''' Close raises frmHijoDatos_Closing, which may prompt to save or cancel.
    ''' </summary>
    Private Sub mnuCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes to the current name, location and type without showing a dialog.
    ''' </summary>
    Private Sub mnuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGuardar.Click
        subGuardaCambios()
    End Sub

    ''' <summary>
    ''' The dialog opens at the form's current location and name. If the user cancels, nothing
    ''' changes.
    ''' </summary>
    Private Sub mnuGuardarComo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGuardarComo.Click
        Dim udtError As frmError

        dlgGrabaFormulario.Title = "Guarda Como..."
        dlgGrabaFormulario.Filter = CONST_FILTRO_NUEVO_frmHijoDatos
        dlgGrabaFormulario.InitialDirectory = proUbicacionFichero
        dlgGrabaFormulario.FileName = proNombreFichero
        If dlgGrabaFormulario.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            ' The file type is chosen by the extension at the end of the upper-cased full path,
            ' not by the dialog's filter index. This is why the extension constants must stay
            ' upper case. A name with neither extension is not written.
            If dlgGrabaFormulario.FileName.ToUpper.EndsWith(CONST_EXTENSION_frmHijoDatos_VTS) Then
                ' Splits at the last directory separator. For C:\datos\muestra.vts this gives the
                ' location C:\datos and the name muestra.vts.
                proUbicacionFichero = dlgGrabaFormulario.FileName.Substring(0, dlgGrabaFormulario.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
                proNombreFichero = dlgGrabaFormulario.FileName.Substring(dlgGrabaFormulario.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                ' Drops the last four characters, the length of ".VTS", so muestra.vts becomes
                ' muestra.
                proNombreFichero = proNombreFichero.Substring(0, proNombreFichero.Length - 4)
                _intTipoFichero = enuTipoFichero.gF1Book
                ' The name, location, type and title all change before Write runs. A failed write
                ' therefore still leaves the form pointing at the new file.
                Me.Text = proNombreFichero
                Try
                    AxF1Book.Write(proUbicacionFichero & "\" & proNombreFichero & CONST_EXTENSION_frmHijoDatos_VTS.ToLower, _intTipoFichero)
                Catch exError As Exception
                    udtError = New frmError
                    udtError.enuMuestraError(CONST_ERR_1, exError)
                End Try
            End If
            ' This is a separate If rather than ElseIf. A name cannot end in both extensions, so
            ' at most one of the two blocks runs.
            If dlgGrabaFormulario.FileName.ToUpper.EndsWith(CONST_EXTENSION_frmHijoDatos_XLS) Then
                proUbicacionFichero = dlgGrabaFormulario.FileName.Substring(0, dlgGrabaFormulario.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
                proNombreFichero = dlgGrabaFormulario.FileName.Substring(dlgGrabaFormulario.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                proNombreFichero = proNombreFichero.Substring(0, proNombreFichero.Length - 4)
                ' Same steps as the VTS branch, except the type becomes gXLS97, so later plain
                ' saves also write Excel 97.
                _intTipoFichero = enuTipoFichero.gXLS97
                Me.Text = proNombreFichero
                Try
                    AxF1Book.Write(proUbicacionFichero & "\" & proNombreFichero & CONST_EXTENSION_frmHijoDatos_XLS.ToLower, _intTipoFichero)
                Catch exError As Exception
                    udtError = New frmError
                    udtError.enuMuestraError(CONST_ERR_1, exError)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Page setup errors are reported under the printing message CONST_ERR_2.
    ''' </summary>
    Private Sub mnuConfigurarPagina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConfigurarPagina.Click
        Dim udtError As frmError

        Try
            AxF1Book.FilePageSetupDlg()
        Catch exError As Exception
            udtError = New frmError
            udtError.enuMuestraError(CONST_ERR_2, exError)
        End Try
    End Sub

    Private Sub mnuVistaPreliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVistaPreliminar.Click
        Dim udtError As frmError

        Try
            AxF1Book.FilePrintPreview()
        Catch exError As Exception
            udtError = New frmError
            udtError.enuMuestraError(CONST_ERR_2, exError)
        End Try
    End Sub

    Private Sub mnuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImprimir.Click
        subImprimir()
    End Sub

    ''' <summary>
    ''' Cut, copy, delete, find and replace call the grid directly with no Try. Only paste, below,
    ''' reports a failure through frmError.
    ''' </summary>
    Private Sub mnuCortar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCortar.Click
        AxF1Book.EditCut()
    End Sub

    Private Sub mnuCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopiar.Click
        AxF1Book.EditCopy()
    End Sub

    Private Sub mnuPegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPegar.Click
        Dim udtError As frmError

        Try
            AxF1Book.EditPaste()
        Catch exError As Exception
            udtError = New frmError
            udtError.enuMuestraError(CONST_ERR_3, exError)
        End Try
    End Sub

    Private Sub mnuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEliminar.Click
        AxF1Book.EditDelete()
    End Sub

    Private Sub mnuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuscar.Click
        AxF1Book.FindDlg()
    End Sub

    Private Sub mnuReemplazar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReemplazar.Click
        AxF1Book.ReplaceDlg()
    End Sub

    ''' <summary>
    ''' The calculation reads the selection through the form and returns its results in the ByRef
    ''' arguments. This handler then builds and shows the results sheet.
    ''' </summary>
    Private Sub mnuParaEstaBasicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParaEstaBasicos.Click
        Dim udtCalculos As New clsCalculosEstadisticos
        Dim udtError As New clsError
        Dim intContador As Integer
        Dim intNumeroElementos As Integer
        Dim intColumna As Integer
        Dim intInicioFila As Integer
        Dim intFinFila As Integer
        Dim dblMedia As Double
        Dim dblMediana As Double
        Dim dblVarianza As Double
        Dim dblDesviacionTipica As Double
        Dim dblCuasiVarianza As Double
        Dim dblCuasiDesviacionTipica As Double
        Dim dblCoeficienteVariacion As Double
        Dim dblCoeficienteSimetria As Double
        Dim dblCoeficienteApuntamiento As Double
        Dim frmResultados As frmResultadosEstadisticos

        ' The results path is taken only when blnParametrosEstadisticosBasicos returns False.
        ' Errors recorded in udtError are shown at the end in either case.
        If udtCalculos.blnParametrosEstadisticosBasicos(Me, intNumeroElementos, dblMedia, dblMediana, dblVarianza, dblDesviacionTipica, _
            dblCuasiVarianza, dblCuasiDesviacionTipica, dblCoeficienteVariacion, dblCoeficienteSimetria, dblCoeficienteApuntamiento, udtError) = False Then
            frmResultados = New frmResultadosEstadisticos(clsCalculosEstadisticos.enuResultadosEstadisticos.gParametrosEstadisticosBasicos, _
                "ParametrosEstadisticosBasicos", udtError)
            ' The selection is parsed again only to find the source column and first row. The
            ' element count returned by the calculation bounds the copy loop.
            subInformacionSeleccion1ColumnasDatos(intColumna, intInicioFila, intFinFila)
            For intContador = 0 To intNumeroElementos - 1
                ' Copies the source values in order. With intInicioFila 5 and three elements, grid
                ' rows 5, 6 and 7 are passed with third arguments 4, 5 and 6.
                frmResultados.subFijaDato(1, 2, 4 + intContador, AxF1Book.NumberRC(intInicioFila + intContador, intColumna))
            Next

            ' The figures go to fixed positions 3 to 12, one per statistic, in the order the
            ' calculation returned them.
            frmResultados.subFijaDato(2, 3, 3, intNumeroElementos)
            frmResultados.subFijaDato(2, 3, 4, dblMedia)
            frmResultados.subFijaDato(2, 3, 5, dblMediana)
            frmResultados.subFijaDato(2, 3, 6, dblVarianza)
            frmResultados.subFijaDato(2, 3, 7, dblDesviacionTipica)
            frmResultados.subFijaDato(2, 3, 8, dblCuasiVarianza)
            frmResultados.subFijaDato(2, 3, 9, dblCuasiDesviacionTipica)
            frmResultados.subFijaDato(2, 3, 10, dblCoeficienteVariacion)
            frmResultados.subFijaDato(2, 3, 11, dblCoeficienteSimetria)
            frmResultados.subFijaDato(2, 3, 12, dblCoeficienteApuntamiento)

            ' The results form is shown only when no error was recorded. It is attached to the
            ' same MDI parent and opened on sheet 2 at cell 1,1.
            If udtError.proHayErrores = False Then
                frmResultados.MdiParent = Me.MdiParent
                frmResultados.Show()
                Me.MdiParent.Refresh()
                frmResultados.AxF1Book.Sheet = 2
                frmResultados.AxF1Book.SetActiveCell(1, 1)
                frmResultados.Focus()
            End If
        End If
        ' This also shows errors when the calculation returned True, in which case no results form
        ' was created.
        If udtError.proHayErrores = True Then
            Dim udtFormulario As New frmError
            udtFormulario.enuMuestraError(CONST_ERR_4, udtError)
        End If
        AxF1Book.Focus()
    End Sub

    ''' <summary>
    ''' Asks for an interval count, has blnHistogramas fill the interval labels and frequencies,
    ''' writes them as a bordered table, and plots frequency against interval index in a new chart
    ''' window.
    ''' </summary>
    Private Sub mnuHistogramas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistogramas.Click
        Dim udtCalculos As New clsCalculosEstadisticos
        Dim udtError As New clsError
        Dim intNumeroIntervalos As Integer
        Dim intContador As Integer
        Dim intColumna As Integer
        Dim intInicioFila As Integer
        Dim intFinFila As Integer
        Dim intNumeroDatos As Integer
        Dim udtCota As UInt32
        Dim strFrecuencias As String
        Dim strNumeroIntervalos As String
        Dim udtIntervalos() As String
        Dim udtFrecuencias() As String
        Dim frmResultados As frmResultadosEstadisticos
        Dim frmHijo As frmHijoGraficosEstaticos
        Dim udtFormulario As frmError
        Dim udtSeparador(0) As Char

        'Introducción del numero de intervalos
        strFrecuencias = ""
        ' This preset is replaced by whatever the conversion below produces. It only survives if
        ' that conversion throws.
        intNumeroIntervalos = 6
        strNumeroIntervalos = InputBox("Número de Intervalos", "Histograma", "6")
        ' Cancelling the InputBox also returns an empty string, so it is reported as an invalid
        ' count.
        If strNumeroIntervalos = "" Then udtError.subAnadeMensaje("El número de intervalos no es válido")
        Try
            ' Implicit String to Integer conversion. Non-numeric text throws, and the exception is
            ' added to udtError instead of stopping the handler.
            intNumeroIntervalos = strNumeroIntervalos
        Catch exError As Exception
            udtError.subAnadeMensaje(exError)
        End Try

        ' The operator is And, not AndAlso, so blnHistogramas is still called after an input
        ' error. The branch is skipped anyway because proHayErrores makes the first operand False.
        If udtError.proHayErrores = False And udtCalculos.blnHistogramas(Me, intNumeroDatos, _
            intNumeroIntervalos, strNumeroIntervalos, strFrecuencias, udtError) = False Then
            frmResultados = New frmResultadosEstadisticos(clsCalculosEstadisticos.enuResultadosEstadisticos.gHistogramas, _
                "Histogramas", udtError)
            udtSeparador(0) = "~"c
            ' blnHistogramas returns two "~"-separated lists through strNumeroIntervalos and
            ' strFrecuencias. Each list must hold at least intNumeroIntervalos items, or the
            ' indexing below throws.
            udtIntervalos = strNumeroIntervalos.Split(udtSeparador)
            udtSeparador(0) = "~"c
            udtFrecuencias = strFrecuencias.Split(udtSeparador)
            subInformacionSeleccion1ColumnasDatos(intColumna, intInicioFila, intFinFila)
            ' intNumeroDatos, returned by blnHistogramas, is the number of data values
            ' copied to sheet 1.
            For intContador = 0 To intNumeroDatos - 1
                frmResultados.subFijaDato(1, 2, 4 + intContador, AxF1Book.NumberRC(intInicioFila + intContador, intColumna))
            Next
            ' Stores the interval count and the data count next to each other on sheet 2.
            frmResultados.subFijaDato(2, 4, 3, intNumeroIntervalos)
            frmResultados.subFijaDato(2, 4, 4, intNumeroDatos)
            ' Sheet 2 is made current before the loop because SetActiveCell and SetBorder take no
            ' sheet argument.
            frmResultados.AxF1Book.Sheet = 2
            ' One bordered row per interval, starting at row 7. Column 2 holds the index, column 3
            ' the interval text and column 4 the frequency, so six intervals fill rows 7 to 12.
            For intContador = 0 To intNumeroIntervalos - 1
                frmResultados.AxF1Book.SetActiveCell(7 + intContador, 2)
                frmResultados.AxF1Book.SetBorder(-1, 0, 0, 0, 1, 1, udtCota, udtCota, udtCota, udtCota, udtCota)
                frmResultados.subFijaDato(2, 2, 7 + intContador, intContador)
                frmResultados.AxF1Book.SetActiveCell(7 + intContador, 3)
                frmResultados.AxF1Book.SetBorder(-1, 0, 0, 0, 1, 1, udtCota, udtCota, udtCota, udtCota, udtCota)
                frmResultados.subFijaDato(2, 3, 7 + intContador, udtIntervalos(intContador))
                frmResultados.AxF1Book.SetActiveCell(7 + intContador, 4)
                frmResultados.AxF1Book.SetBorder(-1, 0, 0, 0, 1, 1, udtCota, udtCota, udtCota, udtCota, udtCota)
                frmResultados.subFijaDato(2, 4, 7 + intContador, udtFrecuencias(intContador))
            Next

            ' The window title carries the shared counter formatted with two digits, so a counter
            ' of 3 gives "Histogramas03".
            frmHijo = New frmHijoGraficosEstaticos("Histogramas" & gintContadorVentana.ToString("00"), gstrDirectorioInicial, udtError, 1, frmHijoGraficosEstaticos.enuDistribucionGraficos.gAnchura)
            'Añadimos los parámetros del trazo y la escala
            frmHijo.proPaginaGraficos.proGrafico(0).subTrazoAnade(udtError, Color.Green, clsGraficoTrazo.enuTipo.gPuntos, Color.Red, True, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gDerecha)
            frmHijo.proPaginaGraficos.proGrafico(0).proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gX, 0) = clsGraficoEje.enuEscalaTipo.gAutomatica
            frmHijo.proPaginaGraficos.proGrafico(0).proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gY, 0) = clsGraficoEje.enuEscalaTipo.gAutomatica
            'Pasamos los valores para la impresión del gráfico
            frmHijo.proPaginaGraficos.proGrafico(0).proTitulo = "Histogramas"
            frmHijo.proPaginaGraficos.proGrafico(0).proEjeTitulo(clsGrafico.enuGrupoEjes.gX, 0) = "Intervalos"
            frmHijo.proPaginaGraficos.proGrafico(0).proEjeTitulo(clsGrafico.enuGrupoEjes.gY, 0) = "Frecuencia"
            For intContador = 0 To intNumeroIntervalos - 1
                ' Trace 0 gets one point per interval: x is the interval index and y is the
                ' frequency text converted with CInt.
                frmHijo.proPaginaGraficos.proGrafico(0).subTrazoPintaValorEstatico(udtError, 0, intContador, CInt(udtFrecuencias(intContador)))
            Next
            If udtError.proHayErrores = False Then
                ' Each trace is sorted on its X values before the axes are sized from the data.
                For intContador = 0 To frmHijo.proPaginaGraficos.proGrafico(0).proTrazoNumero - 1
                    frmHijo.proPaginaGraficos.proGrafico(0).subTrazoOrdenaDatosEjeX(udtError, intContador)
                Next
                frmHijo.proPaginaGraficos.proGrafico(0).subEjeAutoDimension(udtError)
                If udtError.proHayErrores = False Then
                    frmHijo.MdiParent = Me.MdiParent
                    frmHijo.Show()
                    frmHijo.Size = New Size(New Point(frmHijo.Size.Width + 1, frmHijo.Size.Height))
                    ' The shared window counter advances only after a chart window has actually
                    ' been shown.
                    gintContadorVentana = gintContadorVentana + 1
                End If
            End If
            If udtError.proHayErrores = False Then
                frmResultados.MdiParent = Me.MdiParent
                frmResultados.Show()
                Me.MdiParent.Refresh()
                frmResultados.AxF1Book.Sheet = 2
                frmResultados.AxF1Book.SetActiveCell(1, 1)
                frmResultados.Focus()
            End If
        End If
        If udtError.proHayErrores = True Then
            udtFormulario = New frmError
            udtFormulario.enuMuestraError(CONST_ERR_5, udtError)
        End If
        AxF1Book.Focus()
    End Sub

    ''' <summary>
    ''' Fits the selected column against the quantiles that blnCuantil computes. It tabulates slope,
    ''' intercept and correlation, and plots the samples together with the fitted line.
    ''' </summary>
    Private Sub mnuCuantil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCuantil.Click
        Dim udtCalculos As New clsCalculosEstadisticos
        Dim udtError As New clsError
        Dim intNumeroElementos As Integer
        Dim intColumna As Integer
        Dim intInicioFila As Integer
        Dim intFinFila As Integer
        Dim dblPendiente As Double
        Dim dblCorte As Double
        Dim dblCoeficienteCorrelacion As Double
        Dim dblMediaX As Double
        Dim dblMediaY As Double
        Dim intContador As Integer
        Dim dblMuestrasCuantil() As Double
        Dim dblMuestras() As Double
        Dim udtFormulario As frmError
        Dim frmResultados As frmResultadosEstadisticos
        Dim frmHijo As frmHijoGraficosEstaticos

        ' The whole selection must add up to exactly one column. Two ranges of one column each add
        ' up to 2 and are rejected here.
        If intNumeroSeleccionesGrid() <> 1 Then
            udtError.subAnadeMensaje("Sólo se permite la selección de una columna de datos")
        End If
        If udtError.proHayErrores = True Then
            udtFormulario = New frmError
            udtFormulario.enuMuestraError(CONST_ERR_7, udtError)
        Else
            ' Rows 5 to 14 give 14 - 5 + 1 = 10 elements.
            subInformacionSeleccion1ColumnasDatos(intColumna, intInicioFila, intFinFila)
            intNumeroElementos = intFinFila - intInicioFila + 1
            ' Both arrays are sized to the element count before blnCuantil fills them. Their
            ' length must match the count it uses.
            ReDim dblMuestras(intNumeroElementos - 1)
            ReDim dblMuestrasCuantil(intNumeroElementos - 1)
            If udtCalculos.blnCuantil(Me, intNumeroElementos, dblMediaX, dblMediaY, _
                dblPendiente, dblCorte, dblMuestras, dblMuestrasCuantil, dblCoeficienteCorrelacion, udtError) = False Then
                frmResultados = New frmResultadosEstadisticos(clsCalculosEstadisticos.enuResultadosEstadisticos.gDiagramaCuantil, _
                    "DiagramaCuantil", udtError)
                For intContador = 0 To intNumeroElementos - 1
                    frmResultados.subFijaDato(1, 2, 4 + intContador, AxF1Book.NumberRC(intInicioFila + intContador, intColumna))
                Next
                frmResultados.subFijaDato(2, 3, 4, dblPendiente)
                frmResultados.subFijaDato(2, 3, 5, dblCorte)
                ' The equation is written as text with five decimals, for example y=1.25000*x +
                ' 0.50000.
                frmResultados.subFijaDato(2, 4, 4, "y=" & dblPendiente.ToString("F5") & "*x + " & dblCorte.ToString("F5"))
                frmResultados.subFijaDato(2, 3, 6, dblCoeficienteCorrelacion)

                frmHijo = New frmHijoGraficosEstaticos("Diagrama Cuantil-Cuantil" & gintContadorVentana.ToString("00"), gstrDirectorioInicial, udtError, 1, frmHijoGraficosEstaticos.enuDistribucionGraficos.gAnchura)
                'Añadimos los parámetros del trazo y la escala
                frmHijo.proPaginaGraficos.proGrafico(0).subTrazoAnade(udtError, Color.Green, clsGraficoTrazo.enuTipo.gPuntos, Color.LightSkyBlue, True, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gDerecha)
                frmHijo.proPaginaGraficos.proGrafico(0).subTrazoAnade(udtError, Color.Red, clsGraficoTrazo.enuTipo.gLineas, Color.Yellow, True, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gDerecha)
                frmHijo.proPaginaGraficos.proGrafico(0).proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gX, 0) = clsGraficoEje.enuEscalaTipo.gAutomatica
                frmHijo.proPaginaGraficos.proGrafico(0).proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gY, 0) = clsGraficoEje.enuEscalaTipo.gAutomatica
                'Pasamos los valores para la impresión del gráfico
                frmHijo.proPaginaGraficos.proGrafico(0).proTitulo = "Cuantil"
                frmHijo.proPaginaGraficos.proGrafico(0).proEjeTitulo(clsGrafico.enuGrupoEjes.gX, 0) = "Cuantil"
                frmHijo.proPaginaGraficos.proGrafico(0).proEjeTitulo(clsGrafico.enuGrupoEjes.gY, 0) = "Muestras"
                For intContador = 0 To intNumeroElementos - 1
                    frmHijo.proPaginaGraficos.proGrafico(0).subTrazoPintaValorEstatico(udtError, 0, dblMuestrasCuantil(intContador), dblMuestras(intContador))
                    ' The line point for each quantile is the fitted value, slope times quantile
                    ' plus intercept, so the line passes through the same x positions as the
                    ' samples.
                    frmHijo.proPaginaGraficos.proGrafico(0).subTrazoPintaValorEstatico(udtError, 1, dblMuestrasCuantil(intContador), dblPendiente * dblMuestrasCuantil(intContador) + dblCorte)
                Next
                If udtError.proHayErrores = False Then
                    For intContador = 0 To frmHijo.proPaginaGraficos.proGrafico(0).proTrazoNumero - 1
                        frmHijo.proPaginaGraficos.proGrafico(0).subTrazoOrdenaDatosEjeX(udtError, intContador)
                    Next
                    frmHijo.proPaginaGraficos.proGrafico(0).subEjeAutoDimension(udtError)
                    If udtError.proHayErrores = False Then
                        frmHijo.MdiParent = Me.MdiParent
                        frmHijo.Show()
                        frmHijo.Size = New Size(New Point(frmHijo.Size.Width + 1, frmHijo.Size.Height))
                        gintContadorVentana = gintContadorVentana + 1
                    End If
                End If
                If udtError.proHayErrores = False Then
                    frmResultados.MdiParent = Me.MdiParent
                    frmResultados.Show()
                    Me.MdiParent.Refresh()
                    frmResultados.AxF1Book.Sheet = 2
                    frmResultados.AxF1Book.SetActiveCell(1, 1)
                    frmResultados.Focus()
                End If
            End If
            ' Shrinks both arrays to a single element once they have been used.
            ReDim dblMuestras(0)
            ReDim dblMuestrasCuantil(0)

            If udtError.proHayErrores = True Then
                udtFormulario = New frmError
                udtFormulario.enuMuestraError(CONST_ERR_7, udtError)
            End If
            AxF1Book.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmDistribuciones modally with this form as owner. It does not depend on the
    ''' selection.
    ''' </summary>
    Private Sub mnuDistribucionesProbabilidad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDistribucionesProbabilidad.Click
        Dim udtFormulario As New frmDistribuciones

        udtFormulario.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Fits y on x from a two-column selection, tabulates the fit statistics and plots the data
    ''' with the fitted line.
    ''' </summary>
    Private Sub mnuRegresionLinealSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegresionLinealSimple.Click
        Dim udtCalculos As New clsCalculosEstadisticos
        Dim udtError As New clsError
        Dim intColumnaDatosPrimario As Integer
        Dim intInicioFilaDatosPrimario As Integer
        Dim intFinFilaDatosPrimario As Integer
        Dim intColumnaDatosSecundario As Integer
        Dim intInicioFilaDatosSecundario As Integer
        Dim intFinFilaDatosSecundario As Integer
        Dim intNumeroElementos As Integer
        Dim dblValorMinimoX As Double
        Dim dblMediaX As Double
        Dim dblMediaY As Double
        Dim dblPendiente As Double
        Dim dblCorte As Double
        Dim dblVarianzaResidual As Double
        Dim dblCoeficienteCorrelacion As Double
        Dim dblValorMaximoX As Double
        Dim intContador As Integer
        Dim frmResultados As frmResultadosEstadisticos
        Dim frmHijo As frmHijoGraficosEstaticos
        Dim udtFormulario As frmError

        If udtCalculos.blnRegresionLinealSimple(Me, intNumeroElementos, dblValorMinimoX, dblValorMaximoX, dblMediaX, dblMediaY, dblPendiente, dblCorte, dblVarianzaResidual, dblCoeficienteCorrelacion, udtError) = False Then
            frmResultados = New frmResultadosEstadisticos(clsCalculosEstadisticos.enuResultadosEstadisticos.gRegresionLinealSimple, "RegresionLinealSimple", udtError)
            ' The first selected column gives X and the second gives Y. They may be two ranges or
            ' one range two columns wide.
            subInformacionSeleccion2ColumnasDatos(intColumnaDatosPrimario, intInicioFilaDatosPrimario, intFinFilaDatosPrimario, intColumnaDatosSecundario, intInicioFilaDatosSecundario, intFinFilaDatosSecundario)
            For intContador = 0 To intNumeroElementos - 1
                ' Pairs are copied by position: element i comes from row start + i of each column.
                ' Both columns must therefore hold at least intNumeroElementos rows from their
                ' starts.
                frmResultados.subFijaDato(1, 3, 4 + intContador, AxF1Book.NumberRC(intInicioFilaDatosPrimario + intContador, intColumnaDatosPrimario))
                frmResultados.subFijaDato(1, 4, 4 + intContador, AxF1Book.NumberRC(intInicioFilaDatosSecundario + intContador, intColumnaDatosSecundario))
            Next
            frmResultados.subFijaDato(2, 3, 4, dblMediaX)
            frmResultados.subFijaDato(2, 3, 5, dblMediaY)
            frmResultados.subFijaDato(2, 3, 6, dblPendiente)
            frmResultados.subFijaDato(2, 3, 7, dblCorte)
            ' The equation text and the line drawn below both use dblPendiente as slope and
            ' dblCorte as intercept, so change them together.
            frmResultados.subFijaDato(2, 4, 6, "y=" & dblPendiente.ToString("F5") & "*x + " & dblCorte.ToString("F5"))
            frmResultados.subFijaDato(2, 3, 8, dblVarianzaResidual)
            frmResultados.subFijaDato(2, 3, 9, dblCoeficienteCorrelacion)

            frmHijo = New frmHijoGraficosEstaticos("Regresión Lineal Simple" & gintContadorVentana.ToString("00"), gstrDirectorioInicial, udtError, 1, frmHijoGraficosEstaticos.enuDistribucionGraficos.gAnchura)
            'Añadimos los parámetros del trazo y la escala
            frmHijo.proPaginaGraficos.proGrafico(0).subTrazoAnade(udtError, Color.Green, clsGraficoTrazo.enuTipo.gPuntos, Color.LightSkyBlue, True, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gDerecha)
            frmHijo.proPaginaGraficos.proGrafico(0).subTrazoAnade(udtError, Color.Red, clsGraficoTrazo.enuTipo.gLineas, Color.Yellow, True, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gDerecha)
            frmHijo.proPaginaGraficos.proGrafico(0).proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gX, 0) = clsGraficoEje.enuEscalaTipo.gAutomatica
            frmHijo.proPaginaGraficos.proGrafico(0).proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gY, 0) = clsGraficoEje.enuEscalaTipo.gAutomatica
            'Pasamos los valores para la impresión del gráfico
            frmHijo.proPaginaGraficos.proGrafico(0).proTitulo = "Regresión Lineal Simple"
            frmHijo.proPaginaGraficos.proGrafico(0).proEjeTitulo(clsGrafico.enuGrupoEjes.gX, 0) = "Valores X"
            frmHijo.proPaginaGraficos.proGrafico(0).proEjeTitulo(clsGrafico.enuGrupoEjes.gY, 0) = "Valores Y"
            For intContador = 0 To intNumeroElementos - 1
                ' The pairs are read from the grid again to plot them. Trace 0 gets each data
                ' point and trace 1 the value of the line at the same x.
                Dim dblX, dblY As Double

                dblX = AxF1Book.NumberRC(intInicioFilaDatosPrimario + intContador, intColumnaDatosPrimario)
                dblY = AxF1Book.NumberRC(intInicioFilaDatosSecundario + intContador, intColumnaDatosSecundario)

                frmHijo.proPaginaGraficos.proGrafico(0).subTrazoPintaValorEstatico(udtError, 0, dblX, dblY)
                frmHijo.proPaginaGraficos.proGrafico(0).subTrazoPintaValorEstatico(udtError, 1, dblX, dblPendiente * dblX + dblCorte)
            Next
            If udtError.proHayErrores = False Then
                For intContador = 0 To frmHijo.proPaginaGraficos.proGrafico(0).proTrazoNumero - 1
                    frmHijo.proPaginaGraficos.proGrafico(0).subTrazoOrdenaDatosEjeX(udtError, intContador)
                Next
                frmHijo.proPaginaGraficos.proGrafico(0).subEjeAutoDimension(udtError)
                If udtError.proHayErrores = False Then
                    frmHijo.MdiParent = Me.MdiParent
                    frmHijo.Show()
                    frmHijo.Size = New Size(New Point(frmHijo.Size.Width + 1, frmHijo.Size.Height))
                    gintContadorVentana = gintContadorVentana + 1
                End If
            End If
            If udtError.proHayErrores = False Then
                frmResultados.MdiParent = Me.MdiParent
                frmResultados.Show()
                ' This handler refreshes the results form itself, where the other handlers refresh
                ' the MDI parent.
                frmResultados.Refresh()
                frmResultados.AxF1Book.Sheet = 2
                frmResultados.AxF1Book.SetActiveCell(1, 1)
                frmResultados.Focus()
            End If
        End If
        If udtError.proHayErrores = True Then
            udtFormulario = New frmError
            udtFormulario.enuMuestraError(CONST_ERR_6, udtError)
        End If
        AxF1Book.Focus()
    End Sub

    ''' <summary>
    ''' Runs Grubbs' test on one column at significance 0.05 and writes the statistic together with
    ''' a verdict.
    ''' </summary>
    Private Sub mnuConstrasteGrubbs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConstrasteGrubbs.Click
        Dim udtCalculos As New clsCalculosEstadisticos
        Dim udtError As New clsError
        Dim intColumna As Integer
        Dim intInicioFila As Integer
        Dim intFinFila As Integer
        Dim intNumeroElementos As Integer
        Dim dblEstadistica As Double
        Dim dblDesviacionTipica As Double
        Dim dblValorTablaDistribucion As Double
        Dim intContador As Integer
        Dim frmResultados As frmResultadosEstadisticos
        Dim udtFormulario As frmError

        If udtCalculos.blnContrasteGrubbs(Me, intNumeroElementos, 0.05, dblEstadistica, dblValorTablaDistribucion, dblDesviacionTipica, udtError) = False Then
            subInformacionSeleccion1ColumnasDatos(intColumna, intInicioFila, intFinFila)
            frmResultados = New frmResultadosEstadisticos(clsCalculosEstadisticos.enuResultadosEstadisticos.gContrasteGrubbs, _
                "ContrasteGrubbs", udtError)
            For intContador = 0 To intNumeroElementos - 1
                frmResultados.subFijaDato(1, 2, 4 + intContador, AxF1Book.NumberRC(intInicioFila + intContador, intColumna))
            Next
            frmResultados.subFijaDato(2, 3, 4, dblEstadistica.ToString("F5"))
            ' One-sided comparison: a statistic of 2.30 against a table value of 2.10 rejects H0,
            ' while equal values accept it.
            If dblEstadistica > dblValorTablaDistribucion Then
                frmResultados.subFijaDato(2, 2, 6, "Se rechaza H0 al nivel del 5%")
            Else
                frmResultados.subFijaDato(2, 2, 6, "Se acepta H0 al nivel del 5%")
            End If
            If udtError.proHayErrores = False Then
                frmResultados.MdiParent = Me.MdiParent
                frmResultados.Show()
                Me.MdiParent.Refresh()
                frmResultados.AxF1Book.Sheet = 2
                frmResultados.AxF1Book.SetActiveCell(1, 1)
                frmResultados.Focus()
            End If
        End If
        If udtError.proHayErrores = True Then
            udtFormulario = New frmError
            udtFormulario.enuMuestraError(CONST_ERR_8, udtError)
        End If
        AxF1Book.Focus()
    End Sub

    ''' <summary>
    ''' Tests the selected column's mean against a target typed by the user, with a default of 7, at
    ''' significance 0.05.
    ''' </summary>
    Private Sub mnuContrasteMedia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContrasteMedia.Click
        Dim udtCalculos As New clsCalculosEstadisticos
        Dim udtError As New clsError
        Dim intColumna As Integer
        Dim intInicioFila As Integer
        Dim intFinFila As Integer
        Dim intNumeroElementos As Integer
        Dim dblMediaObjetivo As Double
        Dim dblT0 As Double
        Dim dblT As Double
        Dim dblMediaMuestral As Double
        Dim dblDesviacionTipica As Double
        Dim intContador As Integer
        Dim frmResultados As frmResultadosEstadisticos
        Dim udtFormulario As frmError
        Dim strMediaObjetivo As String

        strMediaObjetivo = InputBox("Media objetivo (µo):", "Contraste sobre la media", "7")
        If strMediaObjetivo = "" Then udtError.subAnadeMensaje("La media objetivo no es válida")
        Try
            ' Implicit String to Double conversion. Text that does not parse throws, and the
            ' exception is recorded in udtError.
            dblMediaObjetivo = strMediaObjetivo
        Catch exError As Exception
            udtError.subAnadeMensaje(exError)
        End Try

        If udtCalculos.blnContrasteMedia(Me, intNumeroElementos, 0.05, dblMediaObjetivo, dblT0, dblT, dblMediaMuestral, _
            dblDesviacionTipica, udtError) = False Then
            subInformacionSeleccion1ColumnasDatos(intColumna, intInicioFila, intFinFila)
            frmResultados = New frmResultadosEstadisticos(clsCalculosEstadisticos.enuResultadosEstadisticos.gContrasteMedia, _
                "ContrasteMedia", udtError)
            For intContador = 0 To intNumeroElementos - 1
                frmResultados.subFijaDato(1, 2, 4 + intContador, AxF1Book.NumberRC(intInicioFila + intContador, intColumna))
            Next
            frmResultados.subFijaDato(2, 3, 3, dblMediaMuestral.ToString("F5"))
            frmResultados.subFijaDato(2, 3, 4, dblDesviacionTipica.ToString("F5"))
            frmResultados.subFijaDato(2, 3, 5, dblT0.ToString("F5"))
            ' Two-sided comparison on the absolute statistic. A T0 of -2.50 against a T of 2.26
            ' rejects H0, and 1.90 accepts it.
            If System.Math.Abs(dblT0) > dblT Then
                ' These verdict calls use the three-argument form of subFijaDato, unlike the
                ' four-argument calls around them.
                frmResultados.subFijaDato(2, 7, "Se rechaza H0 al nivel del 5%")
            Else
                frmResultados.subFijaDato(2, 7, "Se acepta H0 al nivel del 5%")
            End If
            If udtError.proHayErrores = False Then
                frmResultados.MdiParent = Me.MdiParent
                frmResultados.Show()
                Me.MdiParent.Refresh()
                frmResultados.AxF1Book.Sheet = 2
                frmResultados.AxF1Book.SetActiveCell(1, 1)
                frmResultados.Focus()
            End If
        End If
        If udtError.proHayErrores = True Then
            udtFormulario = New frmError
            udtFormulario.enuMuestraError(CONST_ERR_9, udtError)
        End If
        AxF1Book.Focus()
    End Sub

    ''' <summary>
    ''' Compares the means of two selected columns at significance 0.05. The two samples may differ
    ''' in size.
    ''' </summary>
    Private Sub mnuContrasteDiferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContrasteDiferencia.Click
        Dim udtCalculos As New clsCalculosEstadisticos
        Dim udtError As New clsError
        Dim intColumnaDatosPrimario As Integer
        Dim intInicioFilaDatosPrimario As Integer
        Dim intFinFilaDatosPrimario As Integer
        Dim intColumnaDatosSecundario As Integer
        Dim intInicioFilaDatosSecundario As Integer
        Dim intFinFilaDatosSecundario As Integer
        Dim intNumeroElementosEvento1 As Integer
        Dim intNumeroElementosEvento2 As Integer
        Dim dblMediaMuestral1 As Double
        Dim dblMediaMuestral2 As Double
        Dim dblT0 As Double
        Dim dblT As Double
        Dim intContador As Integer
        Dim frmResultados As frmResultadosEstadisticos
        Dim udtFormulario As frmError

        If udtCalculos.blnConstrasteDiferencias(Me, intNumeroElementosEvento1, intNumeroElementosEvento2, 0.05, dblMediaMuestral1, dblMediaMuestral2, dblT0, dblT, udtError) = False Then
            subInformacionSeleccion2ColumnasDatos(intColumnaDatosPrimario, intInicioFilaDatosPrimario, intFinFilaDatosPrimario, intColumnaDatosSecundario, intInicioFilaDatosSecundario, intFinFilaDatosSecundario)
            frmResultados = New frmResultadosEstadisticos(clsCalculosEstadisticos.enuResultadosEstadisticos.gContrasteDiferenciaMedias, _
                "ContrasteDiferenciaMedia", udtError)
            ' Each sample is copied in its own loop with its own count, into second arguments 2
            ' and 3 respectively.
            For intContador = 0 To intNumeroElementosEvento1 - 1
                frmResultados.subFijaDato(1, 2, 4 + intContador, AxF1Book.NumberRC(intInicioFilaDatosPrimario + intContador, intColumnaDatosPrimario))
            Next
            For intContador = 0 To intNumeroElementosEvento2 - 1
                frmResultados.subFijaDato(1, 3, 4 + intContador, AxF1Book.NumberRC(intInicioFilaDatosSecundario + intContador, intColumnaDatosSecundario))
            Next
            frmResultados.subFijaDato(2, 3, 3, dblMediaMuestral1.ToString("F5"))
            frmResultados.subFijaDato(2, 3, 4, dblMediaMuestral2.ToString("F5"))
            ' The difference is taken here as mean 1 minus mean 2, from the two means the
            ' calculation returned.
            frmResultados.subFijaDato(2, 3, 5, (dblMediaMuestral1 - dblMediaMuestral2).ToString("F5"))
            frmResultados.subFijaDato(2, 3, 6, dblT0.ToString("F5"))
            If System.Math.Abs(dblT0) > dblT Then
                frmResultados.subFijaDato(2, 8, "Se rechaza H0 al nivel del 5%")
            Else
                frmResultados.subFijaDato(2, 8, "Se acepta H0 al nivel del 5%")
            End If
            If udtError.proHayErrores = False Then
                frmResultados.MdiParent = Me.MdiParent
                frmResultados.Show()
                Me.MdiParent.Refresh()
                frmResultados.AxF1Book.Sheet = 2
                frmResultados.AxF1Book.SetActiveCell(1, 1)
                frmResultados.Focus()
            End If
        End If
        If udtError.proHayErrores = True Then
            udtFormulario = New frmError
            udtFormulario.enuMuestraError(CONST_ERR_10, udtError)
        End If
        AxF1Book.Focus()
    End Sub

    ''' <summary>
    ''' Tests the ratio of the variances of two selected columns at significance 0.05.
    ''' </summary>
    Private Sub mnuContrasteCociente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContrasteCociente.Click
        Dim udtCalculos As New clsCalculosEstadisticos
        Dim udtError As New clsError
        Dim intColumnaDatosPrimario As Integer
        Dim intInicioFilaDatosPrimario As Integer
        Dim intFinFilaDatosPrimario As Integer
        Dim intColumnaDatosSecundario As Integer
        Dim intInicioFilaDatosSecundario As Integer
        Dim intFinFilaDatosSecundario As Integer
        Dim intNumeroElementosEvento1 As Integer
        Dim intNumeroElementosEvento2 As Integer
        Dim dblVarianzaMuestral1 As Double
        Dim dblVarianzaMuestral2 As Double
        Dim dblT0 As Double
        Dim dblT1 As Double
        Dim dblT2 As Double
        Dim intContador As Integer
        Dim frmResultados As frmResultadosEstadisticos
        Dim udtFormulario As frmError

        If udtCalculos.blnConstrasteCociente(Me, intNumeroElementosEvento1, intNumeroElementosEvento2, 0.05, dblVarianzaMuestral1, dblVarianzaMuestral2, dblT0, dblT1, dblT2, udtError) = False Then
            subInformacionSeleccion2ColumnasDatos(intColumnaDatosPrimario, intInicioFilaDatosPrimario, intFinFilaDatosPrimario, intColumnaDatosSecundario, intInicioFilaDatosSecundario, intFinFilaDatosSecundario)
            frmResultados = New frmResultadosEstadisticos(clsCalculosEstadisticos.enuResultadosEstadisticos.gContrasteCocienteVarianzas, _
                "ContrasteCocienteVarianzas", udtError)
            For intContador = 0 To intNumeroElementosEvento1 - 1
                frmResultados.subFijaDato(1, 2, 4 + intContador, AxF1Book.NumberRC(intInicioFilaDatosPrimario + intContador, intColumnaDatosPrimario))
            Next
            For intContador = 0 To intNumeroElementosEvento2 - 1
                frmResultados.subFijaDato(1, 3, 4 + intContador, AxF1Book.NumberRC(intInicioFilaDatosSecundario + intContador, intColumnaDatosSecundario))
            Next
            frmResultados.subFijaDato(2, 3, 3, dblVarianzaMuestral1.ToString("F5"))
            frmResultados.subFijaDato(2, 3, 4, dblVarianzaMuestral2.ToString("F5"))
            frmResultados.subFijaDato(2, 3, 5, dblT0.ToString("F5"))
            ' H0 is accepted when T0 lies inside the closed interval from dblT1 to dblT2. With
            ' bounds 0.25 and 4, a T0 of 1.8 is accepted and 4.2 rejected.
            If dblT0 >= dblT1 And dblT0 <= dblT2 Then
                frmResultados.subFijaDato(2, 2, 7, "Se acepta H0 al nivel del 5%")
            Else
                frmResultados.subFijaDato(2, 2, 7, "Se rechaza H0 al nivel del 5%")
            End If
            If udtError.proHayErrores = False Then
                frmResultados.MdiParent = Me.MdiParent
                frmResultados.Show()
                Me.MdiParent.Refresh()
                frmResultados.AxF1Book.Sheet = 2
                frmResultados.AxF1Book.SetActiveCell(1, 1)
                frmResultados.Focus()
            End If
        End If
        If udtError.proHayErrores = True Then
            udtFormulario = New frmError
            udtFormulario.enuMuestraError(CONST_ERR_11, udtError)
        End If
        AxF1Book.Focus()
    End Sub

    ''' <summary>
    ''' One-way analysis: blnDisenoUnifactorial returns the series it used, their means, the
    ''' residual variance, the statistic and its acceptance interval.
    ''' </summary>
    Private Sub mnuDisenoUnifactorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDisenoUnifactorial.Click
        Dim udtCalculos As New clsCalculosEstadisticos
        Dim udtError As New clsError
        Dim dblMediasSeries() As Double = {}
        Dim intContador As Integer
        Dim intContador2 As Integer
        Dim udtSerieDatos() As udtSerieDatos = {}
        Dim dblVarianzaResidual As Double
        Dim dblEstadistica As Double
        Dim dblIntervaloAceptacion1 As Double
        Dim dblIntervaloAceptacion2 As Double
        Dim frmResultados As frmResultadosEstadisticos
        Dim udtFormulario As frmError

        If udtCalculos.blnDisenoUnifactorial(Me, 0.05, udtSerieDatos, dblMediasSeries, dblVarianzaResidual, _
            dblEstadistica, dblIntervaloAceptacion1, dblIntervaloAceptacion2, udtError) = False Then
            frmResultados = New frmResultadosEstadisticos(clsCalculosEstadisticos.enuResultadosEstadisticos.gDisenoUnifactorial, _
                "DiseñoUnifactorial", udtError)
            ' Each series becomes its own column in the results, starting at column 2, headed
            ' "Serie 1", "Serie 2" and so on.
            For intContador = 0 To udtSerieDatos.Length - 1
                frmResultados.subFijaDato(1, 2 + intContador, 3, "Serie " & (intContador + 1).ToString)
                For intContador2 = 0 To udtSerieDatos(intContador).intNumeroDatos - 1
                    frmResultados.subFijaDato(1, 2 + intContador, 4 + intContador2, AxF1Book.NumberRC(udtSerieDatos(intContador).intInicioFila + intContador2, udtSerieDatos(intContador).intColumna))
                Next
            Next
            For intContador = 0 To udtSerieDatos.Length - 1
                frmResultados.subFijaDato(2, 2, 4 + intContador, "Nº muestras nivel " & (intContador + 1).ToString & ":")
                frmResultados.subFijaDato(2, 3, 4 + intContador, udtSerieDatos(intContador).intNumeroDatos)
            Next
            ' The For loop ends with intContador equal to the series count L. The means therefore
            ' start at row 5 + L. With three series, the counts go in rows 4 to 6 and the means in
            ' rows 8 to 10.
            For intContador2 = intContador To udtSerieDatos.Length - 1 + intContador
                frmResultados.subFijaDato(2, 2, 5 + intContador2, "Media nivel " & (intContador2 + 1 - intContador).ToString & ":")
                frmResultados.subFijaDato(2, 3, 5 + intContador2, dblMediasSeries(intContador2 - intContador).ToString("F5"))
            Next
            frmResultados.subFijaDato(2, 5, 3, dblVarianzaResidual.ToString("F5"))
            frmResultados.subFijaDato(2, 5, 4, dblEstadistica.ToString("F5"))
            If dblEstadistica >= dblIntervaloAceptacion1 And dblEstadistica <= dblIntervaloAceptacion2 Then
                frmResultados.subFijaDato(2, 4, 6, "Se acepta H0 al nivel del 5%")
            Else
                frmResultados.subFijaDato(2, 4, 6, "Se rechaza H0 al nivel del 5%")
            End If
            ' The series array is emptied after use. The means array is emptied after the If,
            ' whichever path was taken.
            udtSerieDatos = {}
            If udtError.proHayErrores = False Then
                frmResultados.MdiParent = Me.MdiParent
                frmResultados.Show()
                Me.MdiParent.Refresh()
                frmResultados.AxF1Book.Sheet = 2
                frmResultados.AxF1Book.SetActiveCell(1, 1)
                frmResultados.Focus()
            End If
        End If
        dblMediasSeries = {}
        If udtError.proHayErrores = True Then
            udtFormulario = New frmError
            udtFormulario.enuMuestraError(CONST_ERR_12, udtError)
        End If
        AxF1Book.Focus()
    End Sub

    ''' <summary>
    ''' Two-way analysis without replicates. Each selected column is one level of factor B, and each
    ''' row position across the columns is one group of factor A.
    ''' </summary>
    Private Sub mnuDisenoBifactorialSinReplicas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDisenoBifactorialSinReplicas.Click
        Dim udtCalculos As New clsCalculosEstadisticos
        Dim udtError As New clsError
        Dim dblEstadistica1 As Double = 0
        Dim dblEstadistica2 As Double = 0
        Dim dblCoeficientesA() As Double = {}
        Dim dblCoeficientesB() As Double = {}
        Dim dblCuadradoMedioError As Double
        Dim intContador As Integer
        Dim intContador2 As Integer
        Dim dblIntervaloAceptacion1 As Double
        Dim dblIntervaloAceptacion2 As Double
        Dim dblIntervaloAceptacion3 As Double
        Dim dblIntervaloAceptacion4 As Double
        Dim udtSerieDatos() As udtSerieDatos = {}
        Dim frmResultados As frmResultadosEstadisticos
        Dim udtFormulario As frmError

        If udtCalculos.blnDisenoBifactorialSinReplicas(Me, 0.05, udtSerieDatos, dblCoeficientesA, dblCoeficientesB, dblCuadradoMedioError, _
            dblEstadistica1, dblIntervaloAceptacion1, dblIntervaloAceptacion2, dblEstadistica2, dblIntervaloAceptacion3, _
            dblIntervaloAceptacion4, udtError) = False Then
            frmResultados = New frmResultadosEstadisticos(clsCalculosEstadisticos.enuResultadosEstadisticos.gDisenoBifactorialSinReplicas, _
                "DiseñoBifactorialCompletoSinPérdidas", udtError)
            ' Reads udtSerieDatos(0), so it needs at least one series. The number of groups is
            ' taken from the first series' data count.
            For intContador = 0 To udtSerieDatos(0).intNumeroDatos - 1
                frmResultados.subFijaDato(1, 1, 4 + intContador, "Grupo " & (intContador + 1).ToString & ":")
                For intContador2 = 0 To udtSerieDatos.Length - 1
                    frmResultados.subFijaDato(1, 2 + intContador2, 4 + intContador, AxF1Book.NumberRC(udtSerieDatos(intContador2).intInicioFila + intContador, udtSerieDatos(intContador2).intColumna))
                Next
            Next
            For intContador = 0 To udtSerieDatos(0).intNumeroDatos - 1
                frmResultados.subFijaDato(2, 2, 4 + intContador, "a " & (intContador + 1).ToString & ":")
                frmResultados.subFijaDato(2, 3, 4 + intContador, dblCoeficientesA(intContador).ToString("F5"))
            Next
            ' After the first loop, intContador equals the group count A, and the extra step
            ' leaves one blank row. With 4 groups, the a values fill rows 4 to 7 and the b values
            ' start at row 9.
            intContador = intContador + 1
            For intContador2 = intContador To udtSerieDatos.Length + intContador - 1
                frmResultados.subFijaDato(2, 2, 4 + intContador2, "b " & (intContador2 - intContador + 1).ToString & ":")
                frmResultados.subFijaDato(2, 3, 4 + intContador2, dblCoeficientesB(intContador2 - intContador).ToString("F5"))
            Next
            frmResultados.subFijaDato(2, 5, 3, dblCuadradoMedioError.ToString("F5"))
            ' The square root of the error mean square is shown beside the mean square itself.
            frmResultados.subFijaDato(2, 5, 4, System.Math.Sqrt(dblCuadradoMedioError).ToString("F5"))
            frmResultados.subFijaDato(2, 5, 6, dblEstadistica1.ToString("F5"))
            If dblEstadistica1 >= dblIntervaloAceptacion1 And dblEstadistica1 <= dblIntervaloAceptacion2 Then
                frmResultados.subFijaDato(2, 4, 8, "Se acepta H0 al nivel del 5%")
            Else
                frmResultados.subFijaDato(2, 4, 8, "Se rechaza H0 al nivel del 5%")
            End If
            ' The second test's statistic and verdict use fixed rows 15 and 17, whatever the
            ' number of groups or series.
            frmResultados.subFijaDato(2, 5, 15, dblEstadistica2.ToString("F5"))
            If dblEstadistica2 >= dblIntervaloAceptacion3 And dblEstadistica2 <= dblIntervaloAceptacion4 Then
                frmResultados.subFijaDato(2, 4, 17, "Se acepta H0 al nivel del 5%")
            Else
                frmResultados.subFijaDato(2, 4, 17, "Se rechaza H0 al nivel del 5%")
            End If
            ' The arrays are emptied here and again after the If, so they end up empty on every
            ' path.
            dblCoeficientesA = {}
            dblCoeficientesB = {}
            udtSerieDatos = {}
            If udtError.proHayErrores = False Then
                frmResultados.MdiParent = Me.MdiParent
                frmResultados.Show()
                Me.MdiParent.Refresh()
                frmResultados.AxF1Book.Sheet = 2
                frmResultados.AxF1Book.SetActiveCell(1, 1)
                frmResultados.Focus()
            End If
        End If
        dblCoeficientesA = {}
        dblCoeficientesB = {}
        udtSerieDatos = {}
        If udtError.proHayErrores = True Then
            udtFormulario = New frmError
            udtFormulario.enuMuestraError(CONST_ERR_13, udtError)
        End If
        AxF1Book.Focus()
    End Sub

    Private Sub mnuGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGrafico.Click
        subAsistenteGraficosEstaticos()
    End Sub

    ''' <summary>
    ''' Runs after InitializeComponent. Any exception, including one from reading the file, is added
    ''' to udtError and the rest of the setup is skipped.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByVal strNombreFichero As String, ByVal strUbicacionFichero As String, _
        ByVal intTipoFichero As Integer, ByVal blnAbrir As Boolean, ByRef udtError As clsError)

        Dim strNombreCompleto As String

        Try
            proNombreFichero = strNombreFichero
            proUbicacionFichero = strUbicacionFichero
            _intTipoFichero = intTipoFichero

            'Asignamos los iconos
            mnuCerrar.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCerrar)
            mnuGuardar.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gGuarda)
            mnuGuardarComo.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gGuardaComo)
            mnuVistaPreliminar.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gVistaPreliminar_archivo)
            mnuImprimir.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gImprimir)
            mnuCortar.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCortar)
            mnuCopiar.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCopiar)
            mnuPegar.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gPegar)
            mnuBuscar.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gBuscar_archivo)

            'Imagenes de la barra de Herramientas
            tsBarraHerramientas.ImageList = gclsImagenes.proListaImagenes16
            cmdtsbImprimir.ImageIndex = clsImagenes.enuIconos16.gImprimir
            cmdtsbVistaPreliminar.ImageIndex = clsImagenes.enuIconos16.gVistaPreliminar_archivo
            cmdtsbGrafico.ImageIndex = clsImagenes.enuIconos16.gGraficoAsistente

            Me.Text = proNombreFichero

            ' The full path is location, a backslash, the name and then the upper-case extension.
            ' Any type other than the two shown adds no extension.
            If blnAbrir = True Then
                strNombreCompleto = proUbicacionFichero & "\" & proNombreFichero
                Select Case _intTipoFichero
                    Case enuTipoFichero.gF1Book
                        strNombreCompleto = strNombreCompleto & CONST_EXTENSION_frmHijoDatos_VTS
                    Case enuTipoFichero.gXLS97
                        strNombreCompleto = strNombreCompleto & CONST_EXTENSION_frmHijoDatos_XLS
                End Select
                AxF1Book.Read(strNombreCompleto, _intTipoFichero)
            End If
            ' Reset after the optional read, so the form starts with no pending changes.
            _blnCambiaDatos = False
        Catch exError As Exception
            udtError.subAnadeMensaje(exError)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid to location\name plus the lowercase extension for the current type.
    ''' </summary>
    Private Sub subGuardaCambios()
        Dim strNombreCompleto As String
        Dim udtError As frmError

        ' This directory check runs outside the Try, so a failure to create the folder reaches the
        ' caller instead of frmError.
        If Not System.IO.Directory.Exists(proUbicacionFichero) Then
            System.IO.Directory.CreateDirectory(proUbicacionFichero)
        End If

        Try
            strNombreCompleto = ""
            Select Case _intTipoFichero
                Case enuTipoFichero.gXLS97
                    strNombreCompleto = proUbicacionFichero & "\" & proNombreFichero & CONST_EXTENSION_frmHijoDatos_XLS.ToLower
                Case enuTipoFichero.gF1Book
                    strNombreCompleto = proUbicacionFichero & "\" & proNombreFichero & CONST_EXTENSION_frmHijoDatos_VTS.ToLower
            End Select
            AxF1Book.Write(strNombreCompleto, _intTipoFichero)
            ' Cleared only when Write succeeded, so a failed save is offered again on close.
            _blnCambiaDatos = False
        Catch exError As Exception
            udtError = New frmError
            udtError.enuMuestraError(CONST_ERR_1, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Prints through the grid. An exception whose message is exactly "Operation canceled." is
    ''' ignored, and every other error is shown.
    ''' </summary>
    Private Sub subImprimir()
        Try
            AxF1Book.FilePrint(True)
        Catch exError As Exception
            If exError.Message <> "Operation canceled." Then
                Dim udtFormulario As New frmError
                udtFormulario.enuMuestraError("No es posible imprimir", exError)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Parses one range by splitting on "$". Characters and strings in the ranges are converted
    ''' implicitly to integers.
    ''' </summary>
    Private Sub subValoresSeleccion(ByVal strSeleccion As String, ByRef intColumnaInicial As Integer, _
        ByRef intColumnaFinal As Integer, ByRef intFilaInicial As Integer, ByRef intFilaFinal As Integer)
        Dim udtSeparadoresSeleccion(0) As Char
        Dim udtSeleccion() As String

        udtSeparadoresSeleccion(0) = "$"c

        'Si se han seleccionado múltiples columnas (comprobación formal)
        udtSeleccion = strSeleccion.Split(udtSeparadoresSeleccion)
        ' A range such as $A$5:$B$14 splits into "", "A", "5:", "B", "14". The start row is "5:"
        ' with its last character removed.
        If udtSeleccion.Length = 5 Then
            intColumnaInicial = intPasaColumnaNumero(udtSeleccion(1))
            intFilaInicial = Mid(udtSeleccion(2), 1, Len(udtSeleccion(2)) - 1)
            intColumnaFinal = intPasaColumnaNumero(udtSeleccion(3))
            intFilaFinal = udtSeleccion(4)
        End If
        'Si sólo se ha seleccionado 1 columna (comprobación formal)
        If udtSeleccion.Length = 3 Then
            intColumnaInicial = intPasaColumnaNumero(udtSeleccion(1))
            intFilaInicial = udtSeleccion(2)
            intColumnaFinal = intColumnaInicial
            intFilaFinal = intFilaInicial
        End If
        ReDim udtSeleccion(-1)
    End Sub

    ''' <summary>
    ''' Checks that the selection has several columns of equal height, lets
    ''' frmAsistenteGraficoEstatico configure the chart, and then plots every later column against
    ''' the first.
    ''' </summary>
    Private Sub subAsistenteGraficosEstaticos()
        Dim intNumeroSelecciones As Integer
        Dim intContador As Integer
        Dim udtError As clsError
        Dim udtSerieDatos() As udtSerieDatos
        Dim frmAsistente As frmAsistenteGraficoEstatico
        Dim frmHijo As frmHijoGraficosEstaticos
        Dim intContadorFila As Integer
        Dim intContadorSelecciones As Integer
        Dim dblValorX As Double
        Dim dblValorY As Double
        Dim intNumeroFilas As Integer
        Dim udtFormulario As frmError

        intNumeroSelecciones = intNumeroSeleccionesGrid()

        udtError = New clsError
        ' The upper bound equals the column count, so the array holds one more element than there
        ' are columns.
        ReDim udtSerieDatos(intNumeroSelecciones)
        'comprobaciones
        subInformacionSeleccionMultipleColumnasDatos(udtSerieDatos)

        ' This is the row difference, one less than the row count. The check below only needs the
        ' differences to match.
        intNumeroFilas = udtSerieDatos(0).intFinFila - udtSerieDatos(0).intInicioFila

        For intContador = 0 To intNumeroSelecciones - 1
            If intNumeroFilas <> udtSerieDatos(intContador).intFinFila - udtSerieDatos(intContador).intInicioFila Then
                udtError.subAnadeMensaje("La seleciónes deben tener el mismo número de filas")
            End If
        Next

        ' The first column is the X values, so at least one more column is needed for a Y trace.
        If intNumeroSelecciones = 1 Then
            udtError.subAnadeMensaje("Debemos seleccionar más de una columna")
        End If

        If udtError.proHayErrores = True Then
            udtFormulario = New frmError
            udtFormulario.enuMuestraError(CONST_ERR_14, udtError)
            ReDim udtSerieDatos(-1)
        Else
            frmHijo = New frmHijoGraficosEstaticos("Grafico" & gintContadorVentana.ToString("00"), gstrDirectorioInicial, udtError, 1, frmHijoGraficosEstaticos.enuDistribucionGraficos.gAnchura)
            ' One trace per Y column, which is one fewer than the number of columns. Trace i takes
            ' colour entries i and i + 1 from clrNumeroColor.
            For intContador = 0 To intNumeroSelecciones - 2
                frmHijo.proPaginaGraficos.proGrafico(0).subTrazoAnade(udtError, clrNumeroColor(intContador), clsGraficoTrazo.enuTipo.gLineasPuntos, clrNumeroColor(intContador + 1), True, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gDerecha)
            Next
            frmAsistente = New frmAsistenteGraficoEstatico(AxF1Book.Selection, (intNumeroSelecciones - 1).ToString, frmHijo.proPaginaGraficos)

            ' The window counter advances as soon as the wizard returns OK, before any point is
            ' plotted.
            If frmAsistente.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                gintContadorVentana = gintContadorVentana + 1
                ' The bound is inclusive: rows 2 to 11 give a difference of 9 and ten iterations.
                ' X comes from the first column at each row offset.
                For intContador = 0 To udtSerieDatos(0).intFinFila - udtSerieDatos(0).intInicioFila
                    dblValorX = fntObtieneDatoGridNumerico(udtSerieDatos(0).intColumna, udtSerieDatos(0).intInicioFila + intContador)
                    ' Column k, for k from 1, supplies the Y values of trace k - 1 at the same row
                    ' offset.
                    For intContadorSelecciones = 1 To intNumeroSelecciones - 1
                        dblValorY = fntObtieneDatoGridNumerico(udtSerieDatos(intContadorSelecciones).intColumna, udtSerieDatos(intContadorSelecciones).intInicioFila + intContador)
                        frmHijo.proPaginaGraficos.proGrafico(0).subTrazoPintaValorEstatico(udtError, intContadorSelecciones - 1, dblValorX, dblValorY)
                    Next
                Next
                For intContadorFila = 0 To frmHijo.proPaginaGraficos.proGrafico(0).proTrazoNumero - 1
                    frmHijo.proPaginaGraficos.proGrafico(0).subTrazoOrdenaDatosEjeX(udtError, intContadorFila)
                Next
                frmHijo.proPaginaGraficos.proGrafico(0).subEjeAutoDimension(udtError)
                If udtError.proHayErrores = False Then
                    frmHijo.MdiParent = Me.MdiParent
                    frmHijo.Show()
                    Me.Refresh()
                    ' Asks the chart page to repaint after the window is shown.
                    frmHijo.proPaginaGraficos.subPintadoActualiza(udtError)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes column before row, the reverse of the control's NumberRC.
    ''' </summary>
    Public Function fntObtieneDatoGridNumerico(ByVal intColumna As Integer, ByVal intFila As Integer) As Double
        fntObtieneDatoGridNumerico = AxF1Book.NumberRC(intFila, intColumna)
    End Function

    Public Function fntObtieneDatoGridCadena(ByVal intColumna As Integer, ByVal intFila As Integer) As String
        fntObtieneDatoGridCadena = AxF1Book.TextRC(intFila, intColumna)
    End Function

    ''' <summary>
    ''' Writes a number to the given sheet. The arguments are sheet, column and row, and they are
    ''' passed to NumberSRC as sheet, row and column.
    ''' </summary>
    Public Sub subFijaDato(ByVal intHoja As Integer, ByVal intColumna As Integer, ByVal intFila As Integer, _
        ByVal dblValor As Double)
        AxF1Book.NumberSRC(intHoja, intFila, intColumna) = dblValor
    End Sub

    ''' <summary>
    ''' This overload writes text to the sheet that is current at the time, since it has no sheet
    ''' argument.
    ''' </summary>
    Public Sub subFijaDato(ByVal intColumna As Integer, ByVal intFila As Integer, _
        ByVal strValor As String)
        AxF1Book.TextRC(intFila, intColumna) = strValor
    End Sub

    Public Sub subFijaDato(ByVal intHoja As Integer, ByVal intColumna As Integer, ByVal intFila As Integer, _
        ByVal strValor As String)
        AxF1Book.TextSRC(intHoja, intFila, intColumna) = strValor
    End Sub

    ''' <summary>
    ''' Public entry to the same save that the Save menu runs.
    ''' </summary>
    Public Sub subGrabaFichero()
        subGuardaCambios()
    End Sub

    ''' <summary>
    ''' Converts one or two upper-case column letters to a 1-based index. "C" gives 67 - 65 + 1 = 3,
    ''' and "AB" gives 1 * 26 + 66 - 65 + 1 = 28.
    ''' </summary>
    Public Function intPasaColumnaNumero(ByVal strColumna As String) As Integer
        Dim intColumna As Integer

        intColumna = Asc(strColumna.Substring(0, 1)) - 65 + 1
        If strColumna.Length = 2 Then
            intColumna = intColumna * 26 + Asc(strColumna.Substring(1, 1)) - 65 + 1
        End If
        intPasaColumnaNumero = intColumna
    End Function

    ''' <summary>
    ''' Counts the columns spanned by one range. $B$2:$D$9 gives 4 - 2 + 1 = 3, and a single cell
    ''' gives 1.
    ''' </summary>
    Public Function intNumeroSeleccionesSeleccion(ByVal strSeleccion As String) As Integer
        Dim intColumnaFinal As Integer
        Dim intColumnaInicial As Integer
        Dim intFilaInicial As Integer
        Dim intFilaFinal As Integer

        Call subValoresSeleccion(strSeleccion, intColumnaInicial, intColumnaFinal, intFilaInicial, intFilaFinal)
        intNumeroSeleccionesSeleccion = intColumnaFinal - intColumnaInicial + 1
    End Function

    ''' <summary>
    ''' Adds up the column counts of the comma-separated ranges. $A$1:$B$10,$D$1:$D$10 gives 2 + 1 =
    ''' 3.
    ''' </summary>
    Public Function intNumeroSeleccionesGrid() As Integer
        Dim intContador As Integer
        Dim intSuma As Integer
        Dim udtSeparador(0) As Char
        Dim udtSeleccion() As String

        intSuma = 0
        udtSeparador(0) = ","c
        udtSeleccion = AxF1Book.Selection.Split(udtSeparador)
        For intContador = 0 To udtSeleccion.Length - 1
            intSuma = intSuma + intNumeroSeleccionesSeleccion(udtSeleccion(intContador))
        Next
        ReDim udtSeleccion(-1)
        intNumeroSeleccionesGrid = intSuma
    End Function

    ''' <summary>
    ''' Returns the first column and the row span of the selection. With several ranges the text
    ''' does not split into three or five pieces, so the outputs are left as they were.
    ''' </summary>
    Public Sub subInformacionSeleccion1ColumnasDatos(ByRef intColumna1 As Integer, _
        ByRef intInicioFila1 As Integer, ByRef intFinFila1 As Integer)
        Dim intColumnaFinal As Integer
        Dim strSeleccion As String

        strSeleccion = AxF1Book.Selection
        Call subValoresSeleccion(strSeleccion, intColumna1, intColumnaFinal, intInicioFila1, intFinFila1)
    End Sub

    ''' <summary>
    ''' Finds X and Y columns in either of two shapes. A one-column range before a comma becomes the
    ''' first column and the last range the second. A two-column range fills both at once with
    ''' shared rows and stops there.
    ''' </summary>
    Public Sub subInformacionSeleccion2ColumnasDatos(ByRef intColumna1 As Integer, _
        ByRef intInicioFila1 As Integer, ByRef intFinFila1 As Integer, ByRef intColumna2 As Integer, _
        ByRef intInicioFila2 As Integer, ByRef intFinFila2 As Integer)
        Dim blnSeleccion1 As Boolean
        Dim blnSeleccion2 As Boolean
        Dim intContadorNombre As Integer
        Dim intContador As Integer
        Dim strSeleccionHoja As String
        Dim intColumnaFinal As Integer

        intContadorNombre = 0
        ' Walks the selection one character at a time and cuts a range at each comma.
        ' intContadorNombre marks where the current range starts.
        For intContador = 0 To AxF1Book.Selection.Length - 1
            If AxF1Book.Selection.Substring(intContador, 1) = "," Then
                strSeleccionHoja = AxF1Book.Selection.Substring(intContadorNombre, intContador - intContadorNombre)
                Select Case intNumeroSeleccionesSeleccion(strSeleccionHoja)
                    Case 1
                        blnSeleccion1 = True
                        Call subValoresSeleccion(strSeleccionHoja, intColumna1, intColumnaFinal, intInicioFila1, intFinFila1)
                    Case 2
                        blnSeleccion1 = True
                        blnSeleccion2 = True
                        Call subValoresSeleccion(strSeleccionHoja, intColumna1, intColumna2, intInicioFila1, intFinFila1)
                        intInicioFila2 = intInicioFila1
                        intFinFila2 = intFinFila1
                        Exit Sub
                End Select
                intContadorNombre = intContador + 1
            End If
        Next intContador
        ' The text after the last comma, or the whole selection if there is none, is handled here.
        ' A one-column range here fills only the second column.
        strSeleccionHoja = AxF1Book.Selection.Substring(intContadorNombre, AxF1Book.Selection.Length - intContadorNombre)
        Select Case intNumeroSeleccionesSeleccion(strSeleccionHoja)
            Case 1
                blnSeleccion2 = True
                Call subValoresSeleccion(strSeleccionHoja, intColumna2, intColumnaFinal, intInicioFila2, intFinFila2)
            Case 2
                blnSeleccion1 = True
                blnSeleccion2 = True
                Call subValoresSeleccion(strSeleccionHoja, intColumna1, intColumna2, intInicioFila1, intFinFila1)
                intInicioFila2 = intInicioFila1
                intFinFila2 = intFinFila1
        End Select
    End Sub

    ''' <summary>
    ''' Expands every range into one entry per column. $A$1:$C$5 gives columns 1, 2 and 3, each with
    ''' rows 1 to 5 and five data. The caller must size the array to hold every column.
    ''' </summary>
    Public Sub subInformacionSeleccionMultipleColumnasDatos(ByRef udtSerieDatos() As udtSerieDatos)
        Dim intContador As Integer
        Dim intContadorX As Integer
        Dim intContador2 As Integer
        Dim intNumeroColumnas As Integer
        Dim intColumnaFinal As Integer
        Dim udtSeparador(0) As Char
        Dim udtSeleccion() As String
        Dim udtDatosSeleccion As udtSerieDatos

        intContador2 = 0
        udtSeparador(0) = ","c
        udtSeleccion = AxF1Book.Selection.Split(udtSeparador)

        For intContador = 0 To udtSeleccion.Length - 1
            intNumeroColumnas = intNumeroSeleccionesSeleccion(udtSeleccion(intContador))
            If intNumeroColumnas <> 0 Then
                subValoresSeleccion(udtSeleccion(intContador), udtDatosSeleccion.intColumna, intColumnaFinal, udtDatosSeleccion.intInicioFila, udtDatosSeleccion.intFinFila)
                ' All columns of a range share its rows. Each column offset is added to the
                ' range's first column.
                For intContadorX = 1 To intNumeroColumnas
                    udtSerieDatos(intContador2).intColumna = udtDatosSeleccion.intColumna + intContadorX - 1
                    udtSerieDatos(intContador2).intInicioFila = udtDatosSeleccion.intInicioFila
                    udtSerieDatos(intContador2).intFinFila = udtDatosSeleccion.intFinFila
                    udtSerieDatos(intContador2).intNumeroDatos = udtDatosSeleccion.intFinFila - udtDatosSeleccion.intInicioFila + 1
                    intContador2 = intContador2 + 1
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Asks about saving only when data changed. When the application is exiting, the dialog offers
    ''' Cancel, otherwise it does not.
    ''' </summary>
    Private Sub frmHijoDatos_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim udtFormularioMensaje As frmMensaje
        Dim udtGrabaAntesSalir As DialogResult

        If gblnSalidaAplicacion = True Then
            udtFormularioMensaje = New frmMensaje("Atención", "¿Desea guardar los Cambios?", frmMensaje.enuTiposMensajes.gPregunta)
        Else
            udtFormularioMensaje = New frmMensaje("Atención", "¿Desea guardar los Cambios?", frmMensaje.enuTiposMensajes.gPreguntaSinCancelar)
        End If
        ' Set before the question so the activation handler cannot add the toolbar back while the
        ' dialog is open or the form is closing.
        _blnCierraVentana = True
        If _blnCambiaDatos = True Then
            udtGrabaAntesSalir = udtFormularioMensaje.ShowDialog()
            Select Case udtGrabaAntesSalir
                Case Windows.Forms.DialogResult.Yes
                    ' A save that fails shows its error but does not cancel the close.
                    Call subGuardaCambios()
                Case Windows.Forms.DialogResult.No
                    ' No hay que hacer nada
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    _blnCierraVentana = False
            End Select
        End If
        ' The toolbar is disposed only if it is still inside the MDI parent's content panel. This
        ' requires the parent to be a frmMDIPrincipal.
        If _blnCierraVentana = True Then
            If ((CType(Me.MdiParent, frmMDIPrincipal)).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas) <> -1) Then
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both Enter and Activated. The toolbar is moved into the MDI parent's content panel
    ''' on first activation and made visible again on later ones.
    ''' </summary>
    Private Sub frmHijoDatos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter, Me.Activated
        If _blnCierraVentana = False Then
            If (CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas) = -1) Then
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Add(Me.tsBarraHerramientas)
                ' The toolbar's x position is the width of the panel's first control, and its y
                ' position is 0.
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Location = New System.Drawing.Point(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Item(0).Width, 0)
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Visible = True
            Else
                CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the toolbar rather than removing it, so the next activation only has to make it
    ''' visible again.
    ''' </summary>
    Private Sub frmHijoDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave, Me.Deactivate
        If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas) <> -1 Then
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(Me.tsBarraHerramientas)).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Any change in the grid marks the data as changed for the prompt on close.
    ''' </summary>
    Private Sub AxF1Book_ModifiedEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxF1Book.ModifiedEvent
        _blnCambiaDatos = True
    End Sub

End Class
