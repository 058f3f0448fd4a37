Imports System.Data
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Globalization

Partial Public Class PAssessment_DoctorAssessment
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' On first load, a non-blank pt_no query value locks the patient ID box and normalises the
    ''' number through PatientBLL. It then shows the patient's details and lists their assessments.
    ''' Later postbacks skip this block and rely on the button and grid handlers instead.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Page.IsPostBack = False Then
            Dim ptno = ""
            ptno = Request("pt_no")
            If IsNothing(Request("pt_no")) = False Then
                If ptno.Trim.Length > 0 Then
                    txtPatientID.Disabled = True
                    ptno = New PatientBLL().PatientNumberConvert(ptno)
                    SearchPatient(ptno)
                    txtPatientID.Value = ptno
                    FillGrid(ptno.Trim)
                End If
            End If
        End If

        ' This check runs on every request, postbacks included, so elements with class
        ' clsHideOverLap stay hidden whenever Cmodule is WE.
        If Request("Cmodule") = "WE" Then
            RunScript("$('.clsHideOverLap').css('display', 'none');", False)
        End If
    End Sub

    ''' <summary>
    ''' Builds an AND-prefixed condition on A.PT_NO and binds the matching assessments to the grid.
    ''' It then switches between the search panel and the result list depending on whether any rows
    ''' came back.
    ''' </summary>
    Private Sub FillGrid(ByVal _PatNo As String)
        Dim StrFilter As String = ""
        Dim obj As New OutPatientBLL
        Dim objSettingsBLL As New SettingsBLL
        Dim dtTmpView As New DataTable
        Dim objGen As New GenFunction
        Dim pAss As New PAssessmentBLL
        Dim objGenFunctions As New GenFunction
        Try
            ' Doubling single quotes keeps a patient number such as O'Neil inside the quoted value
            ' as 'O''Neil'.
            StrFilter = StrFilter & " AND A. PT_NO ='" & Replace(_PatNo, "'", "''") & "' "
            dtTmpView = pAss.GetPatientAssessmentView(StrFilter)
            ' With no rows, the grid is cleared rather than left showing an earlier patient's
            ' list, and the search panel reappears with a warning.
            If dtTmpView.Rows.Count = 0 Then
                grdAssesment.DataSource = Nothing
                grdAssesment.DataBind()
                objGenFunctions.RunScript(Me, "$('#AssessmentSearch').show();$('#ColumnDiv').hide();", True)
                objGenFunctions.RunScript(Me, "$('#SearchListDiv').hide();", True)
                objGenFunctions.RunScript(Me, "ShowError('Warning','No assessment Found ');", False)

            Else
                grdAssesment.DataSource = dtTmpView
                grdAssesment.DataBind()
                objGenFunctions.RunScript(Me, "$('#AssessmentSearch').hide();$('#ColumnDiv').hide();$('#divdemmy').show();  $('#imgViewSearch').show();$('#searchBtn').show();", True)
                objGenFunctions.RunScript(Me, "$('#SearchListDiv').show();", True)
            End If
        Catch ex As Exception
            ' On any failure the grid keeps its previous binding, and a generic warning is shown
            ' without the exception detail.
            objGenFunctions.RunScript(Me, "ShowError('Warning','Failed to load ');", False)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new assessment by redirecting to Assessment.aspx with Flag=New. The URL carries the
    ''' patient number from the text box plus DoCode and Cmodule from the query string. It also
    ''' carries a default room category, looked up by HoCode or by an empty string when HoCode is
    ''' absent.
    ''' </summary>
    Protected Sub BtnNew_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNew.ServerClick
        Dim paBLL As New PAssessmentBLL

        Dim dtDefaultRoom As New DataTable
        If IsNothing(Request("HoCode")) = False Then
            dtDefaultRoom = paBLL.GetDefaultRoomCategoryForDoctorEntry(Request("HoCode"))

        Else
            dtDefaultRoom = paBLL.GetDefaultRoomCategoryForDoctorEntry("")

        End If
        Dim DoCode As String = ""
        If IsNothing(Request("DoCode")) = False Then
            DoCode = Request("DoCode")
        End If

        ' When a default room row exists, its code and description go into RomCat and RomCatName.
        ' Otherwise RomCat is sent empty and RomCatName is omitted. Passing True to Redirect ends
        ' the response, so no later code runs.
        If dtDefaultRoom.Rows.Count > 0 Then
            Response.Redirect("Assessment.aspx?pt_no=" & Server.UrlEncode(txtPatientID.Value.Trim) & "&Flag=New&RomCat=" & Server.UrlEncode(dtDefaultRoom.Rows(0)("MHC_DEFASSESSMENTROOMCATEGORY").ToString) & "&RomCatName=" & Server.UrlEncode(dtDefaultRoom.Rows(0)("rcc_desc").ToString) & "&DoCode=" & Server.UrlEncode(DoCode.Trim) & "&Cmodule=" & Server.UrlEncode(Request("Cmodule")) & "", True)
        Else
            Response.Redirect("Assessment.aspx?pt_no=" & Server.UrlEncode(txtPatientID.Value.Trim) & "&Flag=New&RomCat=&DoCode=" & Server.UrlEncode(DoCode.Trim) & "&Cmodule=" & Server.UrlEncode(Request("Cmodule")) & "", True)
        End If

    End Sub

    ''' <summary>
    ''' Opens an existing assessment. The naming container of the clicked control's parent is the
    ''' grid row, and that row's hidden fields supply the assessment and IP numbers.
    ''' </summary>
    Protected Sub grdAssesment_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles grdAssesment.RowCommand
        If e.CommandName = "LINK" Then
            Dim btn As System.Web.UI.Control = CType(e.CommandSource, System.Web.UI.Control)
            Dim gvr As GridViewRow = DirectCast(btn.Parent.NamingContainer, GridViewRow)
            Dim hidassesmentno As HiddenField = DirectCast(grdAssesment.Rows(gvr.RowIndex).FindControl("hidassesmentno"), HiddenField)
            Dim lblstatus As Label = DirectCast(grdAssesment.Rows(gvr.RowIndex).FindControl("lblAsStatus"), Label)
            Dim hidIpno As HiddenField = DirectCast(grdAssesment.Rows(gvr.RowIndex).FindControl("hidIPNO"), HiddenField)
            Dim Assno As String
            Dim Ipno As String
            Assno = hidassesmentno.Value
            Ipno = hidIpno.Value
            Dim modeM As String = ""
            ' A Pending status opens the assessment in mode E and Completed opens it in mode V.
            ' Any other status text leaves Mode empty in the URL.
            If lblstatus.Text = "Pending" Then
                modeM = "E"
            ElseIf lblstatus.Text = "Completed" Then
                modeM = "V"
            End If
            Response.Redirect("Assessment.aspx?PAssNo=" & Server.UrlEncode(Assno) & "&Mode=" & modeM & "&IPNO=" & Server.UrlEncode(Ipno) & "&Flag=New&Cmodule=" & Server.UrlEncode(Request("Cmodule")) & "")
        End If
    End Sub

    ''' <summary>
    ''' Resolves the patient and fills the header labels. It returns False when no number is given,
    ''' no patient matches or an exception occurs, and btPatient loads the grid only on True. If
    ''' both the box and _ptno are non-blank, two PtNo criteria are added and the box ends up
    ''' holding the converted _ptno.
    ''' </summary>
    Private Function SearchPatient(Optional ByVal _ptno As String = "") As Boolean
        Dim pa As New PAssessmentBLL
        Dim padto As New PAssessmentDto
        Dim PBll As New PatientBLL
        Dim Criteria As New Criteria
        Dim dtPatient As New DataTable
        Try
            Criteria.Clear()
            If txtPatientID.Value.Trim.Length > 0 Then
                Dim OpBll As New PatientBLL
                txtPatientID.Value = OpBll.PatientNumberConvert(txtPatientID.Value.Trim)
                ' The converted number is also pushed to the client box by script.
                ' JavaScriptStringEncode escapes quotes so they cannot end the JavaScript string
                ' literal.
                RunScript("$('#txtPatientID').val('" & System.Web.HttpUtility.JavaScriptStringEncode(txtPatientID.Value) & "');", False)
                Criteria.Add("PtNo", "=", txtPatientID.Value.Trim, "")
            End If
            If _ptno.Trim.Length > 0 Then
                Dim OpBll As New PatientBLL
                txtPatientID.Value = OpBll.PatientNumberConvert(_ptno)
                RunScript("$('#txtPatientID').val('" & System.Web.HttpUtility.JavaScriptStringEncode(txtPatientID.Value) & "');", False)
                Criteria.Add("PtNo", "=", txtPatientID.Value.Trim, "")
            End If
            If Criteria.Count() = 0 Then
                RunScript("ShowError('Warning','Enter Patient No.');", True)
                Return False
            End If
            dtPatient = PBll.RetrieveAsDt(Criteria, "", "")
            ' The whole patient table is stored in ViewState under the key lblPtType, so it is
            ' serialised into the page on every round trip.
            Me.ViewState("lblPtType") = dtPatient
            If dtPatient.Rows.Count > 0 Then
                lblName.InnerText = dtPatient.Rows(0)("PtFullName").ToString
                lblAgeGender.InnerText = dtPatient.Rows(0)("PtAge").ToString & "/" & dtPatient.Rows(0)("PtGender").ToString
                lblGuardian.InnerText = dtPatient.Rows(0)("ptc_relation").ToString

                Dim ptType As String = pa.GetPatientType(dtPatient.Rows(0)("PTCODE").ToString)
                lblPtTypel.Text = ptType
            End If
            If dtPatient.Rows.Count = 0 Then
                lblName.InnerText = ""
                lblAgeGender.InnerText = ""
                lblGuardian.InnerText = ""
                lblPtTypel.Text = ""
                RunScript("ShowError('Warning','No Patient Found in given Patient No.');", True)
                Return False
            End If


            ' Unless Mode is E, this looks for assessments of this patient added today and calls
            ' PatientConformation on the client if any exist. The date is formatted dd/MM/yyyy
            ' with the invariant culture to match the to_date mask.
            If Request("Mode") <> "E" Then
                dtPatient = pa.GetPatientAssessmentView(" AND A.PT_NO ='" & Replace(txtPatientID.Value.Trim, "'", "''") & "' AND Trim(A.PAD_ADDDATE)=to_date('" & Today.Date.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & "','dd/MM/yyyy')  ")
                If dtPatient.Rows.Count > 0 Then
                    RunScript("PatientConformation();", True)
                End If
            End If

            Return True
        Catch ex As Exception
            RunScript("ShowError('Warning','Failed to load patient ');", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The key is the current second plus Rnd(1500). A positive argument to Rnd just returns the
    ''' next value in its sequence, which keeps several registrations in the same request from
    ''' sharing a key. With addScriptTag set, the script is wrapped in document ready so it runs
    ''' after the DOM exists.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Paging needs the data bound again, so the grid is rebuilt from the patient number still held
    ''' in the text box.
    ''' </summary>
    Protected Sub grdAssesment_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdAssesment.PageIndexChanging
        grdAssesment.PageIndex = e.NewPageIndex
        FillGrid(txtPatientID.Value.Trim)
    End Sub

    ''' <summary>
    ''' The search button calls SearchPatient without an argument, so the text box value is used,
    ''' and the grid is filled only when a patient was found.
    ''' </summary>
    Protected Sub btPatient_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPatient.ServerClick
        If SearchPatient() Then
            FillGrid(txtPatientID.Value.Trim)
        End If
    End Sub
End Class
