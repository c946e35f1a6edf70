' Pruebas de la simulación de deriva genética: frmHijoGeneticaDrift y las reglas de Qbdrift.

Public Class tstDeriva

    ''' <summary>
    ''' Abre Archivo > Nuevo > plantilla de deriva genética y devuelve la ventana creada.
    ''' </summary>
    Private Function frmAbreDeriva() As frmHijoGeneticaDrift
        Dim frmPrincipal As frmMDIPrincipal = frmArrancaPrincipal()
        subContestaDialogo(Of frmNuevoDocumento)(
            Sub(frm)
                For Each lviPlantilla As ListViewItem In frm.lvwListadoPlantillas.Items
                    lviPlantilla.Selected = (lviPlantilla.IndentCount = enuTipoDocumentoPlantilla.gDocumentoGeneticaDrift)
                Next
                frm.txtNombreFichero.Text = "Deriva"
                frm.cboUbicacion.Text = IO.Path.GetTempPath
                frm.cmdAceptar.PerformClick()
            End Sub)
        frmPrincipal.mnuArcNuevo.PerformClick()
        Return CType(frmPrincipal.ActiveMdiChild, frmHijoGeneticaDrift)
    End Function

    <Fact> Public Sub Qbdrift_FrecuenciasExtremas_FijanEnLaPrimeraGeneracion()
        Call subGenRealizaCalculos(0.0, 5.0, 3.0, 4.0)
        Assert.Equal({1S, 1S, 0S, 0S}, {IFO, JFO, IF1, JF1})
        Assert.Equal("ALL THE LINES WERE FIXED IN THE GENERATION 1", strGenFijaLineas)
        Assert.Equal({3.0, 100.0, 0.0, 0.0}, {FA, PFA, FB, PFB})

        Call subGenRealizaCalculos(1.0, 5.0, 3.0, 4.0)
        Assert.Equal({0S, 0S, 1S, 1S}, {IFO, JFO, IF1, JF1})
        Assert.Equal({0.0, 0.0, 3.0, 100.0}, {FA, PFA, FB, PFB})

        ' Con 2n = 200 copias ninguna línea pasa de 0.5 a 0 ó 1 en una generación: no queda el
        ' mensaje de la ejecución anterior.
        Call subGenRealizaCalculos(0.5, 100.0, 2.0, 2.0)
        Assert.Equal("", strGenFijaLineas)
    End Sub

    <Fact> Public Sub Qbdrift_FrecuenciasConocidas_PrimerasFijacionesYOnceClases()
        ' Generación 1: una línea en cada clase (0, 0.1 ... 1). Generación 2: la línea 2 fija a.
        m = 11
        it = 2
        For intLinea As Short = 1 To 11
            FREC(1, intLinea) = (intLinea - 1) / 10
            FREC(2, intLinea) = FREC(1, intLinea)
        Next
        FREC(2, 2) = 1
        Call subGenPrimerasFijaciones()
        Assert.Equal({1S, 1S, 1S, 11S}, {IFO, JFO, IF1, JF1})

        Call subGenGraficoDatos(1S)
        Assert.Equal({0.0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1}, G)
        Assert.Equal(0.5, PM, 10)
        Assert.Equal(0.11, S2, 10)
        Assert.Equal(100 / 11, PG1, 10)
    End Sub

    <Fact> Public Sub Ejecuta_MuestraFijacionesYClasesDeLaGeneracionElegida()
        Dim frmDeriva As frmHijoGeneticaDrift = frmAbreDeriva()
        Dim ctlBarras As Control.ControlCollection = frmArrancaPrincipal().tscPrincipal.ContentPanel.Controls
        Assert.Equal(0.5, CDbl(frmDeriva.cntPo.proCajaTexto))
        Assert.True(ctlBarras.Contains(frmDeriva.tsBarraHerramientas))

        ' Se edita n y se ejecuta desde la barra sin dejar la caja; luego se elige la generación.
        frmDeriva.cntn.Focus()
        frmDeriva.cntn.proCajaTexto = "12"
        subPulsaBarra(frmDeriva.cmdtsbRun)
        Assert.Contains("LINES FIXED FOR (A) ", frmDeriva.lblPrimerosDatos.Text)
        Assert.Contains("Data Generation 1", frmDeriva.lDatosGrafico.Text)
        Assert.EndsWith("Total: 10", frmDeriva.lDatosGrafico.Text)
        frmDeriva.cntJJ.Focus()
        frmDeriva.cntJJ.proCajaTexto = "7"
        Assert.Contains("Data Generation 7", frmDeriva.lDatosGrafico.Text)
        frmDeriva.cntJJ.proCajaTexto = "15"
        Assert.Equal("1", frmDeriva.cntJJ.proCajaTexto)
        frmDeriva.cntJJ.proCajaTexto = "7"

        ' Editar una entrada borra los resultados hasta el siguiente Run.
        frmDeriva.cntPo.proCajaTexto = "0.3"
        Assert.Equal("", frmDeriva.lblPrimerosDatos.Text)
        Assert.Equal("", frmDeriva.lDatosGrafico.Text)
        Assert.False(frmDeriva.cntJJ.Enabled)

        frmDeriva.mnuEsquema.PerformClick()
        Dim frmEsquema As frmHijoGeneticaEsquema = fntFormularioAbierto(Of frmHijoGeneticaEsquema)()
        Assert.NotNull(frmEsquema.pbImagenEsquema.Image)
        frmEsquema.Close()
        frmDeriva.Close()
        Assert.False(ctlBarras.Contains(frmDeriva.tsBarraHerramientas))
    End Sub

    <Fact> Public Sub Ejecuta_ValoresFueraDeRangoPasanAlMinimo()
        Dim frmDeriva As frmHijoGeneticaDrift = frmAbreDeriva()
        frmDeriva.cntPo.proCajaTexto = "0.99"
        frmDeriva.cntn.proCajaTexto = "abc"
        frmDeriva.cntm.proCajaTexto = "150"
        frmDeriva.cntit.proCajaTexto = "5"
        frmDeriva.mnuRun.PerformClick()
        Assert.Equal({"0.99", "2", "2", "5"}, {frmDeriva.cntPo.proCajaTexto, frmDeriva.cntn.proCajaTexto, frmDeriva.cntm.proCajaTexto, frmDeriva.cntit.proCajaTexto})

        ' El aviso del rango sale con el ratón sobre la caja aunque la ventana activa sea la principal.
        Dim udtCampo As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim ttpAyuda As ToolTip = CType(GetType(V10_LibControlesVB.cntTexto).GetField("ttpAyuda", udtCampo).GetValue(frmDeriva.cntm), ToolTip)
        GetType(Control).GetMethod("OnMouseEnter", udtCampo).Invoke(frmDeriva.cntm.Controls.OfType(Of TextBox).First, {EventArgs.Empty})
        Dim dtmLimite As Date = Now.AddMilliseconds(ttpAyuda.InitialDelay + 1000)
        Do While Now < dtmLimite
            Application.DoEvents()
        Loop
        Assert.True(CType(GetType(ToolTip).GetField("tooltip_window", udtCampo).GetValue(ttpAyuda), Control).Visible)
        Assert.Equal("Valores entre 2 y 130", frmDeriva.cntm.proCajaTextoAyuda)
        frmDeriva.Close()
    End Sub
End Class
