Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Reflection
Imports System.Collections.Generic
Imports System.Web
Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Text

Public Partial Class AppointmentView
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs the page setup on the first request only. Postbacks skip all of it, so the combos, the
    ''' menu and the hidden fields keep their view-state values, and only the dropdown handlers
    ''' below rebuild the doctor list.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objGen As New GenFunction
        ' Called before any Session value below is read.
        objGen.CheckSession()
        If IsPostBack = False Then

            ' FillCombo runs before LoadMenu and the menu query below because it stores the
            ' hospital record's code in Session("HoCode") when that value is empty, and those
            ' later calls read it.
            FillCombo()
            ' The S query value is kept in a hidden field so the department and speciality
            ' postbacks can pass it back to SetScreen on the client.
            txtScreenView.Value = Request("S")
            ' When the page is opened from OP registration, client script hides the header
            ' elements and pulls the side panels up. These scripts are queued for when the page
            ' renders.
            If (Request("From") = "OPRegistration") Then
                objGen.RunScript(Me, "$('#imgApp,#TopDiv,#DivUserInfo').hide();", True)
                objGen.RunScript(Me, "$('#RightStatDiv').css('top','55px');$('#divLeftMenu').css('margin-top','0px'); $('#RightMenuDiv').css('top','0px');$('#contentHead').css('margin-top','4px'); AdjustDocDivHeight();", True)
            End If

            LoadMenu()
            chkSelectAllDoctors.Checked = True

            ' Session("UserCode") must already be set, or the ToString call throws before the
            ' authority list is bound.
            LoadAuthority(Session("UserCode").ToString())

            ' A second menu query with the "E" and "PM" arguments decides whether the clinic combo
            ' can be used. It is enabled only when some row carries the ALLOW_CLINIC_SELECTION id.
            ' When the query returns no rows, Enabled keeps its markup value.
            Dim menudt As DataTable = (New MenuBLL).GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "WP", "E", "PM")
            If menudt.Rows.Count > 0 Then
                Dim Specrows = menudt.Select("[CMENU_UNIQUEID]='ALLOW_CLINIC_SELECTION'")
                If Specrows.Count > 0 Then
                    cmbClinic.Enabled = True
                Else
                    cmbClinic.Enabled = False
                End If
            End If

            ' A counter already in the session wins. Otherwise the hospital's default counter is
            ' looked up, with Nothing turned into "", and stored in the session so later first
            ' loads skip the lookup.
            Dim currentCounter As String = ""
            If IsNothing(Session("OpCounter")) = True Then

                If (Not IsNothing(New AppointmentBLL().GetDefaultCounter(Session("HoCode")))) Then
                    currentCounter = New AppointmentBLL().GetDefaultCounter(Session("HoCode"))
                Else
                    currentCounter = ""
                End If
                Session("OpCounter") = currentCounter
            Else
                currentCounter = Session("OpCounter")
            End If
            ' Copied to a hidden field so client script can read the counter.
            hidCounterCode.Value = currentCounter

            objGen.RunScript(Me, "TriggerClick();", False)
            Dim userrights As New UserRightsDto

            ' The visit-entry Add right is passed to the client as "Y" or "N" through hidVisitAdd.
            userrights = (New UserProfileBLL).GetUserRights(Session("UserCode"), "WP", "VISIT ENTRY", Session("HoCode"))
            If userrights.Add = True Then
                hidVisitAdd.Value = "Y"
            Else
                hidVisitAdd.Value = "N"
            End If

        End If
    End Sub

