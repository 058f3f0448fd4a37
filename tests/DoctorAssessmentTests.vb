''' <summary>
''' What the Doctor Assessment page does, through the page as the start command serves it, each
''' test with rows of its own.
''' </summary>
Public Class DoctorAssessmentTests

    ''' <summary>
    ''' Builds posted form fields from alternating names and values, so Fields("a", "1", "b", "2")
    ''' gives a=1 and b=2. A repeated name keeps its last value, and an odd count fails on the
    ''' missing value.
    ''' </summary>
    Private Shared Function Fields(ParamArray ByVal pairs As String()) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            result(pairs(i)) = pairs(i + 1)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Assessment i is dated Today minus 20 plus i. That makes -1 the oldest (19 days back) and -11
    ''' the newest (9 days back); all are pending.
    ''' </summary>
    Private Shared Function PatientWithElevenAssessments() As String
        Dim patient As String = NewPatient(New Date(1980, 5, 1))
        For i As Integer = 1 To 11
            AddAssessment(patient, patient & "-" & i, "IP" & i, Today.AddDays(i - 20), "P")
        Next
        Return patient
    End Function

    <Fact>
    Public Sub OpenAfterASave_ShowsTheWholeMarkupHidesPatientTypeAndSaysSaved()
        ' Cmodule and DataMode come back inside the page's script as literal strings, which is why
        ' the parts below expect 'WE' == 'WE' and 'SaveProcess' == 'SaveProcess'.
        Dim page As String = GetPage("?Cmodule=WE&DataMode=SaveProcess")
        ' Each part must land where its slot of the string resource ends: a slot of the wrong size
        ' breaks one of these joins.
        Dim parts As String() = {
            "<script type=""text/javascript"" src=""../Scripts/jquery-1.10.2.min.js""></script>",
            "function ShowError\(", "function PatientConformation\(", "function numOnly\(",
            "\$\(document\)\.ready\(function \(\) \{\s*if \('WE' == 'WE'\) \{\s*\$\('\.clsHideOverLap'\)\.css\('display', 'none'\);\s*\}\s*" &
                "if \('WE' == 'WE'\) \{\s*if \('SaveProcess' == 'SaveProcess'\) \{\s*ShowError\('Info', 'Data saved successfully '\);",
            "</div>\s*<div>\s*<div>\s*<div id=""DivRightCloseButton""",
            "<table>\s*<tr>\s*<td>\s*<span>Patient No</span>\s*<input name=""txtPatientID""",
            "/>\s*</td>\s*<td>\s*<span>Name</span>\s*<label id=""lblName""",
            "</label>\s*</td>\s*<td>\s*<span>Age/Gender</span>\s*<label id=""lblAgeGender""",
            "</label>\s*</td>\s*<td>\s*<span>Guardian</span>\s*<label id=""lblGuardian""",
            "</label>\s*</td>\s*<td class=""clsHideOverLap"">\s*<span>Patient Type</span>",
            "</span>\s*</td>\s*<td>\s*<div>\s*<input name=""btPatient""[^>]*/>\s*<input[^>]*id=""BtnNew""[^>]*value=""New Assessment""",
            "<div id=""UpdaView"">\s*<div id=""SearchListDiv"">\s*<div>\s*</div>\s*</div>\s*</div>\s*</div>\s*</div>\s*<iframe"}
        ' (?s) lets each lazy .*? cross line breaks, so the parts must occur in this order with
        ' anything between them; one missing or misplaced part fails the whole match.
        Assert.Matches("(?s)" & String.Join(".*?", parts), page)
    End Sub

    <Fact>
    Public Sub OpenWithAPatientNumber_FillsTheHeaderAndTheList()
        ' Born thirty years ago tomorrow: still 29.
        Dim patient As String = NewPatient(Today.AddYears(-30).AddDays(1))
        ' One completed assessment dated ten days back, whose assessment and IP numbers carry the
        ' patient number so the row can belong only to this test.
        AddAssessment(patient, patient & "-A", "IP" & patient, Today.AddDays(-10), "C")
        Dim page As String = GetPage("?pt_no=" & patient)
        ' Opened with pt_no, the box shows the looked-up number and is disabled.
        Assert.Matches("<input name=""txtPatientID""[^>]*disabled=""disabled"" value=""" & patient & """", page)
        ' The header values come from the row NewPatient writes: name, age with gender, guardian,
        ' and the description of patient type GEN.
        Assert.Matches("(?s)>John Smith</label>.*>29/Male</label>.*>S/O Peter Smith</label>.*>General</span>", page)
        ' The list row shows the add date as dd-MM-yyyy, the IP number, salutation and name,
        ' assessment number, phone, and the doctor, reason and insurance names from NewPatient's
        ' lookup rows; status C is shown as Completed.
        Assert.Matches("(?s)>" & Today.AddDays(-10).ToString("dd-MM-yyyy") & "</td><td align=""right"">IP" & patient & "</td>.*Mr\. \. John Smith.*" &
                       ">" & patient & "-A</td><td align=""left"">5550100</td>.*Dr\. Jane Doe.*>Fever</td><td align=""left"">Self pay</td>.*>Completed</span>", page)
        Assert.DoesNotContain("ShowError('Warning'", page)
        ' A short number lists the stored patient's assessments, and the box keeps the stored number.
        page = GetPage("?pt_no=" & patient.TrimStart("0"c))
        Assert.Contains("disabled=""disabled"" value=""" & patient & """", page)
        Assert.Contains(">" & patient & "-A</td>", page)
    End Sub

    <Fact>
    Public Sub AnUnknownNumberOrAPatientWithoutAssessments_IsSaidSo()
        ' NewPatient's numbers are 0 followed by nine digits from 100000000 to 999999998, so
        ' 0000000001 is never a stored patient.
        Assert.Contains("ShowError('Warning','No Patient Found in given Patient No.');", GetPage("?pt_no=0000000001"))
        ' A stored patient with no assessments gets only the assessment warning, not the
        ' unknown-patient one.
        Dim page As String = GetPage("?pt_no=" & NewPatient(New Date(1980, 5, 1)))
        Assert.Contains("ShowError('Warning','No assessment Found ');", page)
        Assert.DoesNotContain("No Patient Found", page)
    End Sub

    <Fact>
    Public Sub PatientConformation_OnlyForAnAssessmentAddedTodayAndNotInModeE()
        Dim patient As String = NewPatient(New Date(1980, 5, 1))
        ' An assessment added yesterday does not bring up the PatientConformation call.
        AddAssessment(patient, patient & "-A", "", Today.AddDays(-1), "P")
        Assert.DoesNotContain("PatientConformation();", GetPage("?pt_no=" & patient))
        ' Once an assessment is dated today the call appears, unless Mode=E is in the query.
        AddAssessment(patient, patient & "-B", "", Today, "P")
        Assert.Contains("PatientConformation();", GetPage("?pt_no=" & patient))
        Assert.DoesNotContain("PatientConformation();", GetPage("?pt_no=" & patient & "&Mode=E"))
    End Sub

    <Fact>
    Public Sub ATypedShortNumber_FindsTheStoredPatient_AndAnEmptyBoxIsWarned()
        Dim patient As String = NewPatient(New Date(1980, 5, 1))
        AddAssessment(patient, patient & "-A", "", Today.AddDays(-3), "P")
        ' A short number posted through btPatient is padded back to ten digits: 0123456789 trimmed
        ' to 123456789 comes back as 0123456789, written into the box by script.
        Dim answer As String = PostBack("", GetPage(""), Fields("txtPatientID", patient.TrimStart("0"c), "btPatient", ""), "updPanel1|btPatient")
        Assert.Contains("$('#txtPatientID').val('" & patient & "');", answer)
        Assert.Contains(">John Smith</label>", answer)
        Assert.Contains(">" & patient & "-A</td>", answer)
        ' An empty box gives the warning instead of a lookup.
        answer = PostBack("", GetPage(""), Fields("txtPatientID", "", "btPatient", ""), "updPanel1|btPatient")
        Assert.Contains("ShowError('Warning','Enter Patient No.');", answer)
    End Sub

    <Fact>
    Public Sub ATypedNumberReachesTheQueryAsAValue()
        NewPatient(New Date(1980, 5, 1))
        ' The text reaches the query as one parameter value. It has twelve characters, so padding
        ' leaves it unchanged, and it equals no stored number, so the unknown-patient warning
        ' comes back and no name appears.
        Dim answer As String = PostBack("", GetPage(""), Fields("txtPatientID", "1' OR '1'='1", "btPatient", ""), "updPanel1|btPatient")
        Assert.Contains("ShowError('Warning','No Patient Found in given Patient No.');", answer)
        Assert.DoesNotContain("John Smith", answer)
    End Sub

    <Fact>
    Public Sub PageTwoOfElevenAssessments_ListsTheEleventh()
        Dim patient As String = PatientWithElevenAssessments()
        ' Keeping pt_no in the post's query lets the server find the patient again; __EVENTTARGET
        ' with Page$2 is the grid's own paging postback.
        Dim answer As String = PostBack("?pt_no=" & patient, GetPage("?pt_no=" & patient), Fields("__EVENTTARGET", "grdAssesment", "__EVENTARGUMENT", "Page$2"), "UpdaView|grdAssesment")
        ' The list is newest first, and these asserts expect ten rows a page, so page one holds
        ' -11 down to -2 and page two only -1. The > and </td> around the number keep -1 from
        ' matching -10 or -11.
        Assert.Contains(">" & patient & "-1</td>", answer)
        Assert.DoesNotContain(">" & patient & "-11</td>", answer)
    End Sub

    <Fact>
    Public Sub PagingAfterATypedSearch_ListsTheSamePatient()
        Dim patient As String = PatientWithElevenAssessments()
        ' The search is typed, so no query carries pt_no. The paging post can reach the patient
        ' only through the box field and the hidden state parsed from this partial update.
        Dim found As String = PostBack("", GetPage(""), Fields("txtPatientID", patient, "btPatient", ""), "updPanel1|btPatient")
        Dim answer As String = PostBack("", found, Fields("txtPatientID", patient, "__EVENTTARGET", "grdAssesment", "__EVENTARGUMENT", "Page$2"), "UpdaView|grdAssesment")
        Assert.Contains(">" & patient & "-1</td>", answer)
        Assert.DoesNotContain("No assessment Found", answer)
    End Sub

    <Fact>
    Public Sub NewAssessment_RedirectsWithTheHospitalsDefaultRoomCategory()
        ' INSERT IGNORE lets these rows already exist from an earlier run. The & and spaces in the
        ' description check that it is URL-encoded in the redirect.
        Execute("INSERT IGNORE INTO ROOMCATEGORY VALUES ('RC2', 'ICU & HDU'); INSERT IGNORE INTO HOSPITALSETTING VALUES ('H2', 'RC2')")
        Dim patient As String = NewPatient(New Date(1980, 5, 1))
        Dim query As String = "?pt_no=" & patient & "&HoCode=H2&DoCode=D7&Cmodule=WE"
        ' BtnNew is posted as __EVENTTARGET with no other field, so the redirect is built from the
        ' query and the hospital setting.
        Dim answer As String = PostBack(query, GetPage(query), Fields("__EVENTTARGET", "BtnNew"), "updPanel1|BtnNew")
        ' HoCode H2 resolves to RC2, whose name is encoded as ICU+%26+HDU, and DoCode and Cmodule
        ' pass through unchanged.
        Assert.Contains("|pageRedirect||/PAssessment/Assessment.aspx?pt_no=" & patient & "&Flag=New&RomCat=RC2&RomCatName=ICU+%26+HDU&DoCode=D7&Cmodule=WE|", answer)
        ' An unknown hospital, or none at all, has no default room category.
        For Each hospital As String In {"&HoCode=NONE", ""}
            query = "?pt_no=" & patient & hospital
            answer = PostBack(query, GetPage(query), Fields("__EVENTTARGET", "BtnNew"), "updPanel1|BtnNew")
            ' Without a default room category, RomCat stays empty and RomCatName is left out.
            ' DoCode and Cmodule are empty because this query lacks them.
            Assert.Contains("|pageRedirect||/PAssessment/Assessment.aspx?pt_no=" & patient & "&Flag=New&RomCat=&DoCode=&Cmodule=|", answer)
        Next
    End Sub

    <Fact>
    Public Sub ARowsEditImage_OpensThePendingForEditAndTheCompletedForView()
        Dim patient As String = NewPatient(New Date(1980, 5, 1))
        AddAssessment(patient, patient & "-P", "IP-P", Today.AddDays(-1), "P")
        AddAssessment(patient, patient & "-C", "IP-C", Today.AddDays(-2), "C")
        Dim page As String = GetPage("?pt_no=" & patient & "&Mode=E")
        ' Newest first: row ctl02 is the pending one, ctl03 the completed one.
        For Each row In {("ctl02", "-P", "E", "IP-P"), ("ctl03", "-C", "V", "IP-C")}
            ' A grid row's edit image posts its click point as name.x and name.y, and that is how
            ' the server tells which row was clicked.
            Dim image As String = "grdAssesment$" & row.Item1 & "$lknassesno"
            Dim answer As String = PostBack("?pt_no=" & patient & "&Mode=E", page, Fields(image & ".x", "5", image & ".y", "5"), "UpdaView|" & image)
            ' PAssNo is the row's stored PAN_CODE, read back by its assessment number. The pending
            ' row opens with Mode=E and the completed one with Mode=V, each with its own IP
            ' number.
            Assert.Contains("|pageRedirect||/PAssessment/Assessment.aspx?PAssNo=" & Execute("SELECT PAN_CODE FROM PASSESSMENT WHERE PAC_ASSMENTNO = @0", patient & row.Item2).ToString & "&Mode=" & row.Item3 & "&IPNO=" & row.Item4 & "&Flag=New&Cmodule=|", answer)
        Next
    End Sub
End Class
