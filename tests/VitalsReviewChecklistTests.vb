''' <summary>The vitals history, the review date and the discharge checklist.</summary>
Public Class VitalsReviewChecklistTests

    <Fact>
    Public Sub ShowsEveryVitalsRowInBothTables()
        PageSite.SeedAdmission("P-V1", "IP-V1")
        ' One vitals row with every reading filled, recorded by NURSE1.
        PageSite.Exec("INSERT INTO vitals (ip_no, vtd_date, temperature, farenheat, pulse, respiration, sbp, dbp, weight, height, bmi, spo2, etco2, pco2, hco3, cvp, ph, fhs, headcircum, apgarscore, abdominalgirth, bowelwash, us_code) " &
                      "VALUES ('IP-V1', '2026-12-02 14:30', 37, 98.6, 72, 16, 120, 80, 70.5, 170, 24.4, 98, 35, 40, 24, 8, 7.4, 140, 34, 9, 80, 'Y', 'NURSE1')")
        Dim page As String = New PageSite().Open("P-V1", "IP-V1")
        Assert.Contains("<th>Pulse (/min)</th>", page)
        Assert.Contains("<th>Bowel Wash</th>", page)
        ' The cells of the first table are the time, two empty cells, the Celsius, "-" and
        ' Fahrenheit cells of the temperature table, then pulse, respiration, blood pressure
        ' joined as systolic-diastolic ("120-80"), weight, height, BMI, SpO2, and the recorder's
        ' name in title case after "By".
        Assert.Equal("02 Dec 2026 02:30 PM|||37&#8451;|-|98.6&#8457;|72|16|120-80|70.5|170|24.4|98|By Mary Jones", PageSite.VitalsRow(page, "rptVitals1", 0))
        ' The second table holds the remaining readings, with bowel wash "Y" shown as "Yes".
        Assert.Equal("02 Dec 2026 02:30 PM|35|40|24|8|7.4|140|34|9|80|Yes|By Mary Jones", PageSite.VitalsRow(page, "rptVitals2", 0))
        ' The vitals panel is hidden when the page loads.
        Assert.Contains("$('#divVitals').hide();", page)
    End Sub

    <Fact>
    Public Sub ZeroReadingsShowBlankAndARowWithoutUserHasNoName()
        PageSite.SeedAdmission("P-V2", "IP-V2")
        ' The first row holds a Fahrenheit reading of 32, a diastolic reading with no systolic
        ' one, and bowel wash "N"; the second holds only a systolic reading and bowel wash "X".
        PageSite.Exec("INSERT INTO vitals (ip_no, vtd_date, farenheat, dbp, bowelwash) VALUES ('IP-V2', '2026-12-03 08:00', 32, 80, 'N')")
        PageSite.Exec("INSERT INTO vitals (ip_no, vtd_date, sbp, bowelwash) VALUES ('IP-V2', '2026-12-03 09:00', 110, 'X')")
        Dim page As String = New PageSite().Open("P-V2", "IP-V2")
        ' The Fahrenheit 32 shows blank, a diastolic without a systolic shows no blood pressure,
        ' and a row with no user has an empty name cell.
        Assert.Equal("03 Dec 2026 08:00 AM||||-|||||||||", PageSite.VitalsRow(page, "rptVitals1", 0))
        Assert.Equal("03 Dec 2026 08:00 AM||||||||||No|", PageSite.VitalsRow(page, "rptVitals2", 0))
        ' A systolic reading without a diastolic one shows as "110-".
        Assert.Equal("03 Dec 2026 09:00 AM||||-||||110-|||||", PageSite.VitalsRow(page, "rptVitals1", 1))
        ' Bowel wash "X" shows "Yes", as "Y" does; only "N" gave "No".
        Assert.Equal("03 Dec 2026 09:00 AM||||||||||Yes|", PageSite.VitalsRow(page, "rptVitals2", 1))
    End Sub

    <Fact>
    Public Sub ShowsTheReviewDateOfTheDischargeSummary()
        PageSite.SeedAdmission("P-R1", "IP-R1")
        ' Zero review days with no type: the label shows the review date, day first.
        PageSite.Exec("INSERT INTO discharge_summary VALUES ('IP-R1', 'P-R1', '2026-12-20', 0, NULL)")
        Assert.Contains("<label id=""lblRevisit"">Review Date : 20/12/2026</label>", New PageSite().Open("P-R1", "IP-R1"))
    End Sub

    <Theory>
    <InlineData(0, "Review after 5 Days")>
    <InlineData(1, "Review after 5 Weeks")>
    <InlineData(2, "Review after 5 Months")>
    Public Sub ReviewDaysShowTheReviewPeriodByType(ByVal reviewType As Integer, ByVal expected As String)
        Dim ipNo As String = "IP-R2-" & reviewType
        PageSite.SeedAdmission("P-R2-" & reviewType, ipNo)
        ' With 5 review days the date is not shown; the type picks the unit: 0 gives Days, 1
        ' Weeks, 2 Months.
        PageSite.Exec("INSERT INTO discharge_summary VALUES (@p0, @p1, '2026-12-20', 5, @p2)", ipNo, "P-R2-" & reviewType, reviewType)
        Assert.Contains("<label id=""lblRevisit"">" & expected & "</label>", New PageSite().Open("P-R2-" & reviewType, ipNo))
    End Sub

    <Fact>
    Public Sub ListsTheDischargeChecklistWithTheBillNumber()
        PageSite.SeedAdmission("P-C1", "IP-C1")
        Dim page As String = New PageSite().Open("P-C1", "IP-C1")
        ' Only type "D" items are listed, numbered from 0 in serial order. An item without a value
        ' list gets a checkbox "chks_<index>".
        Assert.Contains("<input id=""chks_0"" type=""checkbox"" name=""chks_0"" /><label for=""chks_0"">Discharge advice explained</label>", page)
        ' An item with a value list gets the radio group "chkGrp_<index>". Its options, split at
        ' "|", are numbered from 1 as "chks_<option>_<index>", so Walk, the third option of the
        ' item at index 1, is "chks_3_1".
        Assert.Contains("<input id=""chks_1_1"" type=""radio"" name=""chkGrp_1"" value=""chks_1_1"" /><label for=""chks_1_1"">Ambulance</label>", page)
        Assert.Contains("<input id=""chks_3_1"" type=""radio"" name=""chkGrp_1"" value=""chks_3_1"" /><label for=""chks_3_1"">Walk</label>", page)
        Assert.Contains("<input id=""chks_4_3"" type=""radio"" name=""chkGrp_3"" value=""chks_4_3"" /><label for=""chks_4_3"">Soft</label>", page)
        Assert.Contains("<label for=""chks_2"">Belongings returned</label>", page)
        Assert.DoesNotContain("Not a discharge item", page)
        ' The bill number comes from the admission row.
        Assert.Contains("<label id=""lblBillNo"">Bill No : BL-77</label>", page)
        ' With no saved note, the button that shows the vitals stays hidden.
        Assert.DoesNotContain("$('#btnShowVitals').show();", page)
    End Sub

    <Fact>
    Public Sub SavedAnswersComeBackCheckedWithTheCheckOutTime()
        PageSite.SeedAdmission("P-C2", "IP-C2")
        PageSite.Exec("INSERT INTO discharge_tran_note VALUES ('IP-C2', 'D1', 'NURSE1', 'Y', '2026-12-15 10:30')")
        ' Saved answers exist for items 2 and 3; item 1 has none.
        PageSite.Exec("INSERT INTO discharge_tran_note_det VALUES ('IP-C2', 2, 'Car', 'Y', 'NURSE1'), ('IP-C2', 3, 'Belongings returned', 'Y', 'NURSE1')")
        Dim page As String = New PageSite().Open("P-C2", "IP-C2")
        ' The saved value "Car" checks option 2 of group 1.
        Assert.Contains("<input id=""chks_2_1"" type=""radio"" name=""chkGrp_1"" value=""chks_2_1"" checked=""checked"" />", page)
        Assert.Contains("<input id=""chks_2"" type=""checkbox"" name=""chks_2"" checked=""checked"" />", page)
        ' Item 1, with no saved answer, stays unchecked.
        Assert.Contains("<input id=""chks_0"" type=""checkbox"" name=""chks_0"" />", page)
        ' The note's check-out time comes back in the text box, day first with a 12-hour clock.
        Assert.Contains("value=""15/12/2026 10:30:00 AM""", page)
        ' Once a note exists, the button that shows the vitals is shown.
        Assert.Contains("$('#btnShowVitals').show();", page)
    End Sub

End Class
