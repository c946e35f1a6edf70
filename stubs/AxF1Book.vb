' Stand-in for the Formula One spreadsheet ActiveX control (AxTTF160.AxF1Book and TTF160 constants).
Namespace AxTTF160
    Public Class AxF1Book
        Inherits UserControl

        Public Event ModifiedEvent(ByVal sender As Object, ByVal e As EventArgs)

        Public Property OcxState() As AxHost.State
        Public Property Sheet() As Integer
        Public Property ShowRowHeading() As Boolean
        Public Property ShowColHeading() As Boolean
        Public Property ShowGridLines() As Boolean
        Public Property ShowHScrollBar() As TTF160.F1ShowOffOnAutoConstants
        Public Property ShowVScrollBar() As TTF160.F1ShowOffOnAutoConstants
        Public ReadOnly Property Selection() As String
            Get
                Return ""
            End Get
        End Property
        Public Property NumberRC(ByVal intFila As Integer, ByVal intColumna As Integer) As Double
            Get
                Return 0
            End Get
            Set(ByVal value As Double)
            End Set
        End Property
        Public Property NumberSRC(ByVal intHoja As Integer, ByVal intFila As Integer, ByVal intColumna As Integer) As Double
            Get
                Return 0
            End Get
            Set(ByVal value As Double)
            End Set
        End Property
        Public Property TextRC(ByVal intFila As Integer, ByVal intColumna As Integer) As String
            Get
                Return ""
            End Get
            Set(ByVal value As String)
            End Set
        End Property
        Public Property TextSRC(ByVal intHoja As Integer, ByVal intFila As Integer, ByVal intColumna As Integer) As String
            Get
                Return ""
            End Get
            Set(ByVal value As String)
            End Set
        End Property
        Public Sub SetActiveCell(ByVal intFila As Integer, ByVal intColumna As Integer)
        End Sub
        Public Sub SetBorder(ByVal nOutline As Integer, ByVal nLeft As Integer, ByVal nRight As Integer, ByVal nTop As Integer,
                             ByVal nBottom As Integer, ByVal nShade As Integer, ByVal crOutline As UInteger, ByVal crLeft As UInteger,
                             ByVal crRight As UInteger, ByVal crTop As UInteger, ByVal crBottom As UInteger)
        End Sub
        Public Sub Read(ByVal strFichero As String, ByRef intTipoFichero As Integer)
        End Sub
        Public Sub Write(ByVal strFichero As String, ByVal intTipoFichero As Integer)
        End Sub
        Public Sub EditCut()
        End Sub
        Public Sub EditCopy()
        End Sub
        Public Sub EditPaste()
        End Sub
        Public Sub EditDelete()
        End Sub
        Public Sub FindDlg()
        End Sub
        Public Sub ReplaceDlg()
        End Sub
        Public Sub FilePageSetupDlg()
        End Sub
        Public Sub FilePrintPreview()
        End Sub
        Public Sub FilePrint(ByVal blnMuestraDialogo As Boolean)
        End Sub
    End Class
End Namespace

Namespace TTF160
    Public Enum F1ShowOffOnAutoConstants
        F1Off = 0
        F1On = 1
    End Enum
End Namespace
