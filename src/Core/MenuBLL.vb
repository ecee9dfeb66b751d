Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    Public Class MenuBLL
        ''' <summary>The user's menu entries of the module.</summary>
        Public Function GetUserMenuData(hocode As String, uscode As String, usname As String, module1 As String, type As String, x As String) As DataTable
            ' Only hospital, user and module narrow the rows; each row is one menu's unique id.
            Return Db.GetTable("SELECT cmenu_uniqueid FROM musermenu WHERE mh_code=@h AND us_code=@u AND cmenu_module=@m", "h", hocode, "u", uscode, "m", module1)
        End Function
    End Class
End Namespace
