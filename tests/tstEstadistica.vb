' Estadística: distribuciones de probabilidad (frmDistribuciones -> clsCalculosEstadisticos -> librería nativa)
' y análisis de los datos de una ventana de datos, contrastados con valores de tablas o calculados a mano.
Imports V15_LibClasesVB

Public Class tstEstadistica

#Region "Distribuciones"

    Private Shared Function ctlControl(ByVal frm As Form, ByVal strNombre As String) As Control
        Return frm.Controls.Find(strNombre, True)(0)
    End Function

    ''' <summary>
    ''' Elige distribución y modo en los combos, rellena los campos y pulsa Calcular; devuelve txtSalida.
    ''' </summary>
    Private Shared Function strCalculaDistribucion(ByVal intDistribucion As Integer, ByVal intModo As Integer, _
                                                   ByVal ParamArray strCampos() As String) As String
        frmArrancaPrincipal()
        Dim frmDistribucion As New frmDistribuciones
        frmDistribucion.Show()
        CType(ctlControl(frmDistribucion, "cboDistribucion"), ComboBox).SelectedIndex = intDistribucion
        CType(ctlControl(frmDistribucion, "cboModoCalculo"), ComboBox).SelectedIndex = intModo
        For intCampo As Integer = 0 To strCampos.Length - 1
            ctlControl(frmDistribucion, "txtVariable" & (intCampo + 1)).Text = strCampos(intCampo)
        Next
        CType(ctlControl(frmDistribucion, "cmdCalcular"), Button).PerformClick()
        strCalculaDistribucion = ctlControl(frmDistribucion, "txtSalida").Text
        frmDistribucion.Close()
    End Function

    ' Valores de tablas: normal tipificada, t(10), F(5,10), Ji²(10) al 0,95 o 0,975; Poisson(1) y
    ' binomial(10; 0,5) acumuladas hasta 2.
    <Theory>
    <InlineData(0, 0, 10, 0.5, 2, 0.0546875)>
    <InlineData(1, 0, 1, 2, 0, 0.919699)>
    <InlineData(1, 1, 0.919699, 1, 0, 2)>
    <InlineData(1, 2, 0.919699, 2, 0, 1)>
    <InlineData(2, 0, 1.96, 0, 1, 0.975)>
    <InlineData(2, 1, 0.975, 0, 1, 1.95996)>
    <InlineData(2, 2, 0.975, 121.9599, 1, 120)>
    <InlineData(2, 3, 0.975, 19.5996, 0, 10)>
    <InlineData(3, 0, 10, 2.22814, 0, 0.975)>
    <InlineData(3, 1, 0.975, 10, 0, 2.22814)>
    <InlineData(3, 2, 0.975, 2.22814, 0, 10)>
    <InlineData(4, 0, 3.32583, 5, 10, 0.95)>
    <InlineData(4, 1, 0.95, 5, 10, 3.32583)>
    <InlineData(4, 2, 0.95, 10, 3.32583, 5)>
    <InlineData(4, 3, 0.95, 5, 3.32583, 10)>
    <InlineData(5, 0, 18.307, 10, 0, 0.95)>
    <InlineData(5, 1, 0.95, 10, 0, 18.307)>
    <InlineData(5, 2, 0.95, 18.307, 0, 10)>
    Public Sub Distribuciones_CadaModoDaElValorDeLasTablas(ByVal intDistribucion As Integer, ByVal intModo As Integer, _
        ByVal dblCampo1 As Double, ByVal dblCampo2 As Double, ByVal dblCampo3 As Double, ByVal dblEsperado As Double)
        Dim strSalida As String = strCalculaDistribucion(intDistribucion, intModo, dblCampo1.ToString, dblCampo2.ToString, dblCampo3.ToString)

        ' "F(r)=0.97500 1-F(r)=0.02500" o "x=2.22814": el primer número tras "="
        Assert.True(Math.Abs(CDbl(strSalida.Split("="c, " "c)(1)) - dblEsperado) < 0.001, strSalida)
    End Sub

    ' Un texto no numérico lo rechaza el formulario; una s negativa la rechaza la librería (STATUS -1).
    <Theory>
    <InlineData("abc", "en el campo: s:")>
    <InlineData("-1", "udtDistribucionNormal->Parámetro fuera de rango")>
    Public Sub Distribuciones_EntradaErronea_MuestraElError(ByVal strDesviacion As String, ByVal strMensaje As String)
        Dim strMensajes As String = ""

        subContestaDialogo(Of frmError)(Sub(frm)
                                            strMensajes = frm.Controls(0).Text
                                            frm.Close()
                                        End Sub)
        strCalculaDistribucion(2, 0, "1", "0", strDesviacion)
        Assert.Contains(strMensaje, strMensajes)
    End Sub

#End Region

End Class
