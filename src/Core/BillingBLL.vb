Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Read-only billing lookups on hospital settings and user shifts; each method runs one query
    ''' with @ parameters.
    ''' </summary>
    Public Class BillingBLL
        Public Function GetAssameBillType(hocode As String) As DataTable
            ' Returns the hospital's cash-shift and digital-bill flags, and a table with no rows
            ' for an unknown hospital code.
            Return Db.GetTable("SELECT mhc_usercashshift, mhc_digitalbill FROM mhospital WHERE mh_code=@h", "h", hocode)
        End Function

        ''' <summary>"0" when the user has a shift open at that time, else a message.</summary>
        Public Function CheckUserShift(at As Date, uscode As String, hocode As String) As String
            ' A shift covers the time if it started at or before it and either has no end yet or
            ' ended at or after it; a shift that ended at 14:00 does not cover 14:05.
            Return Db.Scalar("SELECT CASE WHEN EXISTS(SELECT 1 FROM usershift WHERE us_code=@u AND mh_code=@h AND usd_start<=@d AND (usd_end IS NULL OR usd_end>=@d)) " &
                "THEN '0' ELSE 'No open shift for this user. Open a shift first.' END", "u", uscode, "h", hocode, "d", at)
        End Function
    End Class
End Namespace
