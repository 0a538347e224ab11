' Stand-in for the hospital application's sign-in page, which is not part of this code: no password, no user table.
' It stores the user code, user name, hospital code and doctor code that its request gives in the session,
' under the names the pages read, and returns to the page that sent the browser here (ReturnUrl).
Public Class LoginStub
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        For Each key As String In {"UserCode", "UserName", "HoCode", "DoCode"}
            context.Session(key) = context.Request(key)
        Next
        context.Response.Redirect(context.Request("ReturnUrl"), False)
    End Sub
End Class
