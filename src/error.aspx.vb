Public Class [error]
    Inherits System.Web.UI.Page

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Response.Write(Server.HtmlEncode(Request("message")))
    End Sub
End Class
