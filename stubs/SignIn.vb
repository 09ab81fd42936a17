' Stand-in for the hospital system's sign-in, which is not part of this page (mapped in web.config as
' /SignIn.ashx). It checks nothing: it puts UserCode, UserName and HoCode from the request into the
' session and sends the user on to the page.
Imports System.Web
Imports System.Web.SessionState

Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        For Each key As String In {"UserCode", "UserName", "HoCode"}
            context.Session(key) = context.Request(key)
        Next
        context.Response.Redirect("~/Insurance/PatientSearch.aspx")
    End Sub

End Class
