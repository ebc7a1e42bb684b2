Imports Xunit

Public Class RevertTests

    ''' <summary>
    ''' Calls the ConfimRevert page method. tbSlno is passed apart from the booking so that a test
    ''' can send a serial that matches no booking.
    ''' </summary>
    Private Shared Function Revert(page As Browser, booking As Booking, tbSlno As String) As String
        Return page.Method("ConfimRevert", New With {.PtNo = booking.PtNo, .RevertReason = "Wrong step pressed", .TbSlno = tbSlno})
    End Function

    <Fact>
    Public Sub Revert_TakesTheBookingBackOneStep_AndLogsTheReason()
        ' Four steps leave TS1 to TS4 on the time path. Reverting removes TS4, so the row falls
        ' back to Anesthesia Start and shows Surgery-Start as its next button.
        Dim booking As Booking = Db.Book(Today, 4)
        Dim page As Browser = Browser.SignIn(Db.Reverter)
        Assert.Equal("success", Revert(page, booking, booking.TbSlno))
        page.Open()
        Assert.Equal("Surgery-Start", page.StepButton(booking.PtNo))
        ' The log row must hold the removed TS4, the reason, the page file name, the signed-in
        ' user code and the loopback address in IPv4 or IPv6 form.
        Assert.Matches("^TS4\|Wrong step pressed\|InsideTheatreScreen\.aspx\|REVERTER\|(127\.0\.0\.1|::1)$", CStr(Db.Query("select td_code || '|' || reason || '|' || file_name || '|' || login_user || '|' || client_ip from theatre_revert_log where tb_slno = @p0", CInt(booking.TbSlno))))
    End Sub

    <Fact>
    Public Sub Revert_AtIn_TakesThePatientOffTheList()
        ' With only the In entry present, the revert removes the booking's last step, so no listed
        ' step is left and the row disappears.
        Dim booking As Booking = Db.Book(Today, 1)
        Dim page As Browser = Browser.SignIn(Db.Reverter)
        Assert.Equal("success", Revert(page, booking, booking.TbSlno))
        page.Open()
        Assert.Null(page.Row(booking.PtNo))
    End Sub

    <Fact>
    Public Sub Revert_WithoutTheRight_RevertsNothing()
        Dim booking As Booking = Db.Book(Today, 2)
        ' A user without ALLOW_REVERT_STATUS gets "Failure", and both time path entries remain.
        Assert.Equal("Failure", Revert(Browser.SignIn(), booking, booking.TbSlno))
        Assert.Equal(2L, Db.Query("select count(*) from theatre_time_path where tb_slno = @p0", CInt(booking.TbSlno)))
    End Sub

    <Fact>
    Public Sub Revert_OfAnUnknownBooking_Fails()
        Assert.Equal("Failure", Revert(Browser.SignIn(Db.Reverter), Db.Book(Today, 1), "0"))
    End Sub
End Class
