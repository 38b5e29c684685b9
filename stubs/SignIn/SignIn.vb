''' <summary>
''' Stand-in for the sign-in page of the larger program, which is not part of this project. It
''' stores the UserCode (the signed-in user) and HoCode (the user's hospital) it is given, in the
''' query or the form, in the session and opens SearchAppointment.aspx for today. It grants
''' nothing else and checks nothing.
''' </summary>
Public Class SignIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Session("UserCode") = context.Request("UserCode")
        context.Session("HoCode") = context.Request("HoCode")
        context.Response.Redirect("SearchAppointment.aspx?Date=" & Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture))
    End Sub

End Class
