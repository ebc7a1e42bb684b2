Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO.File
Imports System.IO
Imports System.Web
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Drawing
Imports System.Text
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Data.SqlClient
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System
Imports System.Security.Principal

''' <summary>
''' Lists theatre bookings for a chosen date range, narrowed by patient or IP number, patient name
''' and surgeon, and exposes page web methods that record a booking's theatre stages or revert them.
''' Page_Load and the three button handlers all lead to FillRepeater, which turns the two date boxes
''' into a date clause for TheaterBLL and then filters the returned table in memory with a
''' DataTable.Select expression built from the search fields before binding the repeater. The shared
''' web methods run without page state, so each one reads the session itself and returns a plain
''' string or an HTML fragment to the client script. Each stage method looks up its status code by
''' the status description and passes that code to a TheaterBLL save call. TrimString, DTString and
''' CheckIPOP are protected formatting helpers that turn raw column values into display text.
''' </summary>
Public Class InsideTheatreScreen
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents UpdateProgress1 As Global.System.Web.UI.UpdateProgress
    Protected WithEvents BtnLoadHome As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hidLabBackDays As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnshow As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents txtFdate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtTdate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnSearchDate As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents DivResultEntry As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents cmbWiseSelection As Global.System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents txtID As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidID As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtPtName As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSurgon As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hiddocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents rptTheatreStatusList As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents txtRevertReason As Global.System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents hdnRevertRemarks As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnRevertRight As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DivRevert As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivRepeater As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivNoData As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SpnVip As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SpnVVip As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SpnOp As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SpnIp As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents imgEmergency As Global.System.Web.UI.HtmlControls.HtmlImage
    Protected WithEvents SpnEmerg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidEmail As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidDesigCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidDesigDesc As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidFRMdt As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidTOdt As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidfilter As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents updMailProgress As Global.System.Web.UI.UpdateProgress
    Protected WithEvents DRPdesig As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents LBLerrEmail As Global.System.Web.UI.WebControls.Label
    Protected WithEvents updMail As Global.System.Web.UI.UpdatePanel
    Protected WithEvents btnMail As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnPrint As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents printcontent As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnRefreshs As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents UpdHome As Global.System.Web.UI.UpdatePanel

    ''' <summary>
    ''' One helper instance per page request, used for the session check, script registration, date
    ''' parsing and logging; the shared web methods cannot reach this instance field and create
    ''' their own GenFunction.
    ''' </summary>
    Dim _genFn As New GenFunction

    ''' <summary>
    ''' CheckSession runs on every request, postbacks included, before any data work. Only the first
    ''' request seeds both date boxes with today and loads the list; postbacks keep whatever the
    ''' user typed.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFn.CheckSession()
        If Not Page.IsPostBack Then
            Dim ToDate As DateTime = DateTime.Now()
            Dim FrmDate As DateTime = DateTime.Now()
            ' The format here must match the "dd/MM/yyyy" pattern that FillRepeater parses back,
            ' so changing one means changing the other.
            txtFdate.Value = FrmDate.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            txtTdate.Value = ToDate.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

            FillRepeater()
        End If
        _genFn.RunScript(Me, "setpageheight();", True)

    End Sub

    ''' <summary>
    ''' Callers pass no argument, so _filter starts empty and each search field appends one
    ''' condition. The result is a DataTable.Select expression run against the rows already fetched,
    ''' not SQL sent to the database.
    ''' </summary>
    Private Sub FillRepeater(Optional ByVal _filter As String = "")

        Dim _ResultDt As New DataTable
        Dim objTheatreBLL As TheaterBLL
        objTheatreBLL = New TheaterBLL

        Try
            Dim Fdt As DateTime
            Dim Tdt As DateTime
            ' A date that does not parse throws into the Catch below, which logs it and shows a
            ' generic error, so nothing is bound on that request.
            If Not _genFn.ConvertToDate(txtFdate.Value.Trim, Fdt, "dd/MM/yyyy") Then
                Throw New Exception("invalid From Date")
            End If
            If Not _genFn.ConvertToDate(txtTdate.Value.Trim, Tdt, "dd/MM/yyyy") Then
                Throw New Exception("invalid To Date")
            End If
            ' A reversed range only shows a warning and the query still runs. Because BETWEEN with
            ' a later lower bound matches nothing, the list then shows the no-data panel.
            If Tdt < Fdt Then
                _genFn.RunScript(Me, "ShowError('Warning','Please select a valid date range !');", True)
            End If


            ' trunc removes the time of day, so the range covers whole days inclusively. With From
            ' and To on the same day, every booking time on that day matches. After Trim the
            ' clause still begins with "and".
            Dim _dateFilter As String = "          and trunc(TBD_EDDDATE) between to_date('" + Fdt.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) + "','dd/MM/yyyy') and to_date(" & "'" + Tdt.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & "','dd/MM/yyyy')"
            _ResultDt = objTheatreBLL.GetIP_INPatientList(_dateFilter.Trim)


            Dim _menuBLL As New MenuBLL
            Dim dtMenuDetails As DataTable
            ' The revert right is worked out again on each fill and placed in a hidden field for
            ' the client. ConfimRevert repeats the same ALLOW_REVERT_STATUS check on the server
            ' and does not read this field.
            dtMenuDetails = _menuBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "TH", "S", "")
            If dtMenuDetails.Select("CMENU_UNIQUEID='ALLOW_REVERT_STATUS'").Count > 0 Then
                hdnRevertRight.Value = "Y"
            Else
                hdnRevertRight.Value = "N"
            End If

            If Len(Trim(txtID.Value)) > 0 Then

                ' Selector index 0 means a patient number and index 1 means an IP number. Any
                ' other index adds no ID condition even when the ID box has text.
                If cmbWiseSelection.SelectedIndex = 0 Then

                    '------------- Convert pt code ----------------'
                    If Len(Trim(txtID.Value)) > 0 Then
                        Dim pBll As New PatientBLL
                        ' The typed number is normalised by PatientNumberConvert and written back
                        ' into txtID, so the user sees the converted form and the filter compares
                        ' against it.
                        hidID.Value = pBll.PatientNumberConvert(txtID.Value.Trim())
                        pBll = Nothing
                    End If
                    txtID.Value = hidID.Value.Trim()
                    '-----------------------------------------------------------------------------------'


                    _filter += "pt_no =  '" + txtID.Value.Trim.Replace("'", "''") + "' " & " "
                ElseIf cmbWiseSelection.SelectedIndex = 1 Then
                    If txtID.Value.Trim().Length > 0 Then
                        ' "AND" is added only when an earlier condition exists, so the first
                        ' condition never starts with a dangling AND. Single quotes are doubled
                        ' because that is how the DataTable expression syntax escapes a quote
                        ' inside a literal.
                        If _filter.Trim.Length > 0 Then
                            _filter += "AND IP_NO =  '" & txtID.Value.Trim.Replace("'", "''") & "' "
                        Else
                            _filter += " IP_NO =  '" & txtID.Value.Trim.Replace("'", "''") & "' "
                        End If
                    End If
                End If
            End If

            ' The name match is a substring match because of the wildcards on both sides. For
            ' example, typing o'ne becomes PTC_PTNAME like '%O''NE%', which matches a stored name
            ' such as O'NEIL.
            If Len(Trim(txtPtName.Value)) > 0 Then
                If _filter.Trim.Length > 0 Then
                    _filter += "AND PTC_PTNAME like '%" + UCase(txtPtName.Value).Replace("'", "''") + "%'"
                Else
                    _filter += " PTC_PTNAME like '%" + UCase(txtPtName.Value).Replace("'", "''") + "%' "
                End If
            End If
            ' The surgeon condition uses the hidden doctor code, not the txtSurgon text. Typed
            ' surgeon text with an empty hidden code therefore adds no condition.
            If Len(Trim(hiddocode.Value)) > 0 Then
                If _filter.Trim.Length > 0 Then
                    _filter += "AND Docode = '" + UCase(hiddocode.Value).Replace("'", "''") + "' "
                Else
                    _filter += "Docode = '" + UCase(hiddocode.Value).Replace("'", "''") + "'  "
                End If
            End If
            ' With no search fields filled, _filter is empty and Select("") returns every row, so
            ' the whole date range is bound. The count check comes first because CopyToDataTable
            ' throws on an empty row array.
            Dim dtFilter As New DataTable
            If _ResultDt.Rows.Count > 0 Then
                If _ResultDt.Select(_filter).Count <> 0 Then
                    dtFilter = _ResultDt.Select(_filter).CopyToDataTable()
                Else
                    _ResultDt = New DataTable
                End If
            End If
            ' An empty dtFilter covers three cases: no rows fetched, no rows matching, or both. In
            ' each case the no-data panel shows and the repeater is bound to Nothing so that
            ' earlier rows are cleared.
            If dtFilter.Rows.Count > 0 Then
                rptTheatreStatusList.DataSource = dtFilter
                rptTheatreStatusList.DataBind()
                DivNoData.Visible = False
                _genFn.RunScript(Me, "SetDatatable();", True)
            Else
                DivNoData.Visible = True
                rptTheatreStatusList.DataSource = Nothing
                rptTheatreStatusList.DataBind()
            End If
            _genFn.RunScript(Me, "setpageheight();", True)
        Catch ex As Exception
            ' The log entry records the method name, the exception message and the raw request
            ' URL. The user sees only the generic error.
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Error happens !');", True)
        End Try
    End Sub

    ''' <summary>
    ''' The length test uses the trimmed text but the cut uses the untrimmed text. With Len 5, "
    ''' ABCDEFG" has a trimmed length of 7, so the result is " ABCD". "ABCDE  " has a trimmed length
    ''' of 5, so it is returned whole with its trailing spaces. DBNull becomes an empty string.
    ''' </summary>
    Protected Function TrimString(ByVal obj As Object, ByVal Len As Integer) As String
        If IsDBNull(obj) Then
            Return ""
        ElseIf obj.ToString.Trim.Length > Len Then
            Return obj.ToString.Substring(0, Len)
        Else
            Return obj.ToString
        End If

    End Function

    ''' <summary>
    ''' The output uses a 12-hour clock with an AM/PM marker and invariant culture, so a time of
    ''' 14:05:09 prints as "02:05:09 PM" after the date. DBNull prints as an empty string.
    ''' </summary>
    Protected Function DTString(ByVal obj As Object) As String
        If IsDBNull(obj) Then
            Return ""
        Else
            Return CDate(obj).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
        End If
    End Function

    ''' <summary>
    ''' This page web method powers the lookup list. It reads the keys "Type" and "sFilter" and
    ''' returns an HTML &lt;Ul&gt; fragment. An unknown Type returns an empty string. A missing key
    ''' throws, is caught, and returns "Error Happens".
    ''' </summary>
    <WebMethod()> _
    Public Shared Function LoadAjax(ByVal paramData As Dictionary(Of String, String)) As String

        Dim _resultDt As New DataTable
        Dim sb As New StringBuilder
        sb.Append("")
        Dim filterstring As String = ""

        Try

            ' An absent session value has length 0, so an expired session returns a one-item
            ' "Session Expired" list instead of data.
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then
                sb.AppendLine("<Ul>")
                sb.AppendLine("<li><a><span style='color:red'>Session Expired</span></a><li>")
                sb.AppendLine("</Ul>")
                Return sb.ToString

            End If

            Select Case paramData("Type")
                ' Doctor search passes the filter upper-cased as the fourth argument to
                ' GetDoctorsListByType. An empty or blank filter passes "".
                Case "Doctor"

                    Dim _TheaterBLL As New TheaterBLL

                    If paramData("sFilter").Trim.Length > 0 Then
                        filterstring = paramData("sFilter").Trim

                    End If
                    _resultDt = _TheaterBLL.GetDoctorsListByType("", HttpContext.Current.Session("HoCode"), "", filterstring.ToUpper.Trim)
                    If _resultDt.Rows.Count > 0 Then
                        sb.AppendLine("<Ul style='white-space: nowrap;'>")
                        For Each dr As DataRow In _resultDt.Rows
                            ' Apostrophes in the name and specialty are escaped as \' so that they
                            ' stay inside the JavaScript string arguments. The highlight uses
                            ' Regex.Escape, so filter characters are matched literally and without
                            ' regard to case. The matched text is replaced by the encoded filter
                            ' text as typed: filter "raj" on "RAJESH" shows a red "raj" followed
                            ' by "ESH".
                            sb.AppendLine("<li><a href=""javascript:void(0)"" onclick=""javascript:InsertSurgenDoctor('" & dr("DOC_NAME").Replace("'", "\'") & "','" & dr("DO_CODE") & "','" & dr("SPECIALITY").Replace("'", "\'") & "');"">" & Regex.Replace(dr("DOC_NAME").ToString(), Regex.Escape(paramData("sFilter")), "<span style='color:red'>" & HttpUtility.HtmlEncode(paramData("sFilter")) & "</span>", RegexOptions.IgnoreCase) & "</a></li>")
                        Next
                        sb.AppendLine("</Ul>")

                    Else
                        sb.AppendLine("<Ul>")
                        sb.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                        sb.AppendLine("</Ul>")
                    End If
                ' PtList passes the raw filter as the third argument and leaves the fourth empty.
                ' It builds the same markup and the same InsertSurgenDoctor click handler as the
                ' Doctor case.
                Case "PtList"

                    Dim objTheatreBLL As New TheaterBLL
                    _resultDt = objTheatreBLL.GetDoctorsListByType("", HttpContext.Current.Session("HoCode"), paramData("sFilter"), "")
                    If _resultDt.Rows.Count > 0 Then
                        sb.AppendLine("<Ul style='white-space: nowrap;'>")
                        For Each dr As DataRow In _resultDt.Rows
                            sb.AppendLine("<li><a href=""javascript:void(0)"" onclick=""javascript:InsertSurgenDoctor('" & dr("DOC_NAME").Replace("'", "\'") & "','" & dr("DO_CODE") & "','" & dr("SPECIALITY").Replace("'", "\'") & "');"">" & Regex.Replace(dr("DOC_NAME").ToString(), Regex.Escape(paramData("sFilter")), "<span style='color:red'>" & HttpUtility.HtmlEncode(paramData("sFilter")) & "</span>", RegexOptions.IgnoreCase) & "</a></li>")
                        Next
                        sb.AppendLine("</Ul>")

                    Else
                        sb.AppendLine("<Ul>")
                        sb.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                        sb.AppendLine("</Ul>")
                    End If
            End Select

            Return sb.ToString()

        Catch ex As Exception
            Dim tmp As New GenFunction
            tmp.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return "Error Happens"
        End Try
    End Function

    Protected Sub btnshow_ServerClick(sender As Object, e As EventArgs) Handles btnshow.ServerClick
        ' formatPtno is registered for the client before the list is rebuilt from the current
        ' search fields.
        _genFn.RunScript(Me, "formatPtno();", True)
        FillRepeater()
        _genFn.RunScript(Me, "setpageheight();", True)
    End Sub

    'patient no convert
    <WebMethod()> _
    Public Shared Function PatientNoConvert(ByVal Ptno As String) As String
        ' This gives client script the same patient-number conversion that FillRepeater applies on
        ' the server for selector index 0.
        Dim conptno As String
        Dim pBll As New PatientBLL

        conptno = pBll.PatientNumberConvert(Ptno.Trim())
        Return conptno
    End Function

    ''' <summary>
    ''' The value text is returned only when the patient type is "I", compared after trimming and
    ''' ignoring case. For example, (1234, " i ") gives "1234". A type of "O", any other type, a
    ''' missing type or DBNull all give "NO".
    ''' </summary>
    Protected Function CheckIPOP(ByVal obj As Object, Optional ByVal objPatType As Object = Nothing) As String
        If IsDBNull(obj) Or IsDBNull(objPatType) Or IsNothing(objPatType) Then
            Return "NO"
        ElseIf UCase(Trim(objPatType.ToString())) = "O" Then
            Return "NO"
        ElseIf UCase(Trim(objPatType.ToString())) = "I" Then
            Return obj.ToString
        Else
            Return "NO"
        End If
    End Function

    ''' <summary>
    ''' The status description is compared with spaces removed and in upper case, so "Pre Op"
    ''' matches PREOP. If no status row matches, StatusCode stays "" and is still passed to the
    ''' save. A response that is not a String skips both Returns and reaches the end of the
    ''' function, which yields Nothing.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function ConfimPreOP(ByVal PtNo As String, ByVal TbSlno As String) As String
        Try
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then Return "Session Expired"
            Dim _TheaterBll As New TheaterBLL
            Dim StatusCode As String = ""
            Dim strFilter As String = " where upper(REPLACE(TDC_DESC, chr(32), '')) = 'PREOP' "
            Dim _ResultDt As DataTable = _TheaterBll.GetTheatreStatus(strFilter)
            If _ResultDt.Rows.Count > 0 Then StatusCode = _ResultDt.Rows(0)("TD_CODE").ToString()
            Dim response As Object = _TheaterBll.SavePre_OPTimePathEntry(PtNo, StatusCode, TbSlno)
            If TypeOf response Is String Then
                If response = "success" Then
                    Return "success"
                Else
                    Return "Failure"
                End If
            End If
        Catch ex As Exception
            Dim tmp As New GenFunction
            tmp.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return "Error Happens"
        End Try
    End Function


    ''' <summary>
    ''' This follows the same lookup and save pattern as ConfimPreOP. Here the description must
    ''' reduce to ANESTHESIASTART, for example "Anesthesia Start".
    ''' </summary>
    <WebMethod()> _
    Public Shared Function ConfimAnesthesiaStart(ByVal PtNo As String, ByVal TbSlno As String) As String
        Try
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then Return "Session Expired"
            Dim _TheaterBll As New TheaterBLL
            Dim StatusCode As String = ""
            Dim strFilter As String = " where upper(REPLACE(TDC_DESC, chr(32), '')) = 'ANESTHESIASTART' "
            Dim _ResultDt As DataTable = _TheaterBll.GetTheatreStatus(strFilter)
            If _ResultDt.Rows.Count > 0 Then StatusCode = _ResultDt.Rows(0)("TD_CODE").ToString()
            Dim response As Object = _TheaterBll.SaveAnesthesia_StartTimePathEntry(PtNo, StatusCode, TbSlno)
            If TypeOf response Is String Then
                If response = "success" Then
                    Return "success"
                Else
                    Return "Failure"
                End If
            End If
        Catch ex As Exception
            Dim tmp As New GenFunction
            tmp.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return "Error Happens"
        End Try
    End Function

    ''' <summary>
    ''' This follows the same pattern. Here the description must reduce to SURGERYSTART, and the
    ''' code is saved through SaveSurgery_StartTimePathEntry.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function ConfimSurgeryStart(ByVal PtNo As String, ByVal TbSlno As String) As String
        Try
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then Return "Session Expired"

            Dim _TheaterBll As New TheaterBLL
            Dim StatusCode As String = ""
            Dim strFilter As String = " where upper(REPLACE(TDC_DESC, chr(32), '')) = 'SURGERYSTART' "
            Dim _ResultDt As DataTable = _TheaterBll.GetTheatreStatus(strFilter)
            If _ResultDt.Rows.Count > 0 Then StatusCode = _ResultDt.Rows(0)("TD_CODE").ToString()
            Dim response As Object = _TheaterBll.SaveSurgery_StartTimePathEntry(PtNo, StatusCode, TbSlno)
            If TypeOf response Is String Then
                If response = "success" Then
                    Return "success"
                Else
                    Return "Failure"
                End If
            End If
        Catch ex As Exception
            Dim tmp As New GenFunction
            tmp.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return "Error Happens"
        End Try
    End Function

    ''' <summary>
    ''' This follows the same pattern. Here the description must reduce to SURGERYEND, and the code
    ''' is saved through SaveSurgery_EndTimePathEntry.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function ConfimSurgeryEnd(ByVal PtNo As String, ByVal TbSlno As String) As String
        Try
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then Return "Session Expired"
            Dim _TheaterBll As New TheaterBLL
            Dim StatusCode As String = ""
            Dim strFilter As String = " where upper(REPLACE(TDC_DESC, chr(32), '')) = 'SURGERYEND' "
            Dim _ResultDt As DataTable = _TheaterBll.GetTheatreStatus(strFilter)
            If _ResultDt.Rows.Count > 0 Then StatusCode = _ResultDt.Rows(0)("TD_CODE").ToString()
            Dim response As Object = _TheaterBll.SaveSurgery_EndTimePathEntry(PtNo, StatusCode, TbSlno)
            If TypeOf response Is String Then
                If response = "success" Then
                    Return "success"
                Else
                    Return "Failure"
                End If
            End If
        Catch ex As Exception
            Dim tmp As New GenFunction
            tmp.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return "Error Happens"
        End Try
    End Function

    <WebMethod()> _
    Public Shared Function ConfimRevert(ByVal PtNo As String, ByVal RevertReason As String, ByVal TbSlno As String) As String
        ' A shared method cannot use the page's _genFn field, so it creates a local GenFunction
        ' for the client IP and for logging.
        Dim _genFn As New GenFunction
        Try
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then Return "Session Expired"
            ' The revert right is checked again on the server from the same TH menu data. Without
            ' ALLOW_REVERT_STATUS the method returns "Failure" before anything is saved.
            If New MenuBLL().GetUserMenuData(HttpContext.Current.Session("HoCode"), HttpContext.Current.Session("UserCode"), HttpContext.Current.Session("UserName"), "TH", "S", "").Select("CMENU_UNIQUEID='ALLOW_REVERT_STATUS'").Count = 0 Then Return "Failure"
            ' The page file name, the logged-in user code and the client IP are passed along with
            ' the reason, so the save receives who reverted the booking and from where.
            Dim strCurrentFileName As String = System.IO.Path.GetFileName(HttpContext.Current.Request.FilePath)
            Dim strlgnuser As String = HttpContext.Current.Session("UserCode")
            Dim strclientIPaddress As String = _genFn.GetClientIPAddress()
            Dim response As Object = New TheaterBLL().SaveRevertReason_InsideTheatre(PtNo, RevertReason, TbSlno, strCurrentFileName, strlgnuser, strclientIPaddress)
            If TypeOf response Is String Then
                If response = "success" Then
                    Return "success"
                Else
                    Return "Failure"
                End If
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return "Error Happens"
        End Try
    End Function

    ''' <summary>
    ''' This rebuilds the list with the current date and search fields, but does not register
    ''' setpageheight again here the way the other buttons do; Page_Load already registers it on
    ''' every request.
    ''' </summary>
    Protected Sub btnSearchDate_ServerClick(sender As Object, e As EventArgs) Handles btnSearchDate.ServerClick
        FillRepeater()
    End Sub

    ''' <summary>
    ''' This re-runs the same fill with the current fields, so the newest stage changes made through
    ''' the web methods appear in the list.
    ''' </summary>
    Protected Sub btnRefreshs_ServerClick(sender As Object, e As EventArgs) Handles btnRefreshs.ServerClick
        FillRepeater()
        _genFn.RunScript(Me, "setpageheight();", True)
    End Sub
End Class
