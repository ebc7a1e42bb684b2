Namespace Cylaza.Sysatro.CAS.Core
    Public Class TheaterBLL

        ' The bookings inside the theatre (current step IN, PREOP, ANESTHESIASTART or SURGERYSTART);
        ' filter is appended to the WHERE as it comes.
        Public Function GetIP_INPatientList(ByVal filter As String) As DataTable
            Return DbHelper.GetDataTable("select b.pt_no, b.tb_slno, p.ptc_ptname, d.shortname, b.ip_no, upper(replace(s.tdc_desc, ' ', '')) as tdc_desc, b.do_code as docode" &
                " from theatre_booking b join patients p on p.pt_no = b.pt_no left join doctors d on d.do_code = b.do_code" &
                " join theatre_time_path t on t.ttp_id = (select max(ttp_id) from theatre_time_path where tb_slno = b.tb_slno)" &
                " join theatre_status s on s.td_code = t.td_code" &
                " where upper(replace(s.tdc_desc, ' ', '')) in ('IN', 'PREOP', 'ANESTHESIASTART', 'SURGERYSTART') " & filter &
                " order by b.tb_slno")
        End Function

        ' The doctors of a hospital, narrowed by type, by code and by a part of the name where each is given.
        Public Function GetDoctorsListByType(ByVal docType As String, ByVal hoCode As String, ByVal doCode As String, ByVal docName As String) As DataTable
            Return DbHelper.GetDataTable("select doc_name, do_code, coalesce(speciality, '') as speciality from doctors where ho_code = @p0" &
                " and (@p1 = '' or doc_type = @p1) and (@p2 = '' or do_code = @p2) and (@p3 = '' or upper(doc_name) like '%' || upper(@p3) || '%')" &
                " order by doc_name", hoCode, If(docType, ""), If(doCode, ""), If(docName, ""))
        End Function

        ' TD_CODE and TDC_DESC of the theatre statuses; filter (from "where" on) is appended as it comes.
        Public Function GetTheatreStatus(ByVal filter As String) As DataTable
            Return DbHelper.GetDataTable("select td_code, tdc_desc from theatre_status " & filter)
        End Function

        Public Function SavePre_OPTimePathEntry(ByVal ptNo As String, ByVal statusCode As String, ByVal tbSlno As String) As String
            Return SaveTimePathEntry(ptNo, statusCode, tbSlno)
        End Function

        Public Function SaveAnesthesia_StartTimePathEntry(ByVal ptNo As String, ByVal statusCode As String, ByVal tbSlno As String) As String
            Return SaveTimePathEntry(ptNo, statusCode, tbSlno)
        End Function

        Public Function SaveSurgery_StartTimePathEntry(ByVal ptNo As String, ByVal statusCode As String, ByVal tbSlno As String) As String
            Return SaveTimePathEntry(ptNo, statusCode, tbSlno)
        End Function

        Public Function SaveSurgery_EndTimePathEntry(ByVal ptNo As String, ByVal statusCode As String, ByVal tbSlno As String) As String
            Return SaveTimePathEntry(ptNo, statusCode, tbSlno)
        End Function

        ' Records a step with the current time on the booking's time path, which makes it the booking's current step.
        Private Function SaveTimePathEntry(ByVal ptNo As String, ByVal statusCode As String, ByVal tbSlno As String) As String
            If Len(statusCode) = 0 Then Return "Theatre status not found"
            If DbHelper.Execute("insert into theatre_time_path (tb_slno, td_code, entry_time) select tb_slno, @p0, now() from theatre_booking" &
                " where tb_slno::text = @p1 and pt_no = @p2", statusCode, tbSlno, ptNo) = 0 Then Return "Booking not found"
            Return "success"
        End Function

        ' Takes the booking back one step (its latest time path entry goes) and logs the revert with its reason.
        Public Function SaveRevertReason_InsideTheatre(ByVal ptNo As String, ByVal reason As String, ByVal tbSlno As String, ByVal fileName As String, ByVal loginUser As String, ByVal clientIp As String) As String
            If DbHelper.Execute("with step as (delete from theatre_time_path where ttp_id = (select max(t.ttp_id) from theatre_time_path t" &
                " join theatre_booking b on b.tb_slno = t.tb_slno where b.tb_slno::text = @p0 and b.pt_no = @p1) returning tb_slno, td_code)" &
                " insert into theatre_revert_log (tb_slno, pt_no, td_code, reason, file_name, login_user, client_ip, revert_time)" &
                " select tb_slno, @p1, td_code, @p2, @p3, @p4, @p5, now() from step", tbSlno, ptNo, reason, fileName, loginUser, clientIp) = 0 Then
                Return "No step of this booking to revert"
            End If
            Return "success"
        End Function
    End Class
End Namespace
