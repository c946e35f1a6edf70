Option Explicit On

Imports System.IO
Imports V15_LibClasesVB

''' <summary>
''' Start-up screen. It prepares the desktop data folder, sets licence globals and labels, and uses
''' a one-shot timer to open the main window.
''' </summary>
Public Class frmInicio

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' subInvocacionDespuesConstructor must run after InitializeComponent, because it writes to the
    ''' labels, buttons and timer created there.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call subInvocacionDespuesConstructor()

    End Sub

#End Region

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmIni"

    Private Sub bAutores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAutores.Click

        Dim frmNew As New frmAutores
        frmNew.ShowDialog()
        frmNew = Nothing

    End Sub

    Private Sub bLicenciaAplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLicenciaAplica.Click

        Dim clsError As New clsError

        gclsLicencia.subLicenciaAplica(clsError, gstrDirectorioInicial, "V4.0-Licencia.ini", "019", "Genética V4.0")

        If clsError.proHayErrores = True Then
            Dim frmNew As New frmError
            frmNew.enuMuestraError("frmIni bLicenciaAplica_Click:", clsError)
        End If

    End Sub

    Private Sub bLicenciaBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLicenciaBorrar.Click

        Dim clsError As New clsError

        gclsLicencia.subLicenciaBorra(clsError, gstrDirectorioInicial, "V4.0-Licencia.ini")

        If clsError.proHayErrores = True Then
            Dim frmNew As New frmError
            frmNew.enuMuestraError("frmIni bLicenciaBorrar_Click:", clsError)
        End If

    End Sub

    Private Sub bSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bSalir.Click
        End
    End Sub

    Private Sub tmrInicioAplicacion_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrInicioAplicacion.Tick


        ' Turn the timer off first so the tick runs only once. Otherwise a new main window would
        ' open every 1000 ms.
        tmrInicioAplicacion.Enabled = False

        ' Disparamos el frmPrincipal
        Dim varError As New clsError
        ' The main window's constructor reports its errors through varError, and any such error
        ' ends the program.
        Dim frmNew As New frmMDIPrincipal(varError)
        If varError.proHayErrores = True Then
            Dim frmError As New frmError
            frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & "tmrInicioAplicacion_Tick:", varError)
            End
        End If
        Me.Hide()
        frmNew.Show()
    End Sub

    Private Sub subInvocacionDespuesConstructor()

        ' Creamos objeto clsError de inicio needed para el acceso
        ' a cleasesVB
        ' Objeto de gestión de errores
        Dim clsError As New clsError

        ' Creamos objeto gclsImagenes
        gclsImagenes = New clsImagenes(gstrDirectorioInicial + CONST_DIRECTORIO_ICONOS, clsError)
        If clsError.proHayErrores Then
            Dim frmNew As New frmError
            frmNew.enuMuestraError("Error al iniciar las imágenes", clsError)
            End
        End If

        'Guardamos la línea de comandos...

        gstrLineaComandos = Command()

        ' Inicializar textos de la pantalla de entrada
        Plataforma001.Text = CONST_PLATAFORMA001
        Plataforma002.Text = CONST_PLATAFORMA002
        Plataforma003.Text = CONST_PLATAFORMA003
        PlataForma004.Text = CONST_PLATAFORMA004
        PlataForma005.Text = CONST_PLATAFORMA005

        ' Pic
        picLogotipo.Image = New System.Drawing.Bitmap(File.OpenRead(gclsImagenes.proDirectorio + "\PIC0001.jpg"))

        ' No sacamos la entrada de la plataforma
        gblnSalidaAplicacion = False

        ' The timer stays off until a licence path below enables it. It is the only way the main
        ' window gets opened.
        tmrInicioAplicacion.Enabled = False

        bLicenciaAplica.Visible = False
        bSalir.Visible = False
        bLicenciaBorrar.Visible = False

        Try

            Dim wsShell As Object = CreateObject("WScript.Shell") 'Objeto para obtener el directorio del escritorio
            gstrDirectorioDatos = wsShell.SpecialFolders("Desktop") & "\" & CONST_DIRECTORIO_PRACTICAS ' Directorio de datos

            ' The ini files are copied only when the folder is missing. If the folder already
            ' exists, its files are left as they are.
            If Not Directory.Exists(gstrDirectorioDatos) Then
                ' Se crea el directorio, se copian los ficheros y se actualizan sus atributos
                Directory.CreateDirectory(gstrDirectorioDatos)
                File.Copy(gstrDirectorioInicial + "\" + "V4.0-Licencia.ini", gstrDirectorioDatos + "\" + "V4.0-Licencia.ini", True)
                ' Set plain attributes on the copies so they can be written later even if the
                ' source files were read-only.
                File.SetAttributes(gstrDirectorioDatos + "\" + "V4.0-Licencia.ini", FileAttributes.Normal)
                File.Copy(gstrDirectorioInicial + "\" + CONST_CONFIGURACION_NOMBRE_FICHERO, gstrDirectorioDatos + "\" + CONST_CONFIGURACION_NOMBRE_FICHERO, True)
                File.SetAttributes(gstrDirectorioDatos + "\" + CONST_CONFIGURACION_NOMBRE_FICHERO, FileAttributes.Normal)

            End If

        Catch ex As Exception
            ' Remove the partly built folder so the next start sees it missing and copies the
            ' files again.
            If Directory.Exists(gstrDirectorioDatos) Then Directory.Delete(gstrDirectorioDatos, True)
            clsError.subAnadeMensaje(ex)
            Dim frmNew As New frmError
            frmNew.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subInvocacionDespuesConstructor:", clsError)
            End
        End Try

        ' Comprobamos la licencia...
        Const blnDEBUG As Boolean = False

        ' Because blnDEBUG is a constant False, only the free-licence branch runs.
        If blnDEBUG = True Then

            If gclsLicencia.blnLicenciaEntrada(clsError, gstrDirectorioDatos, "V4.0-Licencia.ini", "019", "Genética V4.0", _
                                              gstrLicenciaProducto, gstrLicenciaAtributos, gstrLicenciaClave, gdtmLicenciaFechaInicio, gdtmLicenciaFechaFin) Then
                ' La licencia es válida

                If gstrLicenciaProducto <> "019" Then ' Esto no puede hacer así, porque no permite moverse del directorio del CD.
                    ' En el caso de la licencia incial no se permite
                    ' mover el programa de directorio, y sólo se permite
                    ' una única aplicación
                    ' La aplicación siempre es la primera de la iniciación
                    bLicenciaAplica.Visible = True
                    bSalir.Visible = True
                    bLicenciaBorrar.Visible = True
                    tmrInicioAplicacion.Enabled = False
                End If

                ' Se cumple todo, y la licencia es correcta
                ' No dejamos que se aplique una nueva licencia, y habilitamos el timer
                bLicenciaAplica.Visible = False
                bSalir.Visible = False
                bLicenciaBorrar.Visible = False
                tmrInicioAplicacion.Enabled = True

                CONST_PLATAFORMA004 = "Fecha Fin: " + gdtmLicenciaFechaFin.ToShortDateString
                ' Days remaining until the end date. An end date 30 days ahead shows 30, and a
                ' past end date gives a negative number.
                CONST_PLATAFORMA005 = "Número días: " + DateDiff(DateInterval.Day, Now.Date, gdtmLicenciaFechaFin).ToString("0")

                PlataForma004.Text = CONST_PLATAFORMA004
                PlataForma005.Text = CONST_PLATAFORMA005

            Else

                ' No cumple con las especificaciones (puede no existir el fichero, este corrupto...)
                bLicenciaAplica.Visible = True
                bSalir.Visible = True
                bLicenciaBorrar.Visible = True
                tmrInicioAplicacion.Enabled = False

            End If

        Else

            ' Se trata de una versión libre...
            ' Se crea la licencia...
            gstrLicenciaProducto = "019" ' Identificación de productodes
            gstrLicenciaAtributos = "XXXXXX"
            gstrLicenciaClave = "01" ' Clave Válida
            gdtmLicenciaFechaInicio = Now.Date
            ' The free licence lasts one year from today's date.
            gdtmLicenciaFechaFin = DateAdd(DateInterval.Year, 1, Now.Date)

            ' No dejamos que se aplique una nueva licencia, y habilitamos el timer
            bLicenciaAplica.Visible = False
            bSalir.Visible = False
            bLicenciaBorrar.Visible = False

            ' Se inicializa el timer para que se vaya
            tmrInicioAplicacion.Enabled = True

            CONST_PLATAFORMA004 = "Versión Libre"
            CONST_PLATAFORMA005 = ""

            PlataForma004.Text = CONST_PLATAFORMA004
            ' Left-aligned because PlataForma005 is left empty in this branch.
            PlataForma004.TextAlign = ContentAlignment.MiddleLeft
            PlataForma005.Text = CONST_PLATAFORMA005

        End If


        ' Errors collected here are only displayed. Start-up continues, and the timer state set
        ' above is kept.
        If clsError.proHayErrores = True Then
            Dim frmNew As New frmError
            frmNew.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " subInvocacionDespuesConstructor:", clsError)
        End If

    End Sub


End Class
