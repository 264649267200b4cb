Option Explicit On
Imports DataAccess

Public Class changepass
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents txtPassword As System.Web.UI.WebControls.TextBox
    Protected WithEvents RequiredFieldValidator2 As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RequiredFieldValidator1 As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents butSubmit As System.Web.UI.WebControls.Button
    Protected WithEvents txtConfirm As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtNewPass As System.Web.UI.WebControls.TextBox
    Protected WithEvents RequiredFieldValidator3 As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents litMessage As System.Web.UI.WebControls.Literal
    Protected WithEvents CompareValidator1 As System.Web.UI.WebControls.CompareValidator

    'NOTE: The following procedure is required by the Web Form Designer
    'Do not modify it using the code editor.
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Application("AllowChangePass") Then
            Server.Transfer("default.aspx")
        End If
    End Sub

    Private Sub butSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSubmit.Click
        If Not IsValid Then Exit Sub
        Dim strSQL As String = "SELECT [Password] FROM Logins WHERE LoginID='" & Replace(CStr(Session("LoginID")), "'", "''") & "'"

        Try
            If txtPassword.Text = SQLHelper.ExecuteScalar(CStr(Application("strConn")), strSQL) Then
                strSQL = "UPDATE Logins SET [Password]='" & Replace(txtNewPass.Text, "'", "''") & "' WHERE LoginID='" & Replace(CStr(Session("LoginID")), "'", "''") & "'"
                SQLHelper.ExecuteNonQuery(CStr(Application("strConn")), strSQL)
                litMessage.Text = "Password change was successful."
            Else
                litMessage.Text = "Invalid password"
            End If
        Catch ex As Exception
            Server.Transfer("error.aspx?message=" & Server.UrlEncode(ex.Message))
        End Try

    End Sub
End Class
