' Lets a user find a patient, either among registered patients or among appointment bookings for
' unregistered patients, and then shows that patient's contact details and appointment history.
' The search button and the patient grid's paging choose the path from the unregistered checkbox:
' SearchPatient builds criteria from the form fields and binds grdPatients, while
' searchPatientAppointment builds booking criteria and binds grdAppointments. When exactly one row
' comes back, each search calls its grid's RowCommand handler itself with a constructed command,
' so the single match opens without a click. The result list and detail panels are driven both by
' the server Visible flag and by the client display style. Client script is registered through
' ScriptManager to set field values and show or clear messages.
Imports System.Web.UI
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.UI.WebControls

Partial Class SearchAppointment
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Page-level helper used only to register client script; the other methods create their own
    ''' local GenFunction for logging and date conversion.
    ''' </summary>
    Dim _genFn As New GenFunction
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Len of a missing session value is 0, so a request without UserCode goes to the error
        ' page; Response.Redirect ends the response there.
        If Len(Session("UserCode")) <= 0 Then
            Response.Redirect("ErrorForm.aspx?Message=Session Expired.")
        End If
        ' Hidden on every request; only a RowCommand handler running later in the same request
        ' turns it back on, so history appears only once a patient is selected.
        AppHistoryDiv.Visible = False
        If Not IsPostBack Then
            Dim doctorLogic As New DoctorBLL
            Dim appointmentLogic As New AppointmentBLL
            Dim scheduleLogic As New ScheduleBLL
            Dim searchCriteria As Criteria
            Dim LocationDt As New DataTable
            Dim SpecialityDt As New DataTable
            Dim specialityLogic As New SpecialityBLL
            searchCriteria = New Criteria
            Dim salutationLogic As New Cylaza.Mediware.CAS.Domain.SalutationBLL
            Dim genFn As New GenFunction
            Try


                ' The appointment date is taken from the request's Date item as plain text; the
                ' patient labels start empty until a selection fills them.
                lblAppDate.InnerText = Request("Date")
                lblPatientID.InnerText = ""
                lblAddress.InnerText = ""
                lblMobile.InnerText = ""
                lblEmail.InnerText = ""
                AppSearchs.Visible = True
                Me.txtSearchPatientID.Focus()

            Catch ex As Exception
                genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
                Response.Redirect("ErrorForm.aspx?Message=Failed to Load Search Appointment Details.")
            Finally
                LocationDt.Dispose()
                SpecialityDt.Dispose()
            End Try
        Else
            ' On postback only, registers a call to the client function CheckUnreg with the
            ' unregistered checkbox; datePick below is registered on every request.
            _genFn.RunScript(Me, "CheckUnreg($('#chkSearchUnRegistered'));", True)
        End If
        _genFn.RunScript(Me, "datePick();", True)
    End Sub
    Protected Sub btnSearch_ServerClick(sender As Object, e As System.EventArgs) Handles btnSearch.ServerClick
        ' An empty message clears and hides any message left from an earlier search.
        ShowMessage("", True)
        ' Ticked searches bookings, unticked searches registered patients; in each branch the
        ' other grid is unbound and hidden on the client so only one result list shows.
        If chkSearchUnRegistered.Checked = True Then

            _genFn.RunScript(Me, "   $('#grdPatients').hide();$('#grdAppointments').show()", True)
            grdPatients.DataSource = Nothing
            grdPatients.DataBind()

            Dim mobileLength As Integer = txtSearchMobile.Value.Trim.Length
            Dim nameLength As Integer = txtSearchFullName.Value.Trim.Length


            ' Only mobile and name are tested because searchPatientAppointment filters on just
            ' those two fields plus the session hospital code; with both blank no query runs.
            If mobileLength > 0 Or nameLength > 0 Then
                searchPatientAppointment()
            Else
                AppContentDiv.Visible = False
                AppContentDiv.Style.Item("Display") = "none"

                ' The list panel is rendered by the server but hidden on the client by its display
                ' style.
                SearchListDiv.Visible = True
                SearchListDiv.Style.Item("Display") = "none"


                ShowMessage("Give atleast one criteria", True)
                Me.txtSearchMobile.Focus()
            End If

        Else

            _genFn.RunScript(Me, "   $('#grdPatients').show();$('#grdAppointments').hide()", True)
            grdAppointments.DataSource = Nothing
            grdAppointments.DataBind()
            SearchPatient()
        End If


    End Sub

    ''' <summary>
    ''' Rebinding happens by re-running the whole booking search with the new page index set first.
    ''' </summary>
    Protected Sub grdAppointments_PageIndexChanging(sender As Object, e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdAppointments.PageIndexChanging
        grdAppointments.PageIndex = e.NewPageIndex
        searchPatientAppointment()
    End Sub
    ''' <summary>
    ''' Follows the checkbox just as the search button does, so with it ticked this re-runs the
    ''' booking search rather than the patient search.
    ''' </summary>
    Protected Sub grdPatients_PageIndexChanging(sender As Object, e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdPatients.PageIndexChanging
        grdPatients.PageIndex = e.NewPageIndex
        If chkSearchUnRegistered.Checked = True Then

            _genFn.RunScript(Me, "   $('#grdPatients').hide();$('#grdAppointments').show()", True)
            grdPatients.DataSource = Nothing
            grdPatients.DataBind()

            searchPatientAppointment()

        Else

            _genFn.RunScript(Me, "   $('#grdPatients').show();$('#grdAppointments').hide()", True)
            grdAppointments.DataSource = Nothing
            grdAppointments.DataBind()
            SearchPatient()
        End If

    End Sub

    ''' <summary>
    ''' Runs for a click on a patient row and also when SearchPatient calls it directly for a single
    ''' match. It loads the patient whose number is the command argument, fills the name, mobile,
    ''' email and address labels, stores the number in txtPatientId, and binds the appointment
    ''' history.
    ''' </summary>
    Protected Sub grdPatients_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles grdPatients.RowCommand
        If e.CommandName = "SelectItem" Then
            Dim patientLogic As New PatientBLL
            Dim searchCriteria As New Criteria
            Dim PatientDt As New DataTable
            Dim appointmentLogic As New AppointmentBLL
            Dim patientData As New PatientDto
            Dim salutationLogic As New Cylaza.Mediware.CAS.Domain.SalutationBLL
            Dim SalutationDt As New DataTable
            Dim genFn As New GenFunction

            searchCriteria.Add("PtNo", "=", e.CommandArgument, "")
            ' ElementAtOrDefault(0) yields the first matching patient, or Nothing when none
            ' matches.
            patientData = patientLogic.Retrieve(searchCriteria).ElementAtOrDefault(0)
            AppContentDiv.Visible = True
            AppContentDiv.Style.Item("Display") = "block"
            SearchListDiv.Visible = False
            SearchListDiv.Style.Item("Display") = "none"
            searchCriteria.Clear()
            ' The same Criteria object is cleared and reused to look up the salutation alias by
            ' code; for example PtNo P1, alias Mr, name John Lee gives "Patient ID: P1, Patient
            ' Name:Mr John Lee".
            searchCriteria.Add("SaCode", "=", patientData.SalutationCode, "")
            SalutationDt = salutationLogic.RetrieveAsDt(searchCriteria)
            lblPatientID.InnerText = "Patient ID: " + patientData.PtNo + ", " + "Patient Name:" & SalutationDt(0)("SaAlias") & " " & patientData.PtFullName
            lblPatientID.Visible = True
            lblMobile.InnerText = patientData.PtMobile
            lblEmail.InnerText = patientData.PtEmail
            txtPatientId.Value = patientData.PtNo
            Dim sAddress As String = ""
            If patientData.PtAddress1.Trim.Length > 0 Then
                sAddress = patientData.PtAddress1.Trim
            End If
            If patientData.PtAddress2.Trim.Length > 0 Then
                If sAddress.Length > 0 Then
                    sAddress = sAddress + ", " + patientData.PtAddress2.Trim
                Else
                    sAddress = patientData.PtAddress2.Trim
                End If
            End If

            If patientData.PtAddress3.Trim.Length > 0 Then
                If sAddress.Length > 0 Then
                    sAddress = sAddress + ", " + patientData.PtAddress3.Trim
                Else
                    sAddress = patientData.PtAddress3.Trim
                End If
            End If
            If patientData.PtAddress4.Trim.Length > 0 Then
                If sAddress.Length > 0 Then
                    sAddress = sAddress + ", " + patientData.PtAddress4.Trim
                Else
                    sAddress = patientData.PtAddress4.Trim
                End If
            End If

            lblAddress.InnerText = sAddress

            Dim threshold As Date
            ' Today's date is formatted as dd/MM/yyyy and parsed back with the same pattern into
            ' threshold. That value goes with the patient number, a limit of 500 and hidDoCode to
            ' GetAppointmentHistory.
            genFn.ConvertToDate(genFn.GetDateString(Date.Now.Date, "dd/MM/yyyy"), threshold, "dd/MM/yyyy")

            If patientData.PtNo.Trim.Length > 0 Then
                Dim appointmentDT As DataTable
                appointmentDT = appointmentLogic.GetAppointmentHistory(patientData.PtNo, threshold, 500, False, hidDoCode.Value)
                AppHistoryGrid.DataSource = appointmentDT
                AppHistoryGrid.DataBind()
                ' The history panel is shown in both cases; divStat is shown only when the history
                ' has no rows.
                If appointmentDT.Rows.Count > 0 Then
                    AppHistoryDiv.Visible = True
                    divStat.Visible = False
                Else
                    divStat.Visible = True
                    AppHistoryDiv.Visible = True
                End If
            Else
                AppHistoryDiv.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each non-blank field adds one condition joined with AND. The patient number is first
    ''' normalised by PatientNumberConvert and written back to the field. Gender is upper-cased, the
    ''' date of birth is parsed as dd/MM/yyyy, and single quotes are removed from email and
    ''' nationality.
    ''' </summary>
    Private Sub SearchPatient()
        Dim dateOfBirth As DateTime
        Dim patientLogic As New PatientBLL
        Dim searchCriteria As New Criteria
        Dim PatientDt As New DataTable
        Dim genFn As New GenFunction
        Try
            searchCriteria.Clear()
            If txtSearchPatientID.Value.Trim.Length > 0 Then
                txtSearchPatientID.Value = patientLogic.PatientNumberConvert(txtSearchPatientID.Value.Trim)
                ' The converted number is escaped with JavaScriptStringEncode before it goes
                ' inside the quoted jQuery val call, so the browser field shows the normalised
                ' value.
                RunScript("$('#txtSearchPatientID').val('" & System.Web.HttpUtility.JavaScriptStringEncode(txtSearchPatientID.Value) & "')")
                searchCriteria.Add("PtNo", "=", txtSearchPatientID.Value.Trim, "AND")
            End If
            If txtSearchMobile.Value.Trim.Length > 0 Then
                searchCriteria.Add("PtMobile", "LIKE", txtSearchMobile.Value.Trim, "AND")
            End If
            If txtSearchFullName.Value.Trim.Length > 0 Then
                searchCriteria.Add("PtFullName", "LIKE", txtSearchFullName.Value.Trim, "AND")
            End If
            If txtSearchGender.Value.Trim.Length > 0 Then
                searchCriteria.Add("PtGender", "=", txtSearchGender.Value.Trim.ToUpper, "AND")
            End If
            If txtSearchDOB.Value.Trim.Length > 0 Then
                ' An unparseable date of birth only shows a message and adds no condition; the
                ' search still runs on the other fields.
                If genFn.ConvertToDate(txtSearchDOB.Value, dateOfBirth, "dd/MM/yyyy") = True Then
                    searchCriteria.Add("PtDOB", "=", dateOfBirth, "AND")
                Else
                    ShowMessage("Invalid date format", True)
                End If

            End If
            If txtSearchEmail.Value.Trim.Length > 0 Then
                searchCriteria.Add("PtEmail", "LIKE", (txtSearchEmail.Value.Trim.Replace("'", "")), "AND")
            End If

            If txtSearchNationality.Value.Trim.Length > 0 Then
                searchCriteria.Add("PtNationality", "LIKE", (txtSearchNationality.Value.Trim.Replace("'", "")), "AND rownum<200 and")
            End If
            ' Zero conditions means every field was blank, or the date of birth was the only field
            ' and failed to parse.
            If searchCriteria.Count = 0 Then
                AppContentDiv.Visible = False
                AppContentDiv.Style.Item("Display") = "none"

                SearchListDiv.Visible = True
                SearchListDiv.Style.Item("Display") = "none"


                ShowMessage("Give atleast one criteria", True)
                Me.txtSearchPatientID.Focus()

                AppContentDiv.Visible = False
                AppContentDiv.Style.Item("Display") = "none"

                SearchListDiv.Visible = True
                SearchListDiv.Style.Item("Display") = "block"
                Exit Sub
            End If


            PatientDt = patientLogic.RetrieveAsDt(searchCriteria, "", "")
            grdPatients.DataSource = PatientDt
            grdPatients.DataBind()


            ' Zero rows reports no match, one row opens that patient directly, and more rows leave
            ' the list visible for the user to pick from.
            If PatientDt.Rows.Count = 0 Then
                AppContentDiv.Visible = False
                AppContentDiv.Style.Item("Display") = "none"

                SearchListDiv.Visible = True
                SearchListDiv.Style.Item("Display") = "none"
                Me.txtSearchPatientID.Focus()
                ShowMessage("No patient found in given criteria", True)
            ElseIf PatientDt.Rows.Count = 1 Then

                ' The single match is opened by building a SelectItem command carrying its PtNo
                ' and passing the grid's first row, exactly as a click on that row would.
                Dim commandArgs As New System.Web.UI.WebControls.CommandEventArgs("SelectItem", PatientDt.Rows(0).Item("PtNo"))

                Dim rowCommandArgs As New System.Web.UI.WebControls.GridViewCommandEventArgs(grdPatients.Rows(0), grdPatients, commandArgs)
                grdPatients_RowCommand(grdPatients, rowCommandArgs)

                AppContentDiv.Visible = True
                AppContentDiv.Style.Item("Display") = "block"

                SearchListDiv.Visible = False
                SearchListDiv.Style.Item("Display") = "none"

            Else


                AppContentDiv.Visible = False
                AppContentDiv.Style.Item("Display") = "none"

                SearchListDiv.Visible = True
                SearchListDiv.Style.Item("Display") = "block"

            End If
        Catch ex As Exception
            genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ShowMessage("Failed to Search Patient Details.", True)
            PatientDt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The key is the current time to the second. ScriptManager skips a block whose type and key
    ''' are already registered, so a second call within the same second is dropped.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String)
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss"), Script, True)
    End Sub

    ''' <summary>
    ''' An empty message clears and hides divMessage; otherwise the text is set as its HTML and
    ''' shown, then faded out after 6000 ms when bAutoHide is True.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim sScript As String

        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');$('#divMessage').show();"
            If bAutoHide Then
                sScript &= "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If
        ' Rnd(500) is appended to the timestamp so that its key usually differs from other scripts
        ' registered in the same second.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(500), sScript, True)
    End Sub

    Private Sub ControlLock(ByVal Disabled As Boolean)
    End Sub


    ''' <summary>
    ''' Resets every search field, the doctor code and the checkbox, and unbinds all three grids so
    ''' no earlier results or history remain.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As System.EventArgs) Handles btnClear.ServerClick
        txtSearchDOB.Value = ""
        txtSearchEmail.Value = ""
        txtSearchFullName.Value = ""
        txtSearchGender.Value = ""
        txtSearchMobile.Value = ""
        txtSearchNationality.Value = ""
        txtSearchPatientID.Value = ""
        SearchListDiv.Visible = False
        SearchListDiv.Style.Item("Display") = "none"
        AppContentDiv.Style.Item("Display") = "none"
        hidDoCode.Value = ""
        chkSearchUnRegistered.Checked = False
        Me.txtSearchPatientID.Focus()
        grdAppointments.DataSource = Nothing
        grdAppointments.DataBind()
        grdPatients.DataSource = Nothing
        grdPatients.DataBind()
        AppHistoryGrid.DataSource = Nothing
        AppHistoryGrid.DataBind()
    End Sub

    ''' <summary>
    ''' Searches bookings whose mobile and name start with the entered text. Each search is also
    ''' limited to the hospital code held in session. The single-match case then opens the booking
    ''' through grdAppointments_RowCommand.
    ''' </summary>
    Private Sub searchPatientAppointment()
        Dim patientLogic As New PatientBLL
        Dim searchCriteria As New Criteria
        Dim PatientDt As New DataTable

        Dim genFn As New GenFunction
        Try
            searchCriteria.Clear()


            If txtSearchMobile.Value.Trim.Length > 0 Then
                searchCriteria.Add("ApBk_PtMobile", "StartsWith", txtSearchMobile.Value.Trim, "AND")
            End If
            If txtSearchFullName.Value.Trim.Length > 0 Then
                searchCriteria.Add("ApBk_PtName", "StartsWith", txtSearchFullName.Value.Trim, "AND")
            End If
            ' A missing HoCode in session makes ToString throw; the Catch below logs it and shows
            ' the failure message.
            searchCriteria.Add("ApBk_AppHospitalCode", "=", Session("HoCode").ToString().Trim, " AND ")

            If searchCriteria.Count = 0 Then
                AppContentDiv.Visible = False
                AppContentDiv.Style.Item("Display") = "none"

                SearchListDiv.Visible = True
                SearchListDiv.Style.Item("Display") = "none"


                ShowMessage("Give atleast one criteria", True)
                Me.txtSearchPatientID.Focus()

                Exit Sub
            End If


            PatientDt = New AppointmentBLL().retrivePatientAppointment(searchCriteria, "")

            grdAppointments.DataSource = PatientDt

            grdAppointments.DataBind()
            btnClear.Focus()
            If PatientDt.Rows.Count = 0 Then
                AppContentDiv.Visible = False
                AppContentDiv.Style.Item("Display") = "none"

                SearchListDiv.Visible = True
                SearchListDiv.Style.Item("Display") = "none"
                Me.txtSearchMobile.Focus()
                ShowMessage("No patient found in given criteria", True)
            ElseIf PatientDt.Rows.Count = 1 Then

                ' The row's imgEdit button is passed as the command source because
                ' grdAppointments_RowCommand finds the row through that ImageButton's
                ' NamingContainer.
                Dim commandArgs As New System.Web.UI.WebControls.CommandEventArgs("SelectItems", "")

                Dim editButton As ImageButton = CType(grdAppointments.Rows(0).FindControl("imgEdit"), ImageButton)
                Dim rowCommandArgs As New System.Web.UI.WebControls.GridViewCommandEventArgs(grdAppointments.Rows(0), editButton, commandArgs)
                grdAppointments_RowCommand(grdAppointments, rowCommandArgs)

                AppContentDiv.Visible = True
                AppContentDiv.Style.Item("Display") = "block"

                SearchListDiv.Visible = False
                SearchListDiv.Style.Item("Display") = "none"

            Else


                AppContentDiv.Visible = False
                AppContentDiv.Style.Item("Display") = "none"

                SearchListDiv.Visible = True
                SearchListDiv.Style.Item("Display") = "block"

            End If

        Catch ex As Exception
            genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ShowMessage("Failed to Search Appointment Details.", True)
            PatientDt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the patient number, name and mobile from the chosen row's cells 1, 2 and 3, and
    ''' fetches bookings matching those exact values. The first booking fills the labels, and
    ''' unregistered appointment history is then loaded by mobile and name. The method expects at
    ''' least one booking to match.
    ''' </summary>
    Protected Sub grdAppointments_RowCommand(sender As Object, e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles grdAppointments.RowCommand
        If e.CommandName = "SelectItems" Then
            Dim patientLogic As New PatientBLL
            Dim searchCriteria As New Criteria
            Dim PatientDt As New DataTable
            Dim appointmentLogic As New AppointmentBLL
            Dim patientData As New PatientDto
            Dim salutationLogic As New Cylaza.Mediware.CAS.Domain.SalutationBLL
            Dim SalutationDt As New DataTable
            Dim AppointmentBooking As New DataTable
            Dim genFn As New GenFunction

            Dim AppBkPtName As String = ""
            Dim AppBkPtNo As String
            Dim AppBkMobile As String = ""
            AppBkPtNo = ""

            ' CommandSource must be an ImageButton inside a GridViewRow; a click on the row's
            ' button meets this, and so does the direct call from searchPatientAppointment.
            Dim gRow As GridViewRow = CType(CType(e.CommandSource, ImageButton).NamingContainer, GridViewRow)
            Dim RowIndex As Integer = gRow.RowIndex

            AppBkPtName = TryCast(grdAppointments.Rows(RowIndex).Cells(2).FindControl("lblPatientName"), Label).Text
            AppBkMobile = grdAppointments.Rows(RowIndex).Cells(3).Text
            ' A bound cell with no value renders as "&nbsp;", which is no mobile.
            If AppBkMobile = "&nbsp;" Then AppBkMobile = ""
            AppBkPtNo = grdAppointments.Rows(RowIndex).Cells(1).Text


            If AppBkPtName.Trim.Length > 0 Then
                ' The name is upper-cased for an exact match; for example "john lee" becomes "JOHN
                ' LEE".
                searchCriteria.Add("ApBk_PtName", "=", AppBkPtName.ToUpper, " AND ")
            End If

            If AppBkMobile.Trim.Length > 0 Then
                searchCriteria.Add("ApBk_PtMobile", "=", AppBkMobile, " AND")
            End If
            ' A bound cell with no value renders as "&nbsp;", which is not a real patient number
            ' and so adds no condition.
            If AppBkPtNo.Trim.Length > 0 And AppBkPtNo.Trim <> "&nbsp;" Then
                searchCriteria.Add("ApBk_PtNo", "=", AppBkPtNo, " AND ")
            End If


            AppointmentBooking = appointmentLogic.retrivePatientAppointment(searchCriteria, "")



            AppContentDiv.Visible = True
            AppContentDiv.Style.Item("Display") = "block"

            SearchListDiv.Visible = False
            SearchListDiv.Style.Item("Display") = "none"


            Dim lblname As String = ""
            ' And does not short-circuit, but DBNull's ToString gives an empty string, so both
            ' checks run without error. With number 123 and name JOHN the label reads "Patient ID:
            ' 123  Patient Name:JOHN".
            If Not IsDBNull(AppointmentBooking.Rows(0).Item("ApBk_PtNo")) And AppointmentBooking.Rows(0).Item("ApBk_PtNo").ToString.Trim.Length > 0 Then
                lblname = "Patient ID: " & AppointmentBooking.Rows(0).Item("ApBk_PtNo") & "  "
            End If
            lblname = lblname & "Patient Name:" & AppointmentBooking.Rows(0).Item("ApBk_PtName").ToString()
            lblPatientID.InnerText = lblname

            lblPatientID.Visible = True
            ' A null or empty email, mobile or first address line is shown as a single space; only
            ' PTC_ADD1 is used for the address.
            lblEmail.InnerText = If(Not IsDBNull(AppointmentBooking.Rows(0).Item("ApBk_PtEmail")) And AppointmentBooking.Rows(0).Item("ApBk_PtEmail").ToString.Length > 0, AppointmentBooking.Rows(0).Item("ApBk_PtEmail"), " ")
            lblMobile.InnerText = If(Not IsDBNull(AppointmentBooking.Rows(0).Item("ApBk_PtMobile")) And AppointmentBooking.Rows(0).Item("ApBk_PtMobile").ToString.Length > 0, AppointmentBooking.Rows(0).Item("ApBk_PtMobile"), " ")

            lblAddress.InnerText = If(Not IsDBNull(AppointmentBooking.Rows(0).Item("PTC_ADD1")) And AppointmentBooking.Rows(0).Item("PTC_ADD1").ToString.Length > 0, AppointmentBooking.Rows(0).Item("PTC_ADD1"), " ")


            Dim threshold As Date
            ' History is loaded only when a mobile or name is known. It uses today's date as the
            ' threshold, the same limit of 500 and hidDoCode. divStat is again shown only when
            ' nothing comes back.
            If AppBkMobile.Trim.Length > 0 Or AppBkPtName.Trim.Length > 0 Then
                genFn.ConvertToDate(genFn.GetDateString(Date.Now, "dd/MM/yyyy"), threshold, "dd/MM/yyyy")
                Dim appointmentDT As DataTable
                appointmentDT = appointmentLogic.GetUnRegisteredAppointments(AppBkMobile, AppBkPtName, threshold, 500, False, hidDoCode.Value)
                AppHistoryGrid.DataSource = appointmentDT
                AppHistoryGrid.DataBind()
                If appointmentDT.Rows.Count > 0 Then
                    AppHistoryDiv.Visible = True
                    divStat.Visible = False
                Else
                    divStat.Visible = True
                    AppHistoryDiv.Visible = True
                End If
            Else
                AppHistoryDiv.Visible = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' For each bound row, reads the hospital settings to pick the appointment mode. In time-based
    ''' mode cell 1 is hidden and cell 2 shown, and token-based mode does the opposite. Header rows
    ''' are switched too, so headings stay in line with the data.
    ''' </summary>
    Protected Sub AppHistoryGrid_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles AppHistoryGrid.RowDataBound
        Dim settingsData As New HospitalSettingsDto
        Dim settingBll As New SettingsBLL
        Dim mode As String = ""
        settingsData = settingBll.GetHospitalSettings()
        If settingsData.AppointmentMode = HospitalSettingsDto.AppointmentModes.TimeBased Then
            mode = "TimeBased"
        Else
            mode = "TokenBased"
        End If

        If e.Row.RowType = DataControlRowType.DataRow Or e.Row.RowType = DataControlRowType.Header Then
            If mode = "TimeBased" Then
                e.Row.Cells(1).Visible = False
                e.Row.Cells(2).Visible = True
            Else
                e.Row.Cells(1).Visible = True
                e.Row.Cells(2).Visible = False
            End If
        End If

    End Sub

End Class
