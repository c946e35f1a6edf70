Imports System.IO
Imports V15_LibClasesVB

Public Class tstPrincipal
    Implements IDisposable
    Private ReadOnly _frmPrincipal As frmMDIPrincipal = frmArrancaPrincipal()

    Public Sub Dispose() Implements IDisposable.Dispose
        subCancelaContestaciones()
    End Sub

    Private Function strCarpetaNueva() As String
        Return Path.Combine(Path.GetTempPath, "tstPrincipal" & Guid.NewGuid.ToString("N"))
    End Function

    Private Sub subCierraHijos()
        For Each frmHijoAbierto As Form In _frmPrincipal.MdiChildren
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
                    lviPlantilla.Selected = (lviPlantilla.IndentCount = intPlantilla)
                Next
                frm.Controls("cboUbicacion").Text = strCarpeta
                If intPlantilla >= 0 Then subContestaMensaje(DialogResult.OK)
                CType(frm.Controls("cmdAceptar"), Button).PerformClick()
            End Sub)
    End Sub

    <Fact> Public Sub Nuevo_AbreLaPlantillaElegidaYCreaLaCarpeta()
        Dim strCarpeta As String = strCarpetaNueva()
        subCierraHijos()
        subContestaNuevo(0, strCarpeta)
        _frmPrincipal.mnuArcNuevo.PerformClick()
        Assert.True(Directory.Exists(strCarpeta))
        Dim frmTexto As frmHijoTexto = Assert.Single(_frmPrincipal.MdiChildren.OfType(Of frmHijoTexto))
        Assert.Equal(strCarpeta, frmTexto.proUbicacionFichero)
        Assert.Contains(strCarpeta, gfrmNuevosDocumentos.cboUbicacion.Items.Cast(Of String))

        subCierraHijos()
    End Sub

    <Fact> Public Sub Nuevo_SinPlantillaDaElError()
        lstErroresMostrados.Clear()
        subContestaNuevo(-1, strCarpetaNueva())
        subContestaDialogo(Of frmNuevoDocumento)(Sub(frm) frm.Close())
        _frmPrincipal.mnuArcNuevo.PerformClick()
        Assert.Equal({"Es necesario seleccionar una plantilla"}, lstErroresMostrados)
    End Sub

    <Fact> Public Sub Examinar_DevuelveLaCarpetaElegida()
        Dim strCarpeta As String = Directory.CreateDirectory(Path.Combine(strCarpetaNueva(), "Datos")).FullName
        Dim frmDirectorios As New frmDirectorioFija
        subContestaDialogo(Of frmDirectorioFija)(Sub(frm) CType(frm.Controls("cmdAceptar"), Button).PerformClick())
        Assert.Equal(strCarpeta, frmDirectorios.strIniciaVentanaDirectorios(strCarpeta))
    End Sub

    <Fact> Public Sub Configuracion_SobreviveAlReinicioYAbreElFicheroAutomatico()
        Dim strFicheroIni As String = gstrDirectorioDatos & "/V4.0-Genetica.ini"
        Dim strTexto As String = Path.Combine(Directory.CreateDirectory(strCarpetaNueva()).FullName, "muestra.txt")
        Dim strIniOriginal As String = File.ReadAllText(strFicheroIni)
        File.WriteAllText(strTexto, "hola")
        Try
            modModuloGeneral.subEscribeParametroFicheroINI("General", "Apertura Automática Activa", "True", strFicheroIni)
            modModuloGeneral.subEscribeParametroFicheroINI("General", "Apertura Automática Fichero", strTexto, strFicheroIni)
            modModuloGeneral.subEscribeParametroFicheroINI("General", "Apertura Automática Maximiza", "True", strFicheroIni)
            Dim frmReinicio As New frmMDIPrincipal(New clsError)
            Dim frmTexto As frmHijoTexto = Assert.Single(frmReinicio.MdiChildren.OfType(Of frmHijoTexto))
            Assert.Equal("hola", frmTexto.rtfTexto.Text)
            Assert.Equal(FormWindowState.Maximized, frmTexto.WindowState)

            frmReinicio.mnuArcGuardaConfiguracion.PerformClick()
            frmReinicio.subGuardaConfiguracion()
            Assert.Equal("False", fntLeeParametroFicheroINI("General", "Guarda Configuración", strFicheroIni))
            Assert.Equal(strTexto, fntLeeParametroFicheroINI("General", "Apertura Automática Fichero", strFicheroIni))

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
            gstrLineaComandos = Chr(34) & Path.Combine(strCarpeta, "repetido.txt") & Chr(34)
            Dim frmReinicio As New frmMDIPrincipal(New clsError)
            Assert.Single(frmReinicio.MdiChildren)
            Assert.Equal({"El archivo ya está abierto"}, lstErroresMostrados)
        Finally
            gstrLineaComandos = ""
            File.WriteAllText(strFicheroIni, strIniOriginal)
        End Try
    End Sub

    <Fact> Public Sub Ventana_OrganizaLosHijos()
        subCierraHijos()
        For intHijo As Integer = 0 To 1
            Dim frmTexto As New frmHijoTexto("Ventana" & intHijo, Path.GetTempPath, False, New clsError)
            frmTexto.MdiParent = _frmPrincipal
            frmTexto.Show()
        Next
        _frmPrincipal.mnuVenTituloVertical.PerformClick()
        Dim frmHijos() As Form = _frmPrincipal.MdiChildren
        Assert.Equal(frmHijos(0).Top, frmHijos(1).Top)
        _frmPrincipal.mnuVenTituloHorizontal.PerformClick()
        Assert.Equal(frmHijos(0).Left, frmHijos(1).Left)
        Assert.NotEqual(frmHijos(0).Top, frmHijos(1).Top)
        subCierraHijos()
    End Sub

    <Fact> Public Sub AcercaDe_MuestraAutores()
        Dim blnMostrado As Boolean = False
        subContestaDialogo(Of frmAutores)(Sub(frm)
                                              blnMostrado = True
                                              frm.Close()
                                          End Sub)
        _frmPrincipal.mnuAyuAcercaDe.PerformClick()
        Assert.True(blnMostrado)
    End Sub

    <Fact> Public Sub Salir_CancelarMantieneElPrograma()
        subContestaMensaje(DialogResult.Cancel)
        _frmPrincipal.mnuArcSalir.PerformClick()
        Assert.False(_frmPrincipal.IsDisposed)
        Assert.False(gblnSalidaAplicacion)
    End Sub
End Class
