''' <summary>
''' Stores the SQLite connection string and a password-change flag in application state at startup.
''' </summary>
Public Class [Global]
    Inherits System.Web.HttpApplication

    Sub Application_Start()
        Application("strConn") = "Data Source=|DataDirectory|DrameNia.db"
        Application("AllowChangePass") = True
    End Sub
End Class
