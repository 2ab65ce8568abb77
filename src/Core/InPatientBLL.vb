Namespace Cylaza.Sysatro.CAS.Core

    Public Class InPatientBLL

        ''' <summary>The in-patient's admission date, nursing station, room and bed. The mode is the hospital
        ''' system's; this page passes "DT".</summary>
        Public Function GetPatientBedInfoById(ByVal ipNo As String, ByVal mode As String) As DataTable
            Return Db.GetTable("SELECT nursing_station, bed_number, room_type, rmc_desc, admission_date FROM inpatient WHERE ip_no = @ip", New NpgsqlParameter("ip", ipNo))
        End Function

    End Class

End Namespace
