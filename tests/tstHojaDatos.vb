' Ventana de datos (frmHijoDatos) sobre el sustituto de la hoja de cálculo: escribir, seleccionar,
' guardar, abrir, editar e imprimir, y las reglas de selección en que se apoyan las estadísticas.
Public Class tstHojaDatos
    ''' <summary>
    ''' Shared, so every test in the class writes into one temporary folder; appending the current
    ''' tick count makes the name unique per run. The folder is created once, when the class is
    ''' first used, and nothing here deletes it.
    ''' </summary>
    Private Shared ReadOnly _strCarpeta As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, "tstHojaDatos" & Now.Ticks)).FullName

    ''' <summary>
    ''' Archivo > Nuevo > Archivo de Datos con el nombre dado en la carpeta de pruebas.
    ''' </summary>
    Private Shared Function frmNuevaHoja(ByVal strNombre As String) As frmHijoDatos
        Dim frmPrincipal As frmMDIPrincipal = frmArrancaPrincipal()

        ' The answer to the New dialog is registered before the menu click, because that click
        ' shows the dialog and only returns once the dialog is answered. The new data window is
        ' then read as the main window's active MDI child.
        subContestaDialogo(Of frmNuevoDocumento)(
            Sub(frm)
                ' The template is picked by its visible text rather than by position. First throws
                ' if no item reads "Archivo de Datos", so the test fails instead of opening
                ' another kind of document.
                CType(frm.Controls.Find("lvwListadoPlantillas", True)(0), ListView).Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Archivo de Datos").Selected = True
                frm.Controls.Find("txtNombreFichero", True)(0).Text = strNombre
                frm.Controls.Find("cboUbicacion", True)(0).Text = _strCarpeta
                CType(frm.Controls.Find("cmdAceptar", True)(0), Button).PerformClick()
            End Sub)
        fntMenu(frmPrincipal, "mnuArcNuevo").PerformClick()
        ' CType throws if the active child is a different window type.
        Return CType(frmPrincipal.ActiveMdiChild, frmHijoDatos)
    End Function

    ''' <summary>
    ''' Archivo > Abrir con el fichero dado.
    ''' </summary>
    Private Shared Function frmAbreHoja(ByVal strFichero As String) As frmHijoDatos
        ' The path is queued for the common open dialog before the click that shows it, in the
        ' same order as in frmNuevaHoja.
        subContestaDialogoComun(strFichero)
        fntMenu(frmArrancaPrincipal(), "mnuArcAbrir").PerformClick()
        Return CType(frmArrancaPrincipal().ActiveMdiChild, frmHijoDatos)
    End Function

    ''' <summary>
    ''' Escribe en las celdas desde (fila, columna) hacia abajo como lo hace el usuario.
    ''' </summary>
    Private Shared Sub subEscribe(ByVal frm As frmHijoDatos, ByVal intFila As Integer, ByVal intColumna As Integer, ByVal ParamArray strTextos() As String)
        ' Rows and columns are 1-based, as in the sheet API. For example, subEscribe(frm, 1, 2,
        ' "Peso", "61.5", "70") writes grid column index 1, rows 0 to 2, which is B1:B3.
        Dim grd As DataGridView = grdHoja(frm)
        For intContador As Integer = 0 To strTextos.Length - 1
            grd.CurrentCell = grd(intColumna - 1, intFila - 1 + intContador)
            ' Each text goes through BeginEdit, the editing control and EndEdit, so the grid's own
            ' commit path runs as it does when typing.
            grd.BeginEdit(True)
            grd.EditingControl.Text = strTextos(intContador)
            grd.EndEdit()
        Next
    End Sub

    Private Shared Sub subCierraSinGuardar(ByVal frm As frmHijoDatos)
        ' The No answer is queued before Close, so any question about unsaved changes is answered
        ' without saving.
        subContestaMensaje(DialogResult.No)
        frm.Close()
    End Sub

    <Fact> Public Sub NuevoArchivoDeDatos_AbreLaHojaVacia()
        Dim frm As frmHijoDatos = frmNuevaHoja("DatosNuevos")

        Assert.Equal("DatosNuevos", frm.Text)
        ' A fresh sheet has A1 selected, and an empty cell reads "" as text and 0 as a number.
        Assert.Equal("$A$1", frm.AxF1Book.Selection)
        Assert.Equal("", frm.AxF1Book.TextRC(1, 1))
        Assert.Equal(0, frm.AxF1Book.NumberRC(1, 1))
        frm.Close()
    End Sub

    <Fact> Public Sub BarraDeHerramientas_PasaALaPrincipalMientrasLaHojaEstaActiva()
        Dim frm1 As frmHijoDatos = frmNuevaHoja("DatosBarra1")
        ' Several toolbars can share this name, so the code keeps the one whose form is the main
        ' window and that carries the chart button.
        Dim tsBarra As Control = frmArrancaPrincipal().Controls.Find("tsBarraHerramientas", True).First(Function(c) c.FindForm Is frmArrancaPrincipal() AndAlso CType(c, ToolStrip).Items.ContainsKey("cmdtsbGrafico"))

        Assert.True(tsBarra.Visible)
        Dim frm2 As frmHijoDatos = frmNuevaHoja("DatosBarra2")
        ' DoEvents runs the pending messages caused by activating the second sheet before
        ' visibility is checked.
        Application.DoEvents()
        Assert.False(tsBarra.Visible)
        frm2.Close()
        frm1.Close()
    End Sub

    <Fact> Public Sub EscribirGuardarYAbrirVts_DaLosMismosDatos()
        Dim frm As frmHijoDatos = frmNuevaHoja("DatosVts")

        subEscribe(frm, 1, 2, "Peso", "61.5", "70")
        fntMenu(frm, "mnuGuardar").PerformClick()
        frm.Close()
        ' The saved file takes the folder given at creation, the document name and the .vts
        ' extension.
        frm = frmAbreHoja(_strCarpeta & "/DatosVts.vts")
        Assert.Equal("DatosVts", frm.Text)
        Assert.Equal("Peso", frm.AxF1Book.TextRC(1, 2))
        ' A cell holding text reads 0 as a number.
        Assert.Equal(0, frm.AxF1Book.NumberRC(1, 2))
        Assert.Equal(61.5, frm.AxF1Book.NumberRC(2, 2))
        Assert.Equal(70, frm.AxF1Book.NumberRC(3, 2))
        frm.Close()
    End Sub

    <Fact> Public Sub GuardarComoXls_GuardaNumerosYSeReabre()
        Dim frm As frmHijoDatos = frmNuevaHoja("DatosXls")

        ' This writes C2 = 1.25 and C3 = "x".
        subEscribe(frm, 2, 3, "1.25", "x")
        subContestaDialogoComun(_strCarpeta & "/Copia.xls")
        fntMenu(frm, "mnuGuardarComo").PerformClick()
        Assert.Equal("Copia", frm.Text)
        ' The window is closed before the file is opened below with FileMode.Open; a queued No
        ' answers any save question on the way.
        subCierraSinGuardar(frm)
        Using stmFichero As New IO.FileStream(_strCarpeta & "/Copia.xls", IO.FileMode.Open)
            ' NPOI indices are 0-based, so row 1, cell 2 is C2, the 1.25 written above. The test
            ' requires it to be stored as a numeric cell, not as text.
            Dim udtCelda As NPOI.SS.UserModel.ICell = New NPOI.HSSF.UserModel.HSSFWorkbook(stmFichero).GetSheetAt(0).GetRow(1).GetCell(2)
            Assert.Equal(NPOI.SS.UserModel.CellType.Numeric, udtCelda.CellType)
        End Using
        frm = frmAbreHoja(_strCarpeta & "/Copia.xls")
        Assert.Equal(1.25, frm.AxF1Book.NumberRC(2, 3))
        Assert.Equal("x", frm.AxF1Book.TextRC(3, 3))

        ' Un fichero que no se puede escribir (abierto en exclusiva) da el error, no un guardado callado.
        lstErroresMostrados.Clear()
        ' FileShare.None makes every other open of the file fail while this stream lives, so the
        ' Save As inside the Using cannot write to it.
        Using stmBloqueo As New IO.FileStream(_strCarpeta & "/Copia.xls", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            ' A Yes is queued for the message box shown during this Save As. MessageBox has no
            ' public form type, so the box is found by its internal type name.
            subContestaDialogo(Of Form)(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = "MessageBoxForm"), Sub(f) f.DialogResult = DialogResult.Yes)
            subContestaDialogoComun(_strCarpeta & "/Copia.xls")
            fntMenu(frm, "mnuGuardarComo").PerformClick()
        End Using
        ' Exactly one error must be recorded: an empty list would mean the failed write went
        ' unreported.
        Assert.Single(lstErroresMostrados)
        frm.Close()
    End Sub

    <Fact> Public Sub Edicion_CortaCopiaPegaYElimina()
        Dim frm As frmHijoDatos = frmNuevaHoja("DatosEdicion")

        subEscribe(frm, 2, 2, "1", "2")
        ' The array is column, first row, column, last row, so {2, 2, 2, 3} selects B2:B3.
        subSelecciona(frm, {2, 2, 2, 3})
        fntMenu(frm, "mnuCopiar").PerformClick()
        ' SetActiveCell takes row and then column, so (2, 4) is D2, and the paste fills D2:D3 with
        ' 1 and 2.
        frm.AxF1Book.SetActiveCell(2, 4)
        fntMenu(frm, "mnuPegar").PerformClick()
        Assert.Equal({1.0, 2.0}, {frm.AxF1Book.NumberRC(2, 4), frm.AxF1Book.NumberRC(3, 4)})
        subSelecciona(frm, {2, 2, 2, 3})
        fntMenu(frm, "mnuCortar").PerformClick()
        Assert.Equal("", frm.AxF1Book.TextRC(2, 2))
        ' Pasting the cut B2:B3 at F5 fills F5:F6, so F6 must read "2".
        frm.AxF1Book.SetActiveCell(5, 6)
        fntMenu(frm, "mnuPegar").PerformClick()
        Assert.Equal("2", frm.AxF1Book.TextRC(6, 6))
        ' Delete clears the cells left selected by the paste, so F5, which held 1, must read
        ' empty.
        fntMenu(frm, "mnuEliminar").PerformClick()
        Assert.Equal("", frm.AxF1Book.TextRC(5, 6))
        subCierraSinGuardar(frm)
    End Sub

    <Fact> Public Sub BuscarYReemplazar_VanALaCeldaYCambianElTexto()
        Dim frm As frmHijoDatos = frmNuevaHoja("DatosBuscar")
        Dim strEstado As String = Nothing

        subEscribe(frm, 3, 1, "uno")
        subEscribe(frm, 5, 3, "dos")
        subContestaDialogo(Of AxTTF160.frmBuscaHoja)(
            Sub(dlg)
                ' The search text is upper case while the cell holds "dos", so the find must
                ' ignore case; the match is C5 (row 5, column 3).
                dlg.txtBuscar.Text = "DOS"
                dlg.cmdBuscar.PerformClick()
                dlg.Close()
            End Sub)
        fntMenu(frm, "mnuBuscar").PerformClick()
        Assert.Equal("$C$5", frm.AxF1Book.Selection)
        subContestaDialogo(Of AxTTF160.frmBuscaHoja)(
            Sub(dlg)
                dlg.txtBuscar.Text = "uno"
                dlg.txtReemplazar.Text = "1"
                dlg.cmdBuscar.PerformClick()
                dlg.cmdReemplazar.PerformClick()
                ' The status label is read before Close. Once "uno" in A3 has been replaced no
                ' match is left, so the label reports the text as not found.
                strEstado = dlg.lblEstado.Text
                dlg.Close()
            End Sub)
        fntMenu(frm, "mnuReemplazar").PerformClick()
        ' The replacement "1" is read back as the number 1 from A3.
        Assert.Equal(1, frm.AxF1Book.NumberRC(3, 1))
        Assert.Equal("No se encuentra ""uno""", strEstado)
        subCierraSinGuardar(frm)
    End Sub

    ' Imprimir, Vista Preliminar e Imprimir: la vista tiene su página y cada impresión deja un pdf.
    <Fact> Public Sub ConfigurarVistaPreliminarEImprimir_DejanUnPdf()
        Dim frm As frmHijoDatos = frmNuevaHoja("DatosImprimir")
        ' Each print is expected to leave a pdf in the PDF folder under the user profile. Counting
        ' the files first lets the wait below look for two new ones.
        Dim strCarpetaPdf As String = IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/PDF").FullName
        Dim intPdfs As Integer = IO.Directory.GetFiles(strCarpetaPdf, "*.pdf").Length

        Dim intPaginasVista As Integer = -1
        subEscribe(frm, 1, 1, "Impreso", "3.5")
        ' Common dialogs are answered with no path, once before each click that shows one: first
        ' page setup, then print.
        subContestaDialogoComun()
        fntMenu(frm, "mnuConfigurarPagina").PerformClick()
        subContestaDialogoComun()
        fntMenu(frm, "mnuImprimir").PerformClick()
        subContestaDialogo(Of PrintPreviewDialog)(
            Sub(dlg)
                ' The preview page count is taken inside the callback, while the dialog is still
                ' open.
                intPaginasVista = intPaginasVistaPreliminar(dlg)
                dlg.Close()
            End Sub)
        fntMenu(frm, "mnuVistaPreliminar").PerformClick()
        Assert.Equal(1, intPaginasVista)
        subContestaDialogoComun()
        fntMenu(frm, "mnuImprimir").PerformClick()
        ' The files appear after the menu click returns, so the folder is polled every 200 ms for
        ' up to 30 s. The Assert after the loop fails if time runs out.
        Dim dtmLimite As Date = Now.AddSeconds(30)
        Do While IO.Directory.GetFiles(strCarpetaPdf, "*.pdf").Length < intPdfs + 2 AndAlso Now < dtmLimite
            Threading.Thread.Sleep(200)
        Loop
        Assert.True(IO.Directory.GetFiles(strCarpetaPdf, "*.pdf").Length >= intPdfs + 2)
        subCierraSinGuardar(frm)
    End Sub

    <Fact> Public Sub CerrarConCambios_PreguntaYGuarda()
        Dim frm As frmHijoDatos = frmNuevaHoja("DatosCerrar")

        subEscribe(frm, 1, 1, "8")
        ' Yes to the close question saves under the folder and name given at creation, as
        ' DatosCerrar.vts, and lets the window be disposed.
        subContestaMensaje(DialogResult.Yes)
        frm.Close()
        Assert.True(frm.IsDisposed)
        Assert.True(IO.File.Exists(_strCarpeta & "/DatosCerrar.vts"))
    End Sub

    <Fact> Public Sub SeleccionDeUnBloque_DaSuColumnaYSusFilas()
        Dim frm As frmHijoDatos = frmNuevaHoja("DatosUnBloque")
        Dim intColumna, intInicio, intFin As Integer
        ' In VB udtSeries(0) has one element, one for each selected block; the two-column test
        ' declares (1), which gives two.
        Dim udtSeries(0) As frmHijoDatos.udtSerieDatos

        subSelecciona(frm, {2, 2, 2, 11})
        Assert.Equal("$B$2:$B$11", frm.AxF1Book.Selection)
        Assert.Equal(1, frm.intNumeroSeleccionesGrid())
        frm.subInformacionSeleccion1ColumnasDatos(intColumna, intInicio, intFin)
        ' B2:B11 gives column 2 with rows 2 to 11, and 11 - 2 + 1 = 10 values.
        Assert.Equal({2, 2, 11}, {intColumna, intInicio, intFin})
        frm.subInformacionSeleccionMultipleColumnasDatos(udtSeries)
        Assert.Equal(10, udtSeries(0).intNumeroDatos)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Dos columnas seleccionadas (Ctrl y ratón): en dos bloques, o en uno solo si son contiguas y
    ''' con las mismas filas.
    ''' </summary>
    <Theory>
    <InlineData(2, 2, 11, 4, 3, 8, "$B$2:$B$11,$D$3:$D$8")>
    <InlineData(3, 5, 9, 4, 5, 9, "$C$5:$D$9")>
    Public Sub SeleccionDeDosColumnas_DaCadaColumnaConSusFilas(ByVal intColumna1 As Integer, ByVal intInicio1 As Integer, ByVal intFin1 As Integer,
                                                             ByVal intColumna2 As Integer, ByVal intInicio2 As Integer, ByVal intFin2 As Integer, ByVal strSeleccion As String)
        Dim frm As frmHijoDatos = frmNuevaHoja("DatosDosColumnas")
        ' These six slots receive, by reference, the column, first row and last row of each
        ' selected column, in that order.
        Dim intLeidos(5) As Integer
        Dim udtSeries(1) As frmHijoDatos.udtSerieDatos

        ' In the first case B and D are not adjacent, so the selection stays as two blocks. In the
        ' second, C5:C9 and D5:D9 join into $C$5:$D$9, yet the grid still reports two selections
        ' and each column comes back with its own rows. For example, 9 - 5 + 1 = 5 values.
        subSelecciona(frm, {intColumna1, intInicio1, intColumna1, intFin1}, {intColumna2, intInicio2, intColumna2, intFin2})
        Assert.Equal(strSeleccion, frm.AxF1Book.Selection)
        Assert.Equal(2, frm.intNumeroSeleccionesGrid())
        frm.subInformacionSeleccion2ColumnasDatos(intLeidos(0), intLeidos(1), intLeidos(2), intLeidos(3), intLeidos(4), intLeidos(5))
        Assert.Equal({intColumna1, intInicio1, intFin1, intColumna2, intInicio2, intFin2}, intLeidos)
        frm.subInformacionSeleccionMultipleColumnasDatos(udtSeries)
        Assert.Equal({intColumna1, intFin1 - intInicio1 + 1, intColumna2, intFin2 - intInicio2 + 1},
                     {udtSeries(0).intColumna, udtSeries(0).intNumeroDatos, udtSeries(1).intColumna, udtSeries(1).intNumeroDatos})
        frm.Close()
    End Sub
End Class
