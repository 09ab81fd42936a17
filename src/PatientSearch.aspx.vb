Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Web.Services
Imports System.IO
Imports System.Data
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls


Partial Public Class Insurance_PatientSearch
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared helper for the page's event handlers; they use it for logging exceptions and
    ''' registering client scripts.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Runs on every request. It checks the session and syncs the insurance box with the checkbox
    ''' each time. Only on the first GET does it set the title and, when a SearchBy query value is
    ''' supplied, prefill one search field and run the search at once.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Len of a missing session value is 0, so a request without a UserCode session entry is
        ' sent to the error page before any other work.
        If Len(Session("UserCode")) <= 0 Then
            Response.Redirect("../ErrorForm.aspx?Message=Session Expired.")
        End If

        ' This sits outside the IsPostBack block, so the enabled state of txtInsurance follows
        ' checkIP on every postback as well as on first load.
        If checkIP.Checked = True Then
            txtInsurance.Disabled = False
        Else
            txtInsurance.Disabled = True
        End If

        If Not IsPostBack Then
            Dim DoctBll As DoctorBLL
            Dim ApptBll As AppointmentBLL
            Dim SdlBll As ScheduleBLL
            Dim DtDoct As DataTable
            Dim DtAppt As DataTable
            Dim SploBll As SpecialityBLL
            Dim Objgen As New GenFunction
            Objgen.CheckSession()

            ' AccessMode "I" only changes the heading here. SearchPatient also reads it to decide
            ' whether to store the lab outlet code in the session.
            If Request("AccessMode") = "I" Then
                divPatientTitle.InnerText = "Patient Search"
            Else
                divPatientTitle.InnerText = "Add Policy"

            End If
            DivNoContent.Visible = False
            DoctBll = New DoctorBLL()
            ApptBll = New AppointmentBLL()
            SdlBll = New ScheduleBLL()
            DtDoct = New DataTable
            DtAppt = New DataTable
            SploBll = New SpecialityBLL()
            Dim objCrit As New Criteria
            Dim SalBll As New SalutationBLL
            Try
                ' The SearchBy value is trimmed and lower-cased before comparison, so "Patient
                ' ID", " patient id " and "PATIENT ID" all select the patient ID field. The
                ' matching field receives SearchValue upper-cased.
                If Request("SearchBy") <> "" Then
                    Dim SearchByvalue As String = Request("SearchBy").ToString.ToLower.Trim
                    If SearchByvalue = "patient id" Then
                        txtSearchPatientID.Focus()
                        ' Request("SearchValue") is used without a null check. If SearchBy is
                        ' present and SearchValue is absent, this call throws, and the Catch below
                        ' logs it and redirects to the error page.
                        txtSearchPatientID.Value = Request("SearchValue").ToUpper
                    ElseIf SearchByvalue = "mobile" Then
                        txtSearchMobile.Focus()
                        txtSearchMobile.Value = Request("SearchValue").ToUpper
                    ElseIf SearchByvalue = "patient name" Then
                        txtSearchFullName.Focus()
                        txtSearchFullName.Value = Request("SearchValue").ToUpper
                    ElseIf SearchByvalue = "dob" Then
                        txtSearchDOB.Focus()
                        txtSearchDOB.Value = Request("SearchValue").ToUpper
                    ElseIf SearchByvalue = "email" Then
                        txtSearchEmail.Focus()
                        txtSearchEmail.Value = Request("SearchValue").ToUpper
                    ElseIf SearchByvalue = "nationality" Then
                        txtSearchNationality.Focus()
                        txtSearchNationality.Value = Request("SearchValue").ToUpper
                    ElseIf SearchByvalue = "gender" Then
                        txtSearchGender.Focus()
                        txtSearchGender.Value = Request("SearchValue").ToUpper
                    ElseIf SearchByvalue = "nationalid" Then
                        txtNationalId.Focus()
                        txtNationalId.Value = Request("SearchValue").ToUpper
                    Else
                        ' An unrecognised SearchBy fills no field. The search below then runs with
                        ' no criteria and, unless checkIP is checked, shows the "Give atleast one
                        ' criteria" warning instead of results.
                        txtSearchPatientID.Focus()
                    End If
                    ' Clears any earlier message, then searches straight away so a link carrying
                    ' SearchBy/SearchValue opens with results already shown.
                    ShowMessage("")
                    SearchPatient()
                    AppSearch.Visible = True
                    ' With Access "S" the page becomes read-only for searching. The search buttons
                    ' and the listed text fields are disabled after the prefilled search has run,
                    ' so the user sees the results but cannot change the query.
                    If Request("Access") = "S" Then
                        btnSearch.Disabled = True
                        btnClear.Disabled = True
                        txtSearchDOB.Disabled = True
                        txtSearchEmail.Disabled = True
                        txtSearchFullName.Disabled = True
                        txtSearchGender.Disabled = True
                        txtSearchMobile.Disabled = True
                        txtSearchPatientID.Disabled = True
                        txtSearchNationality.Disabled = True
                    End If
                Else
                    checkIP.Focus()
                End If

                ' Queues the client SetDataTable() call on the first load whether or not a search
                ' ran, so the client setup happens even on an empty page.
                _genFun.RunScript(Me, "SetDataTable();", True)

            Catch ex As Exception
                ' Logging includes the method name and raw URL. The user is then redirected rather
                ' than shown a partial page.
                _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
                Response.Redirect("../ErrorForm.aspx?Message=Failed to Load Search Appointment Details.")
            Finally
                DtDoct.Dispose()
                DtAppt.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Page method called from client script. It returns ready-made HTML listing the insurance
    ''' policies of patient sPtNo: one table row per record with TPA, company, policy, card number,
    ''' expiry and an edit icon. When nothing is found it returns a "not found" div. On an exception
    ''' it logs and returns Nothing, because sRes is only assigned on success.
    ''' </summary>
    <WebMethod()> _
          Public Shared Function LoadInsPolicies(ByVal sPtNo As String) As String

        Dim opBllinst As New Cylaza.Sysatro.CAS.Domain.OpConsultBLL
        Dim dbfunction As New ClassDbFunctions
        Dim ObjGen As New GenFunction
        Dim dtIns As New DataTable
        Dim ptBll As New Cylaza.Sysatro.CAS.Domain.PatientBLL
        Dim Insbll As New InsuranceBLL
        Dim i As Integer
        Dim sStr = ""
        Dim sRes As String

        ' The session check runs before the try block, so any exception it raises is not caught or
        ' logged here.
        ObjGen.CheckSession()
        Try


            ' The empty second argument is passed unchanged to LoadInsuranceDetails. LoadPolicies
            ' uses the same call, so both lists come from one query.
            dtIns = Insbll.LoadInsuranceDetails(sPtNo, "")
            ' A Nothing table and an empty table are treated alike and both produce the "Insurance
            ' Details Not Found." div.
            If Not IsNothing(dtIns) AndAlso dtIns.Rows.Count > 0 Then
                sStr = "<div  style='height:215px;overflow:auto;margin-top: 10px;'>"
                sStr = sStr & "<table id='tblIns' class='CommonTable' cellspacing='0' cellpadding='0' style='width:100%;margin-top:1px;padding:0px;'>"
                sStr = sStr & "<tr> "

                sStr = sStr & " <th>"
                sStr = sStr & "<span>TPA</span>"
                sStr = sStr & "</th>"

                sStr = sStr & " <th> "
                sStr = sStr & "<span>Insurance</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th>"
                sStr = sStr & "<span>Policy</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th>"
                sStr = sStr & "<span>Policy/Card #</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th>"
                sStr = sStr & "<span>Expiry date</span></th>"
                sStr = sStr & "<th>"
                sStr = sStr & "<span></span></th>"
                sStr = sStr & " </tr>"
                For i = 0 To dtIns.Rows.Count - 1
                    sStr = sStr & "<tr title='' >"
                    Dim tpaName As String = ""
                    ' Text columns are converted to proper case and then HTML-encoded. A DBNull
                    ' TPA name becomes a single space, so the cell is not empty. The other text
                    ' columns fall back to an empty string.
                    If Not IsDBNull(dtIns.Rows(i)("TPANAME")) Then
                        tpaName = HttpUtility.HtmlEncode(StrConv(dtIns.Rows(i)("TPANAME"), VbStrConv.ProperCase))
                    Else
                        tpaName = " "
                    End If
                    sStr = sStr & "<td>" & tpaName & "</td>"

                    ' Each row carries hidden inputs holding INS_SLNO and INC_USED, so client code
                    ' handling the edit icon can read the policy key and usage flag from the
                    ' clicked row. A DBNull INC_USED is written as an empty value.
                    sStr = sStr & "<td>" & If(IsDBNull(dtIns.Rows(i)("INSCOMPANY")), "", HttpUtility.HtmlEncode(StrConv(dtIns.Rows(i)("INSCOMPANY"), VbStrConv.ProperCase))) & " <input type='hidden' id='hidInsNo' value='" & dtIns.Rows(i)("INS_SLNO") & "'/><input type='hidden' id='hidIncUsed' value='" & IIf(IsDBNull(dtIns.Rows(i)("INC_USED")), "", dtIns.Rows(i)("INC_USED")) & "'/> </td>"
                    sStr = sStr & "<td>" & If(IsDBNull(dtIns.Rows(i)("POLICYNAME")), "", HttpUtility.HtmlEncode(StrConv(dtIns.Rows(i)("POLICYNAME"), VbStrConv.ProperCase))) & "</td>"
                    sStr = sStr & "<td>" & If(IsDBNull(dtIns.Rows(i)("INS_POLICYNO")), "", HttpUtility.HtmlEncode(StrConv(dtIns.Rows(i)("INS_POLICYNO"), VbStrConv.ProperCase))) & "</td>"
                    ' IND_PTO is written as it comes from the row, without encoding or date
                    ' formatting, as the expiry column.
                    sStr = sStr & "<td>" & dtIns.Rows(i)("IND_PTO") & "</td>"
                    sStr = sStr & "<td><img src='../img/Edit.png' class='Edit' title='Edit insurance' style='width:20px;' /></td>"
                    sStr = sStr & "</tr>"
                Next
                sStr = sStr & "</table>"


                sStr = sStr & "  </div>"
            Else
                ' The empty-result markup replaces sStr entirely rather than being appended.
                sStr = "<div style='margin-top:35px' class='cssNoContent'>Insurance Details Not Found.</div>"
            End If

            sRes = sStr
        Catch ex As Exception
            ObjGen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        Return sRes

    End Function

    ''' <summary>
    ''' Server-side counterpart of LoadInsPolicies for the patient held in hdnPatId. It builds a
    ''' simpler four-column table and hands the HTML to the client ShowPolicies function. It has no
    ''' edit column and no TPA column. Instead each row carries a hint to click it to select the
    ''' insurance.
    ''' </summary>
    Private Sub LoadPolicies()

        Dim opBllinst As New Cylaza.Sysatro.CAS.Domain.OpConsultBLL
        Dim dbfunction As New ClassDbFunctions
        Dim dtIns As New DataTable
        Dim ptBll As New Cylaza.Sysatro.CAS.Domain.PatientBLL
        Dim Insbll As New InsuranceBLL
        Dim i As Integer
        Dim sStr = ""
        Try

            ' hdnPatId must already hold the patient number when btnLoadPolicy posts back. Nothing
            ' in this method sets it.
            dtIns = Insbll.LoadInsuranceDetails(hdnPatId.Value, "")
            If Not IsNothing(dtIns) AndAlso dtIns.Rows.Count > 0 Then
                sStr = "<div class='LGShadow' style='height:240px;overflow:auto;margin-top: 7px;'>"
                sStr = sStr & "<table id='tblIns' class='mdl_rigt_cntnt_table CommonTable divView' style='width:100%;height:100%;colour:black; border:none;'>"
                sStr = sStr & "<tr class='THead' > <th class='THead'' > "
                sStr = sStr & "<span>Insurance</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th class='THead'' >"
                sStr = sStr & "<span>Policy</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th class='THead'' >"
                sStr = sStr & "<span>Policy/Card No</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th class='THead'' >"
                sStr = sStr & "<span>Expiry date</span></th></tr>"
                For i = 0 To dtIns.Rows.Count - 1
                    sStr = sStr & "<tr title='Click on  the row to select insurance' >"
                    ' Company, policy name and number are HTML-encoded but not case-converted
                    ' here. INS_SLNO again goes into a hidden input so the clicked row identifies
                    ' the policy.
                    sStr = sStr & "<td>" & HttpUtility.HtmlEncode(dtIns.Rows(i)("INSCOMPANY")) & " <input type='hidden' id='hidInsNo' value='" & dtIns.Rows(i)("INS_SLNO") & "'/> </td>"
                    sStr = sStr & "<td>" & HttpUtility.HtmlEncode(dtIns.Rows(i)("POLICYNAME")) & "</td>"
                    sStr = sStr & "<td>" & HttpUtility.HtmlEncode(dtIns.Rows(i)("INS_POLICYNO")) & "</td>"
                    sStr = sStr & "<td>" & dtIns.Rows(i)("IND_PTO") & "</td>"
                    sStr = sStr & "</tr>"
                Next
                sStr = sStr & "</table> </div>"
            Else
                sStr = "<span style='color: rgb(192, 124, 0); font: initial; font-size:xx-large;'>Insurance Details Not Found</span>"

            End If
            ' JavaScriptStringEncode escapes quotes and line breaks in the generated HTML, so it
            ' can sit inside the single-quoted ShowPolicies argument without ending the string
            ' literal.
            RunScript("ShowPolicies('" & HttpUtility.JavaScriptStringEncode(sStr) & "');")


        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub


    ''' <summary>
    ''' A manual search first clears any visible message and then rebuilds the grid from the current
    ''' field values.
    ''' </summary>
    Protected Sub btnSearch_ServerClick(sender As Object, e As EventArgs) Handles btnSearch.ServerClick
        ShowMessage("")
        SearchPatient()

    End Sub

    ''' <summary>
    ''' Resets the search form to its empty state: the insurance checkbox is cleared, all criteria
    ''' fields are blanked, and the grid is bound to an empty DataTable so no rows remain from the
    ''' last search.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        _genFun.RunScript(Me, "SetDataTable();", True)


        ' Because the checkbox is cleared just before the test, the insurance field always ends up
        ' disabled after Clear.
        checkIP.Checked = False
        If checkIP.Checked = True Then
            txtInsurance.Disabled = False
        Else
            txtInsurance.Disabled = True
        End If

        txtInsurance.Value = ""
        txtSearchDOB.Value = ""
        txtSearchEmail.Value = ""
        txtSearchFullName.Value = ""
        txtSearchGender.Value = ""
        txtSearchMobile.Value = ""
        txtSearchNationality.Value = ""
        txtSearchPatientID.Value = ""
        txtNationalId.Value = ""
        txtSearchPatientID.Focus()
        ' The patient info panel fades out on the client over five seconds instead of disappearing
        ' at once.
        RunScript(" $('#DivPatInfo').fadeOut(5000);")
        grdPatients.DataSource = New DataTable()
        grdPatients.DataBind()
        txtSearchPatientID.Focus()
    End Sub

    ''' <summary>
    ''' The grid is rebound by running the search again with the new page index, so paging uses
    ''' whatever values are in the criteria fields at the time of the click.
    ''' </summary>
    Protected Sub grdPatients_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdPatients.PageIndexChanging
        grdPatients.PageIndex = e.NewPageIndex
        SearchPatient()
    End Sub


    ''' <summary>
    ''' An empty message clears and hides divMessage. Any other text is placed in it and shown, and
    ''' by default it fades out after six seconds. Pass bAutoHide False to keep it on screen.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional bAutoHide As Boolean = True)
        Dim sScript As String
        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');$('#divMessage').show();"
            If bAutoHide Then
                sScript = sScript & "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If
        ' The key combines the current second with a random number. Several scripts registered in
        ' one request then get different keys, so ScriptManager does not drop a later block as a
        ' duplicate.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(500), sScript, True)
    End Sub
    ''' <summary>
    ''' Turns the filled-in search fields into a Criteria list, fetches matching patients through
    ''' PatientBLL and binds them to grdPatients. The same method serves Page_Load prefills, the
    ''' Search button and paging. Without the inpatient checkbox it refuses to search when no field
    ''' is filled. An unparseable date of birth stops it early with a message.
    ''' </summary>
    Private Sub SearchPatient()
        Dim ptBll As New Cylaza.Sysatro.CAS.Domain.PatientBLL
        Dim hosBll As New Cylaza.Sysatro.CAS.Domain.SettingsBLL
        Dim hosDto As New HospitalSettingsDto
        Dim objCri As New Criteria
        Dim dt As New DataTable
        Dim obj As New GenFunction
        Dim labout As New LabResultBLL
        Try

            obj.RunScript(Me, "SetDataTable();", True)
            ' In AccessMode "I" the lab outlet code for the session's HoCode is looked up and
            ' stored in Session("LbCode") before the search. A missing HoCode session value throws
            ' here and is handled by the Catch.
            If Request("AccessMode") = "I" Then
                Dim LbCode As String = labout.GetLabOutLet(Session("HoCode").ToString.Trim)
                Session("LbCode") = LbCode
            End If

            hosDto = hosBll.GetHospitalSettings
            objCri.Clear()
            Dim PtDob As Date
            ' The patient ID is normalised by PatientNumberConvert before use. The converted value
            ' is written back to the server control and pushed into the browser field by script,
            ' so the user sees the number actually searched.
            If txtSearchPatientID.Value.Trim.Length > 0 Then
                Dim ptNoBll As New PatientBLL
                txtSearchPatientID.Value = ptNoBll.PatientNumberConvert(txtSearchPatientID.Value.Trim)
                RunScript("$('#txtSearchPatientID').val('" & HttpUtility.JavaScriptStringEncode(txtSearchPatientID.Value) & "')")

                objCri.Add("PtNo", "=", txtSearchPatientID.Value.Trim, "AND")
            End If
            If txtSearchMobile.Value.Trim.Length > 0 Then
                ' Single quotes are stripped from free-text fields, and the stripped value is kept
                ' in the field. For example a name typed as O'Neil is searched, and shown again,
                ' as ONeil.
                txtSearchMobile.Value = txtSearchMobile.Value.Replace("'", "")
                objCri.Add("PtMobile", "LIKE", txtSearchMobile.Value.Trim, "AND")
            End If
            If txtSearchFullName.Value.Trim.Length > 0 Then
                txtSearchFullName.Value = txtSearchFullName.Value.Replace("'", "")
                objCri.Add("PtFullName", "LIKE", txtSearchFullName.Value.Trim, "AND")
            End If
            If txtSearchGender.Value.Trim.Length > 0 Then
                txtSearchGender.Value = txtSearchGender.Value.Replace("'", "")
                ' Gender is the only text criterion matched with "=" and upper-cased. The others
                ' from mobile onward use LIKE.
                objCri.Add("PtGender", "=", txtSearchGender.Value.Trim.ToUpper, "AND")
            End If
            If txtSearchDOB.Value.Trim.Length > 0 Then
                ' The date of birth must parse as dd/MM/yyyy. For example "31/12/1990" becomes an
                ' equality criterion, while "1990-12-31" clears the grid, focuses the field, shows
                ' "Invalid Date Format" and ends the search without querying.
                If obj.ConvertToDate(txtSearchDOB.Value, PtDob, "dd/MM/yyyy") Then
                    objCri.Add("PtDOB", "=", PtDob, "AND")

                Else
                    grdPatients.DataSource = Nothing
                    grdPatients.DataBind()
                    txtSearchDOB.Focus()
                    ShowMessage("Invalid Date Format")
                    Exit Sub

                End If

            End If
            If txtSearchEmail.Value.Trim.Length > 0 Then
                txtSearchEmail.Value = txtSearchEmail.Value.Replace("'", "")
                objCri.Add("PtEmail", "LIKE", txtSearchEmail.Value.Trim, "AND")
            End If

            If txtSearchNationality.Value.Trim.Length > 0 Then
                txtSearchNationality.Value = txtSearchNationality.Value.Replace("'", "")
                objCri.Add("PtNationality", "LIKE", txtSearchNationality.Value.Trim, "AND")
            End If

            If txtNationalId.Value.Trim.Length > 0 Then
                txtNationalId.Value = txtNationalId.Value.Replace("'", "")
                objCri.Add("PtNationalId", "LIKE", txtNationalId.Value.Trim, "AND")
            End If
            Dim schCode As String = ""
            ' With checkIP checked the search goes ahead even when no field is filled. The scheme
            ' code is the selected insurance code, or "A" when none is chosen, and is passed to
            ' RetrieveAsDt as its third argument.
            If checkIP.Checked = True Then
                If hidInsCode.Value = "" Then
                    schCode = "A"
                Else
                    schCode = hidInsCode.Value.Trim
                End If

            ElseIf objCri.Count = 0 Then
                ' Reached only when checkIP is unchecked and no criterion was added. The grid is
                ' emptied and the info panel hidden, so no stale results stay on screen.
                RunScript("ShowError('Warning','Give atleast one criteria')")
                DivNoContent.Visible = False
                txtSearchPatientID.Focus()
                grdPatients.DataSource = Nothing
                grdPatients.DataBind()
                RunScript(" $('#DivPatInfo').fadeOut(1000);")

                Exit Sub
            End If

            ' The empty second argument is passed unchanged. Criteria and the scheme code are the
            ' only filters supplied.
            dt = ptBll.RetrieveAsDt(objCri, "", schCode)
            Dim dcPhoto As New DataColumn()
            dcPhoto.ColumnName = "Photo"
            ' The extra Photo column carries the hospital's web image path plus "/PatientPhoto/"
            ' as its default value, giving the grid a base path for patient photos.
            dcPhoto.DefaultValue = hosDto.WebImagePath & "/PatientPhoto/"
            dt.Columns.Add(dcPhoto)


            ' No rows shows the "No Patients found" note in place of the grid. Otherwise the note
            ' is hidden and both the grid and its container div are forced to display:block.
            If dt.Rows.Count = 0 Then
                grdPatients.DataSource = Nothing
                grdPatients.DataBind()
                DivNoContent.Visible = True
                DivNoContent.InnerHtml = "<br /><div class='cssNoContent'>No Patients found .</div>"
            Else

                DivNoContent.Visible = False
                grdPatients.DataSource = dt
                grdPatients.DataBind()

                DivNoContent.Visible = False
                grdPatients.Style("Display") = "block"
                SearchListDiv.Style("Display") = "block"

            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to search patients')")
            dt.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Fills a template string in place. "[Hospital Name]" is replaced with the first hospital
    ''' row's name, and "[HospitalAddress]" with the joined address lines, phone and email. DBNull
    ''' fields are skipped. It needs at least one hospital row, because Rows(0) is read unchecked,
    ''' and it returns True when it completes.
    ''' </summary>
    Private Function HospitalInformation(ByRef _FileData As String) As Boolean

        Dim hosInfDto As New OpConsultDto
        Dim OpbllInst As New OpConsultBLL
        Dim dtHosInformation As New DataTable
        Dim hosBllinst As New HospitalBLL
        dtHosInformation = hosBllinst.RetrieveAsDt()
        Dim ptBll As New PatientBLL
        Dim dtOp As New DataTable
        Dim sstr1 = ""
        Dim sstr2 = ""

        _FileData = _FileData.Replace("[Hospital Name]", dtHosInformation.Rows(0)("HospitalName"))

        ' Address parts are joined with ", " only when text already exists. For example Address1
        ' "Main Rd", Address2 DBNull and Address3 "City" give "Main Rd, City".
        If Not IsDBNull(dtHosInformation.Rows(0)("HospitalAddress1")) Then
            sstr1 = dtHosInformation.Rows(0)("HospitalAddress1")
        End If
        If Not IsDBNull(dtHosInformation.Rows(0)("HospitalAddress2")) Then
            If sstr1.Trim.Length > 0 Then
                sstr1 = sstr1 & ", " & dtHosInformation.Rows(0)("HospitalAddress2")
            Else
                sstr1 = dtHosInformation.Rows(0)("HospitalAddress2")
            End If


        End If


        If Not IsDBNull(dtHosInformation.Rows(0)("HospitalAddress3")) Then
            If sstr1.Trim.Length > 0 Then
                sstr1 = sstr1 & ", " & dtHosInformation.Rows(0)("HospitalAddress3")
            Else
                sstr1 = dtHosInformation.Rows(0)("HospitalAddress3")
            End If

        End If

        If Not IsDBNull(dtHosInformation.Rows(0)("HospitalAddress4")) Then
            If sstr1.Trim.Length > 0 Then
                sstr1 = sstr1 & ", " & dtHosInformation.Rows(0)("HospitalAddress4")
            Else
                sstr1 = dtHosInformation.Rows(0)("HospitalAddress4")
            End If
        End If


        ' The phone goes on a new line after the address as "<br/>Phone : ...". When there is no
        ' address text the label is written as "Phone: ", without the space before the colon.
        If Not IsDBNull(dtHosInformation.Rows(0)("HospitalPhone")) Then
            If sstr1.Trim.Length > 0 Then
                sstr1 = sstr1 & "<br/>Phone : " & dtHosInformation.Rows(0)("HospitalPhone")
            Else
                sstr1 = "<br/>Phone: " & dtHosInformation.Rows(0)("HospitalPhone")
            End If

        End If

        ' Email is appended after a comma on the same line. Continuing the example, phone "123"
        ' and email "a@b" give "Main Rd, City<br/>Phone : 123, Email : a@b".
        If Not IsDBNull(dtHosInformation.Rows(0)("HospitalEmail")) Then
            If sstr1.Trim.Length > 0 Then
                sstr1 = sstr1 & ", Email : " & dtHosInformation.Rows(0)("HospitalEmail")
            Else
                sstr1 = "Email : " & dtHosInformation.Rows(0)("HospitalEmail")
            End If
        End If

        _FileData = _FileData.Replace("[HospitalAddress]", sstr1)

        Return True

    End Function
    ''' <summary>
    ''' Registers Script to run on the client after this postback. With addScriptTag True the code
    ''' is wrapped in a jQuery document-ready handler so it waits for the DOM. The default False
    ''' runs the script where the block is emitted.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' The same timestamp-plus-random key as ShowMessage keeps several scripts from one request
        ' from replacing each other.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)

    End Sub

    ''' <summary>
    ''' Adjusts each data row as it is bound. Column 3 is reformatted as dd/MM/yyyy. Columns 7, 11,
    ''' 12 and 14 are shown only when the user's menu data contains the matching VIEW_ entry. Column
    ''' 10 is shown only when the row's hidden inpatient number is non-empty.
    ''' </summary>
    Protected Sub grdPatients_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdPatients.RowDataBound
        Dim obj As New GenFunction
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' An empty bound cell renders as "&nbsp;", which is why that text, not an empty
            ' string, marks a missing date. Any other text must be convertible by CDate.
            If e.Row.Cells(3).Text <> "&nbsp;" Then
                Dim lbldt As Date = CDate(e.Row.Cells(3).Text)
                e.Row.Cells(3).Text = obj.GetDateString(lbldt, "dd/MM/yyyy")
            End If


            Dim usrBll As New MenuBLL
            ' The menu table is fetched once per data row using the session's HoCode, UserCode and
            ' UserName. All four permission checks below read from that single result.
            Dim dtUserMenus = usrBll.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "IN", "S", "")
            ' The VIEW_LABRESULT entry controls column 11. VIEW_PATIENTRECORD controls column 7,
            ' VIEW_RADIOLOGYRESULT column 12, and VIEW_PREVBILL column 14. An empty Select result
            ' hides the column for that row.
            Dim dr() As DataRow = dtUserMenus.Select("CMENU_UNIQUEID='VIEW_LABRESULT'")

            If (dr.Length > 0) Then
                e.Row.Cells(11).Visible = True
            Else
                e.Row.Cells(11).Visible = False
            End If

            Dim dr1() As DataRow = dtUserMenus.Select("CMENU_UNIQUEID='VIEW_PATIENTRECORD'")

            If (dr1.Length > 0) Then
                e.Row.Cells(7).Visible = True
            Else
                e.Row.Cells(7).Visible = False
            End If
            Dim dr2() As DataRow = dtUserMenus.Select("CMENU_UNIQUEID='VIEW_RADIOLOGYRESULT'")

            If (dr2.Length > 0) Then
                e.Row.Cells(12).Visible = True
            Else
                e.Row.Cells(12).Visible = False
            End If
            Dim dr3() As DataRow = dtUserMenus.Select("CMENU_UNIQUEID='VIEW_PREVBILL' ")

            If (dr3.Length > 0) Then
                e.Row.Cells(14).Visible = True
            Else
                e.Row.Cells(14).Visible = False
            End If

        End If
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' The row template must contain an HtmlInputHidden named hdnpatIpno, or the cast
            ' yields Nothing and reading Value throws. Column 10 stays visible only for rows with
            ' an inpatient number.
            Dim hdnvalue As HtmlInputHidden = CType(e.Row.FindControl("hdnpatIpno"), HtmlInputHidden)
            If hdnvalue.Value.Trim = "" Then
                e.Row.Cells(10).Visible = False
            Else
                e.Row.Cells(10).Visible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Posts back to build the policy list for the patient in hdnPatId and send it to the client.
    ''' </summary>
    Protected Sub btnLoadPolicy_Click(sender As Object, e As EventArgs) Handles btnLoadPolicy.Click
        LoadPolicies()

    End Sub
    ''' <summary>
    ''' Builds a SQL-style filter string from the search fields, with bracketed column names and
    ''' single quotes doubled. Each clause starts with AND, so the result is meant to follow an
    ''' existing condition. For example name O'Neil yields " AND [PTC_NAME] LIKE '%O''Neil%' ".
    ''' Empty fields add nothing, and all-empty input returns "".
    ''' </summary>
    Private Function GetFilterData() As String
        Dim PtNo, PtName, PtMobile, PtGender, PtDOB, PtEmail, PtNationality As String
        Dim objCrit As String = ""
        Dim FDate As Date
        PtNo = txtSearchPatientID.Value
        PtName = txtSearchFullName.Value
        PtMobile = txtSearchMobile.Value
        PtGender = txtSearchGender.Value
        PtDOB = txtSearchDOB.Value
        PtEmail = txtSearchEmail.Value
        PtNationality = txtSearchNationality.Value
        If PtNo.Trim.Length > 0 Then
            ' This first clause has no leading space before AND, unlike the others.
            objCrit = objCrit & "AND [PT_NO] = '" & PtNo.Replace("'", "''") & "' "
        End If
        If PtName.Trim.Length > 0 Then
            objCrit = objCrit & " AND [PTC_NAME] LIKE '%" & PtName.Replace("'", "''") & "%' "
        End If

        If PtGender.Trim.Length > 0 Then
            objCrit = objCrit & " AND [PTC_SEX] ='" & PtGender.Replace("'", "''") & "' "
        End If
        ' The date clause embeds the typed text inside to_date with a dd/MM/yyyy mask, so the
        ' field must already be in that day-month-year form.
        If PtDOB.Trim.Length > 0 Then
            _genFun.ConvertToDate(PtDOB.Trim, FDate, "dd/MM/yyyy")
            objCrit = objCrit & " AND [PTD_DOB] = to_date('" & Format(PtDOB.Replace("'", "''"), "dd/MM/yyyy") & "','dd/MM/yyyy') "
        End If
        If PtEmail.Trim.Length > 0 Then
            ' The email pattern has only a leading %, so it matches stored emails that end with
            ' the typed text. Name and mobile are wrapped in % on both sides.
            objCrit = objCrit & " AND [PTC_EMAIL] LIKE '%" & PtEmail.Replace("'", "''") & "' "
        End If
        If PtMobile.Trim.Length > 0 Then
            objCrit = objCrit & " AND [PTC_MOBILE]  LIKE '%" & PtMobile.Trim.Replace("'", "''") & "%' "
        End If

        Return objCrit
    End Function
    ''' <summary>
    ''' Page method that returns the static HTML for choosing a look-back period and modules. The
    ''' radio values Y, M and D match the period codes BindItem accepts, and the default is one
    ''' year. The four pre-checked module boxes carry the values OP, IP, PH and BL.
    ''' </summary>
    <WebMethod()> _
   Public Shared Function BindFillItem() As String
        Dim sStr As String = ""
        sStr = "<table id='tblIssItem' class='mdl_rigt_cntnt_table CommonTable' style='width:100%;height:100%;colour:black; border:none;'>"
        sStr = sStr & "<tr><td align='right'>Check Period</td><td align='center'>:</td>"
        ' The number box accepts up to four characters, filtered by the client NumOnly handler,
        ' and defaults to 1. It supplies the count that BindItem receives as dayVal.
        sStr = sStr & "<td><input type='text' value='1' id='txtValue' onkeypress='return NumOnly(event)' maxlength='4' style='width:30px;' /></td>"
        sStr = sStr & "<td>"
        sStr = sStr & "<input type='radio'  ID='radYear' Name='MainRad' checked='true' value='Y'/><label for='radYear'> Year</label>"
        sStr = sStr & "<input type='radio'  ID='radMon' Name='MainRad' value='M' /> <label for='radMon'>Month</label>"
        sStr = sStr & "<input type='radio'  ID='radDay' Name='MainRad' value='D' /> <label for='radDay'>Day</label>"
        sStr = sStr & "</td>"
        sStr = sStr & "</tr>"
        sStr = sStr & "<tr><td colspan='4'>"
        sStr = sStr & "<fieldset class='group' > "
        sStr = sStr & "<legend>Select Module</legend> "
        sStr = sStr & "<ul class='checkbox'> "
        sStr = sStr & "<li><input type='checkbox' checked='true' id='cb1' value='OP' /><label for='cb1'>Outpatient</label></li> "
        sStr = sStr & "<li><input type='checkbox' checked='true' id='cb2' value='IP' /><label for='cb2'>Inpatient</label></li> "
        sStr = sStr & "<li><input type='checkbox' checked='true' id='cb3' value='PH' /><label for='cb3'>Pharmacy</label></li> "
        sStr = sStr & "<li><input type='checkbox' checked='true' id='cb4' value='BL' /><label for='cb4'>Billing</label></li> "
        sStr = sStr & "</ul> "
        sStr = sStr & "</fieldset> "
        sStr = sStr & "</tr>"
        sStr = sStr & "</table>"
        Return sStr

    End Function
    ''' <summary>
    ''' Page method that lists a patient's earlier bills over a period counted back from now and
    ''' returns them as an HTML table with a running serial number. It returns a "not found" div
    ''' when there are none, and Nothing after logging an exception.
    ''' </summary>
    <WebMethod()> _
       Public Shared Function BindItem(ByVal PtNo As String, ByVal dType As String, ByVal dayVal As Integer) As String
        Dim genFunc As New GenFunction
        Dim insBll As New InsuranceBLL
        Dim dtIss As New DataTable
        Dim FDate As Date
        FDate = Nothing
        Dim TDate As Date
        TDate = Nothing
        Try
            genFunc.CheckSession()
            ' dType picks the unit: "D" days, "M" months, "Y" years. For example "M" with dayVal 3
            ' sets FDate to three months before today and TDate to today. Any other code leaves
            ' both dates at their default value.
            If Not IsNothing(dType) And Not IsNothing(dayVal) Then
                If dType = "D" Then
                    ' The date is formatted as day/month/year text and assigned to a Date
                    ' variable, so it passes through VB's string-to-date conversion before
                    ' reaching GetPreviousBill.
                    FDate = DateTime.Now.AddDays(-dayVal).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    TDate = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                ElseIf dType = "M" Then
                    FDate = DateTime.Now.AddMonths(-dayVal).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    TDate = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                ElseIf dType = "Y" Then
                    FDate = DateTime.Now.AddYears(-dayVal).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    TDate = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                End If
            End If
            ' dType is also passed through to GetPreviousBill along with the range. The empty last
            ' argument is passed unchanged.
            dtIss = insBll.GetPreviousBill(PtNo, dType, FDate, TDate, "")
            Dim res As String
            If Not IsNothing(dtIss) AndAlso dtIss.Rows.Count > 0 Then
                Dim sStr As String = ""
                sStr = "<table id='tblIssItem'>"
                sStr = sStr & "<tr class='header' style='background: rgb(90, 203, 199);' > <th style='background-color: #00719a;color: white;' > "
                sStr = sStr & "<span>Sl#</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th style='background-color: #00719a;color: white;' >"
                sStr = sStr & "<span>Bill Type</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th style='background-color: #00719a;color: white;' >"
                sStr = sStr & "<span>Bill Date</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th style='background-color: #00719a;color: white;' >"
                sStr = sStr & "<span>Module</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th style='background-color: #00719a;color: white;' >"
                sStr = sStr & "<span>Bill No</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th style='background-color: #00719a;color: white;' >"
                sStr = sStr & "<span>Patient Name</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th style='background-color: #00719a;color: white;' >"
                sStr = sStr & "<span>Due Amount</span>"
                sStr = sStr & "</th>"
                sStr = sStr & "<th style='background-color: #00719a;color: white;' >"
                sStr = sStr & "<span>Net Amount</span>"
                sStr = sStr & "</th></tr>"
                For i As Integer = 0 To dtIss.Rows.Count - 1
                    ' Each row calls the client getItemDetails(this) when clicked, so the handler
                    ' receives the row element.
                    sStr = sStr & "<tr title='Click on  the row to select Batch' onclick='getItemDetails(this);' >"
                    ' The serial number is 1-based (i + 1) and follows the order in which
                    ' GetPreviousBill returned the rows.
                    sStr = sStr & "<td>" & i + 1
                    sStr = sStr & "</td>"

                    If Not IsDBNull(dtIss.Rows(i)("Module")) Then
                        sStr = sStr & "<td>" & dtIss.Rows(i)("Module") & " </td>"
                    Else
                        sStr = sStr & "<td></td>"

                    End If
                    If Not IsDBNull(dtIss.Rows(i)("OPDATE")) Then
                        sStr = sStr & "<td>" & genFunc.GetDateString(CDate(dtIss.Rows(i)("OPDATE")), "dd/MM/yyyy") & " </td>"
                    Else
                        sStr = sStr & "<td></td>"

                    End If
                    ' The raw Module code shown in the second column is mapped to a readable name
                    ' here: OPC or OPR become OP, IPC becomes IP, PBL Pharmacy and BIL Billing.
                    ' Any other non-null code adds no cell for this column.
                    If Not IsDBNull(dtIss.Rows(i)("Module")) Then
                        If dtIss.Rows(i)("Module") = "OPC" Or dtIss.Rows(i)("Module") = "OPR" Then
                            sStr = sStr & "<td>OP</td>"
                        ElseIf dtIss.Rows(i)("Module") = "IPC" Then
                            sStr = sStr & "<td>IP</td>"
                        ElseIf dtIss.Rows(i)("Module") = "PBL" Then
                            sStr = sStr & "<td>Pharmacy</td>"
                        ElseIf dtIss.Rows(i)("Module") = "BIL" Then
                            sStr = sStr & "<td>Billing</td>"
                        End If
                    Else
                        sStr = sStr & "<td></td>"

                    End If
                    If Not IsDBNull(dtIss.Rows(i)("OPNO")) Then
                        sStr = sStr & "<td>" & dtIss.Rows(i)("OPNO") & " </td>"
                    Else
                        sStr = sStr & "<td></td>"

                    End If
                    If Not IsDBNull(dtIss.Rows(i)("PatientName")) Then
                        sStr = sStr & "<td>" & HttpUtility.HtmlEncode(dtIss.Rows(i)("PatientName")) & " </td>"
                    Else
                        sStr = sStr & "<td></td>"

                    End If
                    If Not IsDBNull(dtIss.Rows(i)("DUEAMOUNT")) Then
                        sStr = sStr & "<td>" & dtIss.Rows(i)("DUEAMOUNT") & " </td>"
                    Else
                        sStr = sStr & "<td></td>"

                    End If
                    If Not IsDBNull(dtIss.Rows(i)("NETAMOUNT")) Then
                        sStr = sStr & "<td>" & dtIss.Rows(i)("NETAMOUNT") & " </td>"
                    Else
                        sStr = sStr & "<td></td>"

                    End If
                    sStr = sStr & "</tr>"
                Next
                sStr = sStr & "</table>"
                res = sStr
            Else
                res = "<div style='margin-top:10px' class='cssNoContent'>Item Details Not Found.</div>"
            End If
            Return res

        Catch ex As Exception When Not TypeOf ex Is System.Threading.ThreadAbortException
            ' The filter on the Catch lets ThreadAbortException pass through unlogged. Other
            ' failures are logged and produce a Nothing result.
            genFunc.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Page method that loads the customer details of inpatient admission sIpno for the session's
    ''' HoCode into a dictionary for the client. Keys are BillType, Customer, CuCode, ApprNo,
    ''' ApprDate, DmcSlno, ScCode, SccDesc and InsSlno. No rows gives an empty dictionary. Any
    ''' exception adds "Failed" = "Y".
    ''' </summary>
    <WebMethod()>
    Public Shared Function LoadIPCustomer(ByVal sPtNo As String, ByVal sIpno As String, ByVal sDmcSlno As String) As Dictionary(Of String, String)

        Dim genFunc As New GenFunction
        Dim dt As New DataTable
        Dim ipdisBll As New IpDischargeBillBLL
        Dim dict As New Dictionary(Of String, String)
        Dim res As String = ""

        Try

            ' Only sIpno and the session HoCode reach the query. sPtNo and sDmcSlno are accepted
            ' but not used in this method.
            dt = ipdisBll.GET_IPADMISDATA(sIpno, HttpContext.Current.Session("HoCode"))
            If dt.Rows.Count > 0 Then

                ' Every key except BillType converts its value with ToString, so DBNull values in
                ' those columns become empty strings.
                dict.Add("BillType", dt.Rows(0)("PTC_TYPE"))
                dict.Add("Customer", dt.Rows(0)("Customer").ToString)
                dict.Add("CuCode", dt.Rows(0)("CU_CODE").ToString)
                dict.Add("ApprNo", dt.Rows(0)("IPC_CUSTAPPROVALNO").ToString)
                ' The approval date is sent as dd/MM/yyyy text. When it is DBNull, ApprDate is
                ' still added with an empty string, so the key is always present when a row
                ' exists.
                If Not IsDBNull(dt.Rows(0)("IPD_CUSTAPPROVALDT")) Then
                    res = genFunc.GetDateString(CDate(dt.Rows(0)("IPD_CUSTAPPROVALDT")), "dd/MM/yyyy")
                End If
                dict.Add("ApprDate", res)
                dict.Add("DmcSlno", dt.Rows(0)("DMC_SLNO").ToString)
                dict.Add("ScCode", dt.Rows(0)("SC_CODE").ToString)
                dict.Add("SccDesc", dt.Rows(0)("SCC_DESC").ToString)
                dict.Add("InsSlno", dt.Rows(0)("INS_SLNO").ToString)

            End If
            Return dict
        Catch ex As Exception
            genFunc.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' Keys added before the failure stay in the dictionary next to "Failed", so client
            ' code should check that key first.
            dict.Add("Failed", "Y")
            Return dict
        End Try
    End Function
    ''' <summary>
    ''' Saves a changed customer for an inpatient admission from values the client placed in the
    ''' hidden fields. It reports the outcome through ShowError, and closes the divIpCustomer dialog
    ''' only on success.
    ''' </summary>
    Protected Sub btnSaveCustomer_ServerClick(sender As Object, e As EventArgs) Handles btnSaveCustomer.ServerClick
        Try
            Dim ipDisPostbll As New IpDischargeBillBLL
            Dim Result As String = ""

            Dim ApprDate As Date
            ' A blank approval date is allowed and leaves ApprDate at its default value. A
            ' non-blank value that does not parse as dd/MM/yyyy aborts the save with a warning.
            If hdnApprDate.Value.Trim <> "" Then
                If Not _genFun.ConvertToDate(hdnApprDate.Value, ApprDate, "dd/MM/yyyy") Then
                    RunScript("ShowError('Warning','Invalid Date Format');")
                    Exit Sub
                End If
            End If
            ' Single quotes in the approval code are doubled before it is passed on. The other
            ' hidden values, including both the new and old scheme codes, go through unchanged.
            Result = ipDisPostbll.ChangeIPCustomer(hdnIPNumber.Value, hdnPatId.Value, hdnIpCuCode.Value, hdnBillType.Value, hdnApprCode.Value.Replace("'", "''"), ApprDate, hdnSchemeCode.Value, hdnOldSchemeCode.Value, hdnInsSlno.Value)
            ' Result "1" means saved. "D" means a discharge bill has already been prepared, which
            ' is reported as a warning. Any other value is treated as a failure.
            If Result = "1" Then
                RunScript("ShowError('Info','Data saved successfully');$('#divIpCustomer').dialog('close');")
            ElseIf Result = "D" Then
                RunScript("ShowError('Warning','Discharge bill prepared');")
            Else
                RunScript("ShowError('Error','Failed to save');")
            End If



        Catch ex As Exception
            ' An exception is logged and shown with the same "Failed to save" message as an
            ' unsuccessful result, so the user cannot tell the two apart.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to save');")
        End Try
    End Sub


End Class
