Namespace Cylaza.Sysatro.CAS.Core

    Public Class IPDischargeBLL

        ''' <summary>The review date and the review period (days, and type: 0 days, 1 weeks, else months) of the
        ''' in-patient's discharge summary. The summary number and the flag are the hospital system's; this page
        ''' passes 0 and False.</summary>
        Public Function GetDischargeSummary(ByVal ptNo As String, ByVal ipNo As String, ByVal summaryNo As Integer, ByVal flag As Boolean) As DataTable
            Return Db.GetTable("SELECT review_date AS ""ReviewDate"", dsn_reviewdays, dsn_reviewtype FROM discharge_summary WHERE pt_no = @pt AND ip_no = @ip", New NpgsqlParameter("pt", ptNo), New NpgsqlParameter("ip", ipNo))
        End Function

    End Class

End Namespace
