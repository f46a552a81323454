Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Helpers that the theatre pages share: the sign-in check, scripts for the browser and the
    ''' site's log file.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Sign-in leaves the hospital code in Session("HoCode"). Without it the user is sent to
        ''' sign in at ~/Login.aspx, which returns to this request's URL afterwards.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As Web.HttpContext = Web.HttpContext.Current
            If Convert.ToString(context.Session("HoCode")) = "" Then
                context.Response.Redirect("~/Login.aspx?ReturnUrl=" & Web.HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        ''' <summary>
        ''' Registers the script with the page's ScriptManager, so that it runs after a full load
        ''' and after an UpdatePanel postback alike. With waitForDocument it waits until the
        ''' document is ready. Each distinct script is registered under its own key, so that all run.
        ''' </summary>
        Public Sub RunScript(ByVal page As Web.UI.Page, ByVal script As String, ByVal waitForDocument As Boolean)
            If waitForDocument Then script = "$(function () { " & script & " });"
            Web.UI.ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
        End Sub

        ''' <summary>
        ''' Appends an entry with the time, the message, the exception and the two texts to the log
        ''' file that the setting LogFile names.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal text1 As String, ByVal text2 As String)
            Dim path As String = Web.Hosting.HostingEnvironment.MapPath(Configuration.ConfigurationManager.AppSettings("LogFile"))
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
            IO.File.AppendAllText(path, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbCrLf & ex.ToString() & vbCrLf & text1 & vbCrLf & text2 & vbCrLf & vbCrLf)
        End Sub

    End Class

End Namespace
