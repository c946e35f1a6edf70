' Ventana de gráficos (frmHijoGraficosEstaticos) sobre el sustituto de la librería de gráficos: asistente,
' guardar y abrir .grp, imagen, impresión, propiedades, listado, distribución, cursores y zoom, y las
' reglas en que se apoya el dibujo (ajuste de los ejes, orden por X).
Imports V15_LibClasesVB

Public Class tstGraficos
    Private Shared ReadOnly _strCarpeta As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, "tstGraficos" & Now.Ticks)).FullName

    Private Shared Sub subCierraSinGuardar(ByVal frmDatos As frmHijoDatos)
        subContestaMensaje(DialogResult.No)
        frmDatos.Close()
        subCancelaContestaciones()
    End Sub

    ''' <summary>
    ''' Gráfico del asistente (botón de la barra) sobre todas las columnas dadas de una ventana de datos,
    ''' que luego se cierra: la primera columna es X y cada otra un trazo.
    ''' </summary>
    Private Shared Function frmGrafico(ByVal ParamArray dblColumnas()() As Double) As frmHijoGraficosEstaticos
        Dim frmDatos As frmHijoDatos = frmHojaConDatos(_strCarpeta, dblColumnas)
        subSelecciona(frmDatos, {1, 1, dblColumnas.Length, dblColumnas(0).Length})
        subContestaDialogo(Of frmAsistenteGraficoEstatico)(Sub(frm) frm.cmdAceptar.PerformClick())
        subPulsaBarra(frmDatos.cmdtsbGrafico)
        frmGrafico = CType(frmArrancaPrincipal().ActiveMdiChild, frmHijoGraficosEstaticos)
        subCierraSinGuardar(frmDatos)
    End Function

    Private Shared Function frmGraficoPrueba() As frmHijoGraficosEstaticos
        Return frmGrafico({3, 1, 2, 4}, {-2.5, 7, 1 / 3, 0}, {10, 20, 30, 40})
    End Function

    ''' <summary>
    ''' El dibujo del panel del gráfico, como PNG para comparar.
    ''' </summary>
    Private Shared Function bytDibujo(ByVal frmHijo As frmHijoGraficosEstaticos) As Byte()
        Dim pnlGrafico As Panel = frmHijo.Controls.OfType(Of Panel).First
        Dim stmDibujo As New IO.MemoryStream
        Application.DoEvents()
        Using bmpDibujo As New Bitmap(pnlGrafico.Width, pnlGrafico.Height)
            pnlGrafico.DrawToBitmap(bmpDibujo, pnlGrafico.ClientRectangle)
            bmpDibujo.Save(stmDibujo, Imaging.ImageFormat.Png)
        End Using
        Return stmDibujo.ToArray
    End Function

    ''' <summary>
    ''' Un evento del ratón (MouseDown, MouseMove, MouseUp) sobre el panel del gráfico.
    ''' </summary>
    Private Shared Sub subRaton(ByVal frmHijo As frmHijoGraficosEstaticos, ByVal strEvento As String, ByVal intX As Integer, ByVal intY As Integer)
        GetType(Control).GetMethod("On" & strEvento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(frmHijo.Controls.OfType(Of Panel).First, {New MouseEventArgs(MouseButtons.Left, 1, intX, intY, 0)})
    End Sub

    ''' <summary>
    ''' Cuando se abra el diálogo de la librería con el título dado, ejecuta la acción y lo acepta.
    ''' </summary>
    Private Shared Sub subContestaDialogoGrafico(ByVal strTitulo As String, ByVal subAccion As Action(Of Control))
        subContestaDialogo(Of Form)(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(frm) frm.Text = strTitulo),
                                    Sub(frm)
                                        subAccion(frm.Controls(0))
                                        CType(frm.AcceptButton, Button).PerformClick()
                                    End Sub)
    End Sub

    Private Shared Function strListado(ByVal frmHijo As frmHijoGraficosEstaticos) As String
        Dim strTexto As String = Nothing
        subContestaDialogoGrafico("Listado de datos", Sub(txtListado) strTexto = txtListado.Text)
        frmHijo.mnuListadoDatos.PerformClick()
        Return strTexto
    End Function

    ''' <summary>
    ''' Herramientas > Gráfico con una sola columna da el error del programa; con varias, el asistente
    ''' da un trazo por cada columna tras la de X.
    ''' </summary>
    <Fact> Public Sub Asistente_UnaColumnaDaErrorYCadaOtraEsUnTrazo()
        Dim frmDatos As frmHijoDatos = frmHojaConDatos(_strCarpeta, {1, 2}, {3, 4})
        lstErroresMostrados.Clear()
        subSelecciona(frmDatos, {2, 1, 2, 2})
        fntMenu(frmDatos, "mnuGrafico").PerformClick()
        Assert.Equal({"Debemos seleccionar más de una columna"}, lstErroresMostrados)
        subCierraSinGuardar(frmDatos)

        Dim frmHijo As frmHijoGraficosEstaticos = frmGraficoPrueba()
        Assert.Equal(2, frmHijo.proPaginaGraficos.proGrafico(0).proTrazoNumero)
        frmHijo.Close()
    End Sub

    <Fact> Public Sub GuardarGuardarComoYAbrir_MuestranElMismoGrafico()
        Dim frmHijo As frmHijoGraficosEstaticos = frmGraficoPrueba()
        frmHijo.proPaginaGraficos.proGrafico(0).proTitulo = "Título con acentos"
        frmHijo.proPaginaGraficos.proGrafico(0).proEjeTitulo(clsGrafico.enuGrupoEjes.gX, 0) = "Valores X"

        frmHijo.mnuGuardar.PerformClick()
        Assert.Contains("Título con acentos", IO.File.ReadAllText(frmHijo.proUbicacionFichero & "/" & frmHijo.proNombreFichero & ".grp"))
        subContestaDialogoComun(_strCarpeta & "/Copia.grp")
        frmHijo.mnuGuardarComo.PerformClick()
        subContestaDialogoComun(_strCarpeta & "/Copia.grp")
        frmArrancaPrincipal().mnuArcAbrir.PerformClick()
        Dim frmCopia As frmHijoGraficosEstaticos = CType(frmArrancaPrincipal().ActiveMdiChild, frmHijoGraficosEstaticos)
        Assert.Equal("Copia", frmCopia.Text)
        Assert.Equal(strListado(frmHijo), strListado(frmCopia))
        Assert.Equal(bytDibujo(frmHijo), bytDibujo(frmCopia))
        frmCopia.Close()
        frmHijo.Close()
    End Sub

    <Fact> Public Sub GuardarImagenYCopiarImagen_DanElDibujo()
        Dim frmHijo As frmHijoGraficosEstaticos = frmGraficoPrueba()

        subContestaDialogoComun(_strCarpeta & "/Imagen.png")
        frmHijo.mnuGuardarImagenComo.PerformClick()
        Dim bytImagen() As Byte = IO.File.ReadAllBytes(_strCarpeta & "/Imagen.png")
        Assert.Equal(bytDibujo(frmHijo), bytImagen)
        frmHijo.mnuCopiarImagen.PerformClick()
        Assert.True(Clipboard.ContainsImage)
        frmHijo.Close()
    End Sub

    <Fact> Public Sub VistaPreliminarPropiedadesEImprimir_LlevanElGraficoALaImpresora()
        Dim frmHijo As frmHijoGraficosEstaticos = frmGraficoPrueba()
        Dim strCarpetaPdf As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/PDF"
        Dim intPdfs As Integer = IO.Directory.GetFiles(strCarpetaPdf).Length
        Dim pdcVista As Printing.PrintDocument = Nothing
        Dim lstPaginas As New List(Of Integer)
        Dim fntVista As Func(Of PrintPreviewDialog) = Function() Application.OpenForms.OfType(Of PrintPreviewDialog).FirstOrDefault(Function(frm) frm.Visible)

        ' Una vista cerrada sin imprimir no deja vacía la siguiente.
        subContestaDialogo(fntVista, Sub(frm)
                                         lstPaginas.Add(intPaginasVistaPreliminar(frm))
                                         frm.Close()
                                     End Sub)
        subPulsaBarra(frmHijo.cmdtsbVistaPreliminar)
        subContestaDialogo(fntVista, Sub(frm)
                                         pdcVista = frm.Document
                                         lstPaginas.Add(intPaginasVistaPreliminar(frm))
                                         subPulsaImprimirVistaPreliminar(frm)
                                         frm.Close()
                                     End Sub)
        subPulsaBarra(frmHijo.cmdtsbVistaPreliminar)
        Assert.NotNull(pdcVista)
        Assert.Equal({1, 1}, lstPaginas)
        subContestaDialogoComun()
        frmHijo.mnuPropiedadesImpresion.PerformClick()
        subPulsaBarra(frmHijo.cmdtsbImprimir)
        subContestaDialogoComun()
        frmHijo.mnuImprimir1.PerformClick()
        Dim dtmLimite As Date = Now.AddSeconds(30)
        Do While IO.Directory.GetFiles(strCarpetaPdf).Length < intPdfs + 3 And Now < dtmLimite
            Threading.Thread.Sleep(200)
        Loop
        Assert.Equal(intPdfs + 3, IO.Directory.GetFiles(strCarpetaPdf).Length)
        frmHijo.Close()
    End Sub

    <Fact> Public Sub Propiedades_ElTituloCambiadoSeVeTrasAceptar()
        Dim frmHijo As frmHijoGraficosEstaticos = frmGraficoPrueba()
        Dim bytAntes() As Byte = bytDibujo(frmHijo)

        subContestaDialogoGrafico("Propiedades del gráfico", Sub(pgrPropiedades)
                                                                  Dim gitTitulo As GridItem = CType(pgrPropiedades, PropertyGrid).SelectedGridItem.Parent.GridItems("proTitulo")
                                                                  gitTitulo.PropertyDescriptor.SetValue(CType(pgrPropiedades, PropertyGrid).SelectedObject, "Nuevo título")
                                                              End Sub)
        subPulsaBarra(frmHijo.cmdtsbPropiedades)
        Assert.Equal("Nuevo título", frmHijo.proPaginaGraficos.proGrafico(0).proTitulo)
        Assert.NotEqual(bytAntes, bytDibujo(frmHijo))
        frmHijo.Close()
    End Sub

    <Fact> Public Sub ListadoDeDatos_DaLosValoresDeCadaTrazoOrdenadosPorX()
        Dim frmHijo As frmHijoGraficosEstaticos = frmGrafico({2, 1, 2}, {5, 6, 7}, {-1, 0, 1})

        Assert.Equal(vbCrLf & "Trazo 1" & vbCrLf & "X" & vbTab & "Y" & vbCrLf & "1" & vbTab & "6" & vbCrLf & "2" & vbTab & "5" & vbCrLf & "2" & vbTab & "7" & vbCrLf &
                     "Trazo 2" & vbCrLf & "X" & vbTab & "Y" & vbCrLf & "1" & vbTab & "0" & vbCrLf & "2" & vbTab & "-1" & vbCrLf & "2" & vbTab & "1" & vbCrLf, strListado(frmHijo))
        frmHijo.Close()
    End Sub

    ''' <summary>
    ''' Con tres gráficos de fondos rojo, verde y azul, la esquina superior derecha del panel es del
    ''' primero apilados (horizontal), del tercero en columnas (vertical) y del segundo en rejilla (mixto).
    ''' </summary>
    <Fact> Public Sub Contenido_HorizontalVerticalYMixtoColocanLosGraficos()
        Dim frmHijo As frmHijoGraficosEstaticos = frmGraficoPrueba()
        Dim clsError As New clsError
        Dim clrFondos() As Color = {Color.Red, Color.Lime, Color.Blue}
        Dim intFondos() As Integer = clrFondos.Select(Function(clrFondo) clrFondo.ToArgb).ToArray
        frmHijo.proPaginaGraficos.subGraficoAnade(clsError, clsGrafico.enuTipo.gEstático, 0, 0, 1, 1)
        frmHijo.proPaginaGraficos.subGraficoAnade(clsError, clsGrafico.enuTipo.gEstático, 0, 0, 1, 1)
        For intGrafico As Integer = 0 To 2
            frmHijo.proPaginaGraficos.proGrafico(intGrafico).proFondoColor = clrFondos(intGrafico)
        Next
        Dim fntEsquina As Func(Of Integer) = Function()
                                                 Using bmpDibujo As New Bitmap(New IO.MemoryStream(bytDibujo(frmHijo)))
                                                     Return Array.IndexOf(intFondos, bmpDibujo.GetPixel(bmpDibujo.Width - 5, 5).ToArgb)
                                                 End Using
                                             End Function

        frmHijo.mnuContenidoHorizontal.PerformClick()
        Assert.Equal(0, fntEsquina())
        frmHijo.mnuContenidoVertical.PerformClick()
        Assert.Equal(2, fntEsquina())
        frmHijo.mnuContenidoMixto.PerformClick()
        Assert.Equal(1, fntEsquina())
        frmHijo.Close()
    End Sub

    ''' <summary>
    ''' Cursores y zoom: el botón queda pulsado, arrastrar el ratón cambia el dibujo (cursor con sus
    ''' valores, escala del rectángulo) y el segundo clic lo deja como estaba.
    ''' </summary>
    <Fact> Public Sub CursoresYZoom_CambianElDibujoConElRatonHastaElSegundoClic()
        Dim frmHijo As frmHijoGraficosEstaticos = frmGraficoPrueba()
        Dim bytAntes() As Byte = bytDibujo(frmHijo)

        For Each tsbBoton As ToolStripButton In {frmHijo.cmdtsbCursores, frmHijo.cmdtsbZoom}
            subPulsaBarra(tsbBoton)
            Assert.True(tsbBoton.Checked)
            subRaton(frmHijo, "MouseDown", 100, 60)
            subRaton(frmHijo, "MouseMove", 250, 150)
            subRaton(frmHijo, "MouseUp", 250, 150)
            Assert.NotEqual(bytAntes, bytDibujo(frmHijo))
            subPulsaBarra(tsbBoton)
            Assert.False(tsbBoton.Checked)
            Assert.Equal(bytAntes, bytDibujo(frmHijo))
        Next
        frmHijo.Close()
    End Sub

    ' Al salir del programa Closing ya borra los gráficos de la página; Closed no vuelve a ellos.
    <Fact> Public Sub SalirDelPrograma_CierraElGraficoSinError()
        Dim frmHijo As frmHijoGraficosEstaticos = frmGraficoPrueba()
        Dim excError As Exception = Nothing
        Dim udtManejador As New Threading.ThreadExceptionEventHandler(Sub(sender, e) excError = e.Exception)
        AddHandler Application.ThreadException, udtManejador
        gblnSalidaAplicacion = True
        Try
            frmHijo.Close()
        Finally
            gblnSalidaAplicacion = False
            RemoveHandler Application.ThreadException, udtManejador
        End Try
        Assert.Null(excError)
    End Sub

    ''' <summary>
    ''' El ajuste de los ejes da extremos redondos que abarcan los valores, negativos incluidos, y una
    ''' escala de anchura no nula cuando todos son iguales; los ejes fijos no cambian.
    ''' </summary>
    <Fact> Public Sub EjeAutoDimension_AbarcaNegativosEIgualesYRespetaLosFijos()
        Dim frmHijo As frmHijoGraficosEstaticos = frmGrafico({-3, 7}, {5, 5})
        Dim clsEje As clsGrafico = frmHijo.proPaginaGraficos.proGrafico(0)

        Assert.Equal({-4.0F, 8.0F, 6}, {clsEje.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gX, 0), clsEje.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gX, 0), clsEje.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gX, 0)})
        Assert.Equal({4.0F, 6.0F, 4}, {clsEje.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gY, 0), clsEje.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gY, 0), clsEje.proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gY, 0)})
        clsEje.proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gY, 0) = clsGraficoEje.enuEscalaTipo.INDEFINIDA_SIN_EJE_STATIC
        clsEje.subTrazoPintaValorEstatico(New clsError, 0, 0, 100)
        clsEje.subEjeAutoDimension(New clsError)
        Assert.Equal({-4.0F, 8.0F}, {clsEje.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gX, 0), clsEje.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gX, 0)})
        Assert.Equal(6.0F, clsEje.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gY, 0))
        frmHijo.Close()
    End Sub
End Class
