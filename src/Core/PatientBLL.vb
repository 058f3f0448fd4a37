Namespace Cylaza.Mediware.CAS.Core
    Public Class PatientBLL
        ' The criteria fields that patients can be searched by, and their columns.
        Private Shared ReadOnly Columns As New Dictionary(Of String, String) From {{"PtNo", "P.PT_NO"}}

        ''' <summary>
        ''' The number as patient numbers are stored: left-padded with zeros to ten digits.
        ''' </summary>
        Public Function PatientNumberConvert(ByVal number As String) As String
            Return number.Trim.PadLeft(10, "0"c)
        End Function

        ''' <summary>
        ''' The patients that match the criteria. The two strings are empty from every caller;
        ''' nothing gives them a meaning, so they are not used.
        ''' </summary>
        Public Function RetrieveAsDt(ByVal criteria As Criteria, ByVal extra1 As String, ByVal extra2 As String) As DataTable
            Dim command As New MySqlCommand
            command.CommandText = "SELECT P.PT_NO, P.PTC_PTNAME AS PtFullName, TIMESTAMPDIFF(YEAR, P.PTC_DOB, CURDATE()) AS PtAge, " &
                "P.PTC_GENDER AS PtGender, P.PTC_RELATION AS ptc_relation, P.PTCODE FROM PATIENT P WHERE " & criteria.ToWhereClause(Columns, command)
            Return GetDataTable(command)
        End Function
    End Class
End Namespace
