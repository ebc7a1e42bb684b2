Imports Xunit

Public Class SearchTests

    <Fact>
    Public Sub Search_ByPatientNumberIpNumberNameAndDoctor_ListsOnlyThatPatient()
        Dim doCode As String = Db.Doctor()
        ' Both bookings are at In today, so both are listed until a search narrows the list. Only
        ' the target has the new doctor.
        Dim target As Booking = Db.Book(Today, 1, doCode), other As Booking = Db.Book(Today, 1)
        Dim page As Browser = Browser.SignIn()
        ' Each array holds field-name and value pairs for PostBack. The patient-number search
        ' sends bare digits, "PT900001" becoming "900001", and must still find the stored number.
        ' The name search sends a lower-case middle part, "ient 900001".
        For Each search As String() In {
                New String() {"cmbWiseSelection", "PW", "txtID", CInt(target.PtNo.Substring(2)).ToString()},
                New String() {"cmbWiseSelection", "IP", "txtID", target.IpNo},
                New String() {"txtPtName", target.Name.Substring(3).ToLower()},
                New String() {"hiddocode", doCode}}
            ' Reloading resets the form, so each search starts without the previous one's fields.
            page.Open()
            page.PostBack("btnshow", search)
            Assert.NotNull(page.Row(target.PtNo))
            Assert.Null(page.Row(other.PtNo))
        Next
    End Sub

    <Fact>
    Public Sub LoadAjax_FindsDoctorsByNameAndByCode()
        Dim doCode As String = Db.Doctor()
        Dim page As Browser = Browser.SignIn()
        ' "geon" plus the lower-cased code matches inside "SURGEON TD...". The answer must keep
        ' the unmatched "SUR" as stored and wrap the matched part, in its stored case, in a red
        ' span.
        Dim byName As String = page.Method("LoadAjax", New With {.paramData = New With {.Type = "Doctor", .sFilter = "geon " & doCode.ToLower()}})
        Assert.Contains("InsertSurgenDoctor('SURGEON " & doCode & "','" & doCode & "','General Surgery');", byName)
        Assert.Contains("SUR<span style='color:red'>geon " & doCode.ToLower() & "</span>", byName)
        ' The PtList type must also find the doctor by code alone.
        Assert.Contains("InsertSurgenDoctor('SURGEON " & doCode & "'", page.Method("LoadAjax", New With {.paramData = New With {.Type = "PtList", .sFilter = doCode}}))
        Assert.Contains("No Data Found", page.Method("LoadAjax", New With {.paramData = New With {.Type = "Doctor", .sFilter = "no such doctor"}}))
        ' Puts an ampersand into the name, so the expected highlight must carry it HTML-encoded as
        ' &amp;.
        Db.Query("update doctors set doc_name = 'EAR & NOSE ' || doc_name where do_code = @p0", doCode)
        Assert.Contains("<span style='color:red'>ear &amp; nose</span> SURGEON " & doCode, page.Method("LoadAjax", New With {.paramData = New With {.Type = "Doctor", .sFilter = "ear & nose"}}))
        Assert.Contains("Session Expired", New Browser().Method("LoadAjax", New With {.paramData = New With {.Type = "Doctor", .sFilter = "geon"}}))
    End Sub

    <Fact>
    Public Sub PatientNoConvert_GivesTheStoredPatientNumber()
        Dim page As Browser = Browser.SignIn()
        ' With prefix PT and six digits, "123" pads to PT000123. The spaced lower-case text is
        ' trimmed and upper-cased, then returned as is because it is not all digits. Empty input
        ' stays empty.
        Assert.Equal("PT000123", page.Method("PatientNoConvert", New With {.Ptno = "123"}))
        Assert.Equal("PT000123", page.Method("PatientNoConvert", New With {.Ptno = " pt000123 "}))
        Assert.Equal("", page.Method("PatientNoConvert", New With {.Ptno = ""}))
    End Sub
End Class
