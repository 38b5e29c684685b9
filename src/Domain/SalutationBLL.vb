Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Reads salutation codes and their aliases through the shared criteria query.
    ''' </summary>
    Public Class SalutationBLL

        ''' <summary>Salutations (SaCode, SaAlias) matching the criteria.</summary>
        Public Function RetrieveAsDt(criteria As Core.Criteria) As Core.DataTable
            ' Rows are ordered by SaCode, and an empty criteria adds no WHERE, so every salutation
            ' comes back.
            Return Core.Database.Query("SELECT SaCode, SaAlias FROM salutation", criteria, "SaCode")
        End Function

    End Class

End Namespace
