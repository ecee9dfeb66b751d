Namespace Cylaza.Mediware.CAS.Domain
    Public Class HospitalDto
        Public Property HospitalDecimal As Integer
    End Class

    ''' <summary>Search criteria for HospitalBLL.Retrieve; the page sets none.</summary>
    Public Class Criteria
    End Class
End Namespace
