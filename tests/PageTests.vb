''' <summary>The page's jobs, through the served page as a page drives it.</summary>
Public Class PageTests
    Inherits SiteTest

    ''' <summary>
    ''' This is the header the page should show for the patient added below. His SaCode MR appears
    ''' there as "Mr.".
    ''' </summary>
    Private Const John As String = "Patient ID: ZT00000045, Patient Name:Mr. ZTEST JOHN"

    ''' <summary>
    ''' John is VI and Jane VV, which drive the row marks. John's empty second address line is left
    ''' out of the joined address asserted later.
    ''' </summary>
    Private Shared Sub AddJohnAndJane()
        AddHospital("ZT1", "TokenBased")
        AddPatient("ZT00000045", "ZTEST JOHN", "SaCode", "MR", "PtGender", "M", "PtDOB", New Date(1980, 5, 4), "PtMobile", "+9100045",
                   "PtEmail", "john@zt.test", "PtNationality", "ZTLAND", "PtType", "VI",
                   "PtAddress1", "12 Main St", "PtAddress2", "", "PtAddress3", "Block B")
        AddPatient("ZT00000046", "ZTEST JANE", "SaCode", "MRS", "PtGender", "F", "PtDOB", New Date(1982, 1, 2), "PtMobile", "+9100046",
                   "PtEmail", "jane@zt.test", "PtNationality", "OTHERLAND", "PtType", "VV")
    End Sub

    ''' <summary>
    ''' With no session the page goes to the error form, which shows its Message HTML-encoded in the
    ''' h1. The Browser follows that redirect.
    ''' </summary>
    <Fact>
    Public Sub OpeningThePageWithoutSigningIn_ShowsSessionExpired()
        Dim page As New Browser
        page.Open("/SearchAppointment.aspx")
        Assert.Contains("/ErrorForm.aspx", page.Url)
        Assert.Contains("<h1>Session Expired.</h1>", page.Html)
    End Sub

    <Fact>
    Public Sub OpeningThePageSignedIn_ShowsTheDateAndTheSearchBar()
        Dim page = Browser.SignedIn("ZT1")
        Assert.Contains(">" & Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "</h1>", page.Html)
        Assert.Contains("id=""AppSearchs""", page.Html)
        Assert.Contains("id=""txtSearchPatientID""", page.Html)
    End Sub

    <Fact>
    Public Sub RegisteredSearch_ListsSeveralMatchesWithVipMarks()
        AddJohnAndJane()
        AddPatient("ZT00000047", "ZTEST JOY")
        Dim page = Browser.SignedIn("ZT1")
        ' The lower-case "ztest" still finds all three patients.
        page.PostBack("btnSearch", "txtSearchFullName", "ztest")
        ' "vip.png" is part of "vvip.png", so John's row must contain the first and lack the
        ' second to carry the VI mark alone.
        Assert.Contains("vip.png", page.Row("ZTEST JOHN"))
        Assert.DoesNotContain("vvip.png", page.Row("ZTEST JOHN"))
        Assert.Contains("vvip.png", page.Row("ZTEST JANE"))
        ' Joy was added without a PtType and gets neither mark.
        Assert.DoesNotContain("vip.png", page.Row("ZTEST JOY"))
        ' Several matches open no patient, so no header is shown.
        Assert.DoesNotContain("Patient ID: ZT", page.Html)
    End Sub

    <Fact>
    Public Sub RegisteredSearch_ByEachField_OpensTheOneMatch()
        AddJohnAndJane()
        ' Each value is partial or differently cased, yet together with the name it narrows the
        ' search to John, whose details then open.
        For Each field In {"txtSearchPatientID|zt45", "txtSearchMobile|00045", "txtSearchGender|m",
                           "txtSearchDOB|04/05/1980", "txtSearchEmail|john@", "txtSearchNationality|ztla"}
            Dim page = Browser.SignedIn("ZT1")
            page.PostBack("btnSearch", "txtSearchFullName", "ZTEST", field.Split("|"c)(0), field.Split("|"c)(1))
            Assert.Contains(John, page.Html)
        Next
        Dim byId = Browser.SignedIn("ZT1")
        ' "zt45" keeps "ZT" and pads "45" to eight characters, so the box shows "ZT00000045".
        byId.PostBack("btnSearch", "txtSearchPatientID", "zt45")
        Assert.Contains("value=""ZT00000045""", byId.Html)
    End Sub

    <Fact>
    Public Sub RegisteredSearch_TellsOfNoCriteriaNoMatchAndABadDate()
        AddJohnAndJane()
        Dim page = Browser.SignedIn("ZT1")
        ' Messages reach the page as script calls that set an element's html, which is why the
        ' asserts look for the html('…') text.
        page.PostBack("btnSearch")
        Assert.Contains("html('Give atleast one criteria')", page.Html)
        page.PostBack("btnSearch", "txtSearchFullName", "ZTNOBODY")
        Assert.Contains("html('No patient found in given criteria')", page.Html)
        ' The impossible date is reported, yet the search still runs on the name and opens John.
        page.PostBack("btnSearch", "txtSearchFullName", "ZTEST JOHN", "txtSearchDOB", "31/02/1980")
        Assert.Contains("html('Invalid date format')", page.Html)
        Assert.Contains(John, page.Html)
    End Sub

    <Fact>
    Public Sub UnregisteredSearch_ListsTheHospitalsBookingsByPrefix()
        AddHospital("ZT1", "TokenBased")
        AddHospital("ZT2", "TokenBased")
        AddBooking("ZT1", Today, "ZTD1", "ZTEST ANIL", "ApBk_PtMobile", "+9177001")
        AddBooking("ZT1", Today, "ZTD1", "ZTEST ANITA", "ApBk_PtMobile", "+9177002")
        ' This booking belongs to ZT2, so it must stay out of the results for ZT1's user.
        AddBooking("ZT2", Today, "ZTD1", "ZTEST ANIKET", "ApBk_PtMobile", "+9177003")
        Dim page = Browser.SignedIn("ZT1")
        For Each field In {"txtSearchFullName|ztest ani", "txtSearchMobile|+91770"}
            ' The form keeps the values it last rendered, so both boxes are emptied before the one
            ' field is set.
            page.PostBack("btnSearch", "chkSearchUnRegistered", "on", "txtSearchFullName", "", "txtSearchMobile", "", field.Split("|"c)(0), field.Split("|"c)(1))
            Assert.Contains("ZTEST ANIL", page.Row("+9177001"))
            Assert.Contains("ZTEST ANITA", page.Row("+9177002"))
            Assert.DoesNotContain("ZTEST ANIKET", page.Html)
        Next
        ' "77001" lies inside "+9177001" but not at its start, so nothing matches; the mobile
        ' matches from its start only.
        page.PostBack("btnSearch", "chkSearchUnRegistered", "on", "txtSearchFullName", "", "txtSearchMobile", "77001")
        Assert.Contains("html('No patient found in given criteria')", page.Html)
        ' The last post already emptied the name box, so clearing the mobile leaves no criterion.
        page.PostBack("btnSearch", "chkSearchUnRegistered", "on", "txtSearchMobile", "")
        Assert.Contains("html('Give atleast one criteria')", page.Html)
        ' A single booking match opens its person at once. Without a patient number, the header
        ' holds only the name.
        page.PostBack("btnSearch", "chkSearchUnRegistered", "on", "txtSearchFullName", "ZTEST ANITA")
        Assert.Contains(">Patient Name:ZTEST ANITA<", page.Html)
    End Sub

    <Fact>
    Public Sub SelectingAPatient_ShowsDetailsAndHistoryFromToday()
        AddJohnAndJane()
        ' Yesterday's booking falls before the history's start of today.
        AddBooking("ZT1", Today.AddDays(-1), "ZTD1", "ZTEST JOHN", "ApBk_PtNo", "ZT00000045", "ApBk_Remarks", "ZTPAST")
        AddBooking("ZT1", Today, "ZTD1", "ZTEST JOHN", "ApBk_PtNo", "ZT00000045", "ApBk_Remarks", "ZTFIRST")
        AddBooking("ZT1", Today.AddDays(1), "ZTD2", "ZTEST JOHN", "ApBk_PtNo", "ZT00000045", "ApBk_Remarks", "ZTSECOND")
        Dim page = Browser.SignedIn("ZT1")
        page.PostBack("btnSearch", "txtSearchFullName", "ZTEST")
        page.SelectRow("grdPatients", "ZT00000045")
        Assert.Contains(">" & John & "<", page.Html)
        Assert.Contains(">+9100045</h2>", page.Html)
        Assert.Contains(">john@zt.test</h2>", page.Html)
        Assert.Contains(">12 Main St, Block B</h2>", page.Html)
        Assert.DoesNotContain("ZTPAST", page.Html)
        ' Today's booking is listed before tomorrow's, so the history runs earliest first.
        Assert.True(page.Html.IndexOf("ZTFIRST") < page.Html.IndexOf("ZTSECOND") AndAlso page.Html.Contains("ZTFIRST"))
        Assert.DoesNotContain("No appointments found !", page.Html)

        ' hidDoCode limits the history to that doctor's bookings.
        page.PostBack("btnSearch", "txtSearchFullName", "ZTEST", "hidDoCode", "ZTD2")
        page.SelectRow("grdPatients", "ZT00000045")
        Assert.DoesNotContain("ZTFIRST", page.Html)
        Assert.Contains("ZTSECOND", page.Html)

        ' Resetting hidDoCode to empty lifts the doctor limit. Jane has no bookings at all.
        page.PostBack("btnSearch", "txtSearchFullName", "ZTEST", "hidDoCode", "")
        page.SelectRow("grdPatients", "ZT00000046")
        Assert.Contains("Patient Name:Mrs. ZTEST JANE", page.Html)
        Assert.Contains("No appointments found !", page.Html)
    End Sub

    <Fact>
    Public Sub SelectingABooking_ShowsItsPersonAndHistory()
        AddJohnAndJane()
        For Each offset In {-1, 1}
            ' These two bookings differ only in date and remarks. The person query selects neither
            ' and is DISTINCT, so they fold into one grid row, as the Single call in SelectRow
            ' requires.
            AddBooking("ZT1", Today.AddDays(offset), "ZTD1", "ZTEST ANIL", "ApBk_PtMobile", "+9177001", "ApBk_PtEmail", "anil@zt.test",
                       "ApBk_PtAddress", "5 Lake Rd", "ApBk_Remarks", If(offset < 0, "ZTPAST", "ZTNEXT"))
        Next
        ' A booking with a patient number shows that number in the header, followed by two spaces.
        AddBooking("ZT1", Today.AddDays(1), "ZTD1", "ZTEST JOHN", "ApBk_PtNo", "ZT00000045", "ApBk_PtMobile", "+9100045")
        ' With no mobile, the history is found by name alone, since an empty mobile does not
        ' filter.
        AddBooking("ZT1", Today.AddDays(1), "ZTD1", "ZTEST ARUN", "ApBk_Remarks", "ZTNOMOBILE")
        Dim page = Browser.SignedIn("ZT1")
        page.PostBack("btnSearch", "chkSearchUnRegistered", "on", "txtSearchFullName", "ZTEST")
        page.SelectRow("grdAppointments", "ZTEST ANIL")
        Assert.Contains(">Patient Name:ZTEST ANIL<", page.Html)
        Assert.Contains(">anil@zt.test</h2>", page.Html)
        Assert.Contains(">+9177001</h2>", page.Html)
        Assert.Contains(">5 Lake Rd</h2>", page.Html)
        Assert.Contains("ZTNEXT", page.Html)
        Assert.DoesNotContain("ZTPAST", page.Html)

        page.PostBack("btnSearch", "chkSearchUnRegistered", "on", "txtSearchFullName", "ZTEST")
        page.SelectRow("grdAppointments", "ZTEST JOHN")
        Assert.Contains(">Patient ID: ZT00000045  Patient Name:ZTEST JOHN<", page.Html)

        page.PostBack("btnSearch", "chkSearchUnRegistered", "on", "txtSearchFullName", "ZTEST")
        page.SelectRow("grdAppointments", "ZTEST ARUN")
        Assert.Contains(">Patient Name:ZTEST ARUN<", page.Html)
        Assert.Contains("ZTNOMOBILE", page.Html)
    End Sub

    <Fact>
    Public Sub Paging_ShowsTheRestOfEitherGrid()
        AddHospital("ZT1", "TokenBased")
        ' There are thirteen of each: the first page shows up to the twelfth, and the second page
        ' shows the thirteenth.
        For number As Integer = 1 To 13
            AddPatient("ZT000001" & number.ToString("00"), "ZTEST P" & number.ToString("00"))
            AddBooking("ZT1", Today, "ZTD1", "ZTEST B" & number.ToString("00"))
        Next
        Dim page = Browser.SignedIn("ZT1")
        page.PostBack("btnSearch", "txtSearchFullName", "ZTEST P")
        Assert.Contains("ZTEST P12", page.Html)
        Assert.DoesNotContain("ZTEST P13", page.Html)
        ' "Page$2" is the grid's paging argument, posted with the grid as the event target.
        page.PostBack("grdPatients", "__EVENTARGUMENT", "Page$2")
        Assert.Contains("ZTEST P13", page.Html)
        Assert.DoesNotContain("ZTEST P01", page.Html)

        ' Bookings are listed by name when no order is given, so B13 comes last.
        page.PostBack("btnSearch", "chkSearchUnRegistered", "on", "txtSearchFullName", "ZTEST B")
        Assert.DoesNotContain("ZTEST B13", page.Html)
        page.PostBack("grdAppointments", "__EVENTARGUMENT", "Page$2")
        Assert.Contains("ZTEST B13", page.Html)
        Assert.DoesNotContain("ZTEST B01", page.Html)
    End Sub

    <Fact>
    Public Sub Clearing_EmptiesTheFieldsTheBoxAndTheGrids()
        AddHospital("ZT1", "TokenBased")
        AddBooking("ZT1", Today, "ZTD1", "ZTEST ANIL", "ApBk_PtMobile", "+9177001")
        AddBooking("ZT1", Today, "ZTD1", "ZTEST ANITA", "ApBk_PtMobile", "+9177002")
        Dim page = Browser.SignedIn("ZT1")
        ' This fills every field, ticks the box and sets a doctor before clearing.
        page.PostBack("btnSearch", "chkSearchUnRegistered", "on", "txtSearchFullName", "ZTEST", "txtSearchMobile", "+9177", "hidDoCode", "ZTD1")
        Assert.Contains("ZTEST ANITA", page.Html)
        page.PostBack("btnClear")
        ' ZTUSER, the signed-in user code, may stay in the page, but every other ZT text must be
        ' gone.
        Assert.DoesNotContain("ZT", page.Html.Replace("ZTUSER", ""))
        Assert.DoesNotContain("+9177", page.Html)
        Assert.DoesNotContain("checked=""checked""", page.Html)
    End Sub

    <Fact>
    Public Sub HistoryColumns_FollowTheHospitalsAppointmentMode()
        AddJohnAndJane()
        ' Token 7 and serial 3 give both columns something to show.
        AddBooking("ZT1", Today.AddDays(1), "ZTD1", "ZTEST JOHN", "ApBk_PtNo", "ZT00000045", "ApBk_Token", 7, "ApBk_SerialNo", 3)
        Dim page = Browser.SignedIn("ZT1")
        page.PostBack("btnSearch", "txtSearchPatientID", "ZT00000045")
        Assert.Contains(">Token</th>", page.Html)
        Assert.DoesNotContain(">SERIALNO</th>", page.Html)

        ' The mode changes in the database without a new sign-in, so the next search must read the
        ' mode again.
        Execute("UPDATE hospital_settings SET AppointmentMode = 'TimeBased' WHERE HoCode = 'ZT1'")
        page.PostBack("btnSearch", "txtSearchPatientID", "ZT00000045")
        Assert.DoesNotContain(">Token</th>", page.Html)
        Assert.Contains(">SERIALNO</th>", page.Html)
    End Sub

End Class
