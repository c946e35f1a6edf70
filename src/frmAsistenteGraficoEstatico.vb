' Wizard form for a static chart. The constructor keeps the caller's page object, fills the chart
' type combo with one entry, and shows the selection and trace-count texts. The properties button
' edits the page's first chart and reports errors through an error form. proTipoGrafico reads the
' type back from the selected combo text.
Imports V15_LibClasesVB

Public Class frmAsistenteGraficoEstatico

    Public Sub New(ByVal strSeleccion As String, _
                   ByVal strNumeroTrazos As String, _
                   ByRef clsPagina As clsGraficoPagina)
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        ' Has to run after InitializeComponent, since it writes to the form's controls.
        Call subInvocacionDespuesConstructor(strSeleccion, strNumeroTrazos, clsPagina)

    End Sub

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmAsiGraEst"

    Private _clsPagina As clsGraficoPagina      'Se asigna cuando se invoca la rutina de inicializacion

    Private Sub subInvocacionDespuesConstructor(ByVal strSeleccion As String, ByVal strNumeroTrazos As String, ByRef clsPagina As clsGraficoPagina)
        _clsPagina = clsPagina

        picAsistente1.Image = gclsImagenes.proImgImagen(clsImagenes.enuImagenes.grafica)

        cboTipoGraficos.Items.Clear()
        ' proTipoGrafico parses the digit between the brackets, so keep the "[n]" prefix on every
        ' entry.
        cboTipoGraficos.Items.Add("[2] Dispersión")
        cboTipoGraficos.SelectedIndex = 0

        lblSeleccion.Text = strSeleccion
        lblNumeroTrazos.Text = strNumeroTrazos
    End Sub

    Private Sub cmdPropiedadesGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPropiedadesGrafico.Click
        Dim clsError As New clsError

        ' Works only on the first chart (index 0) of the page passed to the constructor.
        _clsPagina.proGrafico(0).subPropiedades(clsError)
        If clsError.proHayErrores Then
            Dim frmERROR As New frmError
            frmERROR.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & "  cmdPropiedadesGrafico_Click:", clsError)
        End If
    End Sub

#Region "Propiedades Publicas"
    Public ReadOnly Property proTipoGrafico() As frmHijoGraficosEstaticos.enuTiposGraficoEstaticos
        Get
            ' Substring(1, 1) takes the character right after "[". For example, "[2] Dispersión"
            ' gives "2", which becomes enum value 2. Only one-digit codes fit this format.
            proTipoGrafico = CInt(CStr(cboTipoGraficos.SelectedItem).Substring(1, 1))
        End Get
    End Property

#End Region
End Class
