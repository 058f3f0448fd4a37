Namespace Cylaza.Mediware.CAS.Core
    Public Class PAssessmentBLL
        ''' <summary>
        ''' The description of the patient type, or an empty string for an unknown code.
        ''' </summary>
        Public Function GetPatientType(ByVal ptCode As String) As String
            Dim command As New MySqlCommand("SELECT PTC_DESC FROM PATIENTTYPE WHERE PTCODE = @ptCode")
            command.Parameters.AddWithValue("@ptCode", ptCode)
            Dim table As DataTable = GetDataTable(command)
            If table.Rows.Count = 0 Then
                Return ""
            End If
            Return table.Rows(0)("PTC_DESC").ToString
        End Function

        ''' <summary>
        ''' The assessment list, newest first. The filter is SQL that starts with AND and may name
        ''' the view's columns through the alias A.
        ''' </summary>
        Public Function GetPatientAssessmentView(ByVal filter As String) As DataTable
            Return GetDataTable(New MySqlCommand("SELECT * FROM V_PATIENTASSESSMENT A WHERE 1 = 1 " & filter & " ORDER BY A.PAD_ADDDATE DESC, A.PAN_CODE DESC"))
        End Function

        ''' <summary>
        ''' The default room category of the hospital's setting, with its description; no row for
        ''' a hospital that has none.
        ''' </summary>
        Public Function GetDefaultRoomCategoryForDoctorEntry(ByVal hoCode As String) As DataTable
            Dim command As New MySqlCommand("SELECT H.MHC_DEFASSESSMENTROOMCATEGORY, R.RCC_DESC FROM HOSPITALSETTING H " &
                "JOIN ROOMCATEGORY R ON R.RCC_CODE = H.MHC_DEFASSESSMENTROOMCATEGORY WHERE H.HO_CODE = @hoCode")
            command.Parameters.AddWithValue("@hoCode", hoCode)
            Return GetDataTable(command)
        End Function
    End Class
End Namespace
