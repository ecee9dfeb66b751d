Option Strict On
Option Explicit On

Namespace __ASP

    '''<summary>
    '''FastObjectFactory class.  This class can create objects without using 
    '''reflection.  Reflection is slow and therefore using this method is faster
    '''at instantiating an object.
    '''</summary>
    Friend Class FastObjectFactory_app_web_receiptentry_aspx_e82a4a1f

        Private Sub New()
        End Sub

        Public Shared Function Create_ASP_ip_receiptentry_aspx() As Object
            Return New ASP.ip_receiptentry_aspx()
        End Function

    End Class

End Namespace
