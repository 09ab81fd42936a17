Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Builds the whole patient-search page in code: a head whose stylesheets and script take values
''' from the request, a search form inside one UpdatePanel, and a second UpdatePanel holding a paged
''' patient grid with per-row action buttons and a customer and approval entry block.
''' FrameworkInitialize starts the work by calling __BuildControlTree, which calls the
''' __BuildControl builders in document order, and each builder stores its control in the page field
''' of the same name. Fixed markup comes from one string resource by start and length pairs that run
''' back to back from 0 to 8928. Grid cells are filled per row by the __DataBind handlers.
''' </summary>
Public Class insurance_patientsearch_aspx
    Inherits Global.Insurance_PatientSearch
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance of the page type; set once by the first constructor so later
    ''' requests skip reading the resource and dependencies again.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Handle to the page's string resource; FrameworkInitialize hands it to
    ''' SetStringResourcePointer so every WriteUTF8ResourceString and
    ''' CreateResourceBasedLiteralControl slice reads from it.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the two files this page depends on, built once and attached to each instance
    ''' in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Sets the page's app-relative virtual path; relative URLs such as "../Img/favicon.ico" in
        ' the head resolve against this path's folder, so the page is expected to sit one level
        ' below the application root.
        Me.AppRelativeVirtualPath = "~/Insurance/PatientSearch.aspx"
        ' The guard makes the resource read and dependency wrapping a one-time cost per type
        ' instead of per request.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' In VB the array bound is the upper index, so dependencies(1) holds two slots,
            ' indexes 0 and 1, matching the markup file and its code file listed next.
            Dim dependencies(1) As String
            dependencies(0) = "~/Insurance/PatientSearch.aspx"
            dependencies(1) = "~/Insurance/PatientSearch.aspx.vb"
            ' Wraps the paths into the shape that AddWrappedFileDependencies expects in
            ' FrameworkInitialize.
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            ' Set last, so an exception in ReadStringResource or GetWrappedFileDependencies leaves
            ' the flag False and the next instance tries again.
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False means Page_Load and similar handlers are not hooked up by method name; any
    ''' handler must be attached explicitly, for example with Handles in the base class.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim ctrl As New HtmlTitle()
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim ctrl As New HtmlLink()
        ' HtmlLink exposes Href as a property but rel only as a plain attribute, so it is set
        ' through IAttributeAccessor, which writes straight into the Attributes collection.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
        ctrl.Href = "../Img/favicon.ico"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../css/EMRStyle.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/NSStyle.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/EMRPatientRecord.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/StyleForms.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/EMRStyle.css"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        Dim ctrl As New HtmlHead("head")
        Dim title As HtmlTitle = __BuildControl__control3()
        ' AddParsedSubObject on the parser interface is how each child joins the head's Controls
        ' collection in call order.
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(title)
        Dim iconLink As HtmlLink = __BuildControl__control4()
        parser.AddParsedSubObject(iconLink)
        Dim emrStyleLink As HtmlLink = __BuildControl__control5()
        parser.AddParsedSubObject(emrStyleLink)
        Dim nsStyleLink As HtmlLink = __BuildControl__control6()
        parser.AddParsedSubObject(nsStyleLink)
        Dim patientRecordLink As HtmlLink = __BuildControl__control7()
        parser.AddParsedSubObject(patientRecordLink)
        Dim jqueryUiLink As HtmlLink = __BuildControl__control8()
        parser.AddParsedSubObject(jqueryUiLink)
        Dim formsLink As HtmlLink = __BuildControl__control9()
        parser.AddParsedSubObject(formsLink)
        Dim emrStyleLink2 As HtmlLink = __BuildControl__control10()
        parser.AddParsedSubObject(emrStyleLink2)
        ' Replaces the head's default child rendering with __Render__control2, so the head's
        ' output is exactly what that method writes and not simply its children in sequence.
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
        Return ctrl
    End Function

    ''' <summary>
    ''' Writes the head contents: links 0 to 5, a resource slice, links 6 and 7, then four request
    ''' values each placed between fixed slices. The slices chain end to start: 0+854=854,
    ''' 854+60=914, 914+26=940, 940+5785=6725, 6725+10=6735, 6735+19=6754, and 6754 is where
    ''' __BuildControl__control11 picks up, so any change to one slice's length shifts every later
    ''' offset.
    ''' </summary>
    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' Controls(0) is the title built by __BuildControl__control3; indexes here must match the
        ' add order in __BuildControl__control2.
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        parameterContainer.Controls(4).RenderControl(__w)
        parameterContainer.Controls(5).RenderControl(__w)
        ' Start 0, length 854 in the string resource; the final True is the flag passed along with
        ' each slice.
        Me.WriteUTF8ResourceString(__w, 0, 854, True)
        ' Controls(6) and (7) are the two stylesheet links built by control9 and control10,
        ' written after the first slice.
        parameterContainer.Controls(6).RenderControl(__w)
        parameterContainer.Controls(7).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 854, 60, True)
        ' Request("Access") searches the query string, form, cookies and server variables in turn;
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters so the value
        ' cannot break out of the JavaScript string it is written into.
        __w.Write(Global.System.Web.HttpUtility.JavaScriptStringEncode(Request("Access")))
        Me.WriteUTF8ResourceString(__w, 914, 26, True)
        ' The same DoCode value is written twice, here and after the 5785-character slice, each
        ' time escaped for a JavaScript string.
        __w.Write(Global.System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 940, 5785, True)
        ' Second DoCode insertion, between the slices ending at 6725 and starting at 6725.
        __w.Write(Global.System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 6725, 10, True)
        ' SlNo from the request, escaped the same way, followed by the 19-character slice that
        ' ends at offset 6754.
        __w.Write(Global.System.Web.HttpUtility.JavaScriptStringEncode(Request("SlNo")))
        ' Offset 6735 plus 19 gives 6754, the start of the next slice used in
        ' __BuildControl__control11.
        Me.WriteUTF8ResourceString(__w, 6735, 19, True)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldivPatientTitle() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The field is assigned before the ID and attributes are set, so the page can reach this
        ' div through divPatientTitle as soon as the tree is built.
        divPatientTitle = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
        ctrl.ID = "divPatientTitle"
        Dim parser As IParserAccessor = ctrl
        ' The text is a literal child, so changing the title wording means editing this string.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Add Policy" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCallingPageDivs() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("iframe")
        CallingPageDivs = ctrl
        ctrl.ID = "CallingPageDivs"
        ' Static client ID mode renders the id exactly as "CallingPageDivs", so script can find
        ' the frame by that id regardless of container nesting.
        ctrl.ClientIDMode = ClientIDMode.[Static]
        ' The embedded CrLf and spaces sit inside the style value; browsers treat them as
        ' whitespace between declarations.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;" & vbCrLf & "            width: 700px; height: 700px;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblRecNo() As Label
        Dim ctrl As New Label()
        lblRecNo = ctrl
        ctrl.TemplateControl = Me
        ' ApplyStyleSheetSkin applies any theme skin for Label before the ID and attributes are
        ' set, so explicit values here override the skin.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblRecNo"
        ' Attributes written through IAttributeAccessor render as given; the capital "Style" key
        ' is kept as it stands.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchPatientID() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchPatientID = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtSearchPatientID"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ' MaxLength renders as the maxlength attribute, so the browser stops typing at 10
        ' characters; values arriving by other means are not limited by this.
        ctrl.MaxLength = 10
        ctrl.Name = "txtPatientID"
        ' Returning the function's result from onkeypress lets the script cancel a keystroke by
        ' returning false.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "PatientID")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnIpCuCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnIpCuCode = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnIpCuCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnIPNumber() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnIPNumber = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnIPNumber"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnApprCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnApprCode = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnApprCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnApprDate() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnApprDate = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnApprDate"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBillType() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnBillType = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBillType"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnSchemeCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnSchemeCode = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnSchemeCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnOldSchemeCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnOldSchemeCode = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnOldSchemeCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnInsSlno() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnInsSlno = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnInsSlno"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchMobile() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchMobile = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtSearchMobile"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ' Rendered as maxlength="25"; the browser stops input beyond that.
        ctrl.MaxLength = 25
        ctrl.Name = "txtSearchMobile"
        ' Keystroke filter for the mobile field, returning the script's result so a false return
        ' blocks the key.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numPlusOnly(event);")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Mobile")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchFullName() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchFullName = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtSearchFullName"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ' Name input stops at 40 characters in the browser.
        ctrl.MaxLength = 40
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient Name")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;margin-left: -20px;")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchGender() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchGender = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtSearchGender"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ' MaxLength 1 means a second keystroke is ignored by the browser, so the posted value is
        ' either empty or one character.
        ctrl.MaxLength = 1
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "M/F/T/O")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;margin-left: -20px;")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnLoadPolicy() As Button
        Dim ctrl As New Button()
        btnLoadPolicy = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnLoadPolicy"
        ' Hiding through the style attribute, not Visible = False, keeps the button in the HTML
        ' where script can reach it.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnPatId() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnPatId = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPatId"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcheckIP() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        checkIP = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "checkIP"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ctrl.Name = "txtcheckip"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("title", "Current IP")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbl_chk() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        lbl_chk = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lbl_chk"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "cursor:pointer")
        ' The label's for attribute is the plain server ID "checkIP", so clicking the text toggles
        ' the box only while the box's rendered id is also exactly "checkIP".
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("for", "checkIP")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Current IP "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtInsurance() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtInsurance = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtInsurance"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "TXTINSURANCE")
        ctrl.MaxLength = 25
        ctrl.Name = "txtSearchMobile"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Insurance")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;margin-left: -30px;")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidInsCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidInsCode = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "hidInsCode"
        ' Class INSCODE on a hidden field sits beside the TXTINSURANCE box so script can pair them
        ' by class.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "INSCODE")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchDOB() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchDOB = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtSearchDOB"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ' MaxLength 10 fits dd/mm/yyyy exactly: 2 + 1 + 2 + 1 + 4 = 10 characters, for example
        ' 05/11/1980.
        ctrl.MaxLength = 10
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DOB [dd/mm/yyyy]")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchEmail() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchEmail = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtSearchEmail"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ' Rendered as maxlength="70"; longer pasted text is cut by the browser.
        ctrl.MaxLength = 70
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Email")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchNationality() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSearchNationality = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtSearchNationality"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ' The browser enforces the 20-character limit.
        ctrl.MaxLength = 20
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return alphabetOnly(event);")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Nationality")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;margin-left: -20px;")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtNationalId() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtNationalId = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtNationalId"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ctrl.MaxLength = 50
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "National Id")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;margin-left: -20px;")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSearch() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnSearch = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnSearch"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ' The access key is combined with a browser-specific modifier, which is why the caption
        ' advertises Alt+R.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("accesskey", "R")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 5px; height:30px; width: 100px;" & vbCrLf & "                                                 float: left;")
        ' Value is the visible caption of an input button.
        ctrl.Value = "Search[Alt+R]"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnClear() As HtmlButton
        Dim ctrl As New HtmlButton()
        btnClear = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "btnClear"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("accesskey", "c")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 5px; width: 100px;height:30px;" & vbCrLf & "                                                margin-left: 15px; font-size: 12px; float: left; font-weight: 100;")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        Dim parser As IParserAccessor = ctrl
        ' Caption text with surrounding whitespace, which the browser collapses when rendering.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Clear[Alt+C]" & vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSpan1() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("span")
        Span1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Span1"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "UserName")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left: 10px;" & vbCrLf & "                                                padding-right: 25px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("From"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtFDate() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtFDate = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtFDate"
        ctrl.Name = "txtFDate"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70px; margin-left: 5px;")
        ' Positive tabindex values are visited in ascending order before all others, so this box
        ' gets focus before txtTDate with tabindex 2.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "1")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSpan2() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("span")
        Span2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Span2"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "UserName")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left: 10px; padding-right: 25px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("To"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtTDate() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtTDate = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "txtTDate"
        ctrl.Name = "txtTDate"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70px; margin-left: 5px;")
        ' tabindex 2 follows txtFDate's 1 in the keyboard order.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Slice 6754 to 7003, starting exactly where the head's last slice ended.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6754, 249, True))
        Dim recNoLabel As Label = __BuildControllblRecNo()
        parser.AddParsedSubObject(recNoLabel)
        ' Slice 7003 to 7214, placed between lblRecNo and the patient ID box.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7003, 211, True))
        Dim patientIdText As HtmlInputText = __BuildControltxtSearchPatientID()
        parser.AddParsedSubObject(patientIdText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ipCuCodeHidden As HtmlInputHidden = __BuildControlhdnIpCuCode()
        parser.AddParsedSubObject(ipCuCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ipNumberHidden As HtmlInputHidden = __BuildControlhdnIPNumber()
        parser.AddParsedSubObject(ipNumberHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim apprCodeHidden As HtmlInputHidden = __BuildControlhdnApprCode()
        parser.AddParsedSubObject(apprCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim apprDateHidden As HtmlInputHidden = __BuildControlhdnApprDate()
        parser.AddParsedSubObject(apprDateHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim billTypeHidden As HtmlInputHidden = __BuildControlhdnBillType()
        parser.AddParsedSubObject(billTypeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim schemeCodeHidden As HtmlInputHidden = __BuildControlhdnSchemeCode()
        parser.AddParsedSubObject(schemeCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim oldSchemeCodeHidden As HtmlInputHidden = __BuildControlhdnOldSchemeCode()
        parser.AddParsedSubObject(oldSchemeCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim insSlnoHidden As HtmlInputHidden = __BuildControlhdnInsSlno()
        parser.AddParsedSubObject(insSlnoHidden)
        ' Literal closes the patient ID cell and opens the mobile cell; the table cells are plain
        ' text between controls, so moving a control means moving its surrounding cell markup too.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
        Dim mobileText As HtmlInputText = __BuildControltxtSearchMobile()
        parser.AddParsedSubObject(mobileText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
        Dim fullNameText As HtmlInputText = __BuildControltxtSearchFullName()
        parser.AddParsedSubObject(fullNameText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
        Dim genderText As HtmlInputText = __BuildControltxtSearchGender()
        parser.AddParsedSubObject(genderText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td >" & vbCrLf & "                                              "))
        Dim loadPolicyButton As Button = __BuildControlbtnLoadPolicy()
        parser.AddParsedSubObject(loadPolicyButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim patIdHidden As HtmlInputHidden = __BuildControlhdnPatId()
        parser.AddParsedSubObject(patIdHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                             "))
        Dim currentIpCheck As HtmlInputCheckBox = __BuildControlcheckIP()
        parser.AddParsedSubObject(currentIpCheck)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim currentIpLabel As HtmlGenericControl = __BuildControllbl_chk()
        parser.AddParsedSubObject(currentIpLabel)
        ' Opens a cell with width 20% for the insurance box.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td width=""20%"">" & vbCrLf & "                                          "))
        Dim insuranceText As HtmlInputText = __BuildControltxtInsurance()
        parser.AddParsedSubObject(insuranceText)
        parser.AddParsedSubObject(New LiteralControl("</input>" & vbCrLf & "                                            "))
        Dim insCodeHidden As HtmlInputHidden = __BuildControlhidInsCode()
        parser.AddParsedSubObject(insCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td width=""10%"">" & vbCrLf & "                                            "))
        Dim dobText As HtmlInputText = __BuildControltxtSearchDOB()
        parser.AddParsedSubObject(dobText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td width=""30%"">" & vbCrLf & "                                            "))
        Dim emailText As HtmlInputText = __BuildControltxtSearchEmail()
        parser.AddParsedSubObject(emailText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td width=""30%"">" & vbCrLf & "                                            "))
        Dim nationalityText As HtmlInputText = __BuildControltxtSearchNationality()
        parser.AddParsedSubObject(nationalityText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td width=""30%"">" & vbCrLf & "                                            "))
        Dim nationalIdText As HtmlInputText = __BuildControltxtNationalId()
        parser.AddParsedSubObject(nationalIdText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td >" & vbCrLf & "                                            "))
        Dim searchButton As HtmlInputButton = __BuildControlbtnSearch()
        parser.AddParsedSubObject(searchButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                         <td >" & vbCrLf & "                                              "))
        Dim clearButton As HtmlButton = __BuildControlbtnClear()
        parser.AddParsedSubObject(clearButton)
        ' Slice 7214 to 7448, placed after the Clear button and before the From caption.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7214, 234, True))
        Dim fromSpan As HtmlGenericControl = __BuildControlSpan1()
        parser.AddParsedSubObject(fromSpan)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
        Dim fromDateText As HtmlInputText = __BuildControltxtFDate()
        parser.AddParsedSubObject(fromDateText)
        Dim toSpan As HtmlGenericControl = __BuildControlSpan2()
        parser.AddParsedSubObject(toSpan)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim toDateText As HtmlInputText = __BuildControltxtTDate()
        parser.AddParsedSubObject(toDateText)
        ' Slice 7448 to 7594, ending the template; 7594 is where __BuildControl__control84
        ' continues.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7448, 146, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel1 = ctrl
        ' The template builder wraps __BuildControl__control11, so the panel calls that method to
        ' create its content when it initializes.
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
        ctrl.ID = "UpdatePanel1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlAppSearch() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        AppSearch = ctrl
        ctrl.ID = "AppSearch"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -10px")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        ' The panel is added to the div here, so its content template exists only under this div.
        Dim searchPanel As UpdatePanel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(searchPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divLoadStatus"">" & vbCrLf & "                        Processing.. Please Wait...</div>" & vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        divLoadMessage = ctrl
        ' The message markup is created from __BuildControl__control12 when the progress control
        ' needs it.
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
        ctrl.ID = "divLoadMessage"
        Return ctrl
    End Function

    ''' <summary>
    ''' Alternating row style left at defaults; the grid still calls it so the style object is
    ''' touched in the same order as the others.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As TableItemStyle)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
        ' Each data row is 40 pixels high.
        __ctrl.Height = New Unit(40.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As TableItemStyle)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As PagerSettings)
        ' NumericFirstLast shows a run of page numbers plus First and Last links; for example with
        ' 50 rows and 8 per page there are 7 pages.
        __ctrl.Mode = PagerButtons.NumericFirstLast
        __ctrl.FirstPageText = "First"
        __ctrl.NextPageText = "Next"
        __ctrl.PreviousPageText = "Prev."
        __ctrl.LastPageText = "Last"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "pgr"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As BoundField
        Dim ctrl As New BoundField()
        ' DataField must match a column name in the bound data; a missing name makes the grid
        ' throw when it binds.
        ctrl.DataField = "PtNo"
        ctrl.HeaderText = "Patient ID"
        ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        __BuildControl__control21(ctrl.HeaderStyle)
        __BuildControl__control22(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As DataBoundLiteralControl
        ' Three static strings and two data-bound strings, rendered alternately: static 0, bound
        ' 0, static 1, bound 1, static 2.
        Dim ctrl As New DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            <img id=""imgPatient"" class=""PLink"" style=""width: 20px;"" src='")
        ctrl.SetStaticString(1, "'" & vbCrLf & "                                                data-ptno='")
        ctrl.SetStaticString(2, "' />" & vbCrLf & "                                          " & vbCrLf & "                                            ")
        ' Filling happens in __DataBind__control25 when the row data-binds, not when the control
        ' is created.
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control25
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the image src and data-ptno for one grid row from the row's data item through Eval,
    ''' which reads the data item of the row currently being bound.
    ''' </summary>
    Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        ' An empty PTPHOTO gives "../Img/nophoto.png"; otherwise Photo and PTPHOTO are joined, for
        ' example "imgs/" and "17.jpg" give "imgs/17.jpg". IIf evaluates both branches, so Photo
        ' is read on every row even when the fallback is used.
        target.SetDataBoundString(0, Convert.ToString(IIf(Me.Eval("PTPHOTO").ToString() = "", "../Img/nophoto.png", Me.Eval("Photo") & Me.Eval("PTPHOTO")), CultureInfo.CurrentCulture))
        ' PtNo goes into the data-ptno attribute, which script can read to know which patient the
        ' image belongs to.
        target.SetDataBoundString(1, Convert.ToString(Me.Eval("PtNo"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblPatientName"
        ' The text is set during data binding, so it is empty until the grid binds.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control26
        Return ctrl
    End Function

    ''' <summary>
    ''' Sets one row's name label from PtFullName.
    ''' </summary>
    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = DirectCast(sender, Label)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        ' HtmlEncode turns characters such as < and & into entities, so a name renders as text and
        ' not as markup.
        target.Text = Convert.ToString(System.Web.HttpUtility.HtmlEncode(Me.Eval("PtFullName")), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As Control)
        Dim photoLiteral As DataBoundLiteralControl = __BuildControl__control25()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(photoLiteral)
        Dim nameLabel As Label = __BuildControl__control26()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
        __ctrl.CssClass = "PInfoTd"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As TemplateField
        Dim ctrl As New TemplateField()
        ' A bindable template builder lets each row's controls take part in that row's data
        ' binding.
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control24), Nothing)
        ctrl.HeaderText = "Patient Name"
        __BuildControl__control27(ctrl.HeaderStyle)
        __BuildControl__control28(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As BoundField
        Dim ctrl As New BoundField()
        ctrl.DataField = "PtGender"
        ctrl.HeaderText = "Sex"
        ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        __BuildControl__control30(ctrl.HeaderStyle)
        __BuildControl__control31(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As BoundField
        Dim ctrl As New BoundField()
        ctrl.DataField = "PtDOB"
        ctrl.HeaderText = "DOB"
        ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        __BuildControl__control33(ctrl.HeaderStyle)
        __BuildControl__control34(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As BoundField
        Dim ctrl As New BoundField()
        ctrl.DataField = "PtMobile"
        ctrl.HeaderText = "Mobile #"
        ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        __BuildControl__control36(ctrl.HeaderStyle)
        __BuildControl__control37(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As BoundField
        Dim ctrl As New BoundField()
        ctrl.DataField = "PtEmail"
        ctrl.HeaderText = "Email"
        ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        __BuildControl__control39(ctrl.HeaderStyle)
        __BuildControl__control40(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As BoundField
        Dim ctrl As New BoundField()
        ctrl.DataField = "PtNationality"
        ctrl.HeaderText = "Nationality"
        ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        __BuildControl__control42(ctrl.HeaderStyle)
        __BuildControl__control43(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            <input type=""button"" id=""btnPatientRecord"" style=""display: block;height: 26px; padding-top: 1px;" & vbCrLf & "                                                margin-top: 2px; padding-bottom: 1px; width: 100%"" value=""Patient Record"" class=""NewButton""" & vbCrLf & "                                                data-ptno='")
        ctrl.SetStaticString(1, "' />" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control46
        Return ctrl
    End Function

    ''' <summary>
    ''' Writes PtNo into the button's data-ptno attribute.
    ''' </summary>
    Public Sub __DataBind__control46(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("PtNo"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control45(ByVal __ctrl As Control)
        Dim recordLiteral As DataBoundLiteralControl = __BuildControl__control46()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(recordLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As TemplateField
        Dim ctrl As New TemplateField()
        ' Each row gets its own button created by __BuildControl__control45.
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control45), Nothing)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            <input type=""button"" id=""btnView"" style=""display: block;height: 26px; padding-top: 1px; margin-top: 2px;" & vbCrLf & "                                                padding-bottom: 1px; width: 100%"" value=""View Policies"" class=""NewButton"" data-ptno='")
        ctrl.SetStaticString(1, "' />" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control49
        Return ctrl
    End Function

    Public Sub __DataBind__control49(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("PtNo"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal __ctrl As Control)
        Dim viewLiteral As DataBoundLiteralControl = __BuildControl__control49()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(viewLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control51(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As TemplateField
        Dim ctrl As New TemplateField()
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control48), Nothing)
        __BuildControl__control50(ctrl.HeaderStyle)
        __BuildControl__control51(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            <input type=""button"" id=""btnInsurance"" style=""display: block;height: 26px; padding-top: 1px; margin-top: 2px;" & vbCrLf & "                                                padding-bottom: 1px; width: 100%"" value=""Add Policy"" class=""NewButton"" data-ptno='")
        ctrl.SetStaticString(1, "' />" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control54
        Return ctrl
    End Function

    Public Sub __DataBind__control54(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("PtNo"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As Control)
        Dim insuranceLiteral As DataBoundLiteralControl = __BuildControl__control54()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(insuranceLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control55(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As TemplateField
        Dim ctrl As New TemplateField()
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control53), Nothing)
        __BuildControl__control55(ctrl.HeaderStyle)
        __BuildControl__control56(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnpatIpno"
        ' The value is set during the row's data binding.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control59
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies IP_NO into the row's hidden field.
    ''' </summary>
    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        ' Convert.ToString with the current culture turns the bound value into text for the hidden
        ' field.
        target.Value = Convert.ToString(Me.Eval("IP_NO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As DataBoundLiteralControl
        ' Five static parts and four bound parts alternate: static 0, PtNo, static 1, IP_NO,
        ' static 2, DMC_SLNO, static 3, name, static 4.
        Dim ctrl As New DataBoundLiteralControl(5, 4)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            <input type=""button"" id=""btnCustomer"" style=""padding-top: 1px;height: 26px; margin-top: 2px; padding-bottom: 1px;" & vbCrLf & "                                                width: 100%"" value=""Customer"" class=""NewButton""  data-ptno='")
        ctrl.SetStaticString(1, "' data-ipno='")
        ctrl.SetStaticString(2, "' data-dmcslno='")
        ctrl.SetStaticString(3, "' data-ptname='")
        ctrl.SetStaticString(4, "'/>" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control60
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the four Customer button attributes from the row's data item.
    ''' </summary>
    Public Sub __DataBind__control60(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("PtNo"), CultureInfo.CurrentCulture))
        ' Calling ToString first turns a database null into an empty string, so data-ipno=''
        ' appears for a row without an IP number.
        target.SetDataBoundString(1, Convert.ToString(Me.Eval("IP_NO").ToString(), CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(Me.Eval("DMC_SLNO").ToString(), CultureInfo.CurrentCulture))
        ' The name is HTML-encoded, so quotes and angle brackets in a name cannot end the
        ' data-ptname attribute early.
        target.SetDataBoundString(3, Convert.ToString(System.Web.HttpUtility.HtmlEncode(Me.Eval("PtFullName").ToString()), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control58(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim ipNoHidden As HtmlInputHidden = __BuildControl__control59()
        parser.AddParsedSubObject(ipNoHidden)
        Dim customerLiteral As DataBoundLiteralControl = __BuildControl__control60()
        parser.AddParsedSubObject(customerLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As TemplateField
        Dim ctrl As New TemplateField()
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control58), Nothing)
        __BuildControl__control61(ctrl.HeaderStyle)
        __BuildControl__control62(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            <input type=""button"" id=""btnViewResult"" style=""display: block; height: 26px;padding-top: 1px;" & vbCrLf & "                                                margin-top: 2px; padding-bottom: 1px; width: 100%"" value=""Lab Result"" class=""NewButton""" & vbCrLf & "                                                data-ptno='")
        ctrl.SetStaticString(1, "' />" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control65
        Return ctrl
    End Function

    Public Sub __DataBind__control65(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("PtNo"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(ByVal __ctrl As Control)
        Dim labResultLiteral As DataBoundLiteralControl = __BuildControl__control65()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(labResultLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As TemplateField
        Dim ctrl As New TemplateField()
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control64), Nothing)
        __BuildControl__control66(ctrl.HeaderStyle)
        __BuildControl__control67(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            <input type=""button"" id=""btnViewRadiologyResult"" style=""display: block;height: 26px; padding-top: 1px;" & vbCrLf & "                                                margin-top: 2px; padding-bottom: 1px; width: 100%"" value=""Radiology Result"" class=""NewButton""" & vbCrLf & "                                                data-ptno='")
        ctrl.SetStaticString(1, "' />" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control70
        Return ctrl
    End Function

    Public Sub __DataBind__control70(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("PtNo"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(ByVal __ctrl As Control)
        Dim radiologyLiteral As DataBoundLiteralControl = __BuildControl__control70()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(radiologyLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control72(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As TemplateField
        Dim ctrl As New TemplateField()
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control69), Nothing)
        __BuildControl__control71(ctrl.HeaderStyle)
        __BuildControl__control72(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            <input type=""button"" id=""btnFtpView"" style=""display: block;height: 26px; padding-top: 1px; margin-top: 2px;" & vbCrLf & "                                                padding-bottom: 1px; width: 100%"" value=""File attachments"" class=""NewButton"" data-ptno='")
        ' Passing this gives the script the clicked button, from which it can read data-ptno.
        ctrl.SetStaticString(1, "'" & vbCrLf & "                                                onclick=""ViewAttachements(this);"" />" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control75
        Return ctrl
    End Function

    Public Sub __DataBind__control75(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("PtNo"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(ByVal __ctrl As Control)
        Dim attachmentsLiteral As DataBoundLiteralControl = __BuildControl__control75()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(attachmentsLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control77(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As TemplateField
        Dim ctrl As New TemplateField()
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control74), Nothing)
        __BuildControl__control76(ctrl.HeaderStyle)
        __BuildControl__control77(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            <input type=""button"" id=""btnBillView"" style=""padding-top: 1px;height: 26px; margin-top: 2px; padding-bottom: 1px;" & vbCrLf & "                                                width: 100%"" value=""Bill History"" class=""NewButton"" data-ptno='")
        ctrl.SetStaticString(1, "' />" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control80
        Return ctrl
    End Function

    Public Sub __DataBind__control80(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim dataItemContainer As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("PtNo"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control79(ByVal __ctrl As Control)
        Dim billLiteral As DataBoundLiteralControl = __BuildControl__control80()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(billLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control82(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As TemplateField
        Dim ctrl As New TemplateField()
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control79), Nothing)
        __BuildControl__control81(ctrl.HeaderStyle)
        __BuildControl__control82(ctrl.ItemStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As DataControlFieldCollection)
        ' Patient ID is column 0, Patient Name column 1, and so on up to Bill History at column
        ' 14.
        Dim patientIdField As BoundField = __BuildControl__control20()
        __ctrl.Add(patientIdField)
        Dim patientNameField As TemplateField = __BuildControl__control23()
        __ctrl.Add(patientNameField)
        Dim genderField As BoundField = __BuildControl__control29()
        __ctrl.Add(genderField)
        Dim dobField As BoundField = __BuildControl__control32()
        __ctrl.Add(dobField)
        Dim mobileField As BoundField = __BuildControl__control35()
        __ctrl.Add(mobileField)
        Dim emailField As BoundField = __BuildControl__control38()
        __ctrl.Add(emailField)
        Dim nationalityField As BoundField = __BuildControl__control41()
        __ctrl.Add(nationalityField)
        Dim recordField As TemplateField = __BuildControl__control44()
        __ctrl.Add(recordField)
        Dim viewPoliciesField As TemplateField = __BuildControl__control47()
        __ctrl.Add(viewPoliciesField)
        Dim addPolicyField As TemplateField = __BuildControl__control52()
        __ctrl.Add(addPolicyField)
        Dim customerField As TemplateField = __BuildControl__control57()
        __ctrl.Add(customerField)
        Dim labResultField As TemplateField = __BuildControl__control63()
        __ctrl.Add(labResultField)
        Dim radiologyField As TemplateField = __BuildControl__control68()
        __ctrl.Add(radiologyField)
        Dim attachmentsField As TemplateField = __BuildControl__control73()
        __ctrl.Add(attachmentsField)
        Dim billHistoryField As TemplateField = __BuildControl__control78()
        __ctrl.Add(billHistoryField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlgrdPatients() As GridView
        Dim ctrl As New GridView()
        grdPatients = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "grdPatients"
        ctrl.CssClass = "CommonTable"
        ' Sorting makes header text of sortable fields into links that raise the Sorting event;
        ' the data source must then be sorted by the page.
        ctrl.AllowSorting = True
        ' With auto columns off, only the 15 columns added by __BuildControl__control19 appear,
        ' whatever fields the data has.
        ctrl.AutoGenerateColumns = False
        ctrl.BorderStyle = BorderStyle.None
        ctrl.CellPadding = 0
        ' Paging raises PageIndexChanging when a pager link is clicked; the page is expected to
        ' rebind with the new index.
        ctrl.AllowPaging = True
        ' Eight rows per page: 20 patients give three pages of 8, 8 and 4.
        ctrl.PageSize = 8
        ctrl.GridLines = GridLines.None
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-top: 0px; border-collapse: inherit")
        __BuildControl__control14(ctrl.AlternatingRowStyle)
        __BuildControl__control15(ctrl.RowStyle)
        __BuildControl__control16(ctrl.HeaderStyle)
        __BuildControl__control17(ctrl.PagerSettings)
        __BuildControl__control18(ctrl.PagerStyle)
        ' Columns are added last, after styles, so each field is added to a grid that already has
        ' its style settings.
        __BuildControl__control19(ctrl.Columns)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDivNoContent() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivNoContent = ctrl
        ctrl.ID = "DivNoContent"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "height: 190px; top: -302px; left: 0px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivPatientGrid() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divPatientGrid = ctrl
        ctrl.ID = "divPatientGrid"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "overflow: auto; width: 100%;  box-sizing:border-box;margin-top:3px;" & vbCrLf & "                            ")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <!--border:1px solid rgb(185, 181, 181)-->" & vbCrLf & "                            " & vbCrLf & "                           " & vbCrLf & "                            "))
        Dim patientsGrid As GridView = __BuildControlgrdPatients()
        parser.AddParsedSubObject(patientsGrid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim noContentDiv As HtmlGenericControl = __BuildControlDivNoContent()
        parser.AddParsedSubObject(noContentDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSearchListDiv() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        SearchListDiv = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "SearchListDiv"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "display: block; height: 440px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "      " & vbCrLf & "                        "))
        Dim patientGridDiv As HtmlGenericControl = __BuildControldivPatientGrid()
        parser.AddParsedSubObject(patientGridDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control84(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7594, 21, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        ctrl.TemplateControl = Me
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control84))
        ' TryCast with ?. sets the height only if the panel supports IAttributeAccessor; otherwise
        ' the call is skipped with no error.
        TryCast(CObj(ctrl), IAttributeAccessor)?.SetAttribute("style", "height: 240px")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivBillView() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divBillView = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divBillView"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As ListItem
        Dim ctrl As New ListItem()
        ctrl.Value = "C"
        ctrl.Text = "Cash"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As ListItem
        Dim ctrl As New ListItem()
        ctrl.Value = "R"
        ctrl.Text = "Credit"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control85(ByVal __ctrl As ListItemCollection)
        Dim cashItem As ListItem = __BuildControl__control86()
        __ctrl.Add(cashItem)
        Dim creditItem As ListItem = __BuildControl__control87()
        __ctrl.Add(creditItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlddlBill() As DropDownList
        Dim ctrl As New DropDownList()
        ddlBill = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlBill"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("name", "ddlBill")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("size", "1")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "width:100px;")
        ' Items are added after the attributes so the list holds both options once the control is
        ' returned.
        __BuildControl__control85(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtcustomer() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtcustomer = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtcustomer"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width:60%;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtApprNo() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtApprNo = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtApprNo"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width:120px;")
        ' The browser stops input after 24 characters.
        ctrl.MaxLength = 24
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlApprDate() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ApprDate = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "ApprDate"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width:120px;")
        ' An empty value is enough for the readonly attribute; its presence alone makes the box
        ' read-only.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSchemeIP() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSchemeIP = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSchemeIP"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width:60%;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSaveCustomer() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnSaveCustomer = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnSaveCustomer"
        ' Still rendered, so it stays in the HTML for script to click.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim searchListDivControl As HtmlGenericControl = __BuildControlSearchListDiv()
        parser.AddParsedSubObject(searchListDivControl)
        ' Slice 7615 to 7712, between the list area and the inner panel.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7615, 97, True))
        Dim innerPanel As UpdatePanel = __BuildControl__control83()
        parser.AddParsedSubObject(innerPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div id=""DivPatInfo"" class=""LGShadow LGBorder"" style=""display: none;"">" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
        Dim billViewDiv As HtmlGenericControl = __BuildControldivBillView()
        parser.AddParsedSubObject(billViewDiv)
        ' Slice 7712 to 7974, opening the customer entry markup before the bill drop-down.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7712, 262, True))
        Dim billList As DropDownList = __BuildControlddlBill()
        parser.AddParsedSubObject(billList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7974, 159, True))
        Dim customerText As HtmlInputText = __BuildControltxtcustomer()
        parser.AddParsedSubObject(customerText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8133, 162, True))
        Dim apprNoText As HtmlInputText = __BuildControltxtApprNo()
        parser.AddParsedSubObject(apprNoText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8295, 164, True))
        Dim apprDateText As HtmlInputText = __BuildControlApprDate()
        parser.AddParsedSubObject(apprDateText)
        ' Slice 8459 to 8875, the longest in this block, before the scheme IP box.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8459, 416, True))
        Dim schemeIpText As HtmlInputText = __BuildControltxtSchemeIP()
        parser.AddParsedSubObject(schemeIpText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                        "))
        Dim saveCustomerButton As HtmlInputButton = __BuildControlbtnSaveCustomer()
        parser.AddParsedSubObject(saveCustomerButton)
        ' Closes the customer entry div; the table it closed was opened by the earlier slices, so
        ' those slices and these literals must change together.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As AsyncPostBackTrigger
        Dim ctrl As New AsyncPostBackTrigger()
        ctrl.ControlID = "btnSearch"
        ctrl.EventName = "ServerClick"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As AsyncPostBackTrigger
        Dim ctrl As New AsyncPostBackTrigger()
        ctrl.ControlID = "btnClear"
        ctrl.EventName = "ServerClick"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control88(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim searchTrigger As AsyncPostBackTrigger = __BuildControl__control89()
        __ctrl.Add(searchTrigger)
        Dim clearTrigger As AsyncPostBackTrigger = __BuildControl__control90()
        __ctrl.Add(clearTrigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel2() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel2 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13))
        ctrl.ID = "UpdatePanel2"
        ' Triggers are set after the content template so both are in place before the panel
        ' initializes.
        __BuildControl__control88(ctrl.Triggers)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdn_radiovalue() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdn_radiovalue = ctrl
        ctrl.ID = "hdn_radiovalue"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Static mode keeps the id exactly as written, regardless of containers.
        ctrl.ClientIDMode = ClientIDMode.[Static]
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim ctrl As New HtmlForm()
        form1 = ctrl
        ctrl.ID = "form1"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' ScriptManager goes first so it exists before the UpdatePanels and UpdateProgress added
        ' after it.
        Dim scriptManager As ScriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        ' Opens SummaryDiv; the matching closing tags are in the literal at the end of this
        ' method.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "      <div id=""SummaryDiv"" style=""width:100%;box-sizing:border-box;margin-top:37px;padding:5px;"">" & vbCrLf & "        " & vbCrLf & "        "))
        Dim callingFrame As HtmlGenericControl = __BuildControlCallingPageDivs()
        parser.AddParsedSubObject(callingFrame)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""PatientSearchDiv"" style=""width:100%;box-sizing:border-box;margin-top:0px;"">" & vbCrLf & "            " & vbCrLf & "            "))
        Dim appSearchDiv As HtmlGenericControl = __BuildControlAppSearch()
        parser.AddParsedSubObject(appSearchDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ' The progress control sits between the search area and the results.
        Dim loadMessage As UpdateProgress = __BuildControldivLoadMessage()
        parser.AddParsedSubObject(loadMessage)
        ' Slice 8875 to 8888, 13 characters, before UpdatePanel2.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8875, 13, True))
        Dim resultPanel As UpdatePanel = __BuildControlUpdatePanel2()
        parser.AddParsedSubObject(resultPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ' Added after UpdatePanel2, outside both panels, so async postbacks do not re-render it.
        Dim radioValueHidden As HtmlInputHidden = __BuildControlhdn_radiovalue()
        parser.AddParsedSubObject(radioValueHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As insurance_patientsearch_aspx)
        ' Turns off the check that posted values match those rendered, so values set by script,
        ' such as new drop-down options, do not make postbacks throw.
        __ctrl.EnableEventValidation = False
        ' Culture is set before any control is built, so values formatted while building use the
        ' request's culture.
        InitializeCulture()
        Dim parser As IParserAccessor = __ctrl
        ' Doctype and html opening tag as one literal; the head follows inside it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        Dim head As HtmlHead = __BuildControl__control2()
        parser.AddParsedSubObject(head)
        ' Slice 8888 to 8928, the last in the resource, between the head and the title div.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8888, 40, True))
        Dim titleDiv As HtmlGenericControl = __BuildControldivPatientTitle()
        parser.AddParsedSubObject(titleDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
        Dim form As HtmlForm = __BuildControlform1()
        parser.AddParsedSubObject(form)
        ' Closes body and html; the opening body tag comes from the earlier resource slice.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Must come before __BuildControlTree, because every resource slice read during the build
        ' goes through this pointer.
        Me.SetStringResourcePointer(__stringResource, 0)
        ' Builds every control for this request's page object.
        __BuildControlTree(Me)
        ' Attaches the two file dependencies prepared once in the constructor.
        AddWrappedFileDependencies(__fileDependencies)
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 2045482108
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
