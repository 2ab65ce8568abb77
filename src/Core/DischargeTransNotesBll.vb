Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Data access for the discharge / transfer note: it reads the in-patient's vitals and writes
    ''' the note with its checklist details.
    ''' </summary>
    Public Class DischargeTransNotesBll

        ''' <summary>The in-patient's recorded vitals, oldest first, with the name of the user who recorded each.</summary>
        Public Function LoadVitals(ByVal ipNo As String) As DataTable
            ' The LEFT JOIN keeps a vitals row whose us_code matches no user; its username is then
            ' null.
            Return Db.GetTable("SELECT v.*, u.username FROM vitals v LEFT JOIN app_user u USING (us_code) WHERE v.ip_no = @ip ORDER BY v.vtd_date", New NpgsqlParameter("ip", ipNo))
        End Function

        ''' <summary>Adds the note and its details (mode "N"), or replaces the in-patient's note and details (mode
        ''' "E"). False where the save fails; the failure is logged.</summary>
        Public Function SaveEditDischargeTransNotes(ByVal note As DischargeTranNotesDto, ByVal pageMode As String) As Boolean
            Try
                ' If an exception leaves this block before Commit, disposing the uncommitted
                ' transaction rolls it back, so the edit-mode delete and any inserts already run
                ' are undone together.
                Using con As NpgsqlConnection = Db.Open(), tran As NpgsqlTransaction = con.BeginTransaction()
                    ' Only mode "E" deletes; any other mode goes straight to the inserts.
                    If pageMode = "E" Then Db.Execute(con, "DELETE FROM discharge_tran_note WHERE ip_no = @ip", New NpgsqlParameter("ip", note.IP_NO))
                    Db.Execute(con, "INSERT INTO discharge_tran_note (ip_no, do_code, us_code, vitalent, actual_checkout) VALUES (@ip, @do, @us, @vital, @checkout)",
                               New NpgsqlParameter("ip", note.IP_NO), New NpgsqlParameter("do", note.DO_CODE), New NpgsqlParameter("us", note.US_CODE),
                               New NpgsqlParameter("vital", note.VITALENT), New NpgsqlParameter("checkout", note.ACTUALCHECKOUT))
                    ' Every detail row takes the note's IP_NO. A Nothing list throws here, which
                    ' the Catch turns into False after the rollback.
                    For Each det As DischargeTranNoteDet In note.dischargeTranDetList
                        Db.Execute(con, "INSERT INTO discharge_tran_note_det (ip_no, pcn_slno, dnc_value, verify, us_code) VALUES (@ip, @slno, @value, @verify, @us)",
                                   New NpgsqlParameter("ip", note.IP_NO), New NpgsqlParameter("slno", det.PCN_SLNO), New NpgsqlParameter("value", det.Values),
                                   New NpgsqlParameter("verify", det.Verify), New NpgsqlParameter("us", det.US_CODE))
                    Next
                    tran.Commit()
                End Using
                ' Reached only after the commit.
                Return True
            Catch ex As Exception
                ' The log line carries the note's user code and an empty module name.
                Call New GenFunction().AddToLogFile("Method : SaveEditDischargeTransNotes , Exception: " & ex.Message, ex, "", note.US_CODE)
                Return False
            End Try
        End Function

    End Class

End Namespace
