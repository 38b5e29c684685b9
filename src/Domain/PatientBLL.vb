Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>Registered patients.</summary>
    Public Class PatientBLL

        Private Const PatientNumberLength As Integer = 10

        ''' <summary>
        ''' Patients matching the criteria (fields PtNo, PtMobile, PtFullName, PtGender, PtDOB,
        ''' PtEmail, PtNationality).
        ''' </summary>
        ''' <param name="columns">The columns to return; "" gives those of the patient list.</param>
        ''' <param name="orderBy">The order of the rows; "" orders them by patient number.</param>
        Public Function RetrieveAsDt(criteria As Core.Criteria, columns As String, orderBy As String) As Core.DataTable
            If columns = "" Then columns = "PtNo, PtFullName, PtType AS pttype, PtGender, PtMobile, PtEmail, PtNationality"
            If orderBy = "" Then orderBy = "PtNo"
            Return Core.Database.Query("SELECT " & columns & " FROM patient", criteria, orderBy)
        End Function

        Public Function Retrieve(criteria As Core.Criteria) As List(Of PatientDto)
            Dim patients As New List(Of PatientDto)
            For Each row As DataRow In RetrieveAsDt(criteria, "PtNo, PtFullName, PtMobile, PtEmail, SaCode, PtAddress1, PtAddress2, PtAddress3, PtAddress4", "").Rows
                patients.Add(New PatientDto With {
                    .PtNo = Convert.ToString(row("PtNo")), .PtFullName = Convert.ToString(row("PtFullName")),
                    .PtMobile = Convert.ToString(row("PtMobile")), .PtEmail = Convert.ToString(row("PtEmail")),
                    .SalutationCode = Convert.ToString(row("SaCode")),
                    .PtAddress1 = Convert.ToString(row("PtAddress1")), .PtAddress2 = Convert.ToString(row("PtAddress2")),
                    .PtAddress3 = Convert.ToString(row("PtAddress3")), .PtAddress4 = Convert.ToString(row("PtAddress4"))})
            Next
            Return patients
        End Function

        ''' <summary>
        ''' The stored form of a typed patient number: upper-cased, and where it ends in digits
        ''' and is shorter than 10 characters, zeros go before those digits to make it 10
        ''' ("p45" gives "P000000045").
        ''' </summary>
        Public Function PatientNumberConvert(patientNumber As String) As String
            patientNumber = patientNumber.ToUpper()
            Dim prefixLength As Integer = patientNumber.Length
            While prefixLength > 0 AndAlso Char.IsDigit(patientNumber(prefixLength - 1))
                prefixLength -= 1
            End While
            If prefixLength = patientNumber.Length OrElse patientNumber.Length >= PatientNumberLength Then Return patientNumber
            Return patientNumber.Substring(0, prefixLength) & patientNumber.Substring(prefixLength).PadLeft(PatientNumberLength - prefixLength, "0"c)
        End Function

    End Class

End Namespace
