' Stand-in for the Formula One spreadsheet ActiveX control (AxTTF160.AxF1Book and TTF160 constants):
' a book of sheets, one DataGridView a sheet on the tabs of a TabControl. .xls (and .vts, the same
' HSSF bytes) through NPOI; clipboard as tab-separated text, find/replace dialog and printing of the
' current sheet.
Namespace AxTTF160
    Public Class AxF1Book
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' Every sheet built here has a fixed 1000 rows and 52 columns (A to AZ), while the Formula
        ''' One control addresses far more. Read writes each file cell into the grid at its own row
        ''' and column, so a workbook with data past row 1000 or column AZ fails while loading
        ''' instead of opening.
        ''' </summary>
        Private Const CONST_FILAS As Integer = 1000
        Private Const CONST_COLUMNAS As Integer = 52
        ' Unidades de ancho de columna de Excel (1/256 de carácter) por píxel
        Private Const CONST_ANCHO_EXCEL As Integer = 36

        Public Event ModifiedEvent(ByVal sender As Object, ByVal e As EventArgs)

        Private tabHojas As New TabControl With {.Dock = DockStyle.Fill, .Alignment = TabAlignment.Bottom}
        Private WithEvents prnDocumento As New PrintDocument
        Private _intFilaImpresa As Integer

        Public Sub New()
            Controls.Add(tabHojas)
            subAnadeHoja("Hoja1")
        End Sub

        Public Property OcxState() As AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Sub subAnadeHoja(ByVal strNombre As String)
            Dim grdNueva As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersWidth = 50}
            Dim tabNueva As New TabPage(strNombre)

            For intColumna As Integer = 1 To CONST_COLUMNAS
                grdNueva.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = fntLetraColumna(intColumna), .Width = 64, .SortMode = DataGridViewColumnSortMode.NotSortable})
            Next
            grdNueva.Rows.Add(CONST_FILAS)
            For Each udtFila As DataGridViewRow In grdNueva.Rows
                udtFila.HeaderCell.Value = (udtFila.Index + 1).ToString
            Next
            AddHandler grdNueva.CellValueChanged, AddressOf grdHoja_CellValueChanged
            AddHandler grdNueva.CellPainting, AddressOf grdHoja_CellPainting
            AddHandler grdNueva.MouseMove, AddressOf grdHoja_MouseMove
            tabNueva.Controls.Add(grdNueva)
            tabHojas.TabPages.Add(tabNueva)
        End Sub

        Private Function grdHoja(ByVal intHoja As Integer) As DataGridView
            Return CType(tabHojas.TabPages(intHoja - 1).Controls(0), DataGridView)
        End Function

        Private Shared Function fntLetraColumna(ByVal intColumna As Integer) As String
            Return If(intColumna > 26, Chr(64 + (intColumna - 1) \ 26), "") & Chr(65 + (intColumna - 1) Mod 26)
        End Function

        ''' <summary>
        ''' Un número guardado como tal o un texto que se lee como número; si no, False y 0.
        ''' </summary>
        Private Shared Function blnNumero(ByVal objValor As Object, ByRef dblNumero As Double) As Boolean
            If TypeOf objValor Is Double Then dblNumero = CDbl(objValor) : Return True
            Return Double.TryParse(Convert.ToString(objValor), dblNumero)
        End Function

        Public Property Sheet() As Integer
            Get
                Return tabHojas.SelectedIndex + 1
            End Get
            Set(ByVal value As Integer)
                tabHojas.SelectedIndex = value - 1
            End Set
        End Property

        Public WriteOnly Property ShowRowHeading() As Boolean
            Set(ByVal value As Boolean)
                grdHoja(Sheet).RowHeadersVisible = value
            End Set
        End Property

        Public WriteOnly Property ShowColHeading() As Boolean
            Set(ByVal value As Boolean)
                grdHoja(Sheet).ColumnHeadersVisible = value
            End Set
        End Property

        Public WriteOnly Property ShowGridLines() As Boolean
            Set(ByVal value As Boolean)
                grdHoja(Sheet).CellBorderStyle = If(value, DataGridViewCellBorderStyle.Single, DataGridViewCellBorderStyle.None)
            End Set
        End Property

        Public WriteOnly Property ShowHScrollBar() As TTF160.F1ShowOffOnAutoConstants
            Set(ByVal value As TTF160.F1ShowOffOnAutoConstants)
                subBarraDesplazamiento(ScrollBars.Horizontal, value)
            End Set
        End Property

        Public WriteOnly Property ShowVScrollBar() As TTF160.F1ShowOffOnAutoConstants
            Set(ByVal value As TTF160.F1ShowOffOnAutoConstants)
                subBarraDesplazamiento(ScrollBars.Vertical, value)
            End Set
        End Property

        ''' <summary>
        ''' Any value other than F1On hides the bar. This differs from the control, whose auto
        ''' setting shows a scroll bar only when the sheet needs one.
        ''' </summary>
        Private Sub subBarraDesplazamiento(ByVal enuBarra As ScrollBars, ByVal enuMuestra As TTF160.F1ShowOffOnAutoConstants)
            If enuMuestra = TTF160.F1ShowOffOnAutoConstants.F1On Then
                grdHoja(Sheet).ScrollBars = grdHoja(Sheet).ScrollBars Or enuBarra
            Else
                grdHoja(Sheet).ScrollBars = grdHoja(Sheet).ScrollBars And Not enuBarra
            End If
        End Sub

        ''' <summary>
        ''' Las celdas seleccionadas en bloques "$B$2:$B$11" (una celda: "$B$5") separados por ",", de
        ''' izquierda a derecha. Las columnas contiguas con las mismas filas forman un solo bloque.
        ''' </summary>
        Public ReadOnly Property Selection() As String
            Get
                Dim lstBloques As New List(Of Rectangle)

                For Each udtCelda As DataGridViewCell In grdHoja(Sheet).SelectedCells.Cast(Of DataGridViewCell).OrderBy(Function(c) c.ColumnIndex).ThenBy(Function(c) c.RowIndex)
                    Dim intUltimo As Integer = lstBloques.Count - 1
                    If intUltimo >= 0 AndAlso lstBloques(intUltimo).X = udtCelda.ColumnIndex AndAlso lstBloques(intUltimo).Bottom = udtCelda.RowIndex Then
                        lstBloques(intUltimo) = New Rectangle(udtCelda.ColumnIndex, lstBloques(intUltimo).Y, 1, lstBloques(intUltimo).Height + 1)
                    Else
                        lstBloques.Add(New Rectangle(udtCelda.ColumnIndex, udtCelda.RowIndex, 1, 1))
                    End If
                Next
                For intBloque As Integer = lstBloques.Count - 1 To 1 Step -1
                    Dim udtBloque As Rectangle = lstBloques(intBloque)
                    Dim intIzquierdo As Integer = lstBloques.FindIndex(Function(b) b.Right = udtBloque.X AndAlso b.Y = udtBloque.Y AndAlso b.Height = udtBloque.Height)
                    If intIzquierdo <> -1 Then
                        lstBloques(intIzquierdo) = Rectangle.Union(lstBloques(intIzquierdo), udtBloque)
                        lstBloques.RemoveAt(intBloque)
                    End If
                Next
                Return String.Join(",", lstBloques.Select(Function(b) fntReferencia(b.X, b.Y) & If(b.Width * b.Height > 1, ":" & fntReferencia(b.Right - 1, b.Bottom - 1), "")))
            End Get
        End Property

        Private Shared Function fntReferencia(ByVal intColumna As Integer, ByVal intFila As Integer) As String
            Return "$" & fntLetraColumna(intColumna + 1) & "$" & (intFila + 1).ToString
        End Function

        Public ReadOnly Property NumberRC(ByVal intFila As Integer, ByVal intColumna As Integer) As Double
            Get
                Dim dblNumero As Double
                blnNumero(grdHoja(Sheet)(intColumna - 1, intFila - 1).Value, dblNumero)
                Return dblNumero
            End Get
        End Property

        Public WriteOnly Property NumberSRC(ByVal intHoja As Integer, ByVal intFila As Integer, ByVal intColumna As Integer) As Double
            Set(ByVal value As Double)
                grdHoja(intHoja)(intColumna - 1, intFila - 1).Value = value
            End Set
        End Property

        Public Property TextRC(ByVal intFila As Integer, ByVal intColumna As Integer) As String
            Get
                Return Convert.ToString(grdHoja(Sheet)(intColumna - 1, intFila - 1).Value)
            End Get
            Set(ByVal value As String)
                grdHoja(Sheet)(intColumna - 1, intFila - 1).Value = value
            End Set
        End Property

        Public WriteOnly Property TextSRC(ByVal intHoja As Integer, ByVal intFila As Integer, ByVal intColumna As Integer) As String
            Set(ByVal value As String)
                grdHoja(intHoja)(intColumna - 1, intFila - 1).Value = value
            End Set
        End Property

        Public Sub SetActiveCell(ByVal intFila As Integer, ByVal intColumna As Integer)
            grdHoja(Sheet).CurrentCell = grdHoja(Sheet)(intColumna - 1, intFila - 1)
        End Sub

        ''' <summary>
        ''' Estilos de línea (mayor que 0: grosor) y colores Win32 de los bordes de la celda activa.
        ''' </summary>
        Public Sub SetBorder(ByVal nOutline As Integer, ByVal nLeft As Integer, ByVal nRight As Integer, ByVal nTop As Integer,
                             ByVal nBottom As Integer, ByVal nShade As Integer, ByVal crOutline As UInteger, ByVal crLeft As UInteger,
                             ByVal crRight As UInteger, ByVal crTop As UInteger, ByVal crBottom As UInteger)
            ' Only the active cell gets borders here, and nOutline is folded into each of its four
            ' sides; nShade is never used. In the Formula One control, SetBorder acts on the whole
            ' selection, and the outline style is drawn around the outside of the selected range.
            Dim intEstilos() As Integer = {nLeft, nTop, nRight, nBottom}
            Dim udtColores() As UInteger = {crLeft, crTop, crRight, crBottom}

            grdHoja(Sheet).CurrentCell.Tag = Enumerable.Range(0, 4).Select(Function(i) If(Math.Max(nOutline, intEstilos(i)) > 0, New Pen(ColorTranslator.FromWin32(CInt(udtColores(i))), Math.Max(nOutline, intEstilos(i))), Nothing)).ToArray()
            grdHoja(Sheet).InvalidateCell(grdHoja(Sheet).CurrentCell)
        End Sub

        Private Sub grdHoja_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse CType(sender, DataGridView)(e.ColumnIndex, e.RowIndex).Tag Is Nothing Then Return
            Dim udtBordes() As Pen = CType(CType(sender, DataGridView)(e.ColumnIndex, e.RowIndex).Tag, Pen())
            Dim udtCelda As Rectangle = e.CellBounds
            Dim udtEsquinas() As Point = {New Point(udtCelda.Left, udtCelda.Bottom - 1), udtCelda.Location, New Point(udtCelda.Right - 1, udtCelda.Top), New Point(udtCelda.Right - 1, udtCelda.Bottom - 1), New Point(udtCelda.Left, udtCelda.Bottom - 1)}

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            For intLado As Integer = 0 To 3
                If udtBordes(intLado) IsNot Nothing Then e.Graphics.DrawLine(udtBordes(intLado), udtEsquinas(intLado), udtEsquinas(intLado + 1))
            Next
            e.Handled = True
        End Sub

        Private Sub grdHoja_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If CType(sender, DataGridView).IsCurrentCellInEditMode Then RaiseEvent ModifiedEvent(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Arrastrar con el botón izquierdo selecciona el bloque desde la celda activa (con Ctrl, lo añade).
        ''' </summary>
        Private Sub grdHoja_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim grdDatos As DataGridView = CType(sender, DataGridView)
            Dim udtPunto As DataGridView.HitTestInfo = grdDatos.HitTest(e.X, e.Y)

            If e.Button <> MouseButtons.Left OrElse udtPunto.Type <> DataGridViewHitTestType.Cell OrElse grdDatos.CurrentCell Is Nothing Then Return
            If ModifierKeys <> Keys.Control Then grdDatos.ClearSelection()
            For intColumna As Integer = Math.Min(grdDatos.CurrentCell.ColumnIndex, udtPunto.ColumnIndex) To Math.Max(grdDatos.CurrentCell.ColumnIndex, udtPunto.ColumnIndex)
                For intFila As Integer = Math.Min(grdDatos.CurrentCell.RowIndex, udtPunto.RowIndex) To Math.Max(grdDatos.CurrentCell.RowIndex, udtPunto.RowIndex)
                    grdDatos(intColumna, intFila).Selected = True
                Next
            Next
        End Sub

        ''' <summary>
        ''' Lee todas las hojas del libro; .vts y .xls tienen el mismo formato (HSSF).
        ''' </summary>
        Public Sub Read(ByVal strFichero As String, ByRef intTipoFichero As Integer)
            ' Unlike the control, this stub never sets intTipoFichero to the format it read. Cell
            ' content comes from NPOI's ToString, so a formula cell arrives as its formula text
            ' rather than its calculated value. Nothing on the sheet is recalculated, and Write
            ' then saves that text as a plain string. The control instead keeps formulas and
            ' evaluates them.
            Dim wbLibro As NPOI.HSSF.UserModel.HSSFWorkbook

            Using stmFichero As New IO.FileStream(strFichero, IO.FileMode.Open, IO.FileAccess.Read)
                wbLibro = New NPOI.HSSF.UserModel.HSSFWorkbook(stmFichero)
            End Using
            tabHojas.TabPages.Clear()
            For intHoja As Integer = 1 To wbLibro.NumberOfSheets
                Dim udtHoja As NPOI.SS.UserModel.ISheet = wbLibro.GetSheetAt(intHoja - 1)
                subAnadeHoja(udtHoja.SheetName)
                For intColumna As Integer = 0 To CONST_COLUMNAS - 1
                    grdHoja(intHoja).Columns(intColumna).Width = udtHoja.GetColumnWidth(intColumna) \ CONST_ANCHO_EXCEL
                Next
                For Each udtFila As NPOI.SS.UserModel.IRow In udtHoja
                    For Each udtCelda As NPOI.SS.UserModel.ICell In udtFila
                        grdHoja(intHoja)(udtCelda.ColumnIndex, udtFila.RowNum).Value = If(udtCelda.CellType = NPOI.SS.UserModel.CellType.Numeric, CObj(udtCelda.NumericCellValue), udtCelda.ToString)
                    Next
                Next
            Next
        End Sub

        ''' <summary>
        ''' intTipoFichero is ignored: the file is always written in the HSSF (.xls) format,
        ''' whatever type is asked for. The control chooses the output format from this argument.
        ''' Only values, column widths and sheet names are saved. Borders set through SetBorder live
        ''' only in cell tags and are not written, although the control keeps cell formatting in its
        ''' files.
        ''' </summary>
        Public Sub Write(ByVal strFichero As String, ByVal intTipoFichero As Integer)
            Dim wbLibro As New NPOI.HSSF.UserModel.HSSFWorkbook
            Dim dblNumero As Double

            For Each tabHoja As TabPage In tabHojas.TabPages
                Dim udtHoja As NPOI.SS.UserModel.ISheet = wbLibro.CreateSheet(tabHoja.Text)
                Dim grdDatos As DataGridView = CType(tabHoja.Controls(0), DataGridView)
                For Each colDatos As DataGridViewColumn In grdDatos.Columns
                    udtHoja.SetColumnWidth(colDatos.Index, colDatos.Width * CONST_ANCHO_EXCEL)
                Next
                For Each udtFila As DataGridViewRow In grdDatos.Rows
                    For Each udtCelda As DataGridViewCell In udtFila.Cells
                        If Convert.ToString(udtCelda.Value) <> "" Then
                            Dim udtNueva As NPOI.SS.UserModel.ICell = If(udtHoja.GetRow(udtFila.Index), udtHoja.CreateRow(udtFila.Index)).CreateCell(udtCelda.ColumnIndex)
                            If blnNumero(udtCelda.Value, dblNumero) Then
                                udtNueva.SetCellValue(dblNumero)
                            Else
                                udtNueva.SetCellValue(Convert.ToString(udtCelda.Value))
                            End If
                        End If
                    Next
                Next
            Next
            Using stmFichero As New IO.FileStream(strFichero, IO.FileMode.Create)
                wbLibro.Write(stmFichero)
            End Using
        End Sub

        Public Sub EditCut()
            EditCopy()
            EditDelete()
        End Sub

        ''' <summary>
        ''' Copia el rectángulo que abarca la selección: filas separadas por saltos de línea y celdas por tabuladores.
        ''' </summary>
        Public Sub EditCopy()
            Dim lstCeldas As IEnumerable(Of DataGridViewCell) = grdHoja(Sheet).SelectedCells.Cast(Of DataGridViewCell)()
            Dim intPrimeraFila As Integer = lstCeldas.Min(Function(c) c.RowIndex)
            Dim intPrimeraColumna As Integer = lstCeldas.Min(Function(c) c.ColumnIndex)

            Clipboard.SetText(String.Join(vbCrLf, Enumerable.Range(intPrimeraFila, lstCeldas.Max(Function(c) c.RowIndex) - intPrimeraFila + 1).Select(
                Function(intFila) String.Join(vbTab, Enumerable.Range(intPrimeraColumna, lstCeldas.Max(Function(c) c.ColumnIndex) - intPrimeraColumna + 1).Select(Function(intColumna) Convert.ToString(grdHoja(Sheet)(intColumna, intFila).Value))))))
        End Sub

        ''' <summary>
        ''' Pega el texto del portapapeles a partir de la celda activa.
        ''' </summary>
        Public Sub EditPaste()
            Dim strFilas() As String = Clipboard.GetText().Replace(vbCr, "").TrimEnd(ControlChars.Lf).Split(ControlChars.Lf)
            Dim celActiva As DataGridViewCell = grdHoja(Sheet).CurrentCell

            For intFila As Integer = 0 To strFilas.Length - 1
                Dim strCeldas() As String = strFilas(intFila).Split(ControlChars.Tab)
                For intColumna As Integer = 0 To strCeldas.Length - 1
                    grdHoja(Sheet)(celActiva.ColumnIndex + intColumna, celActiva.RowIndex + intFila).Value = strCeldas(intColumna)
                Next
            Next
            RaiseEvent ModifiedEvent(Me, EventArgs.Empty)
        End Sub

        Public Sub EditDelete()
            For Each celBorrada As DataGridViewCell In grdHoja(Sheet).SelectedCells
                celBorrada.Value = Nothing
            Next
            RaiseEvent ModifiedEvent(Me, EventArgs.Empty)
        End Sub

        Public Sub FindDlg()
            Using frmDialogo As New frmBuscaHoja(Me, False)
                frmDialogo.ShowDialog(Me)
            End Using
        End Sub

        Public Sub ReplaceDlg()
            Using frmDialogo As New frmBuscaHoja(Me, True)
                frmDialogo.ShowDialog(Me)
            End Using
        End Sub

        ''' <summary>
        ''' Hace activa la siguiente celda (por filas, volviendo al principio) cuyo texto contiene
        ''' strBuscar, sin distinguir mayúsculas.
        ''' </summary>
        Friend Function blnBuscaSiguiente(ByVal strBuscar As String) As Boolean
            Dim grdDatos As DataGridView = grdHoja(Sheet)
            Dim intCeldas As Integer = grdDatos.RowCount * grdDatos.ColumnCount
            Dim intInicio As Integer = grdDatos.CurrentCell.RowIndex * grdDatos.ColumnCount + grdDatos.CurrentCell.ColumnIndex

            For intPaso As Integer = 1 To intCeldas
                Dim intCelda As Integer = (intInicio + intPaso) Mod intCeldas
                Dim celDatos As DataGridViewCell = grdDatos(intCelda Mod grdDatos.ColumnCount, intCelda \ grdDatos.ColumnCount)
                If InStr(Convert.ToString(celDatos.Value), strBuscar, CompareMethod.Text) > 0 Then
                    grdDatos.CurrentCell = celDatos
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Reemplaza el texto en la celda activa si lo contiene y busca el siguiente.
        ''' </summary>
        Friend Function blnReemplaza(ByVal strBuscar As String, ByVal strReemplazo As String) As Boolean
            Dim celActiva As DataGridViewCell = grdHoja(Sheet).CurrentCell

            If InStr(Convert.ToString(celActiva.Value), strBuscar, CompareMethod.Text) > 0 Then
                celActiva.Value = Replace(Convert.ToString(celActiva.Value), strBuscar, strReemplazo, Compare:=CompareMethod.Text)
                RaiseEvent ModifiedEvent(Me, EventArgs.Empty)
            End If
            Return blnBuscaSiguiente(strBuscar)
        End Function

        Public Sub FilePageSetupDlg()
            Using dlgPagina As New PageSetupDialog With {.Document = prnDocumento}
                dlgPagina.ShowDialog()
            End Using
        End Sub

        Public Sub FilePrintPreview()
            Using dlgVista As New PrintPreviewDialog With {.Document = prnDocumento}
                V15_LibClasesVB.modModuloGeneral.subActivaImprimirVistaPreliminar(dlgVista)
                dlgVista.ShowDialog()
            End Using
        End Sub

        Public Sub FilePrint(ByVal blnMuestraDialogo As Boolean)
            Using dlgImprimir As New PrintDialog With {.Document = prnDocumento}
                If Not blnMuestraDialogo OrElse dlgImprimir.ShowDialog() = DialogResult.OK Then
                    ' La vista preliminar de Mono deja en el documento su controlador, que no imprime.
                    prnDocumento.PrintController = New StandardPrintController
                    prnDocumento.Print()
                End If
            End Using
        End Sub

        Private Sub prnDocumento_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles prnDocumento.BeginPrint
            _intFilaImpresa = 0
        End Sub

        ''' <summary>
        ''' Imprime las celdas usadas de la hoja actual (de A1 a la última fila y columna con datos),
        ''' tantas filas como quepan en cada página.
        ''' </summary>
        Private Sub prnDocumento_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles prnDocumento.PrintPage
            Dim grdDatos As DataGridView = grdHoja(Sheet)
            Dim lstUsadas As IEnumerable(Of DataGridViewCell) = grdDatos.Rows.Cast(Of DataGridViewRow).SelectMany(Function(f) f.Cells.Cast(Of DataGridViewCell)).Where(Function(c) Convert.ToString(c.Value) <> "")
            Dim intUltimaFila As Integer = lstUsadas.Select(Function(c) c.RowIndex).DefaultIfEmpty(-1).Max()
            Dim intUltimaColumna As Integer = lstUsadas.Select(Function(c) c.ColumnIndex).DefaultIfEmpty(-1).Max()
            Dim intAlto As Integer = grdDatos.Font.Height + 4
            Dim intY As Integer = 0

            ' Mono coloca mal el texto en la impresora: la página se dibuja en una imagen de 200 ppp
            ' (la unidad, como en MarginBounds, es la centésima de pulgada).
            Using bmpPagina As New Bitmap(e.MarginBounds.Width * 2, e.MarginBounds.Height * 2)
                Using grfPagina As Graphics = Graphics.FromImage(bmpPagina)
                    grfPagina.Clear(Color.White)
                    grfPagina.ScaleTransform(2, 2)
                    Do While _intFilaImpresa <= intUltimaFila AndAlso intY + intAlto <= e.MarginBounds.Height
                        Dim intX As Integer = 0
                        For intColumna As Integer = 0 To intUltimaColumna
                            grfPagina.DrawRectangle(Pens.LightGray, intX, intY, grdDatos.Columns(intColumna).Width, intAlto)
                            grfPagina.DrawString(Convert.ToString(grdDatos(intColumna, _intFilaImpresa).FormattedValue), grdDatos.Font, Brushes.Black, intX + 2, intY + 2)
                            intX += grdDatos.Columns(intColumna).Width
                        Next
                        intY += intAlto
                        _intFilaImpresa += 1
                    Loop
                End Using
                e.Graphics.DrawImage(bmpPagina, e.MarginBounds)
            End Using
            e.HasMorePages = _intFilaImpresa <= intUltimaFila
        End Sub
    End Class

    ''' <summary>
    ''' Diálogo de Buscar y de Reemplazar sobre la hoja actual del libro.
    ''' </summary>
    Public Class frmBuscaHoja
        Inherits Form

        Public txtBuscar As New TextBox With {.Location = New Point(110, 10), .Width = 180}
        Public txtReemplazar As New TextBox With {.Location = New Point(110, 40), .Width = 180}
        Public cmdBuscar As New Button With {.Text = "Buscar siguiente", .Location = New Point(300, 8), .Width = 110}
        Public cmdReemplazar As New Button With {.Text = "Reemplazar", .Location = New Point(300, 38), .Width = 110}
        Public lblEstado As New Label With {.Location = New Point(10, 70), .AutoSize = True}

        Public Sub New(ByVal bookLibro As AxF1Book, ByVal blnReemplazar As Boolean)
            Text = If(blnReemplazar, "Reemplazar", "Buscar")
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(420, 95)
            AcceptButton = cmdBuscar
            Controls.AddRange({New Label With {.Text = "Buscar:", .Location = New Point(10, 13), .AutoSize = True}, txtBuscar, cmdBuscar, lblEstado})
            If blnReemplazar Then Controls.AddRange({New Label With {.Text = "Reemplazar por:", .Location = New Point(10, 43), .AutoSize = True}, txtReemplazar, cmdReemplazar})
            AddHandler cmdBuscar.Click, Sub() subMuestraEstado(bookLibro.blnBuscaSiguiente(txtBuscar.Text))
            AddHandler cmdReemplazar.Click, Sub() subMuestraEstado(bookLibro.blnReemplaza(txtBuscar.Text, txtReemplazar.Text))
        End Sub

        Private Sub subMuestraEstado(ByVal blnEncontrado As Boolean)
            lblEstado.Text = If(blnEncontrado, "", "No se encuentra """ & txtBuscar.Text & """")
        End Sub
    End Class
End Namespace

Namespace TTF160
    ''' <summary>
    ''' This stub has only the off and on values. The control's enumeration also has an automatic
    ''' setting, which the scroll bar properties here cannot receive or honour.
    ''' </summary>
    Public Enum F1ShowOffOnAutoConstants
        F1Off = 0
        F1On = 1
    End Enum
End Namespace
