' Builds a results window for statistical calculations on top of a spreadsheet-backed data form
' that is loaded from an Excel 97 template. The constructor hands the template name and folder to
' the base form and then calls subInvocacionDespuesConstructor. That method picks the caption, the
' per-sheet display options, the size and the border style from the requested result kind. Every
' window, whatever its kind, consumes one value of the shared gintContadorVentana counter, which
' supplies the caption suffix. Sheet-specific options are always applied to sheets 1 and 2 of the
' loaded workbook.
Option Strict Off
Option Explicit On

Imports V15_LibClasesVB

Public Class frmResultadosEstadisticos
    Inherits frmHijoDatos

    'Declaraciones constantes de usuario
    Const CONST_DESCRIPTOR_FORMULARIO As String = "frmResEst"
    ''' <summary>
    ''' Error identifier formed by prefixing the form descriptor, giving "frmResEst-Indefinido".
    ''' </summary>
    Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Indefinido"

    ''' <summary>
    ''' Result kind chosen by the caller; it is set once during construction and drives the whole
    ''' layout switch below.
    ''' </summary>
    Private _enuTipo As clsCalculosEstadisticos.enuResultadosEstadisticos

    ''' <summary>
    ''' clsError is passed ByRef and forwarded both to the base constructor and to the configuration
    ''' step, so both can report into the caller's error object.
    ''' </summary>
    Public Sub New(ByVal enuTipo As clsCalculosEstadisticos.enuResultadosEstadisticos, ByVal strPlantilla As String, ByRef clsError As V15_LibClasesVB.clsError)
        ' The template path is the initial directory followed by the templates subfolder, so
        ' gstrDirectorioInicial must be set before any results window is created.
        MyBase.New(strPlantilla, gstrDirectorioInicial & CONST_DIRECTORIO_PLANTILLAS, enuTipoFichero.gXLS97, True, clsError)
        ' Configuration runs before InitializeComponent and already uses AxF1Book and
        ' mnuHerramientas, so both must exist once the base constructor returns or this call
        ' fails.
        subInvocacionDespuesConstructor(enuTipo, clsError)
        'Llamada necesaria para el diseñador.
        InitializeComponent()

        'Añada cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Stores the result kind, applies common window defaults, then overrides caption, sheet
    ''' options and size per kind; it also advances the global window counter, so calling it twice
    ''' would skip a number.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByVal enuTipo As clsCalculosEstadisticos.enuResultadosEstadisticos, ByRef clsError As V15_LibClasesVB.clsError)

        _enuTipo = enuTipo

        ' Defaults shared by every kind: fixed border, no maximize, centred on the parent; only
        ' the two design-of-experiments cases switch back to a sizable, maximizable window.
        mnuHerramientas.Visible = False
        Me.MaximizeBox = False
        Me.MinimizeBox = True
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.StartPosition = FormStartPosition.CenterParent

        ' Each case writes Sheet first and then the Show properties, so the two groups of settings
        ' are applied to sheet 1 and to sheet 2 separately. A value matching no case keeps the
        ' designer's caption and size, but the counter still advances.
        Select Case _enuTipo
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.gParametrosEstadisticosBasicos
                ' The counter is formatted with at least two digits and appended without a space,
                ' e.g. counter 3 gives "Parámetros Estadísticos Básicos03", and 100 gives
                ' "...100".
                Me.Text = "Parámetros Estadísticos Básicos" & gintContadorVentana.ToString("00")
                Me.AxF1Book.Sheet = 1
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                ' In this kind, sheet 1 can scroll vertically while sheet 2 has no scroll bars at
                ' all.
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.Sheet = 2
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.Height = 320
                Me.Width = 415
            ' Histograms are the only fixed-size kind that keeps the vertical scroll bar on sheet
            ' 2 as well as on sheet 1.
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.gHistogramas
                Me.Text = "Histogramas" & gintContadorVentana.ToString("00")
                Me.AxF1Book.Sheet = 1
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.Sheet = 2
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                ' The sizes are in pixels and differ per kind, e.g. 310 by 570 here against 320 by
                ' 415 for the basic parameters.
                Me.Height = 310
                Me.Width = 570
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.gRegresionLinealSimple
                Me.Text = "Regresión Lineal Simple" & gintContadorVentana.ToString("00")
                Me.AxF1Book.Sheet = 1
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.Sheet = 2
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.Height = 300
                Me.Width = 680
            ' Same sheet options as the regression case, but a much shorter window (200 against
            ' 300 pixels high).
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.gDiagramaCuantil
                Me.Text = "Diagrama Cuantil-Cuantil" & gintContadorVentana.ToString("00")
                Me.AxF1Book.Sheet = 1
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.Sheet = 2
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.Height = 200
                Me.Width = 680
            ' Grubbs, mean, mean-difference and variance-ratio contrasts all share one sheet
            ' layout and differ only in caption and size.
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.gContrasteGrubbs
                Me.Text = "Contraste de Grubbs" & gintContadorVentana.ToString("00")
                Me.AxF1Book.Sheet = 1
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.Sheet = 2
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.Height = 280
                Me.Width = 415
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.gContrasteMedia
                Me.Text = "Contraste sobre la media" & gintContadorVentana.ToString("00")
                Me.AxF1Book.Sheet = 1
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.Sheet = 2
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.Height = 280
                Me.Width = 435
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.gContrasteDiferenciaMedias
                Me.Text = "Contraste sobre la diferencia de las medias" & gintContadorVentana.ToString("00")
                Me.AxF1Book.Sheet = 1
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.Sheet = 2
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                ' The mean-difference and variance-ratio contrasts use identical dimensions, 300
                ' by 480.
                Me.Height = 300
                Me.Width = 480
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.gContrasteCocienteVarianzas
                Me.Text = "Contraste sobre el cociente de varianzas" & gintContadorVentana.ToString("00")
                Me.AxF1Book.Sheet = 1
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.Sheet = 2
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.Height = 300
                Me.Width = 480
            ' The single-factor design is the first kind to enable the horizontal scroll bar on
            ' sheet 1, which suits wider result tables.
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.gDisenoUnifactorial
                Me.Text = "Diseño unifactorial" & gintContadorVentana.ToString("00")
                Me.AxF1Book.Sheet = 1
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.Sheet = 2
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.Height = 300
                Me.Width = 780
                ' These lines replace the fixed-window defaults set before the Select, so the user
                ' can resize or maximize this result.
                Me.MaximizeBox = True
                Me.MinimizeBox = True
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                Me.StartPosition = FormStartPosition.CenterParent
            ' Same sheet options and window style as the single-factor design, but the window is
            ' taller (500 against 300 pixels).
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.gDisenoBifactorialSinReplicas
                Me.Text = "Diseño bifactorial completo sin réplicas" & gintContadorVentana.ToString("00")
                Me.AxF1Book.Sheet = 1
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                Me.AxF1Book.Sheet = 2
                Me.AxF1Book.ShowRowHeading = False
                Me.AxF1Book.ShowColHeading = False
                Me.AxF1Book.ShowGridLines = False
                Me.AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1Off
                Me.AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1On
                ' At 500 by 780, this is the largest initial size of any kind.
                Me.Height = 500
                Me.Width = 780
                Me.MaximizeBox = True
                Me.MinimizeBox = True
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                Me.StartPosition = FormStartPosition.CenterParent
        End Select

        ' The increment comes after the caption is built, so the window shows the value from
        ' before the increment, and the next window gets the following number. The counter is
        ' shared by all instances of this form and lives outside this class.
        gintContadorVentana += 1

        'Devolvemos el foco a la hoja de cálculo
        Me.AxF1Book.Focus()

    End Sub
End Class
