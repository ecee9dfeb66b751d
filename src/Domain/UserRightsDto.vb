Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' One user's rights on one form; both flags default to False.
    ''' </summary>
    Public Class UserRightsDto
        Public Property Add As Boolean
        Public Property Delete As Boolean
    End Class
End Namespace
