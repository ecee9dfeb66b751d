Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.SqlDataLayer
    Public Class UserProfileDAL
        Public Function GetUserRightsByUniqueid(uscode As String, module1 As String, form As String, hocode As String) As UserRightsDto
            ' An aggregate with no GROUP BY always returns one row, so Rows(0) exists. bool_or
            ' grants a right if any matching row has it, and COALESCE turns no matching rows into
            ' false.
            Dim r = Db.GetTable("SELECT COALESCE(bool_or(urb_add),false), COALESCE(bool_or(urb_delete),false) FROM muserrights " &
                "WHERE us_code=@u AND urc_module=@m AND urc_form=@f AND mh_code=@h", "u", uscode, "m", module1, "f", form, "h", hocode).Rows(0)
            ' Each cell is an Object that is converted to Boolean when it is assigned.
            Return New UserRightsDto With {.Add = r(0), .Delete = r(1)}
        End Function
    End Class
End Namespace
