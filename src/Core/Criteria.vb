Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Search conditions in the order they are added, each with its field, operator, value and
    ''' the conjunction text that joins it to the condition before it.
    ''' </summary>
    Public Class Criteria

        Private ReadOnly _conditions As New List(Of Object())

        Public Sub Add(field As String, [operator] As String, value As Object, conjunction As String)
            _conditions.Add(New Object() {field, [operator], value, conjunction})
        End Sub

        Public Sub Clear()
            _conditions.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _conditions.Count
            End Get
        End Property

        ''' <summary>
        ''' The WHERE clause ("" with no condition): the first condition without its conjunction,
        ''' each later one after its own conjunction text as given. "LIKE" matches the value
        ''' anywhere in the field, "StartsWith" at its start; any other operator stands as written.
        ''' Every value goes to the command as a parameter, a Date value as a date.
        ''' </summary>
        Friend Function ToWhereClause(command As IDbCommand) As String
            If _conditions.Count = 0 Then Return ""
            Dim where As New System.Text.StringBuilder(" WHERE ")
            For index As Integer = 0 To _conditions.Count - 1
                Dim sqlOperator As String = _conditions(index)(1)
                Dim value As Object = _conditions(index)(2)
                Dim parameter As IDbDataParameter = command.CreateParameter()
                parameter.ParameterName = "@c" & index
                Select Case sqlOperator
                    Case "LIKE"
                        value = "%" & value & "%"
                    Case "StartsWith"
                        sqlOperator = "LIKE"
                        value = value & "%"
                End Select
                If index > 0 Then where.Append(" " & _conditions(index)(3) & " ")
                where.Append(_conditions(index)(0) & " " & sqlOperator & " " & parameter.ParameterName)
                If TypeOf value Is Date Then parameter.DbType = DbType.Date
                parameter.Value = value
                command.Parameters.Add(parameter)
            Next
            Return where.ToString()
        End Function

    End Class

End Namespace
