Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports Xunit

Public Class ScreenTests
    ''' <summary>
    ''' Climbs from the test output folder to the site's App_Data log, which AddToLogFile appends
    ''' to.
    ''' </summary>
    Private Shared ReadOnly LogFile As String = Path.Combine(AppContext.BaseDirectory, "../../../../src/App_Data/ErrorLog.txt")

    Private Shared Function Day(d As Date) As String
        ' Matches the page's date boxes, which take dd/MM/yyyy under the invariant culture.
        Return d.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub Open_WithoutSession_SendsToSignIn()
        ' A new Browser carries no session cookie. Because redirects are not followed, the 302 and
        ' its Location header can be checked.
        Dim response As HttpResponseMessage = New Browser().Send(HttpMethod.Get, Browser.PagePath, Nothing)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.Equal("/Login.aspx", response.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub Open_ListsTodaysBookingsInsideTheatre_EachWithTheButtonOfItsStep()
        ' Steps 1 and 4 are inside the theatre and step 5 is past it. The booking from yesterday
        ' falls outside the default listing of today. Each listed row shows the button of the next
        ' step: In gives Pre-OP and Surgery Start gives Surgery-End.
        Dim atIn As Booking = Db.Book(Today, 1), atSurgeryStart As Booking = Db.Book(Today, 4)
        Dim ended As Booking = Db.Book(Today, 5), otherDay As Booking = Db.Book(Today.AddDays(-1), 1)
        Dim page As Browser = Browser.SignIn()
        Assert.Contains(Day(Today), page.Html)
        Assert.Equal("Pre-OP", page.StepButton(atIn.PtNo))
        Assert.Equal("Surgery-End", page.StepButton(atSurgeryStart.PtNo))
        Assert.Null(page.Row(ended.PtNo))
        Assert.Null(page.Row(otherDay.PtNo))
    End Sub

    <Fact>
    Public Sub Open_ShowsRevertOnlyWithTheRight()
        Dim booking As Booking = Db.Book(Today, 2)
        ' Without the right, Revert is still rendered but hidden by display:none. With the right,
        ' its style is empty.
        Assert.Contains("value=""Revert"" style='display:none;'", Browser.SignIn().Row(booking.PtNo))
        Assert.Contains("value=""Revert"" style=''", Browser.SignIn(Db.Reverter).Row(booking.PtNo))
    End Sub

    <Fact>
    Public Sub Show_ListsTheDateRange()
        ' The range from 41 to 39 days back contains the earlier booking and excludes today's.
        Dim earlier As Booking = Db.Book(Today.AddDays(-40), 1), current As Booking = Db.Book(Today, 1)
        Dim page As Browser = Browser.SignIn()
        page.PostBack("btnSearchDate", "txtFdate", Day(Today.AddDays(-41)), "txtTdate", Day(Today.AddDays(-39)))
        Assert.NotNull(page.Row(earlier.PtNo))
        Assert.Null(page.Row(current.PtNo))
    End Sub

    <Fact>
    Public Sub Show_ToBeforeFrom_Warns()
        Dim page As Browser = Browser.SignIn()
        page.PostBack("btnSearchDate", "txtFdate", Day(Today), "txtTdate", Day(Today.AddDays(-1)))
        Assert.Contains("ShowError('Warning','Please select a valid date range !');", page.Html)
    End Sub

    <Fact>
    Public Sub Show_DateNotDdMMyyyy_ShowsAnErrorAndWritesTheLog()
        ' Split yields one more part than there are entries, and a missing file also counts as 1.
        ' So after the first logged entry the count goes from 1 to 2.
        Dim logged As Func(Of Integer) = Function() If(File.Exists(LogFile), File.ReadAllText(LogFile).Split(", Exception: invalid From Date").Length, 1)
        Dim before As Integer = logged()
        Dim page As Browser = Browser.SignIn()
        ' Only txtFdate changes, and its yyyy-MM-dd text fails exact dd/MM/yyyy parsing.
        page.PostBack("btnSearchDate", "txtFdate", Today.ToString("yyyy-MM-dd"))
        Assert.Contains("ShowError('Error','Error happens !');", page.Html)
        Assert.Equal(before + 1, logged())
    End Sub
End Class
