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
        Dim tmrEspera As New Timer With {.Interval = 50}
        AddHandler tmrEspera.Tick, Sub()
                                       Dim frmDialogo As T = fntFormularioAbierto(Of T)()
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
    ''' Pulsa en frmMensaje el botón que da el resultado pedido.
    ''' </summary>
    Public Sub subContestaMensaje(ByVal udtResultado As DialogResult)
        subContestaDialogo(Of frmMensaje)(Sub(frm) CType(frm.Controls.Find("cmd" & udtResultado.ToString, True)(0), Button).PerformClick())
    End Sub
End Module
