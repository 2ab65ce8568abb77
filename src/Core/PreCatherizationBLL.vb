Namespace Cylaza.Sysatro.CAS.Core

    Public Class PreCatherizationBLL

        ''' <summary>One row per checklist item of the type, with the in-patient's saved answer, bill number and,
        ''' once a note exists, its check-out time.</summary>
        Public Function GetProcedureDataForCath(ByVal type As String, ByVal ipNo As String) As DataTable
            Return Db.GetTable("SELECT p.pcn_desc AS ""TestDet"", p.pcc_descvalue, d.dnc_value AS ""DNCVALUE"", d.verify AS ""CHECKSTATUS"", i.bill_no AS ""BILLNO"", n.actual_checkout AS ""EntryDate"", p.pcn_slno AS ""Slno"" " &
                               "FROM dn_parameter p LEFT JOIN inpatient i ON i.ip_no = @ip LEFT JOIN discharge_tran_note n ON n.ip_no = @ip " &
                               "LEFT JOIN discharge_tran_note_det d ON d.ip_no = @ip AND d.pcn_slno = p.pcn_slno WHERE p.pcn_type = @type ORDER BY p.pcn_slno",
                               New NpgsqlParameter("type", type), New NpgsqlParameter("ip", ipNo))
        End Function

    End Class

End Namespace
