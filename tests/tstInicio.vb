''' <summary>
''' Starts the main window, then checks its caption and that the settings file exists in the data
''' folder.
''' </summary>
Public Class tstInicio
    <Fact> Public Sub Arranque_AbreLaVentanaPrincipal()
        Dim frmPrincipal As frmMDIPrincipal = frmArrancaPrincipal()
        Assert.NotNull(frmPrincipal)
        Assert.Equal("Simulation of Genetic Drift", frmPrincipal.Text)
        Assert.True(IO.File.Exists(gstrDirectorioDatos & "/V4.0-Genetica.ini"))
    End Sub
End Class
