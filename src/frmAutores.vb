Imports V15_LibClasesVB.clsImagenes

Public Class frmAutores
   Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmAut"

   Public Sub New()

      ' Llamada necesaria para el diseñador.
      InitializeComponent()

      'Operaciones inmediatamente posteriores al constructor.
      subInvocacionDespuesConstructor()

   End Sub

   Private Sub subInvocacionDespuesConstructor()

      Me.lnkLocalizaciónWEB.Text = "http://www.simulacion-genetica.example/"
      ' The link covers the whole text, from index 0 to its length; if the text changes, this
      ' range and the link data must change with it.
      Me.lnkLocalizaciónWEB.Links.Add(0, Len("http://www.simulacion-genetica.example/"), "http://www.simulacion-genetica.example/")

      Me.picImagen1.Image = gclsImagenes.proImgImagen(enuImagenes.imgGarmeMex)
      Me.picImagen2.Image = gclsImagenes.proImgImagen(enuImagenes.imgCymeFen)
      Me.picImagen5.Image = gclsImagenes.proImgImagen(enuImagenes.imgRallaVik)
      Me.picImagen3.Image = gclsImagenes.proImgImagen(enuImagenes.imgIxveVik)
      Me.picImagen4.Image = gclsImagenes.proImgImagen(enuImagenes.imgCysaRen)

   End Sub

   Private Sub lnkLocalizaciónWEB_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLocalizaciónWEB.LinkClicked

      ' Marks the clicked link visited so it is drawn in the visited colour.
      Me.lnkLocalizaciónWEB.Links.Item(Me.lnkLocalizaciónWEB.Links.IndexOf(e.Link)).Visited = True
      ' LinkData holds the address, which Process.Start hands to the default handler, usually the
      ' browser. Mono's shell-execute never runs xdg-open for an address, so on Unix it is called.
      If Environment.OSVersion.Platform = PlatformID.Unix Then
         Call Process.Start("xdg-open", e.Link.LinkData.ToString)
      Else
         Call Process.Start(e.Link.LinkData.ToString)
      End If
   End Sub

End Class
