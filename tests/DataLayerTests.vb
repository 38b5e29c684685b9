''' <summary>Rules of the data layer that the page's jobs rest on, through the BLLs.</summary>
Public Class DataLayerTests
    Inherits SiteTest

    <Fact>
    Public Sub Criteria_JoinConditionsWithTheirConjunctionsAndOperators()
        AddPatient("ZT00000045", "ZTEST JOHN", "PtMobile", "+9100045")
        AddPatient("ZT00000046", "ZTEST JANE", "PtMobile", "+9100046")
        Dim criteria As New Criteria
        ' The lambda rebuilds the query on each call, so it reads the criteria as they stand then.
        ' Empty columns and order give the list columns, ordered by PtNo.
        Dim patients = Function() New PatientBLL().RetrieveAsDt(criteria, "", "").Rows.Cast(Of DataRow)().Select(Function(r) r("PtNo")).ToList()
        criteria.Add("PtNo", "=", "ZT00000045", "AND")
        ' The first condition's "AND" is never written, and " OR " goes in as given, so the clause
        ' reads " WHERE PtNo = @c0  OR  PtNo = @c1".
        criteria.Add("PtNo", "=", "ZT00000046", " OR ")
        Assert.Equal({"ZT00000045", "ZT00000046"}, patients())
        criteria.Clear()
        ' LIKE sends "%ST JOH%", which is found inside "ZTEST JOHN".
        criteria.Add("PtFullName", "LIKE", "ST JOH", "AND")
        Assert.Equal({"ZT00000045"}, patients())
        criteria.Clear()
        ' StartsWith sends "ST JOH%", and no full name begins that way.
        criteria.Add("PtFullName", "StartsWith", "ST JOH", "AND")
        Assert.Empty(patients())
    End Sub

    <Fact>
    Public Sub PatientNumberConvert_PadsTrailingDigitsToTenCharacters()
        Dim logic As New PatientBLL
        ' "p45" keeps its prefix "P" and pads "45" to nine characters. "45" pads to ten. "abc" has
        ' no trailing digits and "p1234567890" is already past ten, so both are only upper-cased.
        Assert.Equal("P000000045", logic.PatientNumberConvert("p45"))
        Assert.Equal("0000000045", logic.PatientNumberConvert("45"))
        Assert.Equal("ABC", logic.PatientNumberConvert("abc"))
        Assert.Equal("P1234567890", logic.PatientNumberConvert("p1234567890"))
    End Sub

    <Fact>
    Public Sub ConvertToDate_TakesOnlyTheGivenFormat()
        Dim genFn As New GenFunction
        Dim result As Date = New Date(2000, 1, 1)
        ' Text in another format gives False and leaves result at its earlier value.
        Assert.False(genFn.ConvertToDate("2024-01-31", result, "dd/MM/yyyy"))
        Assert.Equal(New Date(2000, 1, 1), result)
        Assert.True(genFn.ConvertToDate("31/01/2024", result, "dd/MM/yyyy"))
        Assert.Equal(New Date(2024, 1, 31), result)
    End Sub

    <Fact>
    Public Sub History_KeepsTheRowLimitAndAnEmptyMobileOrNameDoesNotFilter()
        AddHospital("ZT1", "TokenBased")
        AddPatient("ZT00000045", "ZTEST JOHN")
        ' The later booking is added first, so getting "sooner" from a one-row, earliest-first
        ' query shows the sort happens before LIMIT.
        AddBooking("ZT1", Today.AddDays(2), "ZTD1", "ZTEST JOHN", "ApBk_PtNo", "ZT00000045", "ApBk_PtMobile", "+9100045", "ApBk_Remarks", "later")
        AddBooking("ZT1", Today.AddDays(1), "ZTD1", "ZTEST JOHN", "ApBk_PtNo", "ZT00000045", "ApBk_PtMobile", "+9100045", "ApBk_Remarks", "sooner")
        Dim logic As New AppointmentBLL
        Dim history = logic.GetAppointmentHistory("ZT00000045", Today, 1, False, "")
        Assert.Equal({"sooner"}, history.Rows.Cast(Of DataRow)().Select(Function(r) r("ptc_remarks")))
        ' An empty mobile or name makes its "= ''" test true, so only the other value filters.
        ' With both given, both must match, and the wrong name gives no rows.
        Assert.Equal(2, logic.GetUnRegisteredAppointments("+9100045", "", Today, 500, False, "").Rows.Count)
        Assert.Equal(2, logic.GetUnRegisteredAppointments("", "ZTEST JOHN", Today, 500, False, "").Rows.Count)
        Assert.Equal(0, logic.GetUnRegisteredAppointments("+9100045", "ZTEST JANE", Today, 500, False, "").Rows.Count)
    End Sub

End Class
