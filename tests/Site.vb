''' <summary>
''' The page as the start command serves it, and the database behind it, for tests that put in
''' their own rows.
''' </summary>
Public Module Site
    Public Const PageUrl As String = "http://127.0.0.1:8080/PAssessment/DoctorAssessment.aspx"
    Private Const ConnectionString As String = "Server=127.0.0.1;Port=3307;Database=cas;User ID=cas;Password=cas"
    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
    Private ReadOnly Random As New Random

    Public Function GetPage(ByVal query As String) As String
        Return Client.GetStringAsync(PageUrl & query).Result
    End Function

    ''' <summary>
    ''' Posts the page back as the script manager does, a partial postback of target
    ''' ("panel|control"): the hidden state fields of the last answer (a page or a partial update)
    ''' and the given fields. Gives the text of the answer.
    ''' </summary>
    Public Function PostBack(ByVal query As String, ByVal last As String, ByVal fields As Dictionary(Of String, String), ByVal target As String) As String
        Dim form As New Dictionary(Of String, String) From {{"ScriptManager1", target}, {"__ASYNCPOST", "true"}}
        For Each m As Match In Regex.Matches(last, "name=""(__\w+)""[^>]*value=""([^""]*)""|\|hiddenField\|(__\w+)\|([^|]*)\|")
            form(m.Groups(1).Value & m.Groups(3).Value) = System.Web.HttpUtility.HtmlDecode(m.Groups(2).Value & m.Groups(4).Value)
        Next
        For Each field In fields
            form(field.Key) = field.Value
        Next
        Dim request As New HttpRequestMessage(HttpMethod.Post, PageUrl & query) With {.Content = New FormUrlEncodedContent(form)}
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Return Client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>
    ''' Runs the SQL with values @0, @1, ... and gives the first value it selects, if any.
    ''' </summary>
    Public Function Execute(ByVal sql As String, ParamArray ByVal values As Object()) As Object
        Using connection As New MySqlConnection(ConnectionString)
            connection.Open()
            Using command As New MySqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@" & i, values(i))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' A new patient with a number of its own, and the rows that patients and assessments refer to.
    ''' </summary>
    Public Function NewPatient(ByVal dateOfBirth As Date) As String
        Execute("INSERT IGNORE INTO SALUTATION VALUES ('MR', 'Mr.'); INSERT IGNORE INTO PATIENTTYPE VALUES ('GEN', 'General'); " &
                "INSERT IGNORE INTO DOCTOR VALUES ('D1', 'Jane Doe'); INSERT IGNORE INTO REASON VALUES ('R1', 'Fever'); " &
                "INSERT IGNORE INTO INSURANCE VALUES ('I1', 'Self pay')")
        Dim number As String
        SyncLock Random
            number = "0" & Random.Next(100000000, 999999999).ToString
        End SyncLock
        Execute("INSERT INTO PATIENT VALUES (@0, 'MR', 'John Smith', @1, 'Male', 'S/O Peter Smith', '5550100', 'GEN')", number, dateOfBirth)
        Return number
    End Function

    Public Sub AddAssessment(ByVal patient As String, ByVal assessmentNo As String, ByVal ipNo As String, ByVal added As Date, ByVal status As String)
        Execute("INSERT INTO PASSESSMENT (PAC_ASSMENTNO, PT_NO, IP_NO, PAD_ADDDATE, PAD_ASMTDATE, DOC_CODE, RSC_CODE, INC_CODE, PAC_STATUS) " &
                "VALUES (@0, @1, @2, @3, @3, 'D1', 'R1', 'I1', @4)", assessmentNo, patient, ipNo, added, status)
    End Sub
End Module
