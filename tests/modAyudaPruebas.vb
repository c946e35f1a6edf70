' Ayudas de las pruebas: arranque del programa como lo hace Sub Main y respuesta a los diálogos modales.
Imports V15_LibClasesVB

Public Module modAyudaPruebas
    Private _frmPrincipal As frmMDIPrincipal
    Private _lstContestaciones As New List(Of Timer)
    Private WithEvents _tmrGuardaErrores As New Timer With {.Interval = 50}
    ''' <summary>
    ''' Textos de los frmError que han aparecido; se cierran solos para que ninguno bloquee.
    ''' </summary>
    Public lstErroresMostrados As New List(Of String)

    Private Sub _tmrGuardaErrores_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _tmrGuardaErrores.Tick
        Dim frmMostrado As frmError = fntFormularioAbierto(Of frmError)()
        If frmMostrado IsNot Nothing AndAlso frmMostrado.Visible Then
            lstErroresMostrados.Add(frmMostrado.Controls.OfType(Of TextBox).First.Text)
            frmMostrado.Close()
        End If
    End Sub

    ''' <summary>
    ''' Arranca frmInicio y espera a que su timer abra la ventana principal.
    ''' </summary>
    Public Function frmArrancaPrincipal() As frmMDIPrincipal
        _tmrGuardaErrores.Start()
        If _frmPrincipal Is Nothing OrElse _frmPrincipal.IsDisposed Then
            Dim frmSplash As New frmInicio
            frmSplash.Show()
            Dim dtmLimite As Date = Now.AddSeconds(10)
            Do While fntFormularioAbierto(Of frmMDIPrincipal)() Is Nothing AndAlso Now < dtmLimite
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            _frmPrincipal = fntFormularioAbierto(Of frmMDIPrincipal)()
        End If
        Return _frmPrincipal
    End Function

    Public Function fntFormularioAbierto(Of T As Form)() As T
        For Each frmAbierto As Form In Application.OpenForms
            If TypeOf frmAbierto Is T Then Return CType(frmAbierto, T)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Cuando aparezca un formulario de tipo T (modal), ejecuta la acción sobre él.
    ''' </summary>
    Public Sub subContestaDialogo(Of T As Form)(ByVal subAccion As Action(Of T))
        subContestaDialogo(Function() fntFormularioAbierto(Of T)(), subAccion)
    End Sub

    ''' <summary>
    ''' Cuando fntBusca dé un formulario visible, ejecuta la acción sobre él.
    ''' </summary>
    Public Sub subContestaDialogo(Of T As Form)(ByVal fntBusca As Func(Of T), ByVal subAccion As Action(Of T))
        Dim tmrEspera As New Timer With {.Interval = 50}
        AddHandler tmrEspera.Tick, Sub()
                                       Dim frmDialogo As T = fntBusca()
                                       If frmDialogo IsNot Nothing AndAlso frmDialogo.Visible Then
                                           tmrEspera.Stop()
                                           subAccion(frmDialogo)
                                       End If
                                   End Sub
        _lstContestaciones.Add(tmrEspera)
        tmrEspera.Start()
    End Sub

    ''' <summary>
    ''' Anula las contestaciones que ningún diálogo ha consumido.
    ''' </summary>
    Public Sub subCancelaContestaciones()
        _lstContestaciones.ForEach(Sub(tmr) tmr.Stop())
        _lstContestaciones.Clear()
    End Sub

    ''' <summary>
    ''' Acepta el siguiente diálogo común de Mono (fichero, imprimir, configurar página); en uno de
    ''' fichero escribe antes strFichero como nombre.
    ''' </summary>
    Public Sub subContestaDialogoComun(Optional ByVal strFichero As String = Nothing)
        subContestaDialogo(Of Form)(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = "DialogForm"),
            Sub(frm)
                Dim udtCampo As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                If strFichero IsNot Nothing Then
                    Dim dlgFichero As Object = frm.GetType.GetField("owner", udtCampo).GetValue(frm)
                    CType(GetType(FileDialog).GetField("fileNameComboBox", udtCampo).GetValue(dlgFichero), ComboBox).Text = strFichero
                End If
                CType(frm.AcceptButton, Button).PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Contesta strRespuesta en el siguiente InputBox de título strTitulo.
    ''' </summary>
    Public Sub subContestaInputBox(ByVal strTitulo As String, ByVal strRespuesta As String)
        subContestaDialogo(Of Form)(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = strTitulo),
            Sub(frm)
                frm.Controls.OfType(Of TextBox).First.Text = strRespuesta
                CType(frm.AcceptButton, Button).PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Pulsa en frmMensaje el botón que da el resultado pedido.
    ''' </summary>
    Public Sub subContestaMensaje(ByVal udtResultado As DialogResult)
        subContestaDialogo(Of frmMensaje)(Sub(frm) CType(frm.Controls.Find("cmd" & udtResultado.ToString, True)(0), Button).PerformClick())
    End Sub

    ''' <summary>
    ''' El elemento de menú de nombre dado, en el menú del formulario o, si se ha fundido allí, en el
    ''' de la ventana principal (Items.Find de Mono no baja a los submenús).
    ''' </summary>
    Public Function fntMenu(ByVal frm As Form, ByVal strNombre As String) As ToolStripItem
        Return {frm, frm.MdiParent}.Where(Function(f) f IsNot Nothing).SelectMany(Function(f) f.Controls.Find("mnuPrincipal", True)) _
            .SelectMany(Function(m) fntElementosMenu(CType(m, MenuStrip).Items)).First(Function(i) i.Name = strNombre)
    End Function

    Private Function fntElementosMenu(ByVal itmsMenu As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        Return itmsMenu.Cast(Of ToolStripItem).SelectMany(Function(i) If(TypeOf i Is ToolStripMenuItem, fntElementosMenu(CType(i, ToolStripMenuItem).DropDownItems).Concat({i}), {i}))
    End Function

    ''' <summary>
    ''' Ventana de datos hija de la principal en la carpeta dada, con las columnas dadas desde A1.
    ''' </summary>
    Public Function frmHojaConDatos(ByVal strCarpeta As String, ByVal ParamArray dblColumnas()() As Double) As frmHijoDatos
        Dim frmDatos As New frmHijoDatos("Datos", strCarpeta, enuTipoFichero.gXLS97, False, New clsError)
        frmDatos.MdiParent = frmArrancaPrincipal()
        frmDatos.Show()
        For intColumna As Integer = 0 To dblColumnas.Length - 1
            For intFila As Integer = 0 To dblColumnas(intColumna).Length - 1
                grdHoja(frmDatos)(intColumna, intFila).Value = dblColumnas(intColumna)(intFila)
            Next
        Next
        Return frmDatos
    End Function

    Public Function grdHoja(ByVal frm As frmHijoDatos) As DataGridView
        Return CType(CType(frm.AxF1Book.Controls(0), TabControl).SelectedTab.Controls(0), DataGridView)
    End Function

    ''' <summary>
    ''' Selecciona bloques como el usuario con Ctrl y el ratón; cada uno {columna, fila inicial,
    ''' columna final, fila final}.
    ''' </summary>
    Public Sub subSelecciona(ByVal frm As frmHijoDatos, ByVal ParamArray intBloques()() As Integer)
        Dim grd As DataGridView = grdHoja(frm)
        grd.ClearSelection()
        For Each intBloque() As Integer In intBloques
            For intColumna As Integer = intBloque(0) To intBloque(2)
                For intFila As Integer = intBloque(1) To intBloque(3)
                    grd(intColumna - 1, intFila - 1).Selected = True
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Pulsa un botón de la barra de herramientas (en Mono PerformClick no llega a ItemClicked).
    ''' </summary>
    Public Sub subPulsaBarra(ByVal tsbBoton As ToolStripItem)
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tsbBoton.Owner, {New ToolStripItemClickedEventArgs(tsbBoton)})
    End Sub

    ''' <summary>
    ''' Espera a que la vista preliminar de Mono genere sus páginas y devuelve cuántas tiene.
    ''' </summary>
    Public Function intPaginasVistaPreliminar(ByVal dlgVista As PrintPreviewDialog) As Integer
        Dim fldPaginas As Reflection.FieldInfo = GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim dtmLimite As Date = Now.AddSeconds(10)
        Do While fldPaginas.GetValue(dlgVista.PrintPreviewControl) Is Nothing AndAlso Now < dtmLimite
            Application.DoEvents()
        Loop
        Return CType(fldPaginas.GetValue(dlgVista.PrintPreviewControl), Drawing.Printing.PreviewPageInfo()).Length
    End Function

    ''' <summary>
    ''' Pulsa el botón de imprimir (el primero de la ToolBar) de la vista preliminar de Mono.
    ''' </summary>
    Public Sub subPulsaImprimirVistaPreliminar(ByVal dlgVista As PrintPreviewDialog)
        Dim tlbVista As ToolBar = dlgVista.Controls.OfType(Of ToolBar).First
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(tlbVista, {New ToolBarButtonClickEventArgs(tlbVista.Buttons(0))})
    End Sub
End Module
