''' <summary>The page as served by scripts/start.sh on 127.0.0.1:8080, and its database, for the tests.</summary>
Public Class PageSite

    Public Const ConnectionString As String = "Host=127.0.0.1;Port=5432;Database=hospital;Username=hospital;Password=hospital"
    ''' <summary>The log file of GenFunction.AddToLogFile, as web.config names it.</summary>
    Public Shared ReadOnly LogFile As String = IO.Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src", "App_Data", "Log.txt")
    Private Const PageUrl As String = "http://127.0.0.1:8080/NS/DischargeTransferNote.aspx"
    Private ReadOnly Client As New HttpClient()
    Private Url As String

    Shared Sub New()
        ' Once for the run: empty tables, and the discharge checklist (items 1 to 3 and 5 of type "D").
        Exec("TRUNCATE patient, inpatient, app_user, vitals, discharge_summary, dn_parameter, discharge_tran_note, discharge_tran_note_det RESTART IDENTITY")
        Exec("INSERT INTO dn_parameter (pcn_type, pcn_desc, pcc_descvalue) VALUES ('D', @p0, NULL), ('D', @p1, @p2), ('D', @p3, NULL), ('X', @p4, NULL), ('D', @p5, @p6)",
             "Discharge advice explained", "Mode of transport", "Ambulance|Car|Walk", "Belongings returned", "Not a discharge item", "Diet", "Normal|Soft")
        Exec("INSERT INTO app_user VALUES ('NURSE1', 'mary jones')")
    End Sub

    ''' <summary>Runs SQL with @p0, @p1, ... bound to the values; its first value as text.</summary>
    Public Shared Function Exec(ByVal sql As String, ByVal ParamArray values() As Object) As String
        Using con As New Npgsql.NpgsqlConnection(ConnectionString)
            con.Open()
            Using cmd As New Npgsql.NpgsqlCommand(sql, con)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
                Next
                Return Convert.ToString(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>A patient with one admission, seeded under the test's own numbers.</summary>
    Public Shared Sub SeedAdmission(ByVal ptNo As String, ByVal ipNo As String)
        Exec("INSERT INTO patient VALUES (@p0, 'JOHN SMITH', 'M', 45, 3, 0, 'ANNA KUMAR')", ptNo)
        Exec("INSERT INTO inpatient VALUES (@p0, @p1, '2026-12-01 14:05:09', 'Ward 3', 'Private', 'Room 12', 'B-4', 'BL-77')", ipNo, ptNo)
    End Sub

    Public Function Open(ByVal ptNo As String, ByVal ipNo As String, Optional ByVal doCode As String = "D1", Optional ByVal admitDate As String = "01/12/2026") As String
        Url = PageUrl & "?Pt_No=" & Uri.EscapeDataString(ptNo) & "&IpNo=" & Uri.EscapeDataString(ipNo) & "&DoCode=" & Uri.EscapeDataString(doCode) & "&AdmitDate=" & Uri.EscapeDataString(admitDate)
        Return Client.GetStringAsync(Url).Result
    End Function

    ''' <summary>Presses "Save [Alt+S]" on the page last opened, as a browser posts the form: its hidden fields, the
    ''' check-out time and the given answers (name=value).</summary>
    Public Function Save(ByVal page As String, ByVal checkout As String, ByVal ParamArray answers() As String) As String
        Dim fields As New List(Of KeyValuePair(Of String, String))
        For Each input As Match In Regex.Matches(page, "<input[^>]*type=""hidden""[^>]*>")
            Dim name As Match = Regex.Match(input.Value, "name=""([^""]+)""")
            Dim value As Match = Regex.Match(input.Value, "value=""([^""]*)""")
            fields.Add(New KeyValuePair(Of String, String)(name.Groups(1).Value, Net.WebUtility.HtmlDecode(value.Groups(1).Value)))
        Next
        fields.Add(New KeyValuePair(Of String, String)("TxtCheckoutDate", checkout))
        fields.Add(New KeyValuePair(Of String, String)("btSave", "Save [Alt+S]"))
        For Each answer As String In answers
            fields.Add(New KeyValuePair(Of String, String)(answer.Split("="c)(0), answer.Split("="c)(1)))
        Next
        Using response As HttpResponseMessage = Client.PostAsync(Url, New FormUrlEncodedContent(fields)).Result
            Return response.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
        End Using
    End Function

    ''' <summary>The texts of the cells of a vitals row ("|" between cells; the temperature cell holds a table of
    ''' three cells of its own).</summary>
    Public Shared Function VitalsRow(ByVal page As String, ByVal repeater As String, ByVal index As Integer) As String
        Dim row As String = Regex.Match(page, "id=""" & repeater & "_ctl0" & (index + 1) & "_trvital_" & index & """>(.*?)(?=<tr id=|</tbody>)", RegexOptions.Singleline).Groups(1).Value
        Dim cells As IEnumerable(Of String) = Regex.Split(row, "<td[^>]*>").Skip(1).Select(Function(cell) Regex.Replace(cell, "<[^>]+>", "").Trim())
        Return String.Join("|", cells)
    End Function

    ''' <summary>The page's HTML with every run of white space made one space.</summary>
    Public Shared Function Flat(ByVal page As String) As String
        Return Regex.Replace(page, "\s+", " ")
    End Function

End Class
