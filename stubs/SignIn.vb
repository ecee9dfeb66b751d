''' <summary>
''' Stand-in for the larger program's sign-in (not part of this page): /stubs/SignIn.aspx puts UserCode, UserName,
''' HoCode and IpCounter from its query or form into the session, as the real sign-in does, and opens the page.
''' It checks no password. Example: /stubs/SignIn.aspx?UserCode=U001&amp;UserName=Cashier&amp;HoCode=H01&amp;IpCounter=C01
''' </summary>
Public Class SignIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        For Each key As String In {"UserCode", "UserName", "HoCode", "IpCounter"}
            context.Session(key) = context.Request(key)
        Next
        context.Response.Redirect("/IP/ReceiptEntry.aspx")
    End Sub
End Class
