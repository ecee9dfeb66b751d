Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    Public Class HospitalBLL
        Public Function Retrieve(c As Criteria) As List(Of HospitalDto)
            ' Each hospital row becomes one dto, in mh_code order, holding only the decimal
            ' setting from the single selected column.
            Return Db.GetTable("SELECT mhn_decimal FROM mhospital ORDER BY mh_code").Rows.Cast(Of DataRow)() _
                .Select(Function(r) New HospitalDto With {.HospitalDecimal = r(0)}).ToList()
        End Function
    End Class
End Namespace
