Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' A data table whose rows can be read by index straight from the table, as in
    ''' <c>table(0)("Column")</c>.
    ''' </summary>
    Public Class DataTable
        Inherits System.Data.DataTable

        Default Public ReadOnly Property Item(index As Integer) As DataRow
            Get
                Return Rows(index)
            End Get
        End Property

    End Class

End Namespace
