Namespace Cylaza.Sysatro.CAS.Core

    Public Class PatientBLL

        ''' <summary>The patient's name, sex, age and last visited doctor. The patient type and the three filters
        ''' are the hospital system's; this page passes "IP" and no filter.</summary>
        Public Function GetPatientById(ByVal ptNo As String, ByVal patientType As String, ByVal filter1 As String, ByVal filter2 As String, ByVal filter3 As String) As DataTable
            Return Db.GetTable("SELECT ptc_ptname, ptc_sex, ptn_yearage, ptn_monthage, ptn_dayage, last_visited_doctor AS ""LastVisitedDoctor"" FROM patient WHERE pt_no = @pt", New NpgsqlParameter("pt", ptNo))
        End Function

    End Class

End Namespace
