''' <summary>The error page: shows the Message it is given.</summary>
Public Class ErrorForm
    Inherits System.Web.UI.Page

    Protected Overrides Sub Render(writer As System.Web.UI.HtmlTextWriter)
        writer.Write("<!DOCTYPE html><html><head><title>Error</title></head><body><h1>" & System.Web.HttpUtility.HtmlEncode(Request("Message")) & "</h1></body></html>")
    End Sub

End Class
