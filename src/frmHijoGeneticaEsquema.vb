Public Class frmHijoGeneticaEsquema

   '''<summary>
   '''En la creación de una instancia de esta clase se requiere un objeto tipo clsError,
   '''para posibilitar el tratamiento del error.
   '''</summary>
   Public Sub New(ByRef clsError As V15_LibClasesVB.clsError)

      'Inicializa componentes
      InitializeComponent()
      ' Runs after InitializeComponent, since it assigns images to controls created there.
      subInvocacionDespuesConstructor(clsError)

   End Sub

   Private Sub subInvocacionDespuesConstructor(ByRef clsError As V15_LibClasesVB.clsError)

      ' Errors are added to clsError rather than thrown, so the form still opens; if the icon
      ' fails, the schema image is not loaded either.
      Try

         'Menú ficha principal.
         Me.mnuCerrar.Image = gclsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gCerrar)

         Me.pbImagenEsquema.Image = gclsImagenes.bmpImagen(V15_LibClasesVB.clsImagenes.enuImagenes.imgEsquemaGenetica)

      Catch ex As Exception
         clsError.subAnadeMensaje(ex)
      End Try

   End Sub

   Private Sub mnuCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCerrar.Click

      Me.Close()

   End Sub

End Class
