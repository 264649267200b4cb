Imports Microsoft.VisualStudio.TestTools.UnitTesting

<TestClass>
Public Class SiteTest
    ''' <summary>
    ''' The path is relative to the test's working directory.
    ''' </summary>
    Const Db = "../../../../src/App_Data/DrameNia.db"
    ''' <summary>
    ''' A single shared client keeps cookies, so the session set at login carries over to later
    ''' posts.
    ''' </summary>
    ReadOnly Client As New Net.Http.HttpClient With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}

    ''' <summary>
    ''' Fetches the page first and appends each hidden field whose name starts with two underscores,
    ''' such as __VIEWSTATE, so the server accepts the postback.
    ''' </summary>
    Function Post(page As String, fields As String) As String
        For Each m In Text.RegularExpressions.Regex.Matches(Client.GetStringAsync(page).Result, "(__\w+)"" value=""([^""]*)")
            fields &= $"&{m.Groups(1)}={Uri.EscapeDataString(m.Groups(2).Value)}"
        Next
        Return Client.PostAsync(page, New Net.Http.StringContent(fields, Nothing, "application/x-www-form-urlencoded")).Result.Content.ReadAsStringAsync.Result
    End Function

    <TestMethod>
    Sub ChangesPassword()
        Const Change = "txtPassword=admin&txtNewPass=new&txtConfirm=new&butSubmit=x"
        Dim run = Process.Start("../../../../src/run")
        Try
            ' Gives the server launched by run time to start.
            Threading.Thread.Sleep(10000)
            Post("default.aspx", "txtLoginID=admin&butLogin=x")
            Post("changepass.aspx", "txtPassword=admin&butSubmit=x")
            StringAssert.Contains(Post("changepass.aspx", Change), "successful")
            ' Repeating the change fails because the password is no longer admin.
            StringAssert.Contains(Post("changepass.aspx", Change), "Invalid password")
            IO.File.Delete(Db)
            ' With the file deleted, SQLite creates an empty database, so the query fails on the
            ' missing table.
            StringAssert.Contains(Post("changepass.aspx", Change), "no such table")
        Finally
            ' Kills the whole process tree so the server does not outlive the test.
            run.Kill(True)
            IO.File.Delete(Db)
        End Try
    End Sub
End Class
