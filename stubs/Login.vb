' Stand-in for the hospital program's sign-in, which is not part of this page and is not rebuilt.
' Served at ~/Login.aspx, it asks for a hospital code, keeps it in Session("HoCode") and returns to
' ReturnUrl. It checks no password.
Public Class LoginStub
    Implements Web.IHttpHandler, Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements Web.IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As Web.HttpContext) Implements Web.IHttpHandler.ProcessRequest
        If context.Request.HttpMethod = "POST" AndAlso context.Request.Form("HoCode") <> "" Then
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Response.Redirect(If(context.Request.QueryString("ReturnUrl"), "~/Theatre/PreviouslyCompletedSurgeryList.aspx"))
        Else
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body><form method=""post"">" &
                "<label>Hospital code: <input name=""HoCode"" autofocus /></label> <input type=""submit"" value=""Sign in"" /></form></body></html>")
        End If
    End Sub

End Class
