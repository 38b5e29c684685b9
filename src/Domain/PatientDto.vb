Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>A registered patient; a column that is null in the database is "".</summary>
    Public Class PatientDto
        Public Property PtNo As String = ""
        Public Property PtFullName As String = ""
        Public Property PtMobile As String = ""
        Public Property PtEmail As String = ""
        Public Property SalutationCode As String = ""
        Public Property PtAddress1 As String = ""
        Public Property PtAddress2 As String = ""
        Public Property PtAddress3 As String = ""
        Public Property PtAddress4 As String = ""
    End Class

End Namespace
