''' <summary>Save, and the head script that "Go to Previous" uses.</summary>
Public Class SaveTests

    <Fact>
    Public Sub SavesANewNoteWithTheTickedAnswers()
        PageSite.SeedAdmission("P-S1", "IP-S1")
        Dim site As New PageSite()
        ' Answers name the field and the option: "chks_0=on" ticks the checkbox of the first item,
        ' and "chkGrp_1=chks_2_1" picks option 2 (Car) of the item at index 1, whose serial number
        ' is 2.
        Dim page As String = site.Save(site.Open("P-S1", "IP-S1", "DOC7"), "15/12/2026 10:30 AM", "chks_0=on", "chkGrp_1=chks_2_1", "chkGrp_3=chks_4_3")
        Assert.Contains("ShowSuccess();", page)
        ' The doctor code comes from the query string, the user code from the session, and the
        ' day-first 12-hour check-out text is stored as a timestamp.
        Assert.Equal("DOC7 NURSE1 Y 2026-12-15 10:30:00", PageSite.Exec("SELECT concat_ws(' ', do_code, us_code, vitalent, actual_checkout) FROM discharge_tran_note WHERE ip_no = 'IP-S1'"))
        ' Every checklist item gets a detail row. Item 3, not answered, keeps only its user code,
        ' and a ticked checkbox stores the item's description as its value.
        Assert.Equal("1 Discharge advice explained Y NURSE1; 2 Car Y NURSE1; 3 NURSE1; 5 Soft Y NURSE1", PageSite.Exec("SELECT string_agg(concat_ws(' ', pcn_slno, dnc_value, verify, us_code), '; ' ORDER BY pcn_slno) FROM discharge_tran_note_det WHERE ip_no = 'IP-S1'"))
    End Sub

    <Fact>
    Public Sub AnEmptyCheckOutTimeWarnsAndSavesNothing()
        PageSite.SeedAdmission("P-S2", "IP-S2")
        Dim site As New PageSite()
        ' An empty check-out time stops the save before any database write.
        Dim page As String = site.Save(site.Open("P-S2", "IP-S2"), "", "chks_0=on")
        Assert.Contains("ShowError('Warning','Please Enter Check Out Time');", page)
        Assert.Equal("0", PageSite.Exec("SELECT count(*) FROM discharge_tran_note WHERE ip_no = 'IP-S2'"))
    End Sub

    <Fact>
    Public Sub ASecondSaveUpdatesTheNoteInsteadOfAddingOne()
        PageSite.SeedAdmission("P-S3", "IP-S3")
        Dim site As New PageSite()
        site.Save(site.Open("P-S3", "IP-S3"), "15/12/2026 10:30 AM", "chks_0=on", "chkGrp_1=chks_1_1")
        ' The reopened page finds the saved note, so this save replaces it.
        Dim page As String = site.Save(site.Open("P-S3", "IP-S3"), "16/12/2026 09:15:30 AM", "chks_2=on", "chkGrp_1=chks_3_1")
        Assert.Contains("ShowSuccess();", page)
        ' One note row is left, and it holds the later check-out time.
        Assert.Equal("2026-12-16 09:15:30", PageSite.Exec("SELECT string_agg(actual_checkout::text, '; ') FROM discharge_tran_note WHERE ip_no = 'IP-S3'"))
        ' Item 1, no longer ticked, loses its value, and item 2 changes from Ambulance to Walk.
        Assert.Equal("1; 2 Walk Y; 3 Belongings returned Y; 5", PageSite.Exec("SELECT string_agg(concat_ws(' ', pcn_slno, dnc_value, verify), '; ' ORDER BY pcn_slno) FROM discharge_tran_note_det WHERE ip_no = 'IP-S3'"))
    End Sub

    <Fact>
    Public Sub AFailingSaveShowsTheErrorAndIsLogged()
        ' No such admission: the note cannot refer to it.
        Dim site As New PageSite()
        ' No admission is seeded, so the insert fails with PostgreSQL's foreign-key violation code
        ' 23503.
        Dim page As String = site.Save(site.Open("P-S4", "IP-S4"), "15/12/2026 10:30 AM", "chks_0=on")
        Assert.Contains("ShowError('Error','Failed to save Discharge Summary.');", page)
        Assert.Contains("Method : SaveEditDischargeTransNotes , Exception: 23503", IO.File.ReadAllText(PageSite.LogFile))
        ' The rolled-back transaction leaves no detail rows.
        Assert.Equal("0", PageSite.Exec("SELECT count(*) FROM discharge_tran_note_det WHERE ip_no = 'IP-S4'"))
    End Sub

    <Fact>
    Public Sub TheHeadScriptKeepsEachValueInsideItsString()
        ' The patient number holds an apostrophe, the IP number a backslash and the doctor code a
        ' double quote.
        Dim page As String = New PageSite().Open("P'1", "IP\1", "D""1", "01/12/2026")
        Assert.Contains("""DischargeSummary.aspx?Pt_No="" + 'P\u00271' + ""&IpNo="" + 'IP\\1' + ""&DoCode="" + 'D\""1' + ""&AdmitDate="" + '01/12/2026';", page)
    End Sub

End Class
