' Windows form that evaluates six probability distributions (Binomial, Poisson, Normal, t, F and
' chi-square) by filling labelled input boxes with example values and passing them to
' clsCalculosEstadisticos. Choosing an entry in cboDistribucion rebuilds the list of calculation
' modes and hides and zeroes all six inputs; choosing a mode then relabels the visible inputs and
' loads default values. Pressing the calculate button converts every input box to Double,
' collecting failures in a clsError, and only when none failed dispatches on distribution and mode
' to a compute routine that writes the answer into txtSalida. Both combo boxes carry their choice
' as a two-digit code in the leading "[NN]" of each item's text, and every handler reads that code
' back from the text, so item strings and the values they carry must stay in step.
Imports System.Math

Imports V15_LibClasesVB.clsConstantesFormularios
Imports V10_LibControlesVB

''' <summary>
''' Handlers recover the selected distribution and mode from the combo box texts on every event
''' rather than from fields, and reread all inputs from the text boxes each time.
''' </summary>
Public Class frmDistribuciones

#Region "Declaraciones"

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmDis"

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Characters 1 and 2 of the item text are the digits inside the brackets: for "[03] t de
    ''' Student", Substring(1, 2) gives "03" and CInt gives 3, which is passed on as a distribution
    ''' enum value. Changing an item's prefix or bracket layout changes which distribution gets set
    ''' up.
    ''' </summary>
    Private Sub cboDistribucion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDistribucion.SelectedIndexChanged

        subAjustaFuncionDistribucion(CInt(cboDistribucion.Text.Substring(1, 2)))

    End Sub 'cboDistribucion_SelectedIndexChanged

    ''' <summary>
    ''' Relabels the inputs for the newly chosen mode of the current distribution, so it only works
    ''' once cboDistribucion already has a selection whose text carries a code.
    ''' </summary>
    Private Sub cboModoCalculo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboModoCalculo.SelectedIndexChanged

        ' Like subAjustaFuncionDistribucion, this depends on the "[NN]" prefixes added in
        ' subInvocacionDespuesConstructor.
        Select Case CInt(cboDistribucion.Text.Substring(1, 2))
            ' Each case passes the mode code, e.g. "[02] Cálculo de x a partir de P, m y s" gives
            ' 2, which picks the Case 2 labels and defaults in the matching setup routine.
            Case clsCalculosEstadisticos.enuTiposDistribucion.gBinomial
                subAjustaFuncionBinomial(CInt(cboModoCalculo.Text.Substring(1, 2)))
            Case clsCalculosEstadisticos.enuTiposDistribucion.gNormal
                subAjustaFuncionNormal(CInt(cboModoCalculo.Text.Substring(1, 2)))
            Case clsCalculosEstadisticos.enuTiposDistribucion.gPoisson
                subAjustaFuncionPoisson(CInt(cboModoCalculo.Text.Substring(1, 2)))
            Case clsCalculosEstadisticos.enuTiposDistribucion.gtStudent
                subAjustaFunciontStudent(CInt(cboModoCalculo.Text.Substring(1, 2)))
            Case clsCalculosEstadisticos.enuTiposDistribucion.gFSnedecor
                subAjustaFuncionFSnedecor(CInt(cboModoCalculo.Text.Substring(1, 2)))
            Case clsCalculosEstadisticos.enuTiposDistribucion.gJiPearson
                subAjustaFuncionJiPearson(CInt(cboModoCalculo.Text.Substring(1, 2)))
        End Select 'Select Case CInt(cboDistribucion.Text.Substring(1, 2))

    End Sub 'cboModoCalculo_SelectedIndexChanged

    ''' <summary>
    ''' Only the distribution code is read here; subCalculaFuncionDistribucion reads the mode code
    ''' from cboModoCalculo itself.
    ''' </summary>
    Private Sub cmdCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcular.Click

        subCalculaFuncionDistribucion(CInt(cboDistribucion.Text.Substring(1, 2)))

    End Sub 'cmdCalcular_Click

#End Region

