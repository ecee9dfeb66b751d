''' <summary>
''' Serves /IP/ReceiptEntry.aspx (web.config maps it here): the page is made by its generated object factory,
''' and being the handler, it also answers its page method (POST /IP/ReceiptEntry.aspx/Getswipemachine).
''' </summary>
Public Class ReceiptEntryHandlerFactory
    Implements IHttpHandlerFactory

    Public Function GetHandler(context As HttpContext, requestType As String, url As String, pathTranslated As String) As IHttpHandler Implements IHttpHandlerFactory.GetHandler
        Return __ASP.FastObjectFactory_app_web_receiptentry_aspx_e82a4a1f.Create_ASP_ip_receiptentry_aspx()
    End Function

    Public Sub ReleaseHandler(handler As IHttpHandler) Implements IHttpHandlerFactory.ReleaseHandler
    End Sub
End Class
