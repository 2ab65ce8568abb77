''' <summary>The patient banner.</summary>
Public Class BannerTests

    <Fact>
    Public Sub ShowsThePatientAndTheAdmissionFromTheDatabase()
        ' Tables are emptied only once per run, so each test seeds patient and admission numbers
        ' of its own.
        PageSite.SeedAdmission("P-B1", "IP-B1")
        ' Flat turns each run of white space into one space, so the asserts do not depend on how
        ' the markup breaks lines.
        Dim page As String = PageSite.Flat(New PageSite().Open("P-B1", "IP-B1"))
        Assert.Contains("id=""Div_Patient_ID"" style=""font-weight: bold;"">P-B1</div>", page)
        ' The upper-case stored name comes out in title case, sex "M" as "Male", and ages 45
        ' years, 3 months and 0 days as "45Y 3M", with the zero part left out.
        Assert.Contains(">John Smith&nbsp;,&nbsp; <span>Male / 45Y 3M</span></div>", page)
        Assert.Contains("id=""div_Doctor"" style=""font-weight: bold;"">Dr. ANNA KUMAR</div>", page)
        Assert.Contains("id=""Div_IP_Number"" style=""font-weight: bold;"">IP-B1</div>", page)
        Assert.Contains("id=""divLbl_AdmitDate"" style=""font-weight: bold;"">01/12/2026 02:05:09 PM</div>", page)
        Assert.Contains("id=""Div_Nursing_Station"" style=""font-weight: bold;"">Ward 3</div>", page)
        Assert.Contains("id=""Div_Room_Type"" style=""font-weight: bold;"">Private</div>", page)
        Assert.Contains("id=""Div_Room"" style=""font-weight: bold;"">Room 12</div>", page)
        Assert.Contains("id=""Div_Bed_Number"" style=""font-weight: bold;"">B-4</div>", page)
    End Sub

    <Fact>
    Public Sub NamesAreShownAsText()
        ' A patient with no admission row, seeded with an ampersand in the name and an apostrophe
        ' in the doctor's.
        PageSite.Exec("INSERT INTO patient VALUES ('P-B3', 'BABY OF RANI & RAJ', 'F', 0, 0, 2, 'SEAN O''BRIEN')")
        Dim page As String = PageSite.Flat(New PageSite().Open("P-B3", "IP-B3"))
        ' The ampersand is HTML-encoded and, below, the apostrophe as &#39;, so names are shown as
        ' text and not read as markup.
        Assert.Contains(">Baby Of Rani &amp; Raj&nbsp;,&nbsp; <span>Female 2D</span></div>", page)
        Assert.Contains(">Dr. SEAN O&#39;BRIEN</div>", page)
    End Sub

    <Fact>
    Public Sub AnUnknownPatientStillRendersAndTheFailureIsLogged()
        ' Nothing is seeded. The banner still shows the query-string number and the save button,
        ' while the empty patient table's failure is logged with the request path.
        Dim page As String = New PageSite().Open("P-UNKNOWN", "IP-UNKNOWN")
        Assert.Contains("id=""Div_Patient_ID"" style=""font-weight: bold;"">P-UNKNOWN</div>", page)
        Assert.Contains("<input type=""submit"" name=""btSave""", page)
        Assert.Contains("Method : LoadPatientInfo , Exception: There is no row at position 0. Exception Path : /NS/DischargeTransferNote.aspx?Pt_No=P-UNKNOWN", IO.File.ReadAllText(PageSite.LogFile))
    End Sub

End Class
