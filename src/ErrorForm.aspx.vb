Imports System.Web
Imports System.Web.UI

''' <summary>The site's error page (/ErrorForm.aspx, mapped in web.config): it shows the Message that the request carries.</summary>
Public Class ErrorForm
    Inherits Page

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        writer.Write("<!DOCTYPE html><html><head><title>Error</title></head><body><div id=""divError"">" &
                     HttpUtility.HtmlEncode(Request("Message")) & "</div></body></html>")
    End Sub

End Class
