' Builds and renders the doctor assessment page: a head with stylesheets and a short inline
' script, then a form with a patient banner in one update panel and a paged assessment grid in
' another. FrameworkInitialize points the page at its shared string resource, then
' __BuildControlTree runs the __BuildControl methods top-down. Each method creates one control,
' stores it in a base-class field and adds it to its parent in markup order. Template builders for
' the panels and grid columns are stored as delegates and run later, when the framework
' instantiates a template or binds a row. Static markup between controls comes either from inline
' literals or from back-to-back slices of the string resource, so the slice offsets and the order
' of AddParsedSubObject calls must stay in step.
Imports System.Web.UI
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Globalization

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Partial Public Class passessment_doctorassessment_aspx
    Inherits Global.PAssessment_DoctorAssessment

    ''' <summary>
    ''' Set by the first constructor call so that the resource and the dependency list are read once
    ''' for the type; every later instance reuses the shared values.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Holds the page's string resource. FrameworkInitialize hands it to SetStringResourcePointer,
    ''' and every WriteUTF8ResourceString and CreateResourceBasedLiteralControl call in this class
    ''' reads a slice of it.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Wrapped list of the two files this page depends on, built once and attached to each instance
    ''' in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Sets the virtual path before anything reads it, fills the shared fields on first
    ''' construction only, then sets the script timeout for the request.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/PAssessment/DoctorAssessment.aspx"
        ' Only the first instance loads the resource and the dependency list; each later instance
        ' skips straight to the timeout.
        If (passessment_doctorassessment_aspx.__initialized = False) Then
            passessment_doctorassessment_aspx.__stringResource = Me.ReadStringResource()
            ' An array bound of 1 gives two slots: the markup file and its code file.
            Dim dependencies(1) As String
            dependencies(0) = "~/PAssessment/DoctorAssessment.aspx"
            dependencies(1) = "~/PAssessment/DoctorAssessment.aspx.vb"
            passessment_doctorassessment_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            passessment_doctorassessment_aspx.__initialized = True
        End If
        ' Server.ScriptTimeout is in seconds and is set on every construction, not only the first.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off name-based wiring of page events. A base-class method named
    ''' Page_Load therefore runs only if it is attached with Handles or AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Emits the charset meta tag through the attribute accessor, because HtmlMeta has no Charset
    ''' property. It must stay the first head child, because __RenderHead1 renders the head children
    ''' by position.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control2() As HtmlMeta
        Dim meta As New HtmlMeta()
        CType(meta, IAttributeAccessor).SetAttribute("charset", "utf-8")
        Return meta
    End Function

    ''' <summary>
    ''' Builds the title element with its text as a parsed literal child, which HtmlTitle renders
    ''' between the title tags.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As HtmlTitle
        Dim pageTitle As New HtmlTitle()
        Dim parser As IParserAccessor = CType(pageTitle, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("Assessment From Doctor"))
        Return pageTitle
    End Function

    ''' <summary>
    ''' Stylesheet link with a plain relative href, resolved against the page's own folder, unlike
    ''' the links below, which climb one level with ../.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "css/style.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    ''' <summary>
    ''' Shortcut-icon link pointing one folder up from the page's folder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As HtmlLink
        Dim link As New HtmlLink()
        CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
        link.Href = "../Img/favicon.ico"
        Return link
    End Function

    ''' <summary>
    ''' Application stylesheet one folder up; like every head link, its position among the head
    ''' children is fixed by __RenderHead1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/EMRStyle.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    ''' <summary>
    ''' Patient-record stylesheet, added after the general application sheet, so at equal
    ''' specificity its rules win.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/EMRPatientRecord.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    ''' <summary>
    ''' jQuery UI theme stylesheet, the last head child, so its rules come after the application's
    ''' own sheets in cascade order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control8() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    ''' <summary>
    ''' Creates the head, stores it in Head1, adds seven children in a fixed order, and hands
    ''' rendering to __RenderHead1, which reads those children back by index.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlHead1() As HtmlHead
        Dim head As New HtmlHead("head")
        Me.Head1 = head
        head.ID = "Head1"
        Dim meta As HtmlMeta = Me.__BuildControl__control2()
        Dim pageTitle As HtmlTitle
        Dim styleLink As HtmlLink
        Dim iconLink As HtmlLink
        Dim emrStyleLink As HtmlLink
        Dim patientRecordLink As HtmlLink
        Dim jqueryUiLink As HtmlLink
        Dim parser As IParserAccessor = CType(head, IParserAccessor)
        ' The order of these seven additions sets indices 0 to 6 in __RenderHead1; inserting or
        ' removing a child shifts every later index there.
        parser.AddParsedSubObject(meta)
        pageTitle = Me.__BuildControl__control3()
        parser.AddParsedSubObject(pageTitle)
        styleLink = Me.__BuildControl__control4()
        parser.AddParsedSubObject(styleLink)
        iconLink = Me.__BuildControl__control5()
        parser.AddParsedSubObject(iconLink)
        emrStyleLink = Me.__BuildControl__control6()
        parser.AddParsedSubObject(emrStyleLink)
        patientRecordLink = Me.__BuildControl__control7()
        parser.AddParsedSubObject(patientRecordLink)
        jqueryUiLink = Me.__BuildControl__control8()
        parser.AddParsedSubObject(jqueryUiLink)
        ' With a render delegate set, the head's children are drawn only by __RenderHead1, not by
        ' the default child loop.
        head.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderHead1))
        Return head
    End Function

    ''' <summary>
    ''' Renders the seven head children, then writes the inline script as a resource slice followed
    ''' by request values placed inside single-quoted JavaScript literals. The script hides every
    ''' .clsHideOverLap element when Cmodule is WE. When Cmodule is WE and DataMode is also
    ''' SaveProcess, it calls ShowError with an Info message.
    ''' </summary>
    Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        parameterContainer.Controls(4).RenderControl(__w)
        parameterContainer.Controls(5).RenderControl(__w)
        parameterContainer.Controls(6).RenderControl(__w)
        ' Writes the resource range at offset 0 with length 943. The form's first slice starts at
        ' offset 943, so the ranges run back to back across the whole page.
        Me.WriteUTF8ResourceString(__w, 0, 943, True)
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so whatever
        ' Cmodule holds stays inside the quoted literal. The text written next closes the quote
        ' and compares the value with WE. The Request indexer looks the key up across the query
        ' string, form, cookies and server variables.
        __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("Cmodule")))
        __w.Write("' == 'WE') {" & vbCrLf & "            $('.clsHideOverLap').css('display', 'none');" & vbCrLf & "        }" & vbCrLf & "        if ('")
        ' The Cmodule value is encoded and written a second time, for the block that checks the
        ' save status.
        __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("Cmodule")))
        __w.Write("' == 'WE') {" & vbCrLf & "            if ('")
        ' DataMode is encoded the same way and is checked only inside the Cmodule test, so
        ' SaveProcess on its own shows no message.
        __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("DataMode")))
        ' The trailing }); and the closing script tag end constructs begun in the resource slice
        ' written first, so the two pieces must change together.
        __w.Write("' == 'SaveProcess') {" & vbCrLf & "                ShowError('Info', 'Data saved successfully ');" & vbCrLf & "            }" & vbCrLf & "        }" & vbCrLf & "    });" & vbCrLf & "     </script>" & vbCrLf & vbCrLf)
    End Sub

    ''' <summary>
    ''' The ScriptManager is added as the form's first control. UpdatePanel and UpdateProgress need
    ''' one on the page, and it must come before them in the tree.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim manager As New ScriptManager()
        Me.ScriptManager1 = manager
        manager.ID = "ScriptManager1"
        Return manager
    End Function

    ''' <summary>
    ''' Fills the progress template with one static status literal. The framework calls this each
    ''' time it instantiates the template.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control9(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Working...Please Wait...</div>" & vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' With no AssociatedUpdatePanelID set, the progress display appears during asynchronous
    ''' postbacks from either update panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlupdateProgress1() As UpdateProgress
        Dim progress As New UpdateProgress()
        Me.updateProgress1 = progress
        progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
        progress.ID = "updateProgress1"
        Return progress
    End Function

    ''' <summary>
    ''' Close-button container: a div with negative margins so it sits at the top right. It holds an
    ''' image whose client id, btnDialogClose, is fixed in the literal markup rather than produced
    ''' by the server.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDivRightCloseButton() As HtmlGenericControl
        Dim closeDiv As New HtmlGenericControl("div")
        Me.DivRightCloseButton = closeDiv
        closeDiv.ID = "DivRightCloseButton"
        CType(closeDiv, IAttributeAccessor).SetAttribute("class", "closeMain")
        CType(closeDiv, IAttributeAccessor).SetAttribute("style", "margin-top: -42px;" & vbCrLf & "                width: 20px; float: right; height: 21px; margin-right: -3px;")
        Dim parser As IParserAccessor = CType(closeDiv, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <img src=""../Img/whiteclose.png"" id=""btnDialogClose"" style=""margin-top: -2%; width: auto;" & vbCrLf & "                    float: right;"" title=""Close"">" & vbCrLf & "            "))
        Return closeDiv
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidRoomRate() As HtmlInputHidden
        ' Posted back with the form; nothing in this page sets or reads its value.
        Dim hidden As New HtmlInputHidden()
        Me.hidRoomRate = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidRoomRate"
        Return hidden
    End Function

    ''' <summary>
    ''' Patient id entry box: at most 10 characters, marked Mandatory by class, with browser
    ''' autocomplete off. The keypress handler returns numOnly's result, and a false return cancels
    ''' the keystroke in the browser.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPatientID() As HtmlInputText
        Dim input As New HtmlInputText()
        Me.txtPatientID = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtPatientID"
        input.Name = "txtPatientID"
        input.MaxLength = 10
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 80px; font-weight: bold;")
        Return input
    End Function

    ''' <summary>
    ''' Holds only a whitespace literal when built, so the styled name label renders empty until its
    ''' content is set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblName() As HtmlGenericControl
        Dim nameLabel As New HtmlGenericControl("label")
        Me.lblName = nameLabel
        nameLabel.TemplateControl = Me
        nameLabel.ID = "lblName"
        CType(nameLabel, IAttributeAccessor).SetAttribute("style", "font-weight: bold; color: rgb(8, 145, 223)")
        Dim parser As IParserAccessor = CType(nameLabel, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return nameLabel
    End Function

    ''' <summary>
    ''' Same empty styled-label pattern as lblName, for the age and gender line.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblAgeGender() As HtmlGenericControl
        Dim ageGenderLabel As New HtmlGenericControl("label")
        Me.lblAgeGender = ageGenderLabel
        ageGenderLabel.TemplateControl = Me
        ageGenderLabel.ID = "lblAgeGender"
        CType(ageGenderLabel, IAttributeAccessor).SetAttribute("style", "font-weight: bold; color: rgb(8, 145, 223)")
        Dim parser As IParserAccessor = CType(ageGenderLabel, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return ageGenderLabel
    End Function

    ''' <summary>
    ''' Same empty styled-label pattern again, for the guardian line.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblGuardian() As HtmlGenericControl
        Dim guardianLabel As New HtmlGenericControl("label")
        Me.lblGuardian = guardianLabel
        guardianLabel.TemplateControl = Me
        guardianLabel.ID = "lblGuardian"
        CType(guardianLabel, IAttributeAccessor).SetAttribute("style", "font-weight: bold; color: rgb(8, 145, 223)")
        Dim parser As IParserAccessor = CType(guardianLabel, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return guardianLabel
    End Function

    ''' <summary>
    ''' Unlike the three HTML labels above, this is a web Label, so the page's stylesheet skin is
    ''' applied to it. It renders as a span whose text is empty until set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblPtTypel() As Label
        Dim typeLabel As New Label()
        Me.lblPtTypel = typeLabel
        typeLabel.TemplateControl = Me
        typeLabel.ApplyStyleSheetSkin(Me)
        typeLabel.ID = "lblPtTypel"
        CType(typeLabel, IAttributeAccessor).SetAttribute("Style", "font-weight: bold; color: rgb(8, 145, 223)")
        Return typeLabel
    End Function

    ''' <summary>
    ''' Hidden submit button. Its ServerClick is the trigger registered on updPanel1, so a click
    ''' raised on it posts back asynchronously and refreshes that panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtPatient() As HtmlInputSubmit
        Dim submit As New HtmlInputSubmit()
        Me.btPatient = submit
        submit.TemplateControl = Me
        CType(submit, IAttributeAccessor).SetAttribute("type", "submit")
        submit.ID = "btPatient"
        CType(submit, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return submit
    End Function

    ''' <summary>
    ''' New Assessment button. Its type is button, so it never submits the form by itself, and
    ''' tabindex -1 keeps it out of keyboard tab order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlBtnNew() As HtmlInputButton
        Dim button As New HtmlInputButton()
        Me.BtnNew = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "BtnNew"
        CType(button, IAttributeAccessor).SetAttribute("title", "New Assessment")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        button.Value = "New Assessment"
        CType(button, IAttributeAccessor).SetAttribute("tabindex", "-1")
        CType(button, IAttributeAccessor).SetAttribute("style", "font-size: small;")
        Return button
    End Function

    ''' <summary>
    ''' Content template of updPanel1: builds the patient banner by interleaving inline literals,
    ''' resource slices and controls. The slices chain as 943+401=1344, 1344+368=1712,
    ''' 1712+297=2009, 2009+295=2304 and 2304+325=2629, each starting where the previous one ends;
    ''' the grid panel continues at 2629.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim roomRate As HtmlInputHidden
        Dim patientId As HtmlInputText
        Dim nameLabel As HtmlGenericControl
        Dim ageGenderLabel As HtmlGenericControl
        Dim guardianLabel As HtmlGenericControl
        Dim typeLabel As Label
        Dim patientSubmit As HtmlInputSubmit
        Dim newButton As HtmlInputButton
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div style=""margin-top: 0px;padding:7px; text-transform: none; text-align: left; font-size: 12px;" & vbCrLf & "                        font-weight: normal; color: black;background-color:rgb(240, 240, 240)"">" & vbCrLf & "                        "))
        roomRate = Me.__BuildControlhidRoomRate()
        parser.AddParsedSubObject(roomRate)
        ' The slice between the hidden field and the patient id box. Reordering controls here
        ' without moving the matching resource ranges misplaces the surrounding markup.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(943, 401, True))
        patientId = Me.__BuildControltxtPatientID()
        parser.AddParsedSubObject(patientId)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1344, 368, True))
        nameLabel = Me.__BuildControllblName()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1712, 297, True))
        ageGenderLabel = Me.__BuildControllblAgeGender()
        parser.AddParsedSubObject(ageGenderLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2009, 295, True))
        guardianLabel = Me.__BuildControllblGuardian()
        parser.AddParsedSubObject(guardianLabel)
        ' This cell carries class clsHideOverLap and holds the patient type label. The head script
        ' hides it when Cmodule is WE.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""clsHideOverLap"">" & vbCrLf & "                                    <span>Patient Type</span>" & vbCrLf & "                                    "))
        typeLabel = Me.__BuildControllblPtTypel()
        parser.AddParsedSubObject(typeLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2304, 325, True))
        patientSubmit = Me.__BuildControlbtPatient()
        parser.AddParsedSubObject(patientSubmit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        newButton = Me.__BuildControlBtnNew()
        parser.AddParsedSubObject(newButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                      " & vbCrLf & "                                    </div>" & vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    </div>" & vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Trigger tying btPatient's ServerClick to updPanel1. Because the panel is Conditional, the
    ''' panel refreshes only on this trigger, a postback from a child control or an explicit Update
    ''' call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btPatient"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Adds the single trigger to the panel's collection. The ControlID is resolved later, when the
    ''' panel registers its triggers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control11(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = Me.__BuildControl__control12()
        __ctrl.Add(trigger)
    End Sub

    ''' <summary>
    ''' Patient banner panel. In Conditional mode, an asynchronous postback from outside it leaves
    ''' its content unchanged unless the btPatient trigger fired.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlupdPanel1() As UpdatePanel
        Dim panel As New UpdatePanel()
        Me.updPanel1 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
        panel.ID = "updPanel1"
        panel.UpdateMode = UpdatePanelUpdateMode.Conditional
        Me.__BuildControl__control11(panel.Triggers)
        Return panel
    End Function

    ''' <summary>
    ''' Pager with numeric page links plus First and Last links. NumericFirstLast mode shows only
    ''' First, Last and the page numbers, so the Next and Prev. texts set here are not displayed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control14(ByVal __ctrl As PagerSettings)
        __ctrl.Mode = PagerButtons.NumericFirstLast
        __ctrl.FirstPageText = "First"
        __ctrl.NextPageText = "Next"
        __ctrl.PreviousPageText = "Prev."
        __ctrl.LastPageText = "Last"
    End Sub

    ''' <summary>
    ''' Gives the pager row the CSS class pgr.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "pgr"
    End Sub

    ''' <summary>
    ''' Per-row edit image button. A click raises the grid's RowCommand with CommandName LINK. The
    ''' button's 50-pixel width and NewButton class are set on the control itself.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As ImageButton
        Dim editButton As New ImageButton()
        editButton.TemplateControl = Me
        editButton.ApplyStyleSheetSkin(Me)
        editButton.ID = "lknassesno"
        editButton.ToolTip = "Edit"
        editButton.Width = New Unit(50.0R, UnitType.Pixel)
        editButton.CssClass = "NewButton"
        editButton.CommandName = "LINK"
        editButton.ImageUrl = "~/img/Edit.png"
        Return editButton
    End Function

    ''' <summary>
    ''' Hidden field in the same cell as the edit button, filled from PAN_CODE when the row is
    ''' bound.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As HiddenField
        Dim hidden As New HiddenField()
        hidden.TemplateControl = Me
        hidden.ID = "hidassesmentno"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control20
        Return hidden
    End Function

    ''' <summary>
    ''' Eval reads PAN_CODE from the current row's data item and works only during data binding.
    ''' Convert.ToString turns a database null into an empty value and formats numbers with the
    ''' current culture.
    ''' </summary>
    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HiddenField = CType(sender, HiddenField)
        target.Value = System.Convert.ToString(Me.Eval("PAN_CODE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template for the edit column: whitespace literals around the edit button and the hidden
    ''' PAN_CODE field. It runs once for each data row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control18(ByVal __ctrl As Control)
        Dim editButton As ImageButton
        Dim hidden As HiddenField
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        editButton = Me.__BuildControl__control19()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden = Me.__BuildControl__control20()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    ''' <summary>
    ''' Left-aligns the edit column's header.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    ''' <summary>
    ''' Left-aligns the edit column's cells and gives them class PInfoTd, the same item style used
    ''' by the other template columns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control22(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
        __ctrl.CssClass = "PInfoTd"
    End Sub

    ''' <summary>
    ''' Edit column with an empty header. Its bindable template has no extraction method, so no
    ''' values are read back from its controls for two-way binding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18), Nothing)
        field.HeaderText = ""
        field.ControlStyle.Height = New Unit(15.0R, UnitType.Pixel)
        field.ControlStyle.Width = New Unit(15.0R, UnitType.Pixel)
        Me.__BuildControl__control21(field.HeaderStyle)
        Me.__BuildControl__control22(field.ItemStyle)
        Return field
    End Function

    ''' <summary>
    ''' DataBoundLiteralControl(2, 1) holds two static strings and one bound slot. It renders static
    ''' 0, bound 0, static 1, so the row number sits between two whitespace runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                        ")
        literal.SetStaticString(1, vbCrLf & "                                    ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control25
        Return literal
    End Function

    ''' <summary>
    ''' DataItemIndex counts across the whole data source, not just the current page, so numbering
    ''' continues across pages. With PageSize 10, the first row of page 2 has index 10 and shows 11.
    ''' BindingContainer is the grid row, which implements IDataItemContainer.
    ''' </summary>
    Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim dataItemContainer As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        target.SetDataBoundString(0, System.Convert.ToString(dataItemContainer.DataItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control24(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control25()
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
    End Sub

    ''' <summary>
    ''' Serial column headed Sl#, with a 10-pixel header width and a 50-pixel item width, both
    ''' left-aligned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control24), Nothing)
        field.HeaderText = "Sl#"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        field.HeaderStyle.Width = New Unit(10.0R, UnitType.Pixel)
        field.ItemStyle.Width = New Unit(50.0R, UnitType.Pixel)
        Return field
    End Function

    ''' <summary>
    ''' Date column. The dd-MM-yyyy format gives a two-digit day and month and a four-digit year
    ''' joined by hyphens. It applies only when the field holds a date; a string value passes
    ''' through unchanged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As BoundField
        Dim field As New BoundField()
        field.DataField = "PAD_ASMTDATE"
        field.HeaderText = "Assessment Date"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        field.DataFormatString = "{0:dd-MM-yyyy}"
        Return field
    End Function

    ''' <summary>
    ''' IP number column, right-aligned in its cells but left-aligned in the header.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As BoundField
        Dim field As New BoundField()
        field.DataField = "IP_NO"
        field.HeaderText = "IP No"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Right
        Return field
    End Function

    ''' <summary>
    ''' Patient label whose text is set when the row is bound.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As Label
        Dim patientLabel As New Label()
        patientLabel.TemplateControl = Me
        patientLabel.ApplyStyleSheetSkin(Me)
        patientLabel.ID = "Patient"
        AddHandler patientLabel.DataBinding, AddressOf Me.__DataBinding__control30
        Return patientLabel
    End Function

    ''' <summary>
    ''' Builds the text as SAC_DESC, a space-dot-space separator, then PTC_PTNAME; values A and B
    ''' give "A . B". The &amp; operator converts each Eval result to a string.
    ''' </summary>
    Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        target.Text = Me.Eval("SAC_DESC") & " . " & Me.Eval("PTC_PTNAME")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control29(ByVal __ctrl As Control)
        Dim patientLabel As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        patientLabel = Me.__BuildControl__control30()
        parser.AddParsedSubObject(patientLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control31(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control32(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
        __ctrl.CssClass = "PInfoTd"
    End Sub

    ''' <summary>
    ''' Patient Name column wraps the bound label in a template so that two fields can be joined.
    ''' Header and cells are left-aligned, and the cells get class PInfoTd.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control29), Nothing)
        field.HeaderText = "Patient Name"
        Me.__BuildControl__control31(field.HeaderStyle)
        Me.__BuildControl__control32(field.ItemStyle)
        Return field
    End Function

    ''' <summary>
    ''' Assessment number column bound straight to PAC_ASSMENTNO.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control33() As BoundField
        Dim field As New BoundField()
        field.DataField = "PAC_ASSMENTNO"
        field.HeaderText = "Assessment No"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    ''' <summary>
    ''' Mobile number column bound to PTC_MOBILE, shown as text without a format string.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control34() As BoundField
        Dim field As New BoundField()
        field.DataField = "PTC_MOBILE"
        field.HeaderText = "Patient Mobile"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    ''' <summary>
    ''' Doctor label whose text is set when the row is bound.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control37() As Label
        Dim doctorLabel As New Label()
        doctorLabel.TemplateControl = Me
        doctorLabel.ApplyStyleSheetSkin(Me)
        doctorLabel.ID = "LastVisitedDoctor"
        AddHandler doctorLabel.DataBinding, AddressOf Me.__DataBinding__control37
        Return doctorLabel
    End Function

    ''' <summary>
    ''' Prefixes DOC_NAME with "Dr. ", so a name B shows as "Dr. B". The prefix appears even when
    ''' the name is empty.
    ''' </summary>
    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        target.Text = "Dr. " & Me.Eval("DOC_NAME")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control36(ByVal __ctrl As Control)
        Dim doctorLabel As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        doctorLabel = Me.__BuildControl__control37()
        parser.AddParsedSubObject(doctorLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control38(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control39(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
        __ctrl.CssClass = "PInfoTd"
    End Sub

    ''' <summary>
    ''' Doctor column with the same template-and-style pattern as the patient column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control35() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control36), Nothing)
        field.HeaderText = "Doctor"
        Me.__BuildControl__control38(field.HeaderStyle)
        Me.__BuildControl__control39(field.ItemStyle)
        Return field
    End Function

    ''' <summary>
    ''' Reason column bound to RSC_DESC.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control40() As BoundField
        Dim field As New BoundField()
        field.DataField = "RSC_DESC"
        field.HeaderText = "Reason"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    ''' <summary>
    ''' Insurance column bound to INCDESC.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control41() As BoundField
        Dim field As New BoundField()
        field.DataField = "INCDESC"
        field.HeaderText = "Insurance"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control44() As Label
        Dim statusLabel As New Label()
        statusLabel.TemplateControl = Me
        statusLabel.ApplyStyleSheetSkin(Me)
        statusLabel.ID = "lblAsStatus"
        AddHandler statusLabel.DataBinding, AddressOf Me.__DataBinding__control44
        Return statusLabel
    End Function

    ''' <summary>
    ''' Shows Pstatus as text, with database nulls becoming an empty value.
    ''' </summary>
    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        target.Text = System.Convert.ToString(Me.Eval("Pstatus"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control45() As HiddenField
        Dim hidden As New HiddenField()
        hidden.TemplateControl = Me
        hidden.ID = "hidIPNO"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control45
        Return hidden
    End Function

    ''' <summary>
    ''' Copies the row's IP_NO into a hidden field, the same value the IP No column displays.
    ''' </summary>
    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HiddenField = CType(sender, HiddenField)
        target.Value = System.Convert.ToString(Me.Eval("IP_NO"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Status cell template: the status label followed by the hidden IP number field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control43(ByVal __ctrl As Control)
        Dim statusLabel As Label
        Dim hidden As HiddenField
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        statusLabel = Me.__BuildControl__control44()
        parser.AddParsedSubObject(statusLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hidden = Me.__BuildControl__control45()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control46(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control47(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
        __ctrl.CssClass = "PInfoTd"
    End Sub

    ''' <summary>
    ''' Assessment Status column, the last column added to the grid.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control42() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control43), Nothing)
        field.HeaderText = "Assessment Status"
        Me.__BuildControl__control46(field.HeaderStyle)
        Me.__BuildControl__control47(field.ItemStyle)
        Return field
    End Function

    ''' <summary>
    ''' Adds the eleven columns in display order: edit, Sl#, date, IP no, patient, assessment no,
    ''' mobile, doctor, reason, insurance, status. Row cell indices follow this order, so inserting
    ''' a column shifts every later index.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control16(ByVal __ctrl As DataControlFieldCollection)
        Dim editField As TemplateField = Me.__BuildControl__control17()
        __ctrl.Add(editField)
        Dim serialField As TemplateField = Me.__BuildControl__control23()
        __ctrl.Add(serialField)
        Dim dateField As BoundField = Me.__BuildControl__control26()
        __ctrl.Add(dateField)
        Dim ipNoField As BoundField = Me.__BuildControl__control27()
        __ctrl.Add(ipNoField)
        Dim patientField As TemplateField = Me.__BuildControl__control28()
        __ctrl.Add(patientField)
        Dim assessmentNoField As BoundField = Me.__BuildControl__control33()
        __ctrl.Add(assessmentNoField)
        Dim mobileField As BoundField = Me.__BuildControl__control34()
        __ctrl.Add(mobileField)
        Dim doctorField As TemplateField = Me.__BuildControl__control35()
        __ctrl.Add(doctorField)
        Dim reasonField As BoundField = Me.__BuildControl__control40()
        __ctrl.Add(reasonField)
        Dim insuranceField As BoundField = Me.__BuildControl__control41()
        __ctrl.Add(insuranceField)
        Dim statusField As TemplateField = Me.__BuildControl__control42()
        __ctrl.Add(statusField)
    End Sub

    ''' <summary>
    ''' Assessment grid: columns are declared rather than generated, paging is on with 10 rows per
    ''' page, there are no grid lines and the grid takes full width.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlgrdAssesment() As GridView
        Dim grid As New GridView()
        Me.grdAssesment = grid
        grid.TemplateControl = Me
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "grdAssesment"
        grid.CellSpacing = 0
        grid.CssClass = "gridstyle CommonTable"
        grid.CellPadding = 0
        grid.AllowPaging = True
        grid.AutoGenerateColumns = False
        grid.PageSize = 10
        grid.GridLines = GridLines.None
        grid.Width = New Unit(100.0R, UnitType.Percentage)
        grid.Visible = True
        Me.__BuildControl__control14(grid.PagerSettings)
        Me.__BuildControl__control15(grid.PagerStyle)
        Me.__BuildControl__control16(grid.Columns)
        Return grid
    End Function

    ''' <summary>
    ''' Content template of UpdaView: a resource slice at 2629 of length 332, then the grid, then
    ''' closing markup. The form's next slice starts at 2629+332=2961.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control13(ByVal __ctrl As Control)
        Dim grid As GridView
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2629, 332, True))
        grid = Me.__BuildControlgrdAssesment()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Grid panel left at the default UpdateMode of Always, so it refreshes on every asynchronous
    ''' postback, including the btPatient trigger registered on updPanel1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdaView() As UpdatePanel
        Dim panel As New UpdatePanel()
        Me.UpdaView = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
        panel.ID = "UpdaView"
        Return panel
    End Function

    ''' <summary>
    ''' Builds an iframe, not a div, hidden at first and with no source set here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCallingPageDiv() As HtmlGenericControl
        Dim frame As New HtmlGenericControl("iframe")
        Me.CallingPageDiv = frame
        frame.ID = "CallingPageDiv"
        CType(frame, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return frame
    End Function

    ''' <summary>
    ''' Hidden mode field at the end of the form; its value travels back to the server on each
    ''' postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidMode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hidMode = hidden
        hidden.ID = "hidMode"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    ''' <summary>
    ''' Builds the form in order: ScriptManager, progress indicator, a resource slice at 2961 of
    ''' length 281, the close button, the two update panels, the iframe and the mode field. The last
    ''' slice ends at 2961+281=3242.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlform1() As HtmlForm
        Dim pageForm As New HtmlForm()
        Me.form1 = pageForm
        pageForm.ID = "form1"
        Dim manager As ScriptManager
        Dim progress As UpdateProgress
        Dim closeDiv As HtmlGenericControl
        Dim patientPanel As UpdatePanel
        Dim viewPanel As UpdatePanel
        Dim frame As HtmlGenericControl
        Dim modeHidden As HtmlInputHidden
        Dim parser As IParserAccessor = CType(pageForm, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        manager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(manager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        progress = Me.__BuildControlupdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2961, 281, True))
        closeDiv = Me.__BuildControlDivRightCloseButton()
        parser.AddParsedSubObject(closeDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        patientPanel = Me.__BuildControlupdPanel1()
        parser.AddParsedSubObject(patientPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       " & vbCrLf & "      " & vbCrLf & "        " & vbCrLf & "            "))
        viewPanel = Me.__BuildControlUpdaView()
        parser.AddParsedSubObject(viewPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
        frame = Me.__BuildControlCallingPageDiv()
        parser.AddParsedSubObject(frame)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        modeHidden = Me.__BuildControlhidMode()
        parser.AddParsedSubObject(modeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return pageForm
    End Function

    ''' <summary>
    ''' Root builder. InitializeCulture runs before any control exists, so construction already uses
    ''' the chosen culture. The doctype and the opening html tag, the head, the body, the form and
    ''' the closing tags then become the page's direct children.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As passessment_doctorassessment_aspx)
        Me.InitializeCulture()
        Dim head As HtmlHead
        Dim pageForm As HtmlForm
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf))
        head = Me.__BuildControlHead1()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        pageForm = Me.__BuildControlform1()
        parser.AddParsedSubObject(pageForm)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' Order matters here: the base call first, then the resource pointer that every slice read
    ''' during __BuildControlTree needs, then the tree, then the dependencies. ValidateInput comes
    ''' last and turns on request validation, so reading markup-like form, query-string or cookie
    ''' values, as __RenderHead1 does with Cmodule, throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(passessment_doctorassessment_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(passessment_doctorassessment_aspx.__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Fixed value identifying this page type to the framework, which mixes it into view-state
    ''' validation.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1314199020
    End Function

    ''' <summary>
    ''' Passes the request straight to the base Page pipeline, which calls FrameworkInitialize and
    ''' then runs the page life cycle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