#Region "Inicialización del formulario"

    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el diseñador
        InitializeComponent()

        ' Must run after InitializeComponent, because it fills cboDistribucion, which the designer
        ' code creates.
        subInvocacionDespuesConstructor()
    End Sub 'New

    Dim _strTitulo As String
    Dim _enuTipoDistribucion As clsCalculosEstadisticos.enuTiposDistribucion

    ''' <summary>
    ''' Fills the distribution list. Handlers map items through their bracketed codes, not their
    ''' positions, so reordering the items does not change which distribution each one selects.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor()

        cboDistribucion.Items.Clear()
        cboDistribucion.Items.Add("[00] Binomial")
        cboDistribucion.Items.Add("[01] Poisson")
        cboDistribucion.Items.Add("[02] Normal")
        cboDistribucion.Items.Add("[03] t de Student")
        cboDistribucion.Items.Add("[04] F de Snedecor")
        cboDistribucion.Items.Add("[05] Ji² de Pearson")

        ' Moving from no selection to index 0 raises cboDistribucion_SelectedIndexChanged, which
        ' fills the mode list and inputs, so the form opens already set up for the Binomial with
        ' its defaults.
        cboDistribucion.SelectedIndex = 0

    End Sub 'subInvocacionDespuesConstructor

#End Region

#Region "Funciones"

    ''' <summary>
    ''' Resets the form for a newly chosen distribution, then loads that distribution's mode list
    ''' and applies its first mode. All six inputs are hidden and set to "0" (the integer 0
    ''' converted to text) before the per-distribution routine shows the ones it needs. The zero
    ''' matters because subCalculaFuncionDistribucion converts all six boxes, hidden or not, and a
    ''' hidden box left with non-numeric text would block every calculation.
    ''' </summary>
    Private Sub subAjustaFuncionDistribucion(ByVal enuTipo As clsCalculosEstadisticos.enuTiposDistribucion)

        cboModoCalculo.Items.Clear()

        lblVariable1.Visible = False
        lblVariable2.Visible = False
        lblVariable3.Visible = False
        lblVariable4.Visible = False
        lblVariable5.Visible = False
        lblVariable6.Visible = False
        txtVariable1.Visible = False
        txtVariable1.Text = 0
        txtVariable2.Visible = False
        txtVariable2.Text = 0
        txtVariable3.Visible = False
        txtVariable3.Text = 0
        txtVariable4.Visible = False
        txtVariable4.Text = 0
        txtVariable5.Visible = False
        txtVariable5.Text = 0
        txtVariable6.Visible = False
        txtVariable6.Text = 0
        txtSalida.Text = ""

        ' Binomial gets a single mode coded 00, while the other distributions number their modes
        ' from 01 to match the Case 1 to Case 4 branches of their setup and compute routines; the
        ' Binomial routines never look at the mode.
        Select Case enuTipo
            Case clsCalculosEstadisticos.enuTiposDistribucion.gBinomial
                cboModoCalculo.Items.Add("[00] Cálculo acumulado")
                ' Selecting index 0 and then reading Text yields the code of the first mode just
                ' added, here 0.
                cboModoCalculo.SelectedIndex = 0
                subAjustaFuncionBinomial(CInt(cboModoCalculo.Text.Substring(1, 2)))
            Case clsCalculosEstadisticos.enuTiposDistribucion.gNormal
                cboModoCalculo.Items.Add("[01] Cálculo de P a partir de x, m y s")
                cboModoCalculo.Items.Add("[02] Cálculo de x a partir de P, m y s")
                cboModoCalculo.Items.Add("[03] Cálculo de m a partir de P, x y s")
                cboModoCalculo.Items.Add("[04] Cálculo de s a partir de P, x y m")
                cboModoCalculo.SelectedIndex = 0
                subAjustaFuncionNormal(CInt(cboModoCalculo.Text.Substring(1, 2)))
            Case clsCalculosEstadisticos.enuTiposDistribucion.gPoisson
                cboModoCalculo.Items.Add("[01] Cálculo de P a partir de m y r")
                cboModoCalculo.Items.Add("[02] Cálculo de r a partir de P y m")
                cboModoCalculo.Items.Add("[03] Cálculo de m a partir de P y r")
                cboModoCalculo.SelectedIndex = 0
                subAjustaFuncionPoisson(CInt(cboModoCalculo.Text.Substring(1, 2)))
            Case clsCalculosEstadisticos.enuTiposDistribucion.gtStudent
                cboModoCalculo.Items.Add("[01] Cálculo de P a partir de n y x")
                cboModoCalculo.Items.Add("[02] Cálculo de x a partir de P y n")
                cboModoCalculo.Items.Add("[03] Cálculo de n a partir de P y x")
                cboModoCalculo.SelectedIndex = 0
                subAjustaFunciontStudent(CInt(cboModoCalculo.Text.Substring(1, 2)))
            Case clsCalculosEstadisticos.enuTiposDistribucion.gFSnedecor
                cboModoCalculo.Items.Add("[01] Cálculo de P a partir de x, m y n")
                cboModoCalculo.Items.Add("[02] Cálculo de x a partir de P, m y n")
                cboModoCalculo.Items.Add("[03] Cálculo de m a partir de P, n y x")
                cboModoCalculo.Items.Add("[04] Cálculo de n a partir de P, m y x")
                cboModoCalculo.SelectedIndex = 0
                subAjustaFuncionFSnedecor(CInt(cboModoCalculo.Text.Substring(1, 2)))
            Case clsCalculosEstadisticos.enuTiposDistribucion.gJiPearson
                cboModoCalculo.Items.Add("[01] Cálculo de P a partir de x y n")
                cboModoCalculo.Items.Add("[02] Cálculo de x a partir de P y n")
                cboModoCalculo.Items.Add("[03] Cálculo de n a partir de P y x")
                cboModoCalculo.SelectedIndex = 0
                subAjustaFuncionJiPearson(CInt(cboModoCalculo.Text.Substring(1, 2)))
        End Select 'Select Case enuTipo

    End Sub 'subAjustaFuncionDistribucion

    ''' <summary>
    ''' Shows three inputs, n, p and r, with defaults 250, 0.06 and 10; intSubOpcion is not
    ''' consulted because the Binomial has only one mode.
    ''' </summary>
    Private Sub subAjustaFuncionBinomial(ByVal intSubOpcion As Integer)

        imgDistribucion.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.imgBinomial)
        txtSalida.Text = ""

        lblVariable1.Visible = True
        lblVariable1.Text = "n:"
        lblVariable2.Visible = True
        lblVariable2.Text = "p:"
        lblVariable3.Visible = True
        lblVariable3.Text = "r:"
        txtVariable1.Visible = True
        txtVariable1.Text = "250"
        tolAyudaFormulario.SetToolTip(txtVariable1, "Repeticiones independientes de cierto experimento")
        txtVariable2.Visible = True
        ' ToString formats the Double with the current culture's decimal separator, so the text
        ' reads back as 0.06 through the culture-aware String-to-Double conversions used when
        ' calculating, whatever the separator is.
        txtVariable2.Text = 0.06.ToString
        tolAyudaFormulario.SetToolTip(txtVariable2, "Probabilidad")
        txtVariable3.Visible = True
        txtVariable3.Text = "10"
        tolAyudaFormulario.SetToolTip(txtVariable3, "Número de iteraciones")

    End Sub 'subAjustaFuncionBinomial

    ''' <summary>
    ''' Shows two inputs whose meaning depends on the mode: 1 takes m and r, 2 takes P and m, 3
    ''' takes P and r. The defaults 43.2, 50 and 0.8657 are reused across modes, so switching modes
    ''' keeps one example set.
    ''' </summary>
    Private Sub subAjustaFuncionPoisson(ByVal intSubOpcion As Integer)

        lblVariable1.Visible = True
        lblVariable2.Visible = True
        txtVariable1.Visible = True
        txtVariable2.Visible = True
        txtSalida.Text = ""

        imgDistribucion.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.imgPoisson)

        Select Case intSubOpcion
            Case 1
                lblVariable1.Text = "m:"
                lblVariable2.Text = "r:"
                ' Formatted with the current culture for the same reason as the Binomial
                ' probability default.
                txtVariable1.Text = 43.2.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Media")
                txtVariable2.Text = "50"
                tolAyudaFormulario.SetToolTip(txtVariable2, "Número de iteraciones")
            Case 2
                lblVariable1.Text = "P:"
                lblVariable2.Text = "m:"
                txtVariable1.Text = 0.8657.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = 43.2.ToString
                tolAyudaFormulario.SetToolTip(txtVariable2, "Media")
            Case 3
                lblVariable1.Text = "P:"
                lblVariable2.Text = "r:"
                txtVariable1.Text = 0.8657.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = "50"
                tolAyudaFormulario.SetToolTip(txtVariable2, "Número de iteraciones")
        End Select 'Select Case intSubOpcion

    End Sub 'subAjustaFuncionPoisson

    ''' <summary>
    ''' Mode 1 asks for x, m and s; each later mode puts P in the first box and keeps the two
    ''' remaining known values in boxes 2 and 3. With defaults x=120, m=100, s=12 the standardised
    ''' value is (120-100)/12 ≈ 1.667, whose standard normal cumulative probability is about 0.9522,
    ''' the P default of modes 2 to 4, so each inverse mode starts from the point mode 1 describes.
    ''' </summary>
    Private Sub subAjustaFuncionNormal(ByVal intSubOpcion As Integer)

        lblVariable1.Visible = True
        lblVariable2.Visible = True
        lblVariable3.Visible = True
        txtVariable1.Visible = True
        txtVariable2.Visible = True
        txtVariable3.Visible = True
        txtSalida.Text = ""

        imgDistribucion.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.imgNormal)

        Select Case intSubOpcion
            Case 1
                lblVariable1.Text = "x:"
                lblVariable2.Text = "m:"
                lblVariable3.Text = "s:"
                txtVariable1.Text = 120.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Argumento")
                txtVariable2.Text = "100"
                tolAyudaFormulario.SetToolTip(txtVariable2, "Media")
                txtVariable3.Text = "12"
                tolAyudaFormulario.SetToolTip(txtVariable3, "Desviación típica")
            Case 2
                lblVariable1.Text = "P:"
                lblVariable2.Text = "m:"
                lblVariable3.Text = "s:"
                txtVariable1.Text = 0.9522.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = "100"
                tolAyudaFormulario.SetToolTip(txtVariable2, "Media")
                txtVariable3.Text = "12"
                tolAyudaFormulario.SetToolTip(txtVariable3, "Desviación típica")
            Case 3
                lblVariable1.Text = "P:"
                lblVariable2.Text = "x:"
                lblVariable3.Text = "s:"
                txtVariable1.Text = 0.9522.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = "120"
                tolAyudaFormulario.SetToolTip(txtVariable2, "Argumento")
                txtVariable3.Text = "12"
                tolAyudaFormulario.SetToolTip(txtVariable3, "Desviación típica")
            Case 4
                lblVariable1.Text = "P:"
                lblVariable2.Text = "x:"
                lblVariable3.Text = "m:"
                txtVariable1.Text = 0.9522.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = "120"
                tolAyudaFormulario.SetToolTip(txtVariable2, "Argumento")
                txtVariable3.Text = "100"
                tolAyudaFormulario.SetToolTip(txtVariable3, "Media")
        End Select 'Select Case intSubOpcion

    End Sub 'subAjustaFuncionNormal

    ''' <summary>
    ''' Mode 1 puts n in the first box and x in the second, while modes 2 and 3 put P first;
    ''' subCalculaFunciontStudent depends on this placement when it decides which box feeds which
    ''' argument. The default 0.8184 is about the cumulative probability of a t variable with 5
    ''' degrees of freedom at x=1, the mode 1 defaults.
    ''' </summary>
    Private Sub subAjustaFunciontStudent(ByVal intSubOpcion As Integer)

        lblVariable1.Visible = True
        lblVariable2.Visible = True
        txtVariable1.Visible = True
        txtVariable2.Visible = True
        txtSalida.Text = ""

        imgDistribucion.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.imgtStudent)

        Select Case intSubOpcion
            Case 1
                lblVariable1.Text = "n:"
                lblVariable2.Text = "x:"
                txtVariable1.Text = "5"
                tolAyudaFormulario.SetToolTip(txtVariable1, "Grados de libertad")
                txtVariable2.Text = "1"
                tolAyudaFormulario.SetToolTip(txtVariable2, "Argumento")
            Case 2
                lblVariable1.Text = "P:"
                lblVariable2.Text = "n:"
                txtVariable1.Text = 0.8184.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = "5"
                tolAyudaFormulario.SetToolTip(txtVariable2, "Grados de libertad")
            Case 3
                lblVariable1.Text = "P:"
                lblVariable2.Text = "x:"
                txtVariable1.Text = 0.8184.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = "1"
                tolAyudaFormulario.SetToolTip(txtVariable2, "Argumento")
        End Select 'Select Case intSubOpcion

    End Sub 'subAjustaFunciontStudent

    ''' <summary>
    ''' Box order differs between modes 3 and 4: mode 3 puts n in box 2 and x in box 3, mode 4 puts
    ''' m in box 2 and x in box 3, so subCalculaFuncionFSnedecor reorders boxes when it builds its
    ''' call. Box 1 always holds x in mode 1 and P otherwise.
    ''' </summary>
    Private Sub subAjustaFuncionFSnedecor(ByVal intSubOpcion As Integer)

        lblVariable1.Visible = True
        lblVariable2.Visible = True
        lblVariable3.Visible = True
        txtVariable1.Visible = True
        txtVariable2.Visible = True
        txtVariable3.Visible = True
        txtSalida.Text = ""

        imgDistribucion.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.imgFSnedecor)

        Select Case intSubOpcion
            Case 1
                lblVariable1.Text = "x:"
                lblVariable2.Text = "m:"
                lblVariable3.Text = "n:"
                txtVariable1.Text = 1.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Argumento")
                txtVariable2.Text = 5.ToString
                tolAyudaFormulario.SetToolTip(txtVariable2, "Grados libertad numerador")
                txtVariable3.Text = 7.ToString
                tolAyudaFormulario.SetToolTip(txtVariable3, "Grados libertad denominador")
            Case 2
                lblVariable1.Text = "P:"
                lblVariable2.Text = "m:"
                lblVariable3.Text = "n:"
                txtVariable1.Text = 0.5187.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = 5.ToString
                tolAyudaFormulario.SetToolTip(txtVariable2, "Grados libertad numerador")
                txtVariable3.Text = 7.ToString
                tolAyudaFormulario.SetToolTip(txtVariable3, "Grados libertad denominador")
            Case 3
                lblVariable1.Text = "P:"
                lblVariable2.Text = "n:"
                lblVariable3.Text = "x:"
                txtVariable1.Text = 0.5187.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = 7.ToString
                tolAyudaFormulario.SetToolTip(txtVariable2, "Grados libertad denominador")
                txtVariable3.Text = 1.ToString
                tolAyudaFormulario.SetToolTip(txtVariable3, "Argumento")
            Case 4
                lblVariable1.Text = "P:"
                lblVariable2.Text = "m:"
                lblVariable3.Text = "x:"
                txtVariable1.Text = 0.5187.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = 5.ToString
                tolAyudaFormulario.SetToolTip(txtVariable2, "Grados libertad numerador")
                txtVariable3.Text = 1.ToString
                tolAyudaFormulario.SetToolTip(txtVariable3, "Argumento")
        End Select 'Select Case intSubOpcion

    End Sub 'subAjustaFuncionFSnedecor

    ''' <summary>
    ''' Defaults pair x=1 with 5 degrees of freedom, and 0.0374 is about the chi-square cumulative
    ''' probability for those values, so modes 2 and 3 start from the point mode 1 describes.
    ''' </summary>
    Private Sub subAjustaFuncionJiPearson(ByVal intSubOpcion As Integer)

        lblVariable1.Visible = True
        lblVariable2.Visible = True
        txtVariable1.Visible = True
        txtVariable2.Visible = True
        txtSalida.Text = ""

        imgDistribucion.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.imgJiPearson)

        Select Case intSubOpcion
            Case 1
                lblVariable1.Text = "x:"
                lblVariable2.Text = "n:"
                txtVariable1.Text = 1.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Argumento")
                txtVariable2.Text = 5.ToString
                tolAyudaFormulario.SetToolTip(txtVariable2, "Grados libertad")
            Case 2
                lblVariable1.Text = "P:"
                lblVariable2.Text = "n:"
                txtVariable1.Text = 0.0374.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = 5.ToString
                tolAyudaFormulario.SetToolTip(txtVariable2, "Grados libertad")
            Case 3
                lblVariable1.Text = "P:"
                lblVariable2.Text = "x:"
                txtVariable1.Text = 0.0374.ToString
                tolAyudaFormulario.SetToolTip(txtVariable1, "Probabilidad")
                txtVariable2.Text = 1.ToString
                tolAyudaFormulario.SetToolTip(txtVariable2, "Argumento")
        End Select 'Select Case intSubOpcion

    End Sub 'subAjustaFuncionJiPearson

    ''' <summary>
    ''' Validates, then dispatches. Each input box is assigned to a Double inside its own Try, so
    ''' one bad box does not stop the checks on the others, and every failure is recorded with its
    ''' field label. The converted value is thrown away because the compute routines convert the
    ''' text again with CDbl. The compute routine runs only if no conversion failed, and it gets the
    ''' same clsError, so errors raised during the calculation reach the same dialog titled for the
    ''' distribution.
    ''' </summary>
    Private Sub subCalculaFuncionDistribucion(ByVal enuTipo As clsCalculosEstadisticos.enuTiposDistribucion)

        Dim clsError As New V15_LibClasesVB.clsError
        Dim dblAux As Double
        Dim strTitulo As String = ""

        Try
            ' The implicit String-to-Double conversion throws on empty or non-numeric text such as
            ' "" or "abc", and the exception message plus the label text, e.g. "p:", becomes one
            ' error entry.
            dblAux = txtVariable1.Text
        Catch e As Exception
            clsError.subAnadeMensaje(e.Message & " en el campo: " & lblVariable1.Text)
        End Try 'Try

        Try
            dblAux = txtVariable2.Text
        Catch e As Exception
            clsError.subAnadeMensaje(e.Message & " en el campo: " & lblVariable2.Text)
        End Try 'Try

        Try
            dblAux = txtVariable3.Text
        Catch e As Exception
            clsError.subAnadeMensaje(e.Message & " en el campo: " & lblVariable3.Text)
        End Try 'Try

        Try
            ' Boxes 4 to 6 keep the "0" written by subAjustaFuncionDistribucion, since no setup
            ' routine here changes them, so they convert without error.
            dblAux = txtVariable4.Text
        Catch e As Exception
            clsError.subAnadeMensaje(e.Message & " en el campo: " & lblVariable4.Text)
        End Try 'Try

        Try
            dblAux = txtVariable5.Text
        Catch e As Exception
            clsError.subAnadeMensaje(e.Message & " en el campo: " & lblVariable5.Text)
        End Try 'Try

        Try
            dblAux = txtVariable6.Text
        Catch e As Exception
            clsError.subAnadeMensaje(e.Message & " en el campo: " & lblVariable6.Text)
        End Try 'Try

        ' strTitulo is set even when validation failed, so the error dialog below carries the
        ' distribution's title in every case.
        Select Case enuTipo
            Case clsCalculosEstadisticos.enuTiposDistribucion.gBinomial
                strTitulo = "Cálculo de la distribución Binomial"
                If Not (clsError.proHayErrores) Then
                    ' Binomial receives the mode code 0 read from its single mode item, which its
                    ' compute routine ignores.
                    subCalculaFuncionBinomial(CInt(cboModoCalculo.Text.Substring(1, 2)), clsError)
                End If 'If Not(clsError.proHayErrores)
            Case clsCalculosEstadisticos.enuTiposDistribucion.gNormal
                strTitulo = "Cálculo de la distribución Normal"
                If Not (clsError.proHayErrores) Then
                    subCalculaFuncionNormal(CInt(cboModoCalculo.Text.Substring(1, 2)), clsError)
                End If 'If Not(clsError.proHayErrores)
            Case clsCalculosEstadisticos.enuTiposDistribucion.gPoisson
                strTitulo = "Cálculo de la distribución Poisson"
                If Not (clsError.proHayErrores) Then
                    subCalculaFuncionPoisson(CInt(cboModoCalculo.Text.Substring(1, 2)), clsError)
                End If 'If Not(clsError.proHayErrores)
            Case clsCalculosEstadisticos.enuTiposDistribucion.gtStudent
                strTitulo = "Cálculo de la distribución t Student"
                If Not (clsError.proHayErrores) Then
                    subCalculaFunciontStudent(CInt(cboModoCalculo.Text.Substring(1, 2)), clsError)
                End If 'If Not(clsError.proHayErrores)
            Case clsCalculosEstadisticos.enuTiposDistribucion.gFSnedecor
                strTitulo = "Cálculo de la distribución F Snedecor"
                If Not (clsError.proHayErrores) Then
                    subCalculaFuncionFSnedecor(CInt(cboModoCalculo.Text.Substring(1, 2)), clsError)
                End If 'If Not(clsError.proHayErrores)
            Case clsCalculosEstadisticos.enuTiposDistribucion.gJiPearson
                strTitulo = "Cálculo de la distribución Ji² Pearson"
                If Not (clsError.proHayErrores) Then
                    subCalculaFuncionJiPearson(CInt(cboModoCalculo.Text.Substring(1, 2)), clsError)
                End If 'If Not(clsError.proHayErrores)
        End Select 'Select Case enuTipo

        ' Checked after the compute routine, which may have added messages of its own; with no
        ' errors no dialog appears and txtSalida holds the result.
        If clsError.proHayErrores = True Then
            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError(strTitulo, clsError)
        End If 'If clsError.proHayErrores = True

    End Sub 'subCalculaFuncionDistribucion

    ''' <summary>
    ''' Passes r, n and p in that order, taken from boxes 3, 1 and 2, so the defaults give
    ''' udtDistribucionBinomial(10, 250, 0.06). The result's CUM and CCUM fields are shown as F(r)
    ''' and 1-F(r).
    ''' </summary>
    Private Sub subCalculaFuncionBinomial(ByVal intSubOpcion As Integer, ByRef clsError As V15_LibClasesVB.clsError)

        Dim clsCalculos As New clsCalculosEstadisticos
        Dim udtResultado As New clsCalculosEstadisticos.udtResuldadoCalculos

        udtResultado = clsCalculos.udtDistribucionBinomial(CDbl(txtVariable3.Text), CDbl(txtVariable1.Text), CDbl(txtVariable2.Text), clsError)

        ' "F5" rounds to five decimals in the current culture, e.g. 0.123456 is shown as 0.12346
        ' with the culture's separator.
        txtSalida.Text = "F(r)=" & udtResultado.CUM.ToString("F5") & " " & "1-F(r)=" & udtResultado.CCUM.ToString("F5")

    End Sub 'subCalculaFuncionBinomial

    ''' <summary>
    ''' udtDistribucionPoisson takes the mode, then P, r and m, with 0 in the slot being solved for.
    ''' The answer sits in a different field per mode: P and Q for mode 1, S for r in mode 2, XLAM
    ''' for m in mode 3.
    ''' </summary>
    Private Sub subCalculaFuncionPoisson(ByVal intSubOpcion As Integer, ByRef clsError As V15_LibClasesVB.clsError)

        Dim clsCalculos As New clsCalculosEstadisticos
        Dim udtResuldadoPoisson As New clsCalculosEstadisticos.udtResuldadoCalculos

        Select Case intSubOpcion
            Case 1 'Cálculo de P a partir de m y r
                ' In mode 1 box 1 is m and box 2 is r, so box 2 is passed before box 1 to fill the
                ' r slot.
                udtResuldadoPoisson = clsCalculos.udtDistribucionPoisson(1, 0, CDbl(txtVariable2.Text), _
                                                                        CDbl(txtVariable1.Text), clsError)
                txtSalida.Text = "F(r)=" & udtResuldadoPoisson.P.ToString("F5") & " " & "1-F(r)=" & udtResuldadoPoisson.Q.ToString("F5")
            Case 2 'Cálculo de r a partir de P y m
                ' With the defaults P=0.8657 and m=43.2 this calls udtDistribucionPoisson(2,
                ' 0.8657, 0, 43.2) and shows S as r.
                udtResuldadoPoisson = clsCalculos.udtDistribucionPoisson(2, CDbl(txtVariable1.Text), 0, _
                                                                       CDbl(txtVariable2.Text), clsError)
                txtSalida.Text = "r=" & udtResuldadoPoisson.S.ToString("F5")
            Case 3 'Cálculo de m a partir de P y r
                udtResuldadoPoisson = clsCalculos.udtDistribucionPoisson(3, CDbl(txtVariable1.Text), CDbl(txtVariable2.Text), _
                                                                       0, clsError)
                txtSalida.Text = "m=" & udtResuldadoPoisson.XLAM.ToString("F5")
        End Select 'Select Case intSubOpcion

    End Sub 'subCalculaFuncionPoisson

    ''' <summary>
    ''' Arguments are mode, P, x, m and s, with 0 in the slot of the unknown; the boxes of each mode
    ''' already follow this order once the 0 is inserted. For example, mode 3 reads P, x and s from
    ''' boxes 1 to 3, calls (3, P, x, 0, s) and shows MEAN as m.
    ''' </summary>
    Private Sub subCalculaFuncionNormal(ByVal intSubOpcion As Integer, ByRef clsError As V15_LibClasesVB.clsError)

        Dim clsCalculos As New clsCalculosEstadisticos
        Dim udtResuldadoNormal As New clsCalculosEstadisticos.udtResuldadoCalculos

        Select Case intSubOpcion
            Case 1 'Cálculo de P a partir de x, m y s
                ' With the defaults this is (1, 0, 120, 100, 12); P and Q come back as the lower
                ' and upper cumulative probabilities shown as F(r) and 1-F(r).
                udtResuldadoNormal = clsCalculos.udtDistribucionNormal(1, 0, CDbl(txtVariable1.Text), _
                                                                       CDbl(txtVariable2.Text), CDbl(txtVariable3.Text), _
                                                                       clsError)
                txtSalida.Text = "F(r)=" & udtResuldadoNormal.P.ToString("F5") & " " & "1-F(r)=" & udtResuldadoNormal.Q.ToString("F5")
            Case 2 'Cálculo de x a partir de P, m y s
                udtResuldadoNormal = clsCalculos.udtDistribucionNormal(2, CDbl(txtVariable1.Text), 0, CDbl(txtVariable2.Text), _
                                                                       CDbl(txtVariable3.Text), clsError)
                txtSalida.Text = "x=" & udtResuldadoNormal.X.ToString("F5")
            Case 3 'Cálculo de m a partir de P, x y s
                udtResuldadoNormal = clsCalculos.udtDistribucionNormal(3, CDbl(txtVariable1.Text), CDbl(txtVariable2.Text), 0, _
                                                                       CDbl(txtVariable3.Text), clsError)
                txtSalida.Text = "m=" & udtResuldadoNormal.MEAN.ToString("F5")
            Case 4 'Cálculo de s a partir de P, x y m
                udtResuldadoNormal = clsCalculos.udtDistribucionNormal(4, CDbl(txtVariable1.Text), CDbl(txtVariable2.Text), CDbl(txtVariable3.Text), _
                                                                       0, clsError)
                txtSalida.Text = "s=" & udtResuldadoNormal.SD.ToString("F5")
        End Select 'Select Case intSubOpcion

    End Sub 'subCalculaFuncionNormal

    ''' <summary>
    ''' Argument order is mode, P, x, n with 0 for the unknown. In mode 1 the boxes hold n then x,
    ''' so box 2 is passed before box 1; in modes 2 and 3 box 1 is P and box 2 fills whichever of n
    ''' or x is known. T carries x and DF carries n in the inverse modes.
    ''' </summary>
    Private Sub subCalculaFunciontStudent(ByVal intSubOpcion As Integer, ByRef clsError As V15_LibClasesVB.clsError)

        Dim clsCalculos As New clsCalculosEstadisticos
        Dim udtResuldadotStudent As New clsCalculosEstadisticos.udtResuldadoCalculos

        Select Case intSubOpcion
            Case 1 'Cálculo de P a partir de n y x
                ' With the defaults this is (1, 0, 1, 5): x=1 from box 2 and n=5 from box 1.
                udtResuldadotStudent = clsCalculos.udtDistribuciontStudent(1, 0, CDbl(txtVariable2.Text), _
                                                                        CDbl(txtVariable1.Text), clsError)
                txtSalida.Text = "F(r)=" & udtResuldadotStudent.P.ToString("F5") & " " & "1-F(r)=" & udtResuldadotStudent.Q.ToString("F5")
            Case 2 'Cálculo de x a partir de P y n
                udtResuldadotStudent = clsCalculos.udtDistribuciontStudent(2, CDbl(txtVariable1.Text), 0, _
                                                                       CDbl(txtVariable2.Text), clsError)
                txtSalida.Text = "x=" & udtResuldadotStudent.T.ToString("F5")
            Case 3 'Cálculo de n a partir de P y x
                udtResuldadotStudent = clsCalculos.udtDistribuciontStudent(3, CDbl(txtVariable1.Text), CDbl(txtVariable2.Text), _
                                                                       0, clsError)
                txtSalida.Text = "n=" & udtResuldadotStudent.DF.ToString("F5")
        End Select 'Select Case intSubOpcion

    End Sub 'subCalculaFunciontStudent

    ''' <summary>
    ''' Argument order is mode, P, x, m, n with 0 for the unknown. Modes 3 and 4 keep x in box 3, so
    ''' box 3 goes to the x slot while box 2 goes to the n slot in mode 3 and to the m slot in mode
    ''' 4.
    ''' </summary>
    Private Sub subCalculaFuncionFSnedecor(ByVal intSubOpcion As Integer, ByRef clsError As V15_LibClasesVB.clsError)

        Dim clsCalculos As New clsCalculosEstadisticos
        Dim udtResuldadoFSnedecor As New clsCalculosEstadisticos.udtResuldadoCalculos

        Select Case intSubOpcion
            Case 1 'Cálculo de P a partir de x, m y n
                udtResuldadoFSnedecor = clsCalculos.udtDistribucionFSnedecor(1, 0, CDbl(txtVariable1.Text), _
                                                                       CDbl(txtVariable2.Text), CDbl(txtVariable3.Text), clsError)
                txtSalida.Text = "F(r)=" & udtResuldadoFSnedecor.P.ToString("F5") & " " & "1-F(r)=" & udtResuldadoFSnedecor.Q.ToString("F5")
            Case 2 'Cálculo de x a partir de P, m y n
                udtResuldadoFSnedecor = clsCalculos.udtDistribucionFSnedecor(2, CDbl(txtVariable1.Text), 0, _
                                                                       CDbl(txtVariable2.Text), CDbl(txtVariable3.Text), clsError)
                txtSalida.Text = "x=" & udtResuldadoFSnedecor.F.ToString("F5")
            Case 3 'Cálculo de m a partir de P, n y x
                udtResuldadoFSnedecor = clsCalculos.udtDistribucionFSnedecor(3, CDbl(txtVariable1.Text), CDbl(txtVariable3.Text), _
                                                                       0, CDbl(txtVariable2.Text), clsError)
                txtSalida.Text = "m=" & udtResuldadoFSnedecor.DFN.ToString("F5")
            Case 4 'Cálculo de n a partir de P, m y x
                udtResuldadoFSnedecor = clsCalculos.udtDistribucionFSnedecor(4, CDbl(txtVariable1.Text), CDbl(txtVariable3.Text), _
                                                                       CDbl(txtVariable2.Text), 0, clsError)
                txtSalida.Text = "n=" & udtResuldadoFSnedecor.DFD.ToString("F5")
        End Select 'Select Case intSubOpcion

    End Sub 'subCalculaFuncionFSnedecor

    ''' <summary>
    ''' Argument order is mode, P, x, n with 0 for the unknown, and the boxes match it directly:
    ''' mode 1 gives (1, 0, x, n), mode 2 gives (2, P, 0, n) and mode 3 gives (3, P, x, 0). X and DF
    ''' carry the answers of the inverse modes.
    ''' </summary>
    Private Sub subCalculaFuncionJiPearson(ByVal intSubOpcion As Integer, ByRef clsError As V15_LibClasesVB.clsError)

        Dim clsCalculos As New clsCalculosEstadisticos
        Dim udtResuldadoJiPearson As New clsCalculosEstadisticos.udtResuldadoCalculos

        Select Case intSubOpcion
            Case 1 'Cálculo de P a partir de x n
                udtResuldadoJiPearson = clsCalculos.udtDistribucionjiPearson(1, 0, CDbl(txtVariable1.Text), _
                                                                       CDbl(txtVariable2.Text), clsError)
                txtSalida.Text = "F(r)=" & udtResuldadoJiPearson.P.ToString("F5") & " " & "1-F(r)=" & udtResuldadoJiPearson.Q.ToString("F5")
            Case 2 'Cálculo de x a partir de P y n
                udtResuldadoJiPearson = clsCalculos.udtDistribucionjiPearson(2, CDbl(txtVariable1.Text), 0, _
                                                                       CDbl(txtVariable2.Text), clsError)
                txtSalida.Text = "x=" & udtResuldadoJiPearson.X.ToString("F5")
            Case 3 'Cálculo de n a partir de P y x
                ' With the defaults this is (3, 0.0374, 1, 0), and DF is shown as n.
                udtResuldadoJiPearson = clsCalculos.udtDistribucionjiPearson(3, CDbl(txtVariable1.Text), CDbl(txtVariable2.Text), _
                                                                       0, clsError)
                txtSalida.Text = "n=" & udtResuldadoJiPearson.DF.ToString("F5")
        End Select 'Select Case intSubOpcion

    End Sub 'subCalculaFuncionJiPearson

#End Region

End Class 'frmDistribuciones