#Region " Menu Functions "


    ''' <summary>
    ''' Builds the accordion menu HTML from the user's menu rows. A group block opens whenever a
    ''' row's MenuGroupId differs from the previous row's, so rows must arrive grouped. A group id
    ''' that came back after another group would open a second block.
    ''' </summary>
    Private Sub LoadMenu()
        Dim objMenu As New MenuBLL()
        Dim dtbl As New DataTable()
        ' Starts at 0, so the first row always opens a group. Closing tags are written only when
        ' the previous group id is above zero.
        Dim intCurrentGroup As Integer
        Dim strMenu As New StringBuilder
        Dim strMenuUrl As String = ""
        Try
            dtbl = objMenu.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "WP", "R,E", "MM")
            If dtbl.Rows.Count > 0 Then
                strMenu.AppendLine("<div class='MenuToolDiv'>")
                strMenu.AppendLine("<img src='img/CommonMenuSeletorWhite.png' style='vertical-align: middle; height: 20px;padding: 5px;'> Menu")
                strMenu.AppendLine("</div>")
            End If
            For Each dr As DataRow In dtbl.Select()
                ' Example: rows with group ids 3, 3, 5 give open 3, item, item, close 3, open 5,
                ' item, and the final close after the loop ends group 5.
                If intCurrentGroup <> dr("MenuGroupId") Then
                    If intCurrentGroup > 0 Then
                        strMenu.AppendLine("</article>")
                        strMenu.AppendLine("</div>")
                    End If
                    strMenu.AppendLine("<div class='divMenuGroup'>")
                    strMenu.AppendLine("<input id='ac-" & dr("MenuGroupId") & "' name='accordion' type='radio' />")
                    strMenu.AppendLine("<label class='GroupTitle' for='ac-" & dr("MenuGroupId") & "'>" & dr("MenuGroup") & "</label>")
                    strMenu.AppendLine("<article class='ac-medium'>")
                End If
                ' A DBNull URL is treated as empty, so that item still gets a link that starts
                ' with "?Nsubmenuid=".
                If (Not IsDBNull(dr("MenuUrl"))) Then
                    strMenuUrl = dr("MenuUrl")
                Else
                    strMenuUrl = ""
                End If
                ' The dynamic-report path is rewritten so it resolves from this page's folder
                ' rather than its parent.
                If strMenuUrl.IndexOf("../DynReport/DynReportForm.aspx") >= 0 Then
                    strMenuUrl = strMenuUrl.Replace("../DynReport/DynReportForm.aspx", "DynReport/DynReportForm.aspx")
                End If
                ' The separator depends on whether a query string already exists. Example with
                ' MenuId 12: "Page.aspx?x=1" becomes "Page.aspx?x=1&Nsubmenuid=12", and
                ' "Page.aspx" becomes "Page.aspx?Nsubmenuid=12".
                If strMenuUrl.IndexOf("?") > -1 Then
                    strMenuUrl = strMenuUrl & "&"
                Else
                    strMenuUrl = strMenuUrl & "?"
                End If
                strMenuUrl = strMenuUrl & "Nsubmenuid=" & dr("MenuId")
                ' Code is added only for a ReportCode above zero.
                If (dr("ReportCode") > 0) Then
                    strMenuUrl = strMenuUrl & "&Code=" & dr("ReportCode")
                End If
                strMenuUrl = strMenuUrl & "&Submenuid=" & dr("MenuGroupId")
                strMenuUrl = strMenuUrl & "&Module=" & dr("Module")
                ' The current request's Cmodule value is forwarded URL-encoded as CModule.
                If (Len(Request("Cmodule")) > 0) Then
                    strMenuUrl = strMenuUrl & "&CModule=" & HttpUtility.UrlEncode(Request("Cmodule"))
                End If

                ' The ExtUrl class is added when "exturl" appears in the lowercased URL at any
                ' position past the first character. The finished URL sits in data-url for client
                ' script.
                strMenu.AppendLine("<div id='" & dr("MenuId") & "' data-url='" & strMenuUrl & "' class='SMenu " & IIf(strMenuUrl.ToLower().IndexOf("exturl") > 0, "ExtUrl", "") & "'>" & dr("MenuName") & "</div>")
                intCurrentGroup = dr("MenuGroupId")

            Next
            If intCurrentGroup > 0 Then
                strMenu.AppendLine("</article>")
                strMenu.AppendLine("</div>")
            End If
            ' With no rows, a fixed no-rights message replaces the menu.
            If dtbl.Rows.Count > 0 Then
                menuContainer.InnerHtml = strMenu.ToString
            Else
                menuContainer.InnerHtml = "<div style='margin-top:10px;padding-left:10px;font-size:12px;'>There is no menu available for you. You have no rights !<div>"
            End If
        Catch ex As Exception
            ' Failures are logged with the method name and raw URL, and an error dialog is queued
            ' through RunScript.
            Dim objGen As New GenFunction
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load menu.');")
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Fills the hospital name and address labels, binds the clinic, department and speciality
    ''' combos, loads the doctors, and records the appointment mode. The department and speciality
    ''' combos get their "0" entries selected before LoadDoctors reads them, so the first doctor
    ''' list is unfiltered by either.
    ''' </summary>
    Private Sub FillCombo()
        Dim objCriteria As Criteria
        Dim hbll As New HospitalBLL
        Dim objHosDto As New HospitalDto
        Dim objMHosBLL As New MultiHospitalBLL
        Dim dtHos As DataTable

        Dim ObjSettings As SettingsBLL
        Dim ObjSettingsDto As HospitalSettingsDto
        Dim objSplty As New SpecialityBLL
        objCriteria = New Criteria
        ' Takes the first hospital record for an empty Criteria. No record means an exception
        ' here.
        objHosDto = hbll.Retrieve(objCriteria)(0)

        ' For a non-central hospital, address parts 1 to 4 are trimmed, blanks are skipped, and
        ' the rest are joined with ", ". Example: "12 Main St", "", "Town", "" gives "12 Main St,
        ' Town".
        If objHosDto.CentralHospital = False Then
            lblHospital.InnerText = objHosDto.HospitalName
            Dim strAddress As String = ""
            If objHosDto.HospitalAddress1.Trim.Length > 0 Then
                strAddress = objHosDto.HospitalAddress1.Trim
            End If
            If objHosDto.HospitalAddress2.Trim.Length > 0 Then
                If strAddress.Length > 0 Then
                    strAddress = strAddress & ", " & objHosDto.HospitalAddress2.Trim
                Else
                    strAddress = objHosDto.HospitalAddress2.Trim
                End If
            End If
            If objHosDto.HospitalAddress3.Trim.Length > 0 Then
                If strAddress.Length > 0 Then
                    strAddress = strAddress & ", " & objHosDto.HospitalAddress3.Trim
                Else
                    strAddress = objHosDto.HospitalAddress3.Trim
                End If
            End If
            If objHosDto.HospitalAddress4.Trim.Length > 0 Then
                If strAddress.Length > 0 Then
                    strAddress = strAddress & ", " & objHosDto.HospitalAddress4.Trim
                Else
                    strAddress = objHosDto.HospitalAddress4.Trim
                End If
            End If
            lblHospitalAddress.InnerText = strAddress
        Else
            ' For a central hospital, the header comes from the multi-hospital row matching
            ' Session("HoCode"). DBNull parts are skipped, and a trailing comma is trimmed at the
            ' end.
            objCriteria.Clear()
            objCriteria.Add("MH_Code", "=", Session("HoCode").ToString(), "")
            dtHos = objMHosBLL.RetrieveAsDt(objCriteria)

            If Not IsNothing(dtHos) Then
                If dtHos.Rows.Count > 0 Then
                    lblHospital.InnerText = dtHos.Rows(0)("MultiHospitalName")
                    Dim strAddress As String = ""
                    If Not IsDBNull(dtHos.Rows(0)("MultiAddress1")) Then
                        strAddress = dtHos.Rows(0)("MultiAddress1")
                    End If
                    If Not IsDBNull(dtHos.Rows(0)("MultiAddress2")) Then
                        If strAddress.Length > 0 Then
                            strAddress = strAddress & ", " & dtHos.Rows(0)("MultiAddress2")
                        Else
                            strAddress = dtHos.Rows(0)("MultiAddress2")
                        End If
                    End If
                    If Not IsDBNull(dtHos.Rows(0)("MultiAddress3")) Then
                        If strAddress.Length > 0 Then
                            strAddress = strAddress & ", " & dtHos.Rows(0)("MultiAddress3")
                        Else
                            strAddress = dtHos.Rows(0)("MultiAddress3")
                        End If
                    End If
                    If Not IsDBNull(dtHos.Rows(0)("MultiAddress4")) Then
                        If strAddress.Length > 0 Then
                            strAddress = strAddress & ", " & dtHos.Rows(0)("MultiAddress4")
                        Else
                            strAddress = dtHos.Rows(0)("MultiAddress4")
                        End If
                    End If
                    lblHospitalAddress.InnerText = strAddress.Trim.TrimEnd(","c)
                End If
            End If
        End If

        ' The Criteria object is reused, so it is cleared before each query to stop earlier
        ' conditions carrying over.
        objCriteria.Clear()
        objCriteria.Add("Active", "=", "Y", "")
        cmbClinic.DataSource = objMHosBLL.RetrieveAsDt(objCriteria)
        cmbClinic.DataTextField = "MultiHospitalName"
        cmbClinic.DataValueField = "MH_Code"
        cmbClinic.DataBind()
        ' A clinic already in the session is selected. Otherwise the hospital record's code is
        ' used and written to the session.
        If Len(Session("HoCode")) > 0 Then
            cmbClinic.SelectedValue = Session("HoCode")
        Else
            cmbClinic.SelectedValue = objHosDto.HospitalCode
            Session("HoCode") = objHosDto.HospitalCode
        End If


        objCriteria.Clear()
        objCriteria.Add("Active", "=", "Y", "")
        cmbDepartment.DataSource = (New DoctorBLL).GetAllDepartment("")
        cmbDepartment.DataTextField = "DPC_DESC"
        cmbDepartment.DataValueField = "DP_CODE"
        cmbDepartment.DataBind()
        ' "0" is the all-departments sentinel; LoadDoctors adds no department condition for it.
        cmbDepartment.Items.Insert(0, New ListItem("--All Departments--", 0))
        cmbDepartment.SelectedIndex = 0

        objCriteria.Clear()
        objCriteria.Add("Active", "=", "Y", "")
        cmbSpeciality.DataSource = objSplty.RetrieveAsDt(objCriteria)
        cmbSpeciality.DataTextField = "SpName"
        cmbSpeciality.DataValueField = "SpCode"
        cmbSpeciality.DataBind()
        ' "0" likewise means no speciality filter in LoadDoctors.
        cmbSpeciality.Items.Insert(0, New ListItem("--All Specialities--", 0))
        cmbSpeciality.SelectedIndex = 0

        objCriteria.Clear()
        LoadDoctors()

        ObjSettingsDto = New HospitalSettingsDto
        ObjSettings = New SettingsBLL
        ObjSettingsDto = ObjSettings.GetHospitalSettings()
        ' Only TimeBased maps to "TimeBased"; every other mode is reported to the client as
        ' "TokenBased".
        If ObjSettingsDto.AppointmentMode = HospitalSettingsDto.AppointmentModes.TimeBased Then
            txtAppMode.Value = "TimeBased"
        Else
            txtAppMode.Value = "TokenBased"
        End If

    End Sub

    ''' <summary>
    ''' Builds doctor criteria from the hospital settings and the current combo values, then queries
    ''' doctors for Session("HoCode"). The same table is bound to both the grid and the doctor
    ''' combo. It is called on first load and after each department or speciality change.
    ''' </summary>
    Sub LoadDoctors()
        Dim objCriteria As New Criteria
        Dim objDocBll As New DoctorBLL

        Dim objGen As New GenFunction
        Try
            Dim objSettingsDTO As HospitalSettingsDto
            Dim objSettingsBLL As New SettingsBLL
            objSettingsDTO = objSettingsBLL.GetHospitalSettings()
            ' The Active condition is added only when the hospital is not central.
            If Not objSettingsDTO.CentralHospital Then
                objCriteria.Add("Active", "=", "Y", "AND ")
            End If
            ' The last condition added always gets an empty fourth argument, and earlier ones get
            ' "AND". Example: non-central, department 4, speciality "0" yields Active, DP_CODE and
            ' DOC_NOTINAPPOIMENT conditions in that order.
            If cmbDepartment.SelectedValue <> "0" Then
                objCriteria.Add("DP_CODE", "=", cmbDepartment.SelectedValue, " AND ")
            End If
            If cmbSpeciality.SelectedValue <> "0" Then
                objCriteria.Add("DOC_NOTINAPPOIMENT", "=", "N", " AND ")
                objCriteria.Add("SpCode", "=", cmbSpeciality.SelectedValue, "")
            Else
                objCriteria.Add("DOC_NOTINAPPOIMENT", "=", "N", "")
            End If

            Dim dt As DataTable = objDocBll.RetrieveAsDt(objCriteria, Session("HoCode"))

            grdDoctors.DataSource = dt
            grdDoctors.DataBind()

            ' The doctor combo reuses the DataTable just bound to the grid, so both show the same
            ' doctors.
            cmbDoctor.DataSource = grdDoctors.DataSource
            cmbDoctor.DataTextField = "DocName"
            cmbDoctor.DataValueField = "DoCode"
            cmbDoctor.DataBind()

            ' "0" marks no doctor chosen.
            cmbDoctor.Items.Insert(0, New ListItem("--Select Doctor--", 0))
            cmbDoctor.SelectedIndex = 0

        Catch ex As Exception
            ' Errors are only logged, so both controls keep whatever they were bound to before.
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
    ''' <summary>
    ''' Switches Session("HoCode") to the chosen clinic, re-validates the session user, and checks
    ''' APPOINTMENT ENTRY rights there. Any one of Add, Edit or Delete is enough. On denial, a
    ''' missing user or an exception, both the session and the combo go back to the previous clinic.
    ''' On success the user's session fields are refreshed and the browser reloads the day view
    ''' under the new clinic.
    ''' </summary>
    Protected Sub cmbClinic_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbClinic.SelectedIndexChanged
        ' Kept so each failure path can restore the previous clinic.
        Dim strPrevHcode As String = Session("HoCode")
        Session("HoCode") = cmbClinic.SelectedValue
        Dim objUserProfileDto As New UserProfileDto
        Dim objUserProfileBll As New UserProfileBLL
        Dim objUserRights As New UserRightsDto
        Dim objGen As New GenFunction
        Try
            objUserProfileDto = objUserProfileBll.ValidateUser(Session("UserName"), Session("Pwd"))
            If objUserProfileDto.UserCode <> "" Then
                objUserRights = objUserProfileBll.GetUserRights(objUserProfileDto.UserCode, "WP", "APPOINTMENT ENTRY", cmbClinic.SelectedValue)
                ' Example: Add False, Edit True, Delete False passes, because only all three False
                ' is refused.
                If objUserRights.Add = False And objUserRights.Edit = False And objUserRights.Delete = False Then
                    objGen.AddToLogFile("User has no rights to login " & cmbClinic.SelectedItem.Text, Nothing, "", "")
                    RunScript("ShowBaloon('cmbClinic', 'You do not have permission to access " & cmbClinic.SelectedItem.Text & "');")
                    Session("HoCode") = strPrevHcode
                    cmbClinic.SelectedValue = strPrevHcode
                Else
                    Session("UserCode") = objUserProfileDto.UserCode
                    Session("UserName") = objUserProfileDto.UserName
                    Session("Designation") = objUserProfileDto.UserDesignation
                    Session("grpID") = objUserProfileDto.GroupCode
                    Session("Pwd") = objUserProfileDto.UserPassword

                    ' Reloading by client script makes the next request a first load, so Page_Load
                    ' rebuilds everything for the new clinic.
                    RunScript("window.location='AppointmentView.aspx?S=DAY'")


                End If
            Else
                objGen.AddToLogFile("Cannot find User " & Session("UserName"), Nothing, "", "")
                Session("HoCode") = strPrevHcode
                cmbClinic.SelectedValue = strPrevHcode
            End If
        Catch ex As Exception
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' An exception shows the same permission message as a denial and rolls back the same
            ' way.
            RunScript("ShowBaloon('cmbClinic', 'You do not have permission to access " & cmbClinic.SelectedItem.Text & "');")
            Session("HoCode") = strPrevHcode
            cmbClinic.SelectedValue = strPrevHcode
        End Try
    End Sub
    ''' <summary>
    ''' Reloads doctors under the new speciality filter. It then calls SetScreen with the stored
    ''' view and date, JavaScript-string-encoded so quotes in them cannot end the script literals.
    ''' </summary>
    Protected Sub cmbSpeciality_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSpeciality.SelectedIndexChanged
        LoadDoctors()
        cmbSpeciality.Focus()
        RunScript(" SetScreen('" & HttpUtility.JavaScriptStringEncode(txtScreenView.Value) & "','" & HttpUtility.JavaScriptStringEncode(txtSelectedDate.Value) & "');")
    End Sub
    ''' <summary>
    ''' Same flow as the speciality handler, for a department change.
    ''' </summary>
    Protected Sub cmbDepartment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDepartment.SelectedIndexChanged
        LoadDoctors()

        cmbDepartment.Focus()
        RunScript(" SetScreen('" & HttpUtility.JavaScriptStringEncode(txtScreenView.Value) & "','" & HttpUtility.JavaScriptStringEncode(txtSelectedDate.Value) & "');")
    End Sub
    ''' <summary>
    ''' Every call uses the key "Message" on this page type, so ScriptManager renders only the first
    ''' block registered in a response and drops later ones.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String)
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, "Message", Script, True)
    End Sub
    ''' <summary>
    ''' Session-enabled page method. It joins AppSlno, LhCode, CopyMode, GenID, htm and cls with "~"
    ''' in that fixed order into Session("ClipBoard"). A missing key throws and returns "False".
    ''' </summary>
    <System.Web.Services.WebMethod(True)> _
    Public Shared Function SetSessions(ByVal data As Dictionary(Of String, String)) As String
        Dim strReturn As String
        Dim strSuccess As String = "True"
        Try
            Dim strClip As String = data.Item("AppSlno") & "~" & data.Item("LhCode") & "~" & data.Item("CopyMode") & "~" & data.Item("GenID") & "~" & data.Item("htm") & "~" & data.Item("cls")
            HttpContext.Current.Session("ClipBoard") = strClip
            strReturn = strSuccess
        Catch ex As Exception
            strReturn = "False"
        End Try
        Return strReturn
    End Function
    ''' <summary>
    ''' Removing a ClipBoard entry that does not exist is not an error, so this still returns
    ''' "True".
    ''' </summary>
    <System.Web.Services.WebMethod(True)> _
    Public Shared Function ClearSession() As String
        Dim strReturn As String
        Dim strSuccess As String = "True"
        Try
            HttpContext.Current.Session.Remove("ClipBoard")
            strReturn = strSuccess
        Catch ex As Exception
            strReturn = "False"
        End Try
        Return strReturn
    End Function

    ''' <summary>
    ''' Binds the discount authorities for the user, with "--Select--"/"0" at index 0. On error it
    ''' only logs, leaving the list unbound.
    ''' </summary>
    Private Sub LoadAuthority(usercode As String)
        Dim objGen As New GenFunction
        Try
            Dim paybll As New OPAdvanceBLL
            Dim dtAuth As New DataTable
            dtAuth = paybll.GetDiscountAuthority(usercode)
            ddlAuthority.DataSource = dtAuth

            ddlAuthority.DataTextField = "DAC_DESC"
            ddlAuthority.DataValueField = "DA_CODE"
            ddlAuthority.DataBind()
            ddlAuthority.Items.Insert(0, New ListItem("--Select--", "0"))
        Catch ex As Exception
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Cancels the visit behind booking BkSlno. It stops at the first failing check and returns
    ''' that check's message: CheckForVisit must return "success", day close must not be done, there
    ''' must be no cross consultation or transferred doctor, and there must be no uncollected OP
    ''' bills. For fee visits, GetVisitDetailsForDeletion must not return "0". Only then is an audit
    ''' log built and DeletePatientDetails called.
    ''' </summary>
    <WebMethod(True)> _
    Public Shared Function CancelVisit(data As Dictionary(Of String, String)) As String
        Dim strReturn As String = "True"
        Dim objGen As New GenFunction
        Dim netamount As Double
        Dim ObjApplogDto As ApplogDto
        Dim visitslno As String
        Dim dtOPBills As DataTable
        Dim dtbl As DataTable
        Dim cancelflag As Boolean
        Dim cnt As Integer
        Try
            Dim rcpCol As New List(Of ReceiptDTO)
            Dim rcp As New ReceiptDTO
            ObjApplogDto = New ApplogDto
            Dim objRegBll As New RegistrationBLL
            Dim dtAppointment As DataTable
            dtAppointment = New DataTable
            Dim strOpVisit As String = "N"
            dtAppointment = objRegBll.GetAppointmentDetails(data("BkSlno"))
            ' With no appointment row, the receipt fields keep their defaults and strOpVisit stays
            ' "N".
            If (dtAppointment.Rows.Count > 0) Then
                rcp.Do_Code = If(IsDBNull(dtAppointment.Rows(0)("Do_Code")), "", dtAppointment.Rows(0)("Do_Code"))
                rcp.Vsc_SlNo = If(IsDBNull(dtAppointment.Rows(0)("Vsc_Slno")), "", dtAppointment.Rows(0)("Vsc_Slno"))
                visitslno = If(IsDBNull(dtAppointment.Rows(0)("Vsc_Slnouniq")), "", dtAppointment.Rows(0)("Vsc_Slnouniq"))
                rcp.Rpc_SlNo = If(IsDBNull(dtAppointment.Rows(0)("Rpc_Slno")), "", dtAppointment.Rows(0)("Rpc_Slno"))
                strOpVisit = dtAppointment.Rows(0)("VSC_FEES")
            End If
            rcp.Rpc_CanRemark = data("Reason")
            rcp.Rpc_userRemark = HttpContext.Current.Session("UserCode").ToString()
            rcp.Rpc_Ent = "V"

            Dim Opno As String = ""
            dtbl = New DataTable
            ' The first receipt-master row supplies the patient, date, visit number and net
            ' amount. Its doctor replaces the appointment's.
            dtbl = (New RegistrationBLL).OPReceiptMastDetail(rcp.Rpc_SlNo, rcp.Vsc_SlNo)
            If dtbl.Rows.Count > 0 Then
                rcp.Pt_No = dtbl.Rows(0).Item("Pt_No")
                ' Rpd_Date is assigned only when the value is non-empty, so an empty date never
                ' reaches the assignment.
                If dtbl.Rows(0).Item("Rpd_Date").ToString <> "" Then
                    rcp.Rpd_Date = dtbl.Rows(0).Item("Rpd_Date")
                End If
                rcp.Do_Code = dtbl.Rows(0).Item("Do_Code")
                Opno = dtbl.Rows(0).Item("Vs_No")
                netamount = dtbl.Rows(0).Item("totnetamount")
            End If
            Dim checkvisit As String
            checkvisit = objRegBll.CheckForVisit(rcp.Vsc_SlNo, rcp.Rpc_SlNo, "D")

            If checkvisit <> "success" Then
                strReturn = checkvisit
                Return strReturn
            End If

            ' The string status is compared numerically with 0, so any positive value blocks the
            ' cancellation.
            Dim status As String = objRegBll.GetOPDayCloseStatus(rcp.Rpc_SlNo, HttpContext.Current.Session("UserCode"), rcp.Rpd_Date)
            If status > 0 Then
                strReturn = "Cancellation not possible. Day close is done"
                Return strReturn

            End If
            status = objRegBll.GetCrossConsultation(rcp.Vsc_SlNo)
            ' "N" is the only status that lets the cancellation continue, here and in the
            ' transferred-doctor check.
            If (status <> "N") Then
                strReturn = "Visit cannot cancel."
                Return strReturn
            End If
            status = objRegBll.GetTransDoctorDetails(rcp.Vsc_SlNo)
            If (status <> "N") Then
                strReturn = "Visit cannot cancel."
                Return strReturn
            End If

            rcpCol.Clear()
            Dim rcpt As ReceiptDTO
            ' One ReceiptDTO per receipt row, carrying only Rpc_Code, with DBNull turned into "".
            For cnt = 0 To dtbl.Rows.Count - 1
                rcpt = New ReceiptDTO
                rcpt.Rpc_Code = IIf(IsDBNull(dtbl.Rows(cnt)("Rpc_Code")), "", dtbl.Rows(cnt)("Rpc_Code"))
                rcpCol.Add(rcpt)
            Next

            dtOPBills = New DataTable
            dtOPBills = (New OPVisitCloseBLL).GetOPBills(visitslno, rcp.Do_Code, "")
            ' Any returned bill row blocks the cancellation. The message reads the column named
            ' 'OPBILLS', quotes included.
            If (dtOPBills.Rows.Count > 0) Then
                strReturn = "Cannot cancel visit," & dtOPBills.Rows(0)("'OPBILLS'").ToString & " yet not collected."
                Return strReturn
            End If

            If strOpVisit = "Y" Then
                checkvisit = objRegBll.GetVisitDetailsForDeletion(rcp.Vsc_SlNo, rcp.Pt_No, rcp.Do_Code)
                If checkvisit = "0" Then
                    strReturn = "Cannot cancel visit"
                    Return strReturn
                End If
            End If

            ' The audit entry uses action "C" and takes the document number from the visit number.
            ' The machine is the client IP, the OS user is the server process account, and the
            ' authority comes from the caller's AuthorityCode.
            ObjApplogDto.APC_DOCNO = Opno
            ObjApplogDto.APD_DOCDATE = rcp.Rpd_Date
            ObjApplogDto.APC_BEFORE = "Net  " & netamount
            ObjApplogDto.APC_ACTION = "C"
            ObjApplogDto.APC_AFTER = "Net  " & dtbl.Rows(0)("totnetamount")
            ObjApplogDto.PT_NO = rcp.Pt_No
            ObjApplogDto.US_CODE = HttpContext.Current.Session("UserCode").ToString()
            ObjApplogDto.APC_REASON = data("Reason")
            ObjApplogDto.CREATED_US_CODE = HttpContext.Current.Session("UserCode").ToString()
            ObjApplogDto.apc_mhcode = HttpContext.Current.Session("HoCode").ToString()
            ObjApplogDto.APC_MACHINE = objGen.GetClientIPAddress()
            ObjApplogDto.APC_OSUSER = System.Environment.UserName
            ObjApplogDto.APC_MODULEFROM = "WEBMODULE"
            ObjApplogDto.DA_CODE = data("AuthorityCode")
            ' The Boolean from DeletePatientDetails alone picks the success or failure message.
            cancelflag = objRegBll.DeletePatientDetails(rcpCol, rcp, ObjApplogDto)
            If cancelflag = True Then
                strReturn = "Visit cancelled successfully."

            Else
                strReturn = "Cannot cancel visit."
            End If
        Catch ex As Exception
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' Any exception is logged and reported to the caller as "Error".
            strReturn = "Error"
        End Try
        Return strReturn
    End Function
    ''' <summary>
    ''' Moves an appointment to the requested token only if that token is free. From the requested
    ''' token it steps past blocked tokens, then past duplicates for the patient. Any step forward
    ''' means the request is taken, so it returns "NA" and saves nothing. Example: request 7 with 7
    ''' blocked and 8 free ends at 8, which differs from 7, so "NA".
    ''' </summary>
    <WebMethod(True)> _
    Public Shared Function ChangeToken(data As Dictionary(Of String, String)) As String
        Dim objGen As New GenFunction
        Try
            Dim ts As Integer = 0
            Dim te As Integer = 0
            Dim token As Integer = 0
            ' Val turns non-numeric text into 0 and reads leading digits, so "12abc" gives 12.
            token = Val(data("token"))
            ts = token
            Dim dtCheck, dtCheckDup As DataTable
            dtCheckDup = New DataTable

            dtCheck = New DataTable
            Dim objVisitBLL As New VisitBLL
            Dim objRegBLL As New RegistrationBLL
            Dim objappBLL As New AppointmentBLL
            Dim apptdate As Date
            ' docdate is parsed day-first with the dd/MM/yyyy pattern.
            objGen.ConvertToDate(data("docdate"), apptdate, "dd/MM/yyyy")

            dtCheck = objVisitBLL.CheckTokenBlock(apptdate, data("docode"), data("sessioncode"), token, "", data("mhcode"), False)
            ' Each call is expected to return at least one row, because the loop reads row 0 every
            ' time.
            While (dtCheck.Rows(0)("TokenStatus").ToString = "Y")
                token = token + 1
                dtCheck = objVisitBLL.CheckTokenBlock(apptdate, data("docode"), data("sessioncode"), token, "", data("mhcode"), False)
            End While
            dtCheckDup = objRegBLL.CheckTokenDuplicate(apptdate, data("docode"), data("sessioncode"), token, data("ptno"), data("mhcode"))
            ' A token reached in this loop is not rechecked for blocks, but any advance already
            ' leads to "NA".
            While (dtCheckDup.Rows(0)("TokenStatus").ToString = "Y")
                token = token + 1
                dtCheckDup = objRegBLL.CheckTokenDuplicate(apptdate, data("docode"), data("sessioncode"), token, data("ptno"), data("mhcode"))
            End While
            te = token
            If ts = te Then
                Dim bkslno As Long = 0
                Dim visitslno As String = ""
                bkslno = Val(data("bkslno"))
                Try
                    ' The vistslno key, spelled as it stands, is optional. A missing key throws
                    ' inside this inner Try and leaves an empty string.
                    visitslno = data("vistslno")
                Catch ex As Exception
                    visitslno = ""
                End Try
                ' Saves with the current token taken from curtoken and returns "Y" or "N" from the
                ' save result.
                If objappBLL.SaveChangeToken(apptdate, data("docode"), data("sessioncode"), token, data("ptno"), data("mhcode"), visitslno, bkslno, Val(data("curtoken"))) = True Then
                    Return "Y"
                Else
                    Return "N"
                End If
            Else

                Return "NA"
            End If

        Catch ex As Exception
            ' Errors are logged and reported as "N", the same as a failed save.
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return "N"
        End Try
    End Function
End Class
