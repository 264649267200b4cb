''' <summary>
''' Login page: the button click stores the typed login ID in Session("LoginID") and redirects to
''' changepass.aspx.
''' </summary>
Public Class _default
    Inherits System.Web.UI.Page

    Protected WithEvents txtLoginID As System.Web.UI.WebControls.TextBox
    Protected WithEvents butLogin As System.Web.UI.WebControls.Button

    Private Sub butLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLogin.Click
        Session("LoginID") = txtLoginID.Text
        Response.Redirect("changepass.aspx")
    End Sub
End Class
