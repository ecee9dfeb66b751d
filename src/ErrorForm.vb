''' <summary>
''' IP/ErrorForm.aspx: shows the message the page sends with its redirect (ErrorForm.aspx?Message=Session Expired.).
''' </summary>
Public Class ErrorForm
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Error</title></head><body><h3>" &
                               HttpUtility.HtmlEncode(context.Request("Message")) & "</h3></body></html>")
    End Sub
End Class
