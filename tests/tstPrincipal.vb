Imports System.IO
Imports V15_LibClasesVB

Public Class tstPrincipal
    Implements IDisposable
    ''' <summary>
    ''' xUnit creates a new instance for each test; each instance takes the main window from
    ''' frmArrancaPrincipal, and the tests close its children themselves.
    ''' </summary>
    Private ReadOnly _frmPrincipal As frmMDIPrincipal = frmArrancaPrincipal()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after each test, so cancelling pending answers stops a test's unused
        ' dialog answers from firing in the next one.
        subCancelaContestaciones()
    End Sub

    Private Function strCarpetaNueva() As String
        ' A GUID in "N" form has no dashes and makes each path unique. The folder is not created
        ' here, so the New tests can check that the program creates it.
        Return Path.Combine(Path.GetTempPath, "tstPrincipal" & Guid.NewGuid.ToString("N"))
    End Function

    Private Sub subCierraHijos()
        For Each frmHijoAbierto As Form In _frmPrincipal.MdiChildren
            ' Dispose skips the FormClosing path, so no save question appears while the children
            ' are cleared.
            frmHijoAbierto.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Contesta el diálogo Nuevo: elige la plantilla, la carpeta y pulsa Aceptar.
    ''' </summary>
    Private Sub subContestaNuevo(ByVal intPlantilla As Integer, ByVal strCarpeta As String)
        subContestaDialogo(Of frmNuevoDocumento)(
            Sub(frm)
                Dim lvwPlantillas As ListView = CType(frm.Controls("lvwListadoPlantillas"), ListView)
                For Each lviPlantilla As ListViewItem In lvwPlantillas.Items
                    ' Items are matched by IndentCount, not by index: 0 selects the items with
                    ' indent 0, and -1 matches none, leaving no template chosen.
                    lviPlantilla.Selected = (lviPlantilla.IndentCount = intPlantilla)
                Next
                frm.Controls("cboUbicacion").Text = strCarpeta
                ' With a template chosen, an OK is queued for the question Accept can show about
                ' creating the folder.
                If intPlantilla >= 0 Then subContestaMensaje(DialogResult.OK)
                CType(frm.Controls("cmdAceptar"), Button).PerformClick()
                ' With no template, Accept reports the error and the dialog stays up, so it is
                ' closed here to let the menu click return.
                If intPlantilla < 0 Then frm.Close()
            End Sub)
    End Sub

    <Fact> Public Sub Nuevo_AbreLaPlantillaElegidaYCreaLaCarpeta()
        Dim strCarpeta As String = strCarpetaNueva()
        subCierraHijos()
        subContestaNuevo(0, strCarpeta)
        _frmPrincipal.mnuArcNuevo.PerformClick()
        ' The folder did not exist before, so its existence shows Accept created it. The path must
        ' also be added to the location combo's list.
        Assert.True(Directory.Exists(strCarpeta))
        Dim frmTexto As frmHijoTexto = Assert.Single(_frmPrincipal.MdiChildren.OfType(Of frmHijoTexto))
        Assert.Equal(strCarpeta, frmTexto.proUbicacionFichero)
        Assert.Contains(strCarpeta, gfrmNuevosDocumentos.cboUbicacion.Items.Cast(Of String))

        subCierraHijos()
    End Sub

    <Fact> Public Sub Nuevo_SinPlantillaDaElError()
        lstErroresMostrados.Clear()
        subContestaNuevo(-1, strCarpetaNueva())
        _frmPrincipal.mnuArcNuevo.PerformClick()
        ' The error list must hold exactly this one message.
        Assert.Equal({"Es necesario seleccionar una plantilla"}, lstErroresMostrados)
    End Sub

    ' Después de un Nuevo aceptado, uno sin nombre da el error y, cerrado con la X, no abre nada.
    <Fact> Public Sub Nuevo_TextoSinNombreDaElErrorYSigueElDialogo()
        Dim blnSigueAbierto As Boolean
        subContestaNuevo(0, strCarpetaNueva())
        _frmPrincipal.mnuArcNuevo.PerformClick()
        Dim intHijos As Integer = _frmPrincipal.MdiChildren.Length
        lstErroresMostrados.Clear()
        subContestaDialogo(Of frmNuevoDocumento)(
            Sub(frm)
                frm.lvwListadoPlantillas.Items.Cast(Of ListViewItem).First(Function(i) i.IndentCount = 0).Selected = True
                frm.txtNombreFichero.Text = ""
                frm.cmdAceptar.PerformClick()
                ' Visible is read right after the failed Accept; True means the dialog stayed open
                ' for correction.
                blnSigueAbierto = frm.Visible
                frm.Close()
            End Sub)
        _frmPrincipal.mnuArcNuevo.PerformClick()
        Assert.Equal({"Es necesario rellenar el nombre del fichero"}, lstErroresMostrados)
        Assert.True(blnSigueAbierto)
        Assert.Equal(intHijos, _frmPrincipal.MdiChildren.Length)
        subCierraHijos()
    End Sub

    ' El nombre escrito sigue al volver de la pregunta de crear la carpeta, y es el del documento.
    <Fact> Public Sub Nuevo_ElNombreEscritoSigueTrasLaPregunta()
        Dim strCarpeta As String = strCarpetaNueva()
        subContestaDialogo(Of frmNuevoDocumento)(
            Sub(frm)
                frm.lvwListadoPlantillas.Items.Cast(Of ListViewItem).First(Function(i) i.IndentCount = 0).Selected = True
                frm.txtNombreFichero.Text = "MiNota"
                frm.cboUbicacion.Text = strCarpeta
                ' The question is answered by closing it, as with the X, rather than with a
                ' button; it is found as the active frmMensaje.
                subContestaDialogo(Of frmMensaje)(Function() TryCast(Form.ActiveForm, frmMensaje), Sub(frmPregunta) frmPregunta.Close())
                frm.cmdAceptar.PerformClick()
                ' Messages are pumped for up to 5 s until the New dialog is active again, so the
                ' second Accept acts on the dialog and not on the question.
                Dim dtmLimite As Date = Now.AddSeconds(5)
                Do While Form.ActiveForm IsNot frm AndAlso Now < dtmLimite
                    Application.DoEvents()
                Loop
                ' This time the queued OK answers the question, so the document opens with the
                ' typed name as its caption.
                subContestaMensaje(DialogResult.OK)
                frm.cmdAceptar.PerformClick()
            End Sub)
        _frmPrincipal.mnuArcNuevo.PerformClick()
        Assert.Equal("MiNota", _frmPrincipal.ActiveMdiChild.Text)
        subCierraHijos()
    End Sub

    ' Con la DejaVu Sans, más alta, Mono no dibuja "Nombre Fichero:"; la Tahoma viene de fonts-wine.
    <Fact> Public Sub NuevoDocumento_LasEtiquetasTienenSuLetraTahoma()
        ' The form is built directly, without being shown, only to read a label's font; Using
        ' disposes it.
        Using frm As New frmNuevoDocumento(New clsError)
            Assert.Equal("Tahoma", frm.lblEtiqueta1.Font.Name)
        End Using
    End Sub

    <Fact> Public Sub Examinar_DevuelveLaCarpetaElegida()
        Dim strCarpeta As String = Directory.CreateDirectory(Path.Combine(strCarpetaNueva(), "Datos")).FullName
        Dim frmDirectorios As New frmDirectorioFija
        ' Accept is queued before strIniciaVentanaDirectorios shows the dialog; accepting at once
        ' must return the starting folder unchanged.
        subContestaDialogo(Of frmDirectorioFija)(Sub(frm) CType(frm.Controls("cmdAceptar"), Button).PerformClick())
        Assert.Equal(strCarpeta, frmDirectorios.strIniciaVentanaDirectorios(strCarpeta))
    End Sub

    <Fact> Public Sub Configuracion_SobreviveAlReinicioYAbreElFicheroAutomatico()
        Dim strFicheroIni As String = gstrDirectorioDatos & "/V4.0-Genetica.ini"
        Dim strTexto As String = Path.Combine(Directory.CreateDirectory(strCarpetaNueva()).FullName, "muestra.txt")
        ' Every test uses this ini file, so its text is kept here and written back in Finally
        ' whatever the outcome.
        Dim strIniOriginal As String = File.ReadAllText(strFicheroIni)
        File.WriteAllText(strTexto, "hola")
        Try
            Dim frmReinicio As New frmMDIPrincipal(New clsError)
            subContestaDialogoComun(strTexto)
            ' Turning on automatic opening asks for the file through the common dialog and then
            ' asks a question; both answers are queued before the click.
            subContestaMensaje(DialogResult.Yes)
            frmReinicio.mnuArcAperturaAutomatica.PerformClick()
            Assert.True(frmReinicio.mnuArcAperturaAutomatica.Checked)
            ' Once the configuration is saved, a new main window built from the same ini must
            ' reopen the text file maximized.
            frmReinicio.subGuardaConfiguracion()

            frmReinicio = New frmMDIPrincipal(New clsError)
            Dim frmTexto As frmHijoTexto = Assert.Single(frmReinicio.MdiChildren.OfType(Of frmHijoTexto))
            Assert.Equal("hola", frmTexto.rtfTexto.Text)
            Assert.Equal(FormWindowState.Maximized, frmTexto.WindowState)

            ' Turning "save configuration" off and saving writes "False", while the
            ' automatic-opening file name stays in the ini.
            frmReinicio.mnuArcGuardaConfiguracion.PerformClick()
            frmReinicio.subGuardaConfiguracion()
            Assert.Equal("False", fntLeeParametroFicheroINI("General", "Guarda Configuración", strFicheroIni))
            Assert.Equal(strTexto, fntLeeParametroFicheroINI("General", "Apertura Automática Fichero", strFicheroIni))

            ' With the file deleted and saving off, a third start must show both menu items
            ' unchecked and open no child.
            File.Delete(strTexto)
            frmReinicio = New frmMDIPrincipal(New clsError)
            Assert.False(frmReinicio.mnuArcGuardaConfiguracion.Checked)
            Assert.False(frmReinicio.mnuArcAperturaAutomatica.Checked)
            Assert.Empty(frmReinicio.MdiChildren)
        Finally
            File.WriteAllText(strFicheroIni, strIniOriginal)
        End Try
    End Sub

    <Fact> Public Sub Abrir_LaLineaDeComandosAbreYElMismoNombreDiceYaAbierto()
        Dim strCarpeta As String = Directory.CreateDirectory(strCarpetaNueva()).FullName
        Dim strFicheroIni As String = gstrDirectorioDatos & "/V4.0-Genetica.ini"
        Dim strIniOriginal As String = File.ReadAllText(strFicheroIni)
        lstErroresMostrados.Clear()
        File.WriteAllText(Path.Combine(strCarpeta, "repetido.txt"), "uno")
        Try
            modModuloGeneral.subEscribeParametroFicheroINI("General", "Apertura Automática Activa", "True", strFicheroIni)
            modModuloGeneral.subEscribeParametroFicheroINI("General", "Apertura Automática Fichero", Path.Combine(strCarpeta, "repetido.txt"), strFicheroIni)
            ' Automatic opening and the command line name the same file; the command line quotes
            ' the path with Chr(34).
            gstrLineaComandos = Chr(34) & Path.Combine(strCarpeta, "repetido.txt") & Chr(34)
            Dim frmReinicio As New frmMDIPrincipal(New clsError)
            ' Only one child opens, and the second attempt reports the already-open error exactly
            ' once.
            Assert.Single(frmReinicio.MdiChildren)
            Assert.Equal({"El archivo ya está abierto"}, lstErroresMostrados)
        Finally
            ' The global command line is cleared here so that later main windows start without it.
            gstrLineaComandos = ""
            File.WriteAllText(strFicheroIni, strIniOriginal)
        End Try
    End Sub

    <Fact> Public Sub Ventana_OrganizaLosHijos()
        subCierraHijos()
        For intHijo As Integer = 0 To 1
            ' The children are built directly, not through New; the same constructor appears in
            ' frmNuevoTexto.
            Dim frmTexto As New frmHijoTexto("Ventana" & intHijo, Path.GetTempPath, False, New clsError)
            frmTexto.MdiParent = _frmPrincipal
            frmTexto.Show()
        Next
        _frmPrincipal.mnuVenTituloVertical.PerformClick()
        Dim frmHijos() As Form = _frmPrincipal.MdiChildren
        ' The array holds the same two forms across both layouts. Vertical tiling must give them
        ' equal Top values; horizontal tiling must give equal Left values and different Top
        ' values.
        Assert.Equal(frmHijos(0).Top, frmHijos(1).Top)
        _frmPrincipal.mnuVenTituloHorizontal.PerformClick()
        Assert.Equal(frmHijos(0).Left, frmHijos(1).Left)
        Assert.NotEqual(frmHijos(0).Top, frmHijos(1).Top)
        subCierraHijos()
    End Sub

    ' El enlace pasa la dirección a xdg-open, que la da al navegador de BROWSER (un guion de prueba).
    <Fact> Public Sub AcercaDe_MuestraAutoresYElEnlaceLlevaLaDireccion()
        Dim strCarpeta As String = Directory.CreateDirectory(strCarpetaNueva()).FullName
        Dim strGuion As String = Path.Combine(strCarpeta, "navegador.sh")
        ' The script writes its first argument and a line feed to a file named direccion; chmod
        ' makes the script executable.
        File.WriteAllText(strGuion, "#!/bin/sh" & vbLf & "echo ""$1"" > " & strCarpeta & "/direccion" & vbLf)
        Process.Start("chmod", "+x " & strGuion).WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", strGuion)
        Dim blnMostrado As Boolean = False
        subContestaDialogo(Of frmAutores)(Sub(frm)
                                              blnMostrado = True
                                              ' The click is raised by calling the protected
                                              ' OnLinkClicked through reflection, with the label's
                                              ' first link.
                                              GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                                  .Invoke(frm.lnkLocalizaciónWEB, {New LinkLabelLinkClickedEventArgs(frm.lnkLocalizaciónWEB.Links(0))})
                                              frm.Close()
                                          End Sub)
        _frmPrincipal.mnuAyuAcercaDe.PerformClick()
        Assert.True(blnMostrado)
        ' The browser script runs as a separate process, so the file is polled every 100 ms for up
        ' to 10 s until it ends with the line feed that echo writes.
        Dim dtmLimite As Date = Now.AddSeconds(10)
        Do While Not (File.Exists(Path.Combine(strCarpeta, "direccion")) AndAlso File.ReadAllText(Path.Combine(strCarpeta, "direccion")).EndsWith(vbLf)) AndAlso Now < dtmLimite
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal("http://www.simulacion-genetica.example/", File.ReadAllText(Path.Combine(strCarpeta, "direccion")).Trim)
    End Sub

    <Fact> Public Sub Salir_CancelarMantieneElPrograma()
        ' A Cancel to the exit question must leave the main window undisposed and the global exit
        ' flag False.
        subContestaMensaje(DialogResult.Cancel)
        _frmPrincipal.mnuArcSalir.PerformClick()
        Assert.False(_frmPrincipal.IsDisposed)
        Assert.False(gblnSalidaAplicacion)
    End Sub
End Class
