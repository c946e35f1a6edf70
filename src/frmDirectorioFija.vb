' Builds a modal directory picker: a tree whose roots are the logical drives and whose branches
' are loaded from the file system on demand, plus a combo box that mirrors the selected path. A
' caller constructs the form and then calls strIniciaVentanaDirectorios. That call fills the drive
' roots, walks the tree down to a start directory one level at a time, selects the deepest node it
' reaches, then shows the dialog. It returns the combo text on OK, or an empty string otherwise.
' Each selection loads that node's subdirectories through subMuestraDirectorios, which skips names
' already present, so revisiting a node adds no duplicates.
Imports System.IO

Public Class frmDirectorioFija

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmFijDir"

    ''' <summary>
    ''' Both messages start with the form descriptor, so any message shown identifies this form.
    ''' </summary>
    Private Const CONST_MENSAJE_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-" & "Funcionalidad no activada"
    Private Const CONST_ERROR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-" & "Utiliando el árbol"

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Must follow InitializeComponent, because the tree control only exists after it.
        subInvocacionDespuesConstructor()

    End Sub

#End Region

#Region " M#todos de activaci#n del evento load del formulario "

    Private Sub treSubdirectorios_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treSubdirectorios.AfterSelect

        ' With the separator "\" set on the tree, a drive root "C:\" plus child "Datos" gives
        ' FullPath "C:\\Datos". The Replace turns it into "C:\Datos" before listing it and copying
        ' it to the combo.
        subMuestraDirectorios(e.Node.FullPath.ToString.Replace(Path.DirectorySeparatorChar & Path.DirectorySeparatorChar, Path.DirectorySeparatorChar), e.Node)
        cboUbicacion.Text = e.Node.FullPath.ToString.Replace(Path.DirectorySeparatorChar & Path.DirectorySeparatorChar, Path.DirectorySeparatorChar)

    End Sub

#End Region

    Private Sub cmdAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAyuda.Click
        Using frmMostrarMensaje As New V15_LibClasesVB.frmMensaje(CONST_MENSAJE_1, "", V15_LibClasesVB.frmMensaje.enuTiposMensajes.Informacion)
            frmMostrarMensaje.ShowDialog()
        End Using
    End Sub

#Region "Funciones"
    Private Sub subInvocacionDespuesConstructor()

        treSubdirectorios.ImageList = gclsImagenes.proListaImagenes16

        ' Drive roots use image 34, subdirectory nodes 36, and the selected node 35.
        treSubdirectorios.SelectedImageIndex = 35
        ' FullPath joins node texts with this separator. Drive texts already end in it, which
        ' produces the doubled separator handled in AfterSelect.
        treSubdirectorios.PathSeparator = Path.DirectorySeparatorChar

    End Sub
    Private Sub subMuestraDirectorios(ByVal strDirectorioBusqueda As String, ByRef tnNodoActual As TreeNode)

        Dim arrstrDirectorios() As String
        Dim datTreeNode As TreeNode
        Try

            ' GetDirectories returns full paths; only the last segment becomes the node text.
            arrstrDirectorios = Directory.GetDirectories(strDirectorioBusqueda)

            Array.Sort(arrstrDirectorios)

            For Each strSubDirectorio As String In arrstrDirectorios
                datTreeNode = New TreeNode(strNombreSubDirectorio(strSubDirectorio))
                datTreeNode.ImageIndex = 36
                ' The duplicate check ignores case, so reloading a node already expanded adds
                ' nothing.
                If Not (blnRamaPresente(strNombreSubDirectorio(strSubDirectorio), tnNodoActual)) Then tnNodoActual.Nodes.Add(datTreeNode)
            Next
        Catch ex As Exception
            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError(CONST_ERROR_1, ex)
        End Try

    End Sub
    Private Function strNombreSubDirectorio(ByVal strSubDirectorio As String) As String

        If (strSubDirectorio.LastIndexOf(Path.DirectorySeparatorChar) <> -1) Then
            ' For "C:\Datos\Proyectos" this takes "\Proyectos" from the last separator, and the
            ' next line drops the separator to give "Proyectos".
            strNombreSubDirectorio = strSubDirectorio.Substring(strSubDirectorio.LastIndexOf(Path.DirectorySeparatorChar), strSubDirectorio.Length - strSubDirectorio.LastIndexOf(Path.DirectorySeparatorChar))
            strNombreSubDirectorio = strNombreSubDirectorio.Substring(1)
        Else
            strNombreSubDirectorio = strSubDirectorio
        End If

    End Function
#End Region

    Public Function strIniciaVentanaDirectorios(ByVal strDirectorioInicio As String) As String
        Dim ndNodo As TreeNode = Nothing
        Dim ndNodoNivel As TreeNode
        Dim strSubnivel As String = ""
        ' The start directory is created if missing, so every level of its path exists for the
        ' walk below.
        If Not (Directory.Exists(strDirectorioInicio)) Then Directory.CreateDirectory(strDirectorioInicio)
        Dim arrstrUnidades As String() = System.IO.Directory.GetLogicalDrives()
        Dim i As Integer
        Dim intIndiceSubnivel As Integer
        Dim carNivelesSeparador() As Char = {Path.DirectorySeparatorChar}
        Dim arrstrNivelesDirectorio As String()
        Dim intIndiceNivel As Integer
        Dim intIndiceNodoColeccion As Integer

        Array.Sort(arrstrUnidades)

        Call treSubdirectorios.Nodes.Clear()
        For i = 0 To arrstrUnidades.Length - 1
            ' Drive "A:\" is left out of the roots, whatever its case.
            If (arrstrUnidades(i).ToUpper <> "A:\".ToUpper) Then
                ndNodo = New TreeNode(arrstrUnidades(i))
                ndNodo.ImageIndex = 34
                Call treSubdirectorios.Nodes.Add(ndNodo)
            End If
        Next i

        ' "C:\Datos\Proyectos" splits into "C:", "Datos" and "Proyectos". The first part plus a
        ' separator is matched against the drive node texts.
        arrstrNivelesDirectorio = strDirectorioInicio.Split(carNivelesSeparador)
        intIndiceNivel = 0

        For intIndiceNodoColeccion = 0 To treSubdirectorios.GetNodeCount(False) - 1
            If ((arrstrNivelesDirectorio(intIndiceNivel) & Path.DirectorySeparatorChar).ToUpper = treSubdirectorios.Nodes(intIndiceNodoColeccion).Text.ToUpper) Then

                subMuestraDirectorios((arrstrNivelesDirectorio(intIndiceNivel) & Path.DirectorySeparatorChar).ToUpper, treSubdirectorios.Nodes(intIndiceNodoColeccion))

                treSubdirectorios.Nodes(intIndiceNodoColeccion).Expand()

                intIndiceNivel = intIndiceNivel + 1

                ndNodo = treSubdirectorios.Nodes(intIndiceNodoColeccion)

                Do While intIndiceNivel < arrstrNivelesDirectorio.Length()
                    strSubnivel = ""

                    ' Rebuilds the path up to the current level. At level 1 this gives
                    ' "C:\Datos\", and the next line trims the trailing separator.
                    For intIndiceSubnivel = 0 To intIndiceNivel
                        strSubnivel = strSubnivel & arrstrNivelesDirectorio(intIndiceSubnivel) & Path.DirectorySeparatorChar
                    Next

                    strSubnivel = strSubnivel.Substring(0, strSubnivel.Length - 1)

                    ' The title is passed in upper case because the match compares it to the node
                    ' text in upper case. A level that is not found ends the walk on the last found.
                    ndNodoNivel = strAjustaNivelDefecto(strSubnivel, arrstrNivelesDirectorio(intIndiceNivel).ToUpper, ndNodo)
                    If IsNothing(ndNodoNivel) Then Exit Do
                    ndNodo = ndNodoNivel

                    intIndiceNivel = intIndiceNivel + 1

                Loop

                ' Only the first matching drive is walked.
                Exit For
            End If
        Next

        ' The index stays 0 when no drive matched, and then nothing is preselected.
        If (intIndiceNivel <> 0) Then
            cboUbicacion.Text = strSubnivel
            ' Setting SelectedNode raises AfterSelect, which reloads the node and overwrites the
            ' combo with its FullPath.
            treSubdirectorios.SelectedNode = ndNodo
        End If

        If (ShowDialog = DialogResult.OK) Then

            V15_LibClasesVB.modModuloGeneral.subAnadeValorCombo(cboUbicacion)

            Return cboUbicacion.Text

        End If

        Return ""

    End Function

    ''' <summary>
    ''' Finds the child of ndNodoPartida whose upper-cased text equals strTituloDirectorio, so the
    ''' title must already be upper case. It loads and expands the match and returns it, or returns
    ''' Nothing when no child matches.
    ''' </summary>
    Public Function strAjustaNivelDefecto(ByVal strDirectorio As String, ByVal strTituloDirectorio As String, ByRef ndNodoPartida As TreeNode) As TreeNode
        Dim ndNodo As TreeNode = Nothing
        Dim blnSeEncuentra As Boolean = False

        For Each ndNodo In ndNodoPartida.Nodes
            If (ndNodo.Text.ToUpper = strTituloDirectorio) Then
                subMuestraDirectorios(strDirectorio, ndNodo)
                ndNodo.Expand()
                blnSeEncuentra = True
                Exit For
            End If
        Next

        ' The flag is needed because after the loop ndNodo holds the last child visited even when
        ' none matched.
        If (blnSeEncuentra = True) Then Return ndNodo

        Return Nothing

    End Function

    'Comprueba si existe una rama con ese texto bajo un nodo del árbol.
    Public Function blnRamaPresente(ByVal strNodoTexto As String, ByRef ndNodo As TreeNode) As Boolean

        Dim ndIndiceNodo As TreeNode
        blnRamaPresente = False

        For Each ndIndiceNodo In ndNodo.Nodes
            If (ndIndiceNodo.Text.ToUpper = strNodoTexto.ToUpper) Then
                blnRamaPresente = True
                Exit For
            End If
        Next

    End Function

End Class
