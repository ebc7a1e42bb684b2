Imports Xunit

Public Class StepTests

    <Fact>
    Public Sub Steps_TakeABookingFromInThroughSurgeryEnd()
        ' Starts at In, so the row's first button is Pre-OP.
        Dim booking As Booking = Db.Book(Today, 1)
        Dim page As Browser = Browser.SignIn()
        ' Each pair gives a page method and the button the row must show afterwards. Nothing means
        ' that after Surgery End the booking leaves the list.
        For Each [step] As String() In {
                New String() {"ConfimPreOP", "Anesthesia Start"},
                New String() {"ConfimAnesthesiaStart", "Surgery-Start"},
                New String() {"ConfimSurgeryStart", "Surgery-End"},
                New String() {"ConfimSurgeryEnd", Nothing}}
            Assert.Equal("success", page.Method([step](0), New With {.PtNo = booking.PtNo, .TbSlno = booking.TbSlno}))
            page.Open()
            If [step](1) Is Nothing Then Assert.Null(page.Row(booking.PtNo)) Else Assert.Equal([step](1), page.StepButton(booking.PtNo))
        Next
        ' The whole time path, in ttp_id order, must read the five statuses as stored, with their
        ' spaces. The list query strips spaces before comparing.
        Assert.Equal("In,Pre OP,Anesthesia Start,Surgery Start,Surgery End", CStr(Db.Query("select string_agg(s.tdc_desc, ',' order by t.ttp_id) from theatre_time_path t join theatre_status s on s.td_code = t.td_code where t.tb_slno = @p0", CInt(booking.TbSlno))))
    End Sub

    <Fact>
    Public Sub Step_OfAnUnknownBooking_Fails()
        Dim booking As Booking = Db.Book(Today, 1)
        ' Serial "0" matches no booking, so the insert affects no row and the page method answers
        ' "Failure".
        Assert.Equal("Failure", Browser.SignIn().Method("ConfimPreOP", New With {.PtNo = booking.PtNo, .TbSlno = "0"}))
    End Sub

    <Fact>
    Public Sub Step_WithoutASession_SavesNothing()
        Dim booking As Booking = Db.Book(Today, 1)
        Assert.Equal("Session Expired", New Browser().Method("ConfimPreOP", New With {.PtNo = booking.PtNo, .TbSlno = booking.TbSlno}))
        ' Only the original In entry may remain.
        Assert.Equal(1L, Db.Query("select count(*) from theatre_time_path where tb_slno = @p0", CInt(booking.TbSlno)))
    End Sub

    <Fact>
    Public Sub Refresh_ReloadsTheList()
        ' The page is loaded before the booking exists, so its HTML lacks the row until
        ' btnRefreshs re-reads the list.
        Dim page As Browser = Browser.SignIn()
        Dim booking As Booking = Db.Book(Today, 1)
        Assert.Null(page.Row(booking.PtNo))
        page.PostBack("btnRefreshs")
        Assert.Equal("Pre-OP", page.StepButton(booking.PtNo))
    End Sub
End Class
