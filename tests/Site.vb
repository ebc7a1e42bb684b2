Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.Json
Imports System.Text.RegularExpressions
Imports Npgsql
Imports Xunit

' The tests share one database and one started site: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A user's browser on the site started by start.sh.
Public Class Browser
    Public Const PagePath As String = "/Theatre/InsideTheatreScreen.aspx"
    Private Const Prefix As String = "ctl00$ContentPlaceHolder1$"
    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False}) With {.BaseAddress = New Uri("http://localhost:8080")}
    Public Html As String

    Public Shared Function SignIn(Optional userCode As String = "NURSE") As Browser
        Dim browser As New Browser
        browser.Send(HttpMethod.Post, "/Login.aspx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"UserCode", userCode}, {"UserName", "Test " & userCode}, {"HoCode", "H001"}}))
        browser.Open()
        Return browser
    End Function

    Public Function Send(method As HttpMethod, path As String, content As HttpContent) As HttpResponseMessage
        Return _client.SendAsync(New HttpRequestMessage(method, path) With {.Content = content}).Result
    End Function

    Public Sub Open()
        Html = Send(HttpMethod.Get, PagePath, Nothing).Content.ReadAsStringAsync().Result
    End Sub

    ' Posts the page back as __doPostBack(target) does: its text and hidden fields, with changes (name, value, ...).
    Public Sub PostBack(target As String, ParamArray changes() As String)
        Dim fields As New Dictionary(Of String, String) From {{"__EVENTTARGET", Prefix & target}}
        For Each input As Match In Regex.Matches(Html, "<input[^>]*type=""(?:hidden|text)""[^>]*>")
            Dim name As String = Regex.Match(input.Value, "name=""([^""]+)""").Groups(1).Value
            If name <> "__EVENTTARGET" Then fields(name) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        For i As Integer = 0 To changes.Length - 1 Step 2
            fields(Prefix & changes(i)) = changes(i + 1)
        Next
        Html = Send(HttpMethod.Post, PagePath, New FormUrlEncodedContent(fields)).Content.ReadAsStringAsync().Result
    End Sub

    ' Calls a page method as the page's PageMethods proxy does, and gives back its answer.
    Public Function Method(name As String, args As Object) As String
        Dim answer As String = Send(HttpMethod.Post, PagePath & "/" & name, New StringContent(JsonSerializer.Serialize(args), Encoding.UTF8, "application/json")).Content.ReadAsStringAsync().Result
        Return JsonDocument.Parse(answer).RootElement.GetProperty("d").GetString()
    End Function

    ' The list's row of a patient, Nothing when the patient is not listed.
    Public Function Row(ptNo As String) As String
        Return Html.Split("<tr>").FirstOrDefault(Function(r) r.Contains("value=""" & ptNo & """"))
    End Function

    ' The step buttons that a patient's row shows.
    Public Function StepButton(ptNo As String) As String
        Return String.Join(",", Regex.Matches(Row(ptNo), "value=""([^""]+)"" style='width:100%;'").Select(Function(m) m.Groups(1).Value))
    End Function
End Class

Public Class Booking
    Public PtNo, Name, IpNo, TbSlno As String
End Class

' The database that the site reads, to arrange what a test needs.
Public Module Db
    ' A user given the right to revert.
    Public Function Reverter() As String
        Query("insert into user_menu_rights values ('H001', 'REVERTER', 'TH', 'S', 'ALLOW_REVERT_STATUS') on conflict do nothing")
        Return "REVERTER"
    End Function

    Public Function Query(sql As String, ParamArray values() As Object) As Object
        Using con As New NpgsqlConnection("Host=localhost;Database=his;Username=his;Password=his"), cmd As New NpgsqlCommand(sql, con)
            con.Open()
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' A new patient (PT900001 on) booked for that day, whose time path has gone through the first steps (1 In ... 5 Surgery End).
    Public Function Book(day As Date, steps As Integer, Optional doCode As String = Nothing) As Booking
        Dim n As Integer = Query("select coalesce(max(substr(pt_no, 3)::int), 900000) + 1 from patients where pt_no ~ '^PT9[0-9]{5}$'")
        Dim b As New Booking With {.PtNo = "PT" & n.ToString("000000"), .Name = "PATIENT " & n.ToString("000000"), .IpNo = "IP" & n}
        Query("insert into patients values (@p0, @p1)", b.PtNo, b.Name)
        b.TbSlno = Query("insert into theatre_booking (pt_no, ip_no, do_code, tbd_edddate) values (@p0, @p1, @p2, @p3) returning tb_slno", b.PtNo, b.IpNo, If(doCode, DBNull.Value), day.AddHours(9)).ToString()
        Query("insert into theatre_time_path (tb_slno, td_code) select @p0, 'TS' || g from generate_series(1, @p1) g", CInt(b.TbSlno), steps)
        Return b
    End Function

    ' A new surgeon of the hospital, named SURGEON and its code; gives back the code.
    Public Function Doctor() As String
        Dim code As String = Query("select 'TD' || lpad((count(*) + 1)::text, 4, '0') from doctors where do_code like 'TD%'")
        Query("insert into doctors values (@p0, 'H001', 'SURGEON ' || @p0, 'Dr. ' || @p0, 'General Surgery', 'S')", code)
        Return code
    End Function
End Module
