''' <summary>
''' Writes the request's message value, HTML-encoded, into the response on load.
''' </summary>
Public Class [error]
    Inherits System.Web.UI.Page

    Sub Page_Load()
        Response.Write(Server.HtmlEncode(Request("message")))
    End Sub
End Class
