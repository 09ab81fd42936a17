Imports System.IO
Imports System.Net
Imports Xunit

''' <summary>
''' Every test in the "Site" collection shares one Site, meaning one server and one database. xUnit
''' runs them one after another, and each test uses its own patient numbers so it cannot see another
''' test's rows.
''' </summary>
<Collection("Site")>
Public Class PatientSearchTests

    Private ReadOnly _site As Site

    Public Sub New(ByVal site As Site)
        _site = site
    End Sub

    ''' <summary>
    ''' Signs in as U1 at hospital H1, then opens the page. The default query gives AccessMode=I,
    ''' and passing "" opens the page with no query string.
    ''' </summary>
    Private Function SignedIn(Optional ByVal query As String = "?AccessMode=I") As Browser
        Dim b As Browser = New Browser(_site).SignIn()
        b.Open(Browser.Page & query)
        Return b
    End Function

    <Fact>
    Public Sub Page_answers_with_its_markup_in_place()
        Dim b As Browser = SignedIn()
        Assert.Contains("<div id=""divMessage""></div>", b.Html)
        Assert.Contains("<table id=""tblSearch""", b.Html)
        ' The [\s\S]* gaps let any markup sit between the customer dialog, its bill list, scheme
        ' box and save button, as long as they appear in this order.
        Assert.Matches("<div id=""divIpCustomer""[\s\S]*id=""ddlBill""[\s\S]*id=""txtSchemeIP""[\s\S]*id=""btnSaveCustomer""", b.Html)
        Assert.Contains("SetDataTable();", b.Html)
    End Sub

    <Fact>
    Public Sub Signed_in_page_is_titled_by_access_mode_and_enables_insurance_only_for_current_IP()
        Dim b As Browser = SignedIn()
        Assert.Matches("id=""divPatientTitle""[^>]*>\s*Patient Search", b.Html)
        ' The insurance box starts disabled and is enabled only after a search posted with checkIP
        ' on.
        Assert.True(b.IsDisabled("txtInsurance"))
        b.PostBack("btnSearch", "checkIP=on")
        Assert.False(b.IsDisabled("txtInsurance"))
        ' Without AccessMode the title reads Add Policy instead of Patient Search.
        Assert.Matches("id=""divPatientTitle""[^>]*>\s*Add Policy", SignedIn("").Html)
    End Sub

    <Fact>
    Public Sub Signed_out_page_and_page_method_send_to_the_error_form()
        ' This browser never signed in, so it has no session. Because AllowAutoRedirect is off,
        ' the 302 response itself can be checked.
        Dim b As New Browser(_site)
        Dim response = b.Open(Browser.Page)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        ' The Location header carries the space escaped, so it is unescaped before comparing.
        Assert.Equal("/ErrorForm.aspx?Message=Session Expired.", Uri.UnescapeDataString(response.Headers.Location.OriginalString))
        b.Open("/ErrorForm.aspx?Message=Session%20Expired.")
        Assert.Contains(">Session Expired.</div>", b.Html)
        _site.AddPatient("PT003001", "SIGNEDOUT BILL")
        _site.Insert("BILL", "B3001", "OPC", "PT003001", Date.Today.ToString("yyyy-MM-dd"), 0, 10)
        _site.Insert("PATIENT_INSURANCE", 3001, "PT003001", Nothing, Nothing, "SIGNEDOUT PLAN", "CARD-3", "2027-06-30", "N")
        ' Both page methods are called without a session after a bill and a policy were stored for
        ' the patient, to show that each answers with the redirect.
        For Each response In {b.CallPageMethod("BindItem", New With {.PtNo = "PT003001", .dType = "Y", .dayVal = 1}),
                              b.CallPageMethod("LoadInsPolicies", New With {.sPtNo = "PT003001"})}
            ' The ?. makes a missing Location header compare as Nothing and fail the assertion,
            ' rather than throw.
            Assert.Equal("/ErrorForm.aspx?Message=Session Expired.", Uri.UnescapeDataString(response.Headers.Location?.OriginalString))
            ' The body must carry neither the bill number nor the card number inserted above.
            Assert.DoesNotMatch("B3001|CARD-3", response.Content.ReadAsStringAsync().Result)
        Next
    End Sub

    <Fact>
    Public Sub Deep_link_fills_its_box_and_searches_and_Access_S_locks_the_search()
        _site.AddPatient("PT004001", "DEEP LINK", mobile:="0554004001")
        ' SearchBy and SearchValue in the query fill the matching box and run the search on first
        ' load.
        Dim b As Browser = SignedIn("?SearchBy=Mobile&SearchValue=0554004001")
        Assert.Equal("0554004001", b.Value("txtSearchMobile"))
        Assert.Equal({"PT004001"}, b.Rows)
        Assert.False(b.IsDisabled("btnSearch"))
        ' A spaced, lower-case SearchBy still selects the name box, which then shows the value
        ' upper-cased. Access=S then disables the search controls.
        b = SignedIn("?SearchBy=patient name&SearchValue=deep link&Access=S")
        Assert.Equal("DEEP LINK", b.Value("txtSearchFullName"))
        Assert.Equal({"PT004001"}, b.Rows)
        For Each id As String In {"btnSearch", "btnClear", "txtSearchPatientID", "txtSearchFullName", "txtSearchDOB"}
            Assert.True(b.IsDisabled(id), id)
        Next
    End Sub

    <Fact>
    Public Sub Search_by_typed_patient_number_lists_the_patient_with_DOB_as_dd_MM_yyyy()
        _site.AddPatient("PT005001", "NUMBER SEARCH", "1975-11-23")
        _site.AddPatient("PT005002", "NUMBER SEARCH")
        Dim b As Browser = SignedIn()
        ' A bare "5001" is completed to the stored form, PT005001, and written back into the box.
        b.PostBack("btnSearch", "txtSearchPatientID=5001")
        Assert.Equal("PT005001", b.Value("txtSearchPatientID"))
        Assert.Equal({"PT005001"}, b.Rows)
        ' The DOB stored as 1975-11-23 is shown as 23/11/1975.
        Assert.Contains("<td align=""left"">23/11/1975</td>", b.Html)
        b.PostBack("btnSearch", "txtSearchPatientID=pt005002")
        Assert.Equal({"PT005002"}, b.Rows)
        ' "number sea" matches both patients by name. The DOB then narrows the result to PT005001,
        ' because PT005002 has the default 1980-05-01.
        b.PostBack("btnSearch", "txtSearchFullName=number sea", "txtSearchDOB=23/11/1975")
        Assert.Equal({"PT005001"}, b.Rows)
    End Sub

    <Fact>
    Public Sub Search_refuses_no_criteria_and_a_bad_DOB_and_says_when_nothing_matches_or_the_search_fails()
        Dim b As Browser = SignedIn()
        ' A search with every box empty is refused with a warning.
        b.PostBack("btnSearch")
        Assert.Contains("ShowError('Warning','Give atleast one criteria')", b.Html)
        ' 31/02 is not a real date, so the exact parse fails and no rows are listed.
        b.PostBack("btnSearch", "txtSearchDOB=31/02/1980")
        Assert.Contains("$('#divMessage').html('Invalid Date Format')", b.Html)
        Assert.Empty(b.Rows)
        b.PostBack("btnSearch", "txtSearchFullName=NOBODY BY THIS NAME")
        Assert.Contains("No Patients found .", b.Html)
        ' A stored DOB that is not a date makes the search fail. The failure is then expected both
        ' on the page and in the log file.
        _site.AddPatient("PT005101", "BROKEN DOB", "not a date")
        b.PostBack("btnSearch", "txtSearchFullName=BROKEN DOB")
        Assert.Contains("ShowError('Error','Failed to search patients')", b.Html)
        Assert.Contains("Method : SearchPatient , Exception: ", File.ReadAllText(_site.LogFile))
    End Sub

    <Fact>
    Public Sub Current_IP_lists_admitted_patients_or_those_the_insurance_pays_for()
        _site.AddPatient("PT006001", "CURRENT ONE")
        _site.AddPatient("PT006002", "CURRENT TWO")
        _site.AddPatient("PT006003", "CURRENT OUT")
        _site.Admit("IP6001", "PT006001", "INS61")
        _site.Admit("IP6002", "PT006002", "INS62")
        ' This admission has a value in its last column, which leaves PT006003 out of the
        ' current-IP list.
        _site.Insert("IP_ADMISSION", "IP6003", "PT006003", "H1", "C", "INS61", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "2026-01-05")
        Dim b As Browser = SignedIn()
        b.PostBack("btnSearch", "checkIP=on", "txtSearchFullName=CURRENT")
        Assert.Equal({"PT006001", "PT006002"}, b.Rows)
        ' With an insurance code, only current admissions paid by INS61 are listed.
        b.PostBack("btnSearch", "checkIP=on", "txtInsurance=INS61", "hidInsCode=INS61")
        Assert.Equal({"PT006001"}, b.Rows)
    End Sub

    <Fact>
    Public Sub Grid_pages_by_eight()
        ' Adds nine patients, PT007101 to PT007109. Eight fill the first grid page and the ninth
        ' lands on page 2.
        For i As Integer = 1 To 9
            _site.AddPatient("PT00710" & i, "PAGING PATIENT")
        Next
        Dim b As Browser = SignedIn()
        b.PostBack("btnSearch", "txtSearchFullName=PAGING PATIENT")
        Assert.Equal(8, b.Rows.Length)
        ' The name is posted again with the page change, since the boxes repost their values.
        b.PostBack("grdPatients", "__EVENTARGUMENT=Page$2", "txtSearchFullName=PAGING PATIENT")
        Assert.Equal({"PT007109"}, b.Rows)
    End Sub

    <Fact>
    Public Sub Row_buttons_follow_the_menu_rights_and_Customer_shows_only_for_the_admitted()
        _site.AddPatient("PT008001", "RIGHTS O'BRIEN")
        _site.AddPatient("PT008002", "RIGHTS HOME")
        _site.Admit("IP8001", "PT008001", "INS81")
        ' U8 holds Patient Record and Lab Result rights at H1, and the Bill History right only at
        ' H2.
        _site.Insert("USER_MENU", "H1", "U8", "IN", "VIEW_PATIENTRECORD")
        _site.Insert("USER_MENU", "H1", "U8", "IN", "VIEW_LABRESULT")
        _site.Insert("USER_MENU", "H2", "U8", "IN", "VIEW_PREVBILL")
        ' Signs in at H1, so the H2 right gives no Bill History button.
        Dim b As Browser = New Browser(_site).SignIn("U8")
        b.Open(Browser.Page)
        b.PostBack("btnSearch", "txtSearchFullName=RIGHTS")
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(b.Html, "value=""Patient Record""").Count)
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(b.Html, "value=""Lab Result""").Count)
        Assert.DoesNotContain("value=""Radiology Result""", b.Html)
        Assert.DoesNotContain("value=""Bill History""", b.Html)
        ' Only the admitted patient gets a Customer button. The apostrophe in the name is encoded
        ' as &#39; inside the single-quoted attribute.
        Assert.Matches("value=""Customer""[^>]*data-ptno='PT008001' data-ipno='IP8001' data-dmcslno='DM-IP8001' data-ptname='RIGHTS O&#39;BRIEN'", b.Html)
        Assert.DoesNotContain("data-ptno='PT008002' data-ipno", b.Html)
    End Sub

    <Fact>
    Public Sub Clear_empties_the_boxes_and_the_grid()
        _site.AddPatient("PT009001", "CLEAR ME")
        Dim b As Browser = SignedIn()
        b.PostBack("btnSearch", "txtSearchFullName=CLEAR ME", "txtSearchGender=M")
        Assert.Equal({"PT009001"}, b.Rows)
        ' The posted values, including checkIP, are expected to be emptied rather than echoed
        ' back.
        b.PostBack("btnClear", "txtSearchFullName=CLEAR ME", "txtSearchGender=M", "checkIP=on")
        Assert.Empty(b.Rows)
        Assert.Equal("", b.Value("txtSearchFullName"))
        Assert.Equal("", b.Value("txtSearchGender"))
        Assert.True(b.IsDisabled("txtInsurance"))
    End Sub

    <Fact>
    Public Sub View_Policies_lists_the_patients_policies()
        _site.AddPatient("PT010001", "POLICY HOLDER")
        _site.Insert("CUSTOMER", "TPA10", "FIRST TPA")
        _site.Insert("CUSTOMER", "INS10", "ACME & SONS")
        _site.Insert("PATIENT_INSURANCE", 10001, "PT010001", "TPA10", "INS10", "GOLD PLAN", "CARD-10", "2027-06-30", "N")
        ' This policy has no TPA, so its TPA cell is rendered as a single space.
        _site.Insert("PATIENT_INSURANCE", 10002, "PT010001", Nothing, "INS10", Nothing, "CARD-11", "2027-07-31", "N")
        Dim b As Browser = New Browser(_site).SignIn()
        Dim html As String = b.PageMethod("LoadInsPolicies", New With {.sPtNo = "PT010001"})
        ' Company names appear in title case with & HTML-encoded. Each row carries its INS_SLNO in
        ' a hidden input.
        Assert.Contains("<td> </td><td>Acme &amp; Sons <input type='hidden' id='hidInsNo' value='10002'/>", html)
        Assert.Contains("<td>First Tpa</td><td>Acme &amp; Sons <input type='hidden' id='hidInsNo' value='10001'/>", html)
        Assert.Contains("<td>Gold Plan</td><td>Card-10</td><td>30/06/2027</td>", html)
        Assert.Contains("Insurance Details Not Found.", b.PageMethod("LoadInsPolicies", New With {.sPtNo = "PT010999"}))
    End Sub

    <Fact>
    Public Sub Bill_History_lists_the_bills_of_the_chosen_period()
        _site.AddPatient("PT011001", "BILL O'HISTORY")
        ' One bill is dated 3 days ago and one 2 months ago, so the M, Y and D periods of length 1
        ' each include a different set of bills.
        _site.Insert("BILL", "B11001", "PBL", "PT011001", Date.Today.AddDays(-3).ToString("yyyy-MM-dd"), 5, 120)
        _site.Insert("BILL", "B11002", "IPC", "PT011001", Date.Today.AddMonths(-2).ToString("yyyy-MM-dd"), 0, 900)
        Dim b As Browser = New Browser(_site).SignIn()
        Assert.Contains("id='txtValue'", b.PageMethod("BindFillItem", New Object))
        Dim html As String = b.PageMethod("BindItem", New With {.PtNo = "PT011001", .dType = "M", .dayVal = 1})
        ' The module code PBL is shown as Pharmacy, and the date as dd/MM/yyyy.
        Assert.Contains("<td>PBL </td><td>" & Date.Today.AddDays(-3).ToString("dd/MM/yyyy") & " </td><td>Pharmacy</td><td>B11001 </td><td>BILL O&#39;HISTORY </td><td>5 </td><td>120 </td>", html)
        Assert.DoesNotContain("B11002", html)
        ' Over one year, the IPC bill appears with IP in its module column.
        Assert.Contains("<td>IP</td><td>B11002 </td>", b.PageMethod("BindItem", New With {.PtNo = "PT011001", .dType = "Y", .dayVal = 1}))
        Assert.Contains("Item Details Not Found.", b.PageMethod("BindItem", New With {.PtNo = "PT011001", .dType = "D", .dayVal = 1}))
    End Sub

    <Fact>
    Public Sub Customer_dialog_loads_the_admission_and_saves_the_change()
        _site.AddPatient("PT012001", "CUSTOMER CHANGE")
        _site.Insert("CUSTOMER", "INS12", "OLD INSURANCE")
        _site.Insert("SCHEME", "SC1", "Gold")
        _site.Admit("IP12001", "PT012001", "INS12")
        Dim b As Browser = SignedIn()
        Dim d As Dictionary(Of String, Object) = b.PageMethod("LoadIPCustomer", New With {.sPtNo = "PT012001", .sIpno = "IP12001", .sDmcSlno = "DM-IP12001"})
        ' Expects the dictionary values in order: bill type, customer name, code, approval number
        ' and date (stored 2026-01-02, shown 02/01/2026), DMC number, scheme code and description,
        ' and INS_SLNO.
        Assert.Equal("R|OLD INSURANCE|INS12|AP-IP12001|02/01/2026|DM-IP12001|SC1|Gold|1", String.Join("|", d.Values))
        ' The customer dialog posts its choices through hidden fields. The approval date is sent
        ' as dd/MM/yyyy.
        b.PostBack("btnSaveCustomer", "hdnIPNumber=IP12001", "hdnPatId=PT012001", "hdnIpCuCode=INS12B", "hdnBillType=C",
                   "hdnApprCode=AP-NEW", "hdnApprDate=14/12/2026", "hdnSchemeCode=SC2", "hdnOldSchemeCode=SC1", "hdnInsSlno=7")
        Assert.Contains("ShowError('Info','Data saved successfully');$('#divIpCustomer').dialog('close');", b.Html)
        ' The parsed approval date is expected to be stored as the text "2026-12-14 00:00:00".
        Assert.Equal("C|INS12B|AP-NEW|2026-12-14 00:00:00|SC2|7", _site.Query(
            "SELECT PTC_TYPE || '|' || CU_CODE || '|' || IPC_CUSTAPPROVALNO || '|' || IPD_CUSTAPPROVALDT || '|' || SC_CODE || '|' || INS_SLNO FROM IP_ADMISSION WHERE IP_NO = 'IP12001'"))
    End Sub

    <Fact>
    Public Sub Customer_is_not_changed_once_the_discharge_bill_is_prepared_nor_for_another_patient()
        _site.AddPatient("PT013001", "DISCHARGE BILL")
        _site.Admit("IP13001", "PT013001", "INS13", disBillNo:="DB13001")
        Dim b As Browser = SignedIn()
        ' The discharge bill number set by Admit makes the change return "D", which the page shows
        ' as a warning.
        b.PostBack("btnSaveCustomer", "hdnIPNumber=IP13001", "hdnPatId=PT013001", "hdnIpCuCode=INS13B", "hdnBillType=R")
        Assert.Contains("ShowError('Warning','Discharge bill prepared');", b.Html)
        ' The wrong patient number finds no admission, so the change returns "0" and is shown as a
        ' failed save. The later query confirms that CU_CODE stays INS13.
        b.PostBack("btnSaveCustomer", "hdnIPNumber=IP13001", "hdnPatId=PT013999", "hdnIpCuCode=INS13B", "hdnBillType=R")
        Assert.Contains("ShowError('Error','Failed to save');", b.Html)
        Assert.Equal("INS13", _site.Query("SELECT CU_CODE FROM IP_ADMISSION WHERE IP_NO = 'IP13001'"))
    End Sub

    <Fact>
    Public Sub Policy_picker_hands_the_patients_policies_to_the_page()
        _site.AddPatient("PT014001", "POLICY PICKER")
        _site.Insert("CUSTOMER", "INS14", "PICKED & CO")
        _site.Insert("PATIENT_INSURANCE", 14001, "PT014001", Nothing, "INS14", "SILVER", "CARD-14", "2027-01-31", "N")
        Dim b As Browser = SignedIn()
        ' The same button name is posted as a field, as a real button click would send it.
        b.PostBack("btnLoadPolicy", "hdnPatId=PT014001", "btnLoadPolicy=")
        Assert.Contains("ShowPolicies('", b.Html)
        Assert.Contains("PICKED &amp; CO \u003cinput type=\u0027hidden\u0027 id=\u0027hidInsNo\u0027 value=\u002714001\u0027/\u003e", b.Html)
    End Sub

    <Fact>
    Public Sub A_failure_is_written_to_the_log_file()
        _site.AddPatient("PT015001", "LOGGED FAILURE")
        ' An approval date that is not a date makes reading the admission fail.
        _site.Admit("IP15001", "PT015001", "INS15", approvalDate:="not a date")
        Dim d As Dictionary(Of String, Object) = New Browser(_site).SignIn().PageMethod("LoadIPCustomer", New With {.sPtNo = "PT015001", .sIpno = "IP15001", .sDmcSlno = ""})
        Assert.Equal("Y", d("Failed"))
        ' The log line is expected to start with a dd/MM/yyyy stamp and to name the method and the
        ' request path of the page method.
        Assert.Matches("\d\d/\d\d/\d{4} .*Method : LoadIPCustomer , Exception: .*Exception Path : " & Browser.Page & "/LoadIPCustomer", File.ReadAllText(_site.LogFile))
    End Sub

End Class
