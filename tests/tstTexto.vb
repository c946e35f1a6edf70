' Ventana de texto (frmHijoTexto): editar, guardar, cerrar con aviso, buscar y reemplazar, imprimir.
Imports System.IO

Public Class tstTexto
    Implements IDisposable
    ''' <summary>
    ''' Each instance gets its own folder, which is not created here, so the first Save must create
    ''' it.
    ''' </summary>
    Private ReadOnly _strCarpeta As String = Path.Combine(Path.GetTempPath, "tstTexto" & Guid.NewGuid.ToString("N"))
    Private ReadOnly _frmPrincipal As frmMDIPrincipal = frmArrancaPrincipal()

    Public Sub Dispose() Implements IDisposable.Dispose
        subCancelaContestaciones()
        ' Tests set the global exit flag, so it is reset here. The ?. skips the hide if the shared
        ' search window was never created.
        gblnSalidaAplicacion = False
        gfrmBusquedaReemplazosTexto?.Hide()
    End Sub

    Private Function frmNuevoTexto(ByVal strTexto As String) As frmHijoTexto
        Dim frmTexto As New frmHijoTexto("nota", _strCarpeta, False, New V15_LibClasesVB.clsError)
        frmTexto.MdiParent = _frmPrincipal
        frmTexto.Show()
        frmTexto.rtfTexto.Text = strTexto
        Return frmTexto
    End Function

    ''' <summary>
    ''' The message box callback sets this, so the test can check after the box has gone that it was
    ''' TopMost.
    ''' </summary>
    Private _blnMsgBoxDelante As Boolean

    Private Sub subContestaMsgBox(ByVal udtResultado As DialogResult)
        ' Message boxes have no public form type, so the box is found by its internal type name;
        ' setting DialogResult closes a modal form with that result.
        subContestaDialogo(Of Form)(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = "MessageBoxForm"),
                                    Sub(frm)
                                        _blnMsgBoxDelante = frm.TopMost
                                        frm.DialogResult = udtResultado
                                    End Sub)
    End Sub

    <Fact> Public Sub Guardar_CreaLaCarpetaYEscribeElTexto()
        Dim frmTexto As frmHijoTexto = frmNuevoTexto("primera línea")
        ' Save writes the name given at construction plus .txt into the folder given at
        ' construction.
        frmTexto.mnuGuardar.PerformClick()
        Assert.Equal("primera línea", File.ReadAllText(Path.Combine(_strCarpeta, "nota.txt")))

        subContestaDialogoComun(Path.Combine(_strCarpeta, "otra.txt"))
        frmTexto.mnuGuardarComo.PerformClick()
        Assert.Equal("otra", frmTexto.Text)
        ' Save As writes a second file and keeps the first; the window takes the new name without
        ' its extension.
        Assert.Equal({"nota.txt", "otra.txt"}, Directory.GetFiles(_strCarpeta).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        frmTexto.Close()
    End Sub

    <Fact> Public Sub Cerrar_ConCambiosPreguntaSiGuardar()
        Dim frmTexto As frmHijoTexto = frmNuevoTexto("cambiado")
        ' While the child is open, its toolbar sits in the main window's content panel; it must be
        ' disposed along with the child.
        Assert.Contains(frmTexto.tsBarraHerramientas, _frmPrincipal.tscPrincipal.ContentPanel.Controls.Cast(Of Control))
        ' The first close runs with the exit flag set and a Cancel answer and must keep the
        ' window. The second runs with the flag cleared and a Yes answer and must save and dispose
        ' it.
        gblnSalidaAplicacion = True
        subContestaMensaje(DialogResult.Cancel)
        frmTexto.Close()
        Assert.False(frmTexto.IsDisposed)

        gblnSalidaAplicacion = False
        subContestaMensaje(DialogResult.Yes)
        frmTexto.Close()
        Assert.True(frmTexto.IsDisposed)
        Assert.True(frmTexto.tsBarraHerramientas.IsDisposed)
        Assert.Equal("cambiado", File.ReadAllText(Path.Combine(_strCarpeta, "nota.txt")))
    End Sub

    <Fact> Public Sub Edicion_ActuaSobreElTexto()
        Dim frmTexto As frmHijoTexto = frmNuevoTexto("uno dos")
        frmTexto.mnuSeleccionaTodo.PerformClick()
        Assert.Equal("uno dos", frmTexto.rtfTexto.SelectedText)
        ' Select(0, 4) is "uno ", so cutting leaves "dos" and pasting at 3 gives "dosuno ".
        ' TrimEnd drops any trailing line feed the control adds.
        frmTexto.rtfTexto.Select(0, 4)
        frmTexto.mnuCortar.PerformClick()
        Assert.Equal("dos", frmTexto.rtfTexto.Text)
        frmTexto.rtfTexto.Select(3, 0)
        frmTexto.mnuPegar.PerformClick()
        Assert.Equal("dosuno ", frmTexto.rtfTexto.Text.TrimEnd(CChar(vbLf)))
        ' Copying "dos" and then deleting it leaves "uno " in the text and "dos" on the clipboard.
        frmTexto.rtfTexto.Select(0, 3)
        frmTexto.mnuCopiar.PerformClick()
        frmTexto.mnuEliminar.PerformClick()
        Assert.Equal("uno ", frmTexto.rtfTexto.Text.TrimEnd(CChar(vbLf)))
        Assert.Equal("dos", Clipboard.GetText)
        frmTexto.Dispose()
    End Sub

    ' Escribir, guardar, seguir escribiendo y Deshacer vuelve al texto guardado.
    <Fact> Public Sub Deshacer_VuelveAlTextoAnteriorALaUltimaEdicion()
        Dim frmTexto As frmHijoTexto = frmNuevoTexto("")
        frmTexto.rtfTexto.Focus()
        ' SendWait types through the keyboard, so the edits reach the control's undo; {ENTER}
        ' shows up as a line feed in Text.
        SendKeys.SendWait("uno dos{ENTER}tres")
        frmTexto.mnuGuardar.PerformClick()
        SendKeys.SendWait(" cuatro")
        ' Undo must remove only " cuatro", the typing after the save.
        frmTexto.mnuDeshacer.PerformClick()
        Assert.Equal("uno dos" & vbLf & "tres", frmTexto.rtfTexto.Text)
        frmTexto.Dispose()
    End Sub

    <Fact> Public Sub Buscar_SiguienteYReemplazar()
        Dim frmTexto As frmHijoTexto = frmNuevoTexto("Casa casa cas casa")
        frmTexto.mnuBuscar.PerformClick()
        With gfrmBusquedaReemplazosTexto
            ' A case-sensitive search for "casa" in "Casa casa cas casa" skips the capital at 0
            ' and finds 5; Next then finds 14.
            .chkMayusculas.Checked = True
            .cboBuscar.Text = "casa"
            .cmdBuscar.PerformClick()
            Assert.Equal(5, frmTexto.rtfTexto.SelectionStart)
            frmTexto.mnuSiguiente.PerformClick()
            Assert.Equal(14, frmTexto.rtfTexto.SelectionStart)
            ' No further match exists, so the Cancel answer must leave the selection at 14.
            subContestaMsgBox(DialogResult.Cancel)
            frmTexto.mnuSiguiente.PerformClick()
            Assert.Equal(14, frmTexto.rtfTexto.SelectionStart)
            ' La pregunta "No hay más coincidencias" sale delante de la ventana de búsqueda (TopMost).
            Assert.True(_blnMsgBoxDelante)

            frmTexto.mnuReemplazar.PerformClick()
            .chkMayusculas.Checked = False
            .chkCompletas.Checked = True
            ' Case-insensitive and whole words: "CAS" matches only the stand-alone "cas" at 10,
            ' not the start of any "casa".
            .cboBuscar.Text = "CAS"
            .cboReemplazar.Text = "Cas"
            subContestaMsgBox(DialogResult.OK)
            .cmdBuscar.PerformClick()
            Assert.Equal(10, frmTexto.rtfTexto.SelectionStart)
            ' Replace turns that "cas" into "Cas"; the Cancel answers the message box that follows
            ' the replacement.
            subContestaMsgBox(DialogResult.Cancel)
            .cmdReemplazar.PerformClick()
        End With
        Assert.Equal("Casa casa Cas casa", frmTexto.rtfTexto.Text)
        frmTexto.Dispose()

        ' Siguiente (menú Edición) sigue con las opciones de la búsqueda: mayúsculas, y después palabras completas.
        frmTexto = frmNuevoTexto("gato Gato gato")
        frmTexto.mnuBuscar.PerformClick()
        With gfrmBusquedaReemplazosTexto
            .chkMayusculas.Checked = True
            .chkCompletas.Checked = False
            .cboBuscar.Text = "gato"
            .cmdBuscar.PerformClick()
            ' With case on, Next skips "Gato" at 5 and lands on the second "gato" at 10.
            frmTexto.mnuSiguiente.PerformClick()
            Assert.Equal(10, frmTexto.rtfTexto.SelectionStart)
            frmTexto.Dispose()
            frmTexto = frmNuevoTexto("gato gatos gato")
            frmTexto.mnuBuscar.PerformClick()
            .chkCompletas.Checked = True
            .cboBuscar.Text = "gato"
            .cmdBuscar.PerformClick()
            ' With whole words on, "gatos" at 5 is skipped and Next lands on 11.
            frmTexto.mnuSiguiente.PerformClick()
            Assert.Equal(11, frmTexto.rtfTexto.SelectionStart)
        End With
        frmTexto.Dispose()
    End Sub

    ' Tras reemplazar, la búsqueda sigue después del texto puesto; Siguiente busca el patrón guardado
    ' aunque la ventana, abierta de nuevo, tenga el combo vacío.
    <Fact> Public Sub Buscar_SigueTrasElReemplazoYConElPatronGuardado()
        Dim frmTexto As frmHijoTexto = frmNuevoTexto("lobo perro lobo")
        frmTexto.mnuReemplazar.PerformClick()
        With gfrmBusquedaReemplazosTexto
            .chkMayusculas.Checked = True
            .chkCompletas.Checked = False
            .cboBuscar.Text = "lobo"
            .cboReemplazar.Text = "lobolobo"
            ' Replacing "lobo" at 0 with "lobolobo" gives "lobolobo perro lobo". The search
            ' resumes after the inserted text, so it finds 15 and not the "lobo" inside the
            ' replacement.
            .cmdBuscar.PerformClick()
            .cmdReemplazar.PerformClick()
            Assert.Equal(15, frmTexto.rtfTexto.SelectionStart)
            frmTexto.Dispose()

            frmTexto = frmNuevoTexto("lobo lobo")
            frmTexto.mnuBuscar.PerformClick()
            .cboBuscar.Text = "lobo"
            .cmdBuscar.PerformClick()
            frmTexto.mnuBuscar.PerformClick()
            .cmdCancelar.PerformClick()
            subContestaMsgBox(DialogResult.Cancel)
            ' Next starts from the first match at 0 and must land on 5.
            frmTexto.mnuSiguiente.PerformClick()
            Assert.Equal(5, frmTexto.rtfTexto.SelectionStart)
        End With
        frmTexto.Dispose()
    End Sub

    <Fact> Public Sub Imprimir_PrevisualizaYSacaElPdf()
        Dim strPdf As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim intPdfAntes As Integer = If(Directory.Exists(strPdf), Directory.GetFiles(strPdf).Length, 0)
        ' The text has 150 lines joined by line feeds, which the preview must lay out as 3 pages.
        Dim frmTexto As frmHijoTexto = frmNuevoTexto(String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(i) "Línea " & i)))
        Dim intPaginas As Integer
        subContestaDialogoComun()
        subContestaDialogo(Of PrintPreviewDialog)(
            Sub(dlg)
                intPaginas = intPaginasVistaPreliminar(dlg)
                ' Print is pressed inside the preview, so the preview is the only print run in
                ' this test.
                subPulsaImprimirVistaPreliminar(dlg)
                dlg.Close()
            End Sub)
        frmTexto.mnuImprimir.PerformClick()
        Assert.Equal(3, intPaginas)
        ' The PDF folder may not exist yet, so the starting count is 0 in that case. The loop
        ' waits up to 30 s for the count to grow.
        Dim dtmLimite As Date = Now.AddSeconds(30)
        Do While (Not Directory.Exists(strPdf) OrElse Directory.GetFiles(strPdf).Length = intPdfAntes) AndAlso Now < dtmLimite
            Threading.Thread.Sleep(200)
        Loop
        Assert.True(Directory.GetFiles(strPdf).Length > intPdfAntes)
        frmTexto.Dispose()
    End Sub
End Class
