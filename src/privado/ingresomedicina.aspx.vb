Partial Public Class privado_compramedicina
    Inherits System.Web.UI.Page

    Protected usuario As Label

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Shows the name of the request's signed-in identity in the usuario label.
        usuario.Text = User.Identity.Name
    End Sub
End Class
