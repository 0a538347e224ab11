Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Imports System.Web.HttpContext
Imports System.Text

Partial Public Class IP_IPPatientDetail
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the user's accordion side menu for the "IP" module. It walks the returned rows in
    ''' order, opens a new group whenever MenuGroupId changes, and turns each row into a clickable
    ''' div whose data-url carries the current patient's query values. It returns True on success
    ''' and False after logging any exception.
    ''' </summary>
    Private Function LoadMenu() As Boolean
        Dim objMenuBll As New MenuBLL
        Dim dt As New DataTable
        Dim blnReturnValue As Boolean
        Dim intLastMenuGroup As Integer
        Dim sbHtml As New StringBuilder
        Dim URLFilePath As String = ""
        Try
            ' The rows are keyed by the session's hospital code, user code and user name. Groups
            ' stay together only if the rows arrive ordered by group, because grouping only
            ' compares each row with the previous one.
            dt = objMenuBll.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "IP", "E", "PM")
            For Each dr As DataRow In dt.Select
                ' intLastMenuGroup starts at 0, so the first row always opens a group. Example:
                ' group ids 3, 3, 5 produce two groups, with the second opened at the third row.
                If intLastMenuGroup <> dr("MenuGroupId") Then
                    ' Closes the previous group's article and div before opening the next one.
                    ' This is skipped for the first group, when the tracker is still 0, which
                    ' assumes real group ids are positive.
                    If intLastMenuGroup > 0 Then
                        sbHtml.AppendLine("</article>")
                        sbHtml.AppendLine("</div>")
                    End If

                    sbHtml.AppendLine("<div class='divMenuGroup'>")
                    ' All inputs share the name 'accordion', so at most one group's radio can be
                    ' checked at a time. Each label's for attribute ties its title to that input.
                    sbHtml.AppendLine("<input id='ac-" & dr("MenuGroupId") & "' name='accordion' type='radio' />")
                    sbHtml.AppendLine("<label class='GroupTitle' for='ac-" & dr("MenuGroupId") & "'>" & dr("MenuGroup") & "</label>")
                    sbHtml.AppendLine("<article class='ac-medium'>")
                End If

                ' Only the menu named "Death Entry" resolves under the IP folder. Every other menu
                ' URL is taken relative to the NS folder.
                If dr("MENUNAME") = "Death Entry" Then
                    URLFilePath = "../IP/"
                Else
                    URLFilePath = "../NS/"
                End If
                URLFilePath = URLFilePath & dr("MenuUrl")
                ' A URL that already carries a query string gets further parameters joined with
                ' '&'. Otherwise Pt_No starts the query with '?'. Example: "Notes.aspx" becomes
                ' "../NS/Notes.aspx?Pt_No=123&IpNo=...".
                If URLFilePath.IndexOf("?") > -1 Then
                    'IN EXTURL ZOOMEDR JOB, PASSING REQUIRED VALUES AS STATIC TO BE BUILD IN HL7 MESSAGE
                    If URLFilePath.ToLower.IndexOf("exturl") > 0 Then
                        ' String.Replace is case-sensitive, so only the lowercase placeholder
                        ' spellings are filled from the request and session. Pt_No is still
                        ' appended afterwards even when @pt_no was substituted.
                        URLFilePath = URLFilePath.Replace("@admitdate", Request.Item("AdmitDate"))
                        URLFilePath = URLFilePath.Replace("@pt_no", Request.Item("pt_no"))
                        URLFilePath = URLFilePath.Replace("@docode", Request.Item("DoCode"))
                        URLFilePath = URLFilePath.Replace("@ipno", Request.Item("IpNo"))
                        URLFilePath = URLFilePath.Replace("@usercode", Session("UserCode"))
                        URLFilePath = URLFilePath.Replace("@username", Session("UserName"))
                    End If
                    URLFilePath = URLFilePath & "&Pt_No=" & Request.Item("pt_no")
                Else
                    URLFilePath = URLFilePath & "?Pt_No=" & Request.Item("pt_no")
                End If
                ' The admission number, doctor code, admit date and From=IP are appended to every
                ' menu URL, whichever branch above started the query.
                URLFilePath = URLFilePath & "&IpNo=" & Request.Item("IpNo")
                URLFilePath = URLFilePath & "&DoCode=" & Request.Item("DoCode")
                URLFilePath = URLFilePath & "&AdmitDate=" & Request.Item("AdmitDate")
                URLFilePath = URLFilePath & "&From=IP"
                ' The URL is HTML-encoded so its '&' separators survive inside the single-quoted
                ' data-url attribute. Entries whose path contains "exturl" also get the ExtUrl
                ' class for client-side handling.
                sbHtml.AppendLine("<div id='" & dr("MenuId") & "' data-url='" & System.Web.HttpUtility.HtmlEncode(URLFilePath) & "' class='SMenu " & IIf(URLFilePath.ToLower.IndexOf("exturl") > 0, "ExtUrl", "") & "'>" & dr("MenuName") & "</div>")
                ' Remembering each row's group is what drives the group-change test at the top of
                ' the loop.
                intLastMenuGroup = dr("MenuGroupId")
            Next
            ' Closes the last open group. With no rows the tracker stays 0 and nothing is emitted.
            If intLastMenuGroup > 0 Then
                sbHtml.AppendLine("</article>")
                sbHtml.AppendLine("</div>")
            End If
            ' An empty result replaces the menu with a no-rights message instead of the empty
            ' markup.
            If dt.Rows.Count > 0 Then
                menuContainer.InnerHtml = sbHtml.ToString
            Else
                menuContainer.InnerHtml = "<div style='margin-top:10px;padding-left:10px;font-size:12px;'>There is no menu available for you. You have no rights !<div>"
            End If
            Return True
        Catch ex As Exception
            ' On any failure the method name and raw URL are logged and False is returned. The
            ' menu container is not touched here.
            Dim myGenFunctions As New GenFunction
            myGenFunctions.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the patient banner: identity, DOB, age and gender, consulting doctor, contact,
    ''' address, alert remarks, occupation, insurance or scheme status, and photo. It then opens
    ''' side panels according to the doctor's settings. Exceptions are logged, not rethrown.
    ''' </summary>
    Private Function LoadPatientInfo() As Boolean
        Dim objPatBLL As New PatientBLL
        Dim dtPatient As New DataTable
        Dim objGen As New GenFunction
        Dim doMiscMessage As String
        Dim lastName, firstName, middleName As String

        Dim crtDoctor As Criteria
        Dim doDoctor As DoctorDto
        Dim objDoctor As DoctorBLL

        Dim dt As DataTable
        Dim doDoctorSettings As DoctorSettingsDto

        Dim hoSettings As New Cylaza.Mediware.CAS.Core.HospitalSettingsDto
        Dim objSettings As New Cylaza.Mediware.CAS.Domain.SettingsBLL
        Dim hospitalTime As Integer   ''Hospital Time Duration

        doDoctor = New DoctorDto
        crtDoctor = New Criteria
        objDoctor = New DoctorBLL
        doMiscMessage = ""
        Try

            hoSettings = objSettings.GetHospitalSettings()
            ' The nurses' back-date edit window, in hours, is kept in session for later pages.
            Session("HospitalTime") = hoSettings.NursesBackDateEditInHours
            Dim Pat_No = Request.Item("pt_no")
            Dim Gender As String
            Dim labelText As String

            ' When pt_no is absent, Request.Item gives Nothing, so .Length throws and the catch
            ' logs it. An empty pt_no skips the banner section, but the doctor-settings panel
            ' logic below still runs.
            If Pat_No.Length > 0 Then
                ' Only the first returned row is read. An id with no match makes Rows(0) throw
                ' into the catch.
                dtPatient = objPatBLL.GetPatientById(Pat_No.Trim, "", "", "", "")
                lblPatientId.InnerText = dtPatient.Rows(0).Item("PT_NO")
                lblid.InnerText = dtPatient.Rows(0).Item("PT_NO")
                lblPatientName.InnerText = StrConv(dtPatient.Rows(0).Item("PTC_PTNAME"), VbStrConv.ProperCase)
                lblname.InnerText = StrConv(dtPatient.Rows(0).Item("PTC_PTNAME"), VbStrConv.ProperCase)
                ' labelText stays unset when DOB is null, so both DOB labels end up empty.
                If Not IsDBNull(dtPatient.Rows(0).Item("PTD_DOB")) Then labelText = Format(dtPatient.Rows(0).Item("PTD_DOB"), "dd/MM/yyyy")
                lblPatientDob.InnerText = labelText
                lblVisitDate.InnerText = Request.Item("AdmitDate")

                lbldob.InnerText = labelText

                labelText = ""

                'gender
                Select Case dtPatient.Rows(0).Item("PTC_SEX")
                    ' Any sex code other than M, F or T is displayed as "Other".
                    Case "M"
                        Gender = "Male"
                    Case "F"
                        Gender = "Female"
                    Case "T"
                        Gender = "Transgender"
                    Case "O"
                        Gender = "Other"
                    Case Else
                        Gender = "Other"
                End Select

                labelText = Gender
                ' Gender always holds text after the Select, so the "/ " separator is always
                ' added. Example: M, 45 years, 0 months, 3 days gives "Male/ 45Y 3D".
                If labelText <> "" Then
                    labelText = labelText & "/ "
                End If

                ' Each age part is shown only when it is positive. Later parts are space-separated
                ' from what precedes them.
                If dtPatient.Rows(0).Item("PTN_YEARAGE") > 0 Then
                    labelText = labelText & dtPatient.Rows(0).Item("PTN_YEARAGE") & "Y"
                End If

                If dtPatient.Rows(0).Item("PTN_MONTHAGE") > 0 Then
                    If labelText <> "" Then
                        labelText = labelText & " "
                    End If

                    labelText = labelText & dtPatient.Rows(0).Item("PTN_MONTHAGE") & "M"
                End If

                If dtPatient.Rows(0).Item("PTN_DAYAGE") > 0 Then
                    If labelText <> "" Then
                        labelText = labelText & " "
                    End If

                    labelText = labelText & dtPatient.Rows(0).Item("PTN_DAYAGE") & "D"
                End If

                lblPatientAge.InnerText = labelText
                lblAge.InnerText = labelText

                ''Consulting Doctor
                crtDoctor.Clear()
                ' The consulting doctor is looked up by the request's DoCode. The first match
                ' gives "Dr. name, qualification"; with no match the label gets an empty string.
                crtDoctor.Add("DoCode", "=", Request.Item("DoCode"), "")
                doDoctor = objDoctor.Retrieve(crtDoctor).ElementAtOrDefault(0)
                If doDoctor IsNot Nothing Then
                    doMiscMessage = "Dr. " & doDoctor.DocName
                    If doDoctor.DocQualification <> "" Then doMiscMessage = doMiscMessage & ", " & doDoctor.DocQualification
                End If
                LblDocName.InnerText = doMiscMessage
                ' A null mobile number leaves the contact label empty; otherwise it is prefixed
                ' with "Contacts : ".
                lblPatientContact.InnerText = IIf(IsDBNull(dtPatient.Rows(0).Item("PTC_MOBILE")), "", "Contacts : " & dtPatient.Rows(0).Item("PTC_MOBILE"))
                lblpatientInsurance.InnerText = IIf(IsDBNull(dtPatient.Rows(0).Item("PTC_INSURANCECOMPANY")), "", dtPatient.Rows(0).Item("PTC_INSURANCECOMPANY"))

                labelText = ""
                ' Each non-null address part is followed by ", ", and the trailing separator is
                ' removed below.
                If Not IsDBNull(dtPatient.Rows(0).Item("PTC_LOADD1")) Then
                    labelText = dtPatient.Rows(0).Item("PTC_LOADD1") & ", "
                End If

                If Not IsDBNull(dtPatient.Rows(0).Item("PTC_LOADD2")) Then
                    labelText = labelText & dtPatient.Rows(0).Item("PTC_LOADD2") & ", "
                End If

                If Not IsDBNull(dtPatient.Rows(0).Item("PTC_LOADD3")) Then
                    labelText = labelText & dtPatient.Rows(0).Item("PTC_LOADD3") & ", "
                End If

                If Not IsDBNull(dtPatient.Rows(0).Item("PTC_LOADD4")) Then
                    labelText = labelText & dtPatient.Rows(0).Item("PTC_LOADD4") & ", "
                End If

                If Not IsDBNull(dtPatient.Rows(0).Item("PTC_LOPIN")) Then
                    labelText = labelText & dtPatient.Rows(0).Item("PTC_LOPIN") & ", "
                End If

                ' Trim drops the final space and Substring drops the last comma. Example: "12 Main
                ' St, Town, 560001, " becomes "12 Main St, Town, 560001", which is then
                ' proper-cased.
                labelText = labelText.Trim()
                If labelText.Length > 0 Then labelText = StrConv(labelText.Substring(0, labelText.Length - 1), VbStrConv.ProperCase)

                lblPatientAddress.InnerText = labelText
                ' The remarks panel is hidden by default and shown only when alert remarks are
                ' present.
                DivRemarks.Style("display") = "none"
                If Not IsDBNull(dtPatient.Rows(0).Item("PtAlertRemarks")) Then
                    txtRemarks.InnerText = StrConv(dtPatient.Rows(0).Item("PtAlertRemarks"), VbStrConv.ProperCase)
                    DivRemarks.Style("display") = "block"
                Else
                    txtRemarks.InnerText = ""
                    DivRemarks.Style("display") = "none"
                End If

                If Not IsDBNull(dtPatient.Rows(0).Item("OCCUPATION")) Then
                    lblPatientOccupation.Visible = True
                    lblPatientOccupation.InnerText = StrConv(dtPatient.Rows(0).Item("OCCUPATION"), VbStrConv.ProperCase)

                Else
                    ' The occupation label is hidden when no occupation is stored.
                    lblPatientOccupation.InnerText = " "
                    lblPatientOccupation.Visible = False
                End If

                lblpatientInsurance.InnerText = IIf(IsDBNull(dtPatient.Rows(0).Item("PTC_INSURANCECOMPANY")), "", dtPatient.Rows(0).Item("PTC_INSURANCECOMPANY"))
                dt = New DataTable
                ' The insurance or scheme row is looked up by the admission number from the
                ' request.
                dt = New Cylaza.Mediware.CAS.Domain.InPatientBLL().InsuranceScheme(Request.Item("IpNo"), "")
                If dt.Rows.Count > 0 Then
                    ' An insurance serial number takes precedence and shows the insurance icon.
                    ' Otherwise a scheme code shows the scheme icon. If both are null, neither
                    ' icon's visibility changes, but the status label and scheme name are still
                    ' shown.
                    If Not IsDBNull(dt.Rows(0).Item("insurslno")) Then
                        imgInsStat.Visible = True
                        imgSchStat.Visible = False
                    ElseIf Not IsDBNull(dt.Rows(0).Item("sccode")) Then
                        imgInsStat.Visible = False
                        imgSchStat.Visible = True
                    End If
                    lblInsuranceSchemeStat.Visible = True
                    lblInsurSchemeName.InnerText = dt.Rows(0).Item("schemedesc")
                Else
                    lblInsuranceSchemeStat.Visible = False
                End If

                If Not IsDBNull(dtPatient.Rows(0).Item("PatientPhoto")) Then

                    ' The photo path joins the hospital web image path, the PatientPhoto folder
                    ' and the stored file name. With no photo the image source is left unchanged.
                    imgPhoto.Src = hoSettings.WebImagePath + "\PatientPhoto\" & dtPatient.Rows(0).Item("PatientPhoto")

                End If
            End If

            doDoctorSettings = New DoctorSettingsDto
            ' Settings come from the session's DoCode, the logged-in doctor, not the request
            ' DoCode used for the consulting-doctor label.
            doDoctorSettings = objSettings.GetDoctorSettings(Session("DoCode"))

            ' Value 1 opens the info panel, 2 the pinned panel and 3 both, by clicking their
            ' header images once the document is ready. Any other value opens neither.
            Select Case doDoctorSettings.FixedConsultPanel
                Case 1   ''Patient Info Panel
                    RunScript("$('img','#DivDialogTitle').click();", True)
                Case 2   ''Pinned Panel
                    RunScript("$('img','#divPinPatientInfo').click();", True)
                Case 3
                    RunScript("$('img','#DivDialogTitle').click();$('img','#divPinPatientInfo').click();", True)
            End Select

        Catch ex As Exception
            objGen.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Current.Request.RawUrl, ex, "", "")
        End Try
    End Function

    ''' <summary>
    ''' Renders the patient's allergies as one numbered table. Rows from the "D" query come first,
    ''' then rows from the "X" query, with the heading showing the combined count. Failures are
    ''' logged and return False.
    ''' </summary>
    Private Function LoadAllergies() As Boolean
        Dim objAllergies As New AllergiesBLL()
        Dim dt As New DataTable
        Dim RevisedAllergies As DataTable
        Dim sbHtml As StringBuilder
        Dim iCounter As Integer
        Dim doAllergies As String = ""
        sbHtml = New StringBuilder()
        iCounter = 0
        Try
            Dim Pat_No = Request.Item("pt_no")
            If Pat_No.Length > 0 Then
                dt = objAllergies.RetrieveAsDt(Pat_No, 50, "D")
                RevisedAllergies = objAllergies.RetrieveAsDt(Pat_No, 50, "X")
                sbHtml.Append("<h1 class='AllergyTitle'>Allergies ( " & dt.Rows.Count + RevisedAllergies.Rows.Count & " Nos. )</h1>")
                sbHtml.Append("<div  style='max-height:110px;overflow:auto;margin-top:5px'>")
                sbHtml.Append("<table style='width:100%'>")
                For Each dr As DataRow In dt.Select
                    If doAllergies.Length > 0 Then
                        doAllergies = doAllergies & "<br/>"
                    End If

                    ' The counter is shared by both loops, so numbering continues across lists.
                    ' Example: two drug rows and one other row are numbered 1, 2 and 3.
                    iCounter = iCounter + 1
                    sbHtml.Append("<tr>")
                    sbHtml.Append("<td style='padding-right:8px;vertical-align:top;border-bottom:1px solid rgb(230, 230, 230);color:gray'>" & iCounter & ".")
                    sbHtml.Append("</td><td style='vertical-align:top;border-bottom:1px solid rgb(230, 230, 230)'>")
                    ' Shows the generic name, followed by the medicine item in parentheses when
                    ' present, with the whole text proper-cased.
                    sbHtml.Append(StrConv(dr("GenericName") & (IIf(IsDBNull(dr("MedicineItem")), "", " (" & dr("MedicineItem") & ") ")), VbStrConv.ProperCase))
                    sbHtml.Append("</td></tr>")
                Next
                For Each dr As DataRow In RevisedAllergies.Select
                    If doAllergies.Length > 0 Then
                        doAllergies = doAllergies & "<br/>"
                    End If

                    iCounter = iCounter + 1
                    sbHtml.Append("<tr>")
                    sbHtml.Append("<td style='padding-right:8px;vertical-align:top;border-bottom:1px solid rgb(230, 230, 230);color:gray'>" & iCounter & ".")
                    sbHtml.Append("</td><td style='vertical-align:top;border-bottom:1px solid rgb(230, 230, 230)'>")
                    ' Shows the allergy type with the other-allergy text in parentheses,
                    ' proper-cased.
                    sbHtml.Append(StrConv(dr("ALGYTYPE") & " (" & dr("OTHERALLERGY") & ") ", VbStrConv.ProperCase))
                    sbHtml.Append("</td></tr>")

                Next

                sbHtml.Append("</table>")
                sbHtml.Append("</div>")
                DivAlergy.InnerHtml = sbHtml.ToString
                ' The markup is always assigned, but the panel is shown only when at least one row
                ' was written.
                If iCounter > 0 Then DivAlergy.Visible = True Else DivAlergy.Visible = False
            End If
        Catch ex As Exception
            Dim myGenFunctions As New GenFunction
            myGenFunctions.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' On first load only, it checks the session, stores an optional outlet code, then builds the
    ''' menu, patient banner and allergies in that order. The three loaders' return values are not
    ''' checked.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim myGenFunctions As New GenFunction
            myGenFunctions.CheckSession()
            If Len(Request.Item("ou_code")) > 0 Then
                Session("OutletCode") = Request.Item("ou_code")
            End If

            LoadMenu()
            LoadPatientInfo()
            LoadAllergies()

            ' When opened from NS, the close button is hidden and the right panel is stretched to
            ' full height from the top.
            If Request.Item("CallFrom") = "NS" Then
                DivRightCloseButton.Visible = False
                divRightPanel.Style("top") = "0px"
                divRightPanel.Style("height") = "100%"
            End If
        End If
    End Sub

    ''' <summary>
    ''' With addScriptTag the script is wrapped in a jQuery ready handler so it runs after the DOM
    ''' exists. Passing True to the registration emits the surrounding script tags.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If

        ' The key joins a second-resolution timestamp with a random number. This keeps several
        ' calls in one request from sharing a key, since a block registered again under the same
        ' type and key is not added twice.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Redirects to the patient record page with the patient, admission, doctor and admit-date
    ''' values. NS callers get page=NS and CallFrom=NS. Other callers get page=IPMODULE, and the
    ''' incoming from value is passed through.
    ''' </summary>
    Protected Sub BtnPatRecord_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPatRecord.ServerClick
        If Request.Item("CallFrom") = "NS" Then
            Response.Redirect("../pr/patientrecord.aspx?pt_no=" & Request.Item("pt_no") & "&ipno=" & Request.Item("IpNo") & "&page=NS&DoCode=" & Request.Item("DoCode") & "&AdmitDate=" & Request.Item("AdmitDate") & "&CallFrom=NS")
        Else
            Response.Redirect("../pr/patientrecord.aspx?pt_no=" & Request.Item("pt_no") & "&ipno=" & Request.Item("IpNo") & "&page=IPMODULE&DoCode=" & Request.Item("DoCode") & "&AdmitDate=" & Request.Item("AdmitDate") & "&from=" & Request.Item("from"))

        End If
    End Sub

End Class
