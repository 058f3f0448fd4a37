Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Conditions that a BLL turns into a WHERE clause. Each value reaches the SQL as a parameter.
    ''' </summary>
    Public Class Criteria
        Private ReadOnly _items As New List(Of (Field As String, Op As String, Value As Object))

        Public Sub Clear()
            _items.Clear()
        End Sub

        ''' <summary>
        ''' The last argument is empty from every caller; nothing gives it a meaning, so it is not used.
        ''' </summary>
        Public Sub Add(ByVal field As String, ByVal op As String, ByVal value As Object, ByVal extra As String)
            _items.Add((field, op, value))
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        ''' <summary>
        ''' The conditions joined by AND, each field turned into the column that columns names for
        ''' it, and each value added to the command as a parameter.
        ''' </summary>
        Friend Function ToWhereClause(ByVal columns As IDictionary(Of String, String), ByVal command As MySqlCommand) As String
            Dim conditions As New List(Of String)
            For Each item In _items
                Dim name As String = "@p" & conditions.Count
                conditions.Add(columns(item.Field) & " " & item.Op & " " & name)
                command.Parameters.AddWithValue(name, item.Value)
            Next
            Return String.Join(" AND ", conditions)
        End Function
    End Class
End Namespace
