Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>Appointment bookings, of registered patients and of people not yet registered.</summary>
    Public Class AppointmentBLL

        ''' <summary>
        ''' The people of the bookings matching the criteria (fields ApBk_PtMobile, ApBk_PtName,
        ''' ApBk_PtNo, ApBk_AppHospitalCode), each once; ApBk_PtNo is null for one not registered.
        ''' </summary>
        ''' <param name="orderBy">The order of the rows; "" orders them by name.</param>
        Public Function retrivePatientAppointment(criteria As Core.Criteria, orderBy As String) As Core.DataTable
            If orderBy = "" Then orderBy = "ApBk_PtName"
            Return Core.Database.Query("SELECT DISTINCT ApBk_PtNo, ApBk_PtName, ApBk_PtMobile, ApBk_PtEmail, ApBk_PtAddress AS PTC_ADD1 FROM appointment_booking", criteria, orderBy)
        End Function

        ''' <summary>The patient's bookings from <paramref name="fromDate"/> on.</summary>
        Public Function GetAppointmentHistory(patientNumber As String, fromDate As Date, maxRows As Integer, latestFirst As Boolean, doctorCode As String) As Core.DataTable
            Dim command As New MySqlConnector.MySqlCommand()
            command.Parameters.AddWithValue("@ptNo", patientNumber)
            Return History(command, "b.ApBk_PtNo = @ptNo", fromDate, maxRows, latestFirst, doctorCode)
        End Function

        ''' <summary>
        ''' The bookings with that mobile and that name from <paramref name="fromDate"/> on; an
        ''' empty mobile or name does not filter.
        ''' </summary>
        Public Function GetUnRegisteredAppointments(mobile As String, name As String, fromDate As Date, maxRows As Integer, latestFirst As Boolean, doctorCode As String) As Core.DataTable
            Dim command As New MySqlConnector.MySqlCommand()
            command.Parameters.AddWithValue("@mobile", mobile)
            command.Parameters.AddWithValue("@name", name)
            Return History(command, "(@mobile = '' OR b.ApBk_PtMobile = @mobile) AND (@name = '' OR b.ApBk_PtName = @name)", fromDate, maxRows, latestFirst, doctorCode)
        End Function

        ''' <summary>
        ''' The history grid's rows of the bookings matching <paramref name="filter"/>: at most
        ''' <paramref name="maxRows"/> from <paramref name="fromDate"/> on, only that doctor's
        ''' unless <paramref name="doctorCode"/> is empty, earliest first unless
        ''' <paramref name="latestFirst"/>.
        ''' </summary>
        Private Function History(command As MySqlConnector.MySqlCommand, filter As String, fromDate As Date, maxRows As Integer, latestFirst As Boolean, doctorCode As String) As Core.DataTable
            command.Parameters.AddWithValue("@fromDate", fromDate)
            command.Parameters.AddWithValue("@doCode", doctorCode)
            command.Parameters.AddWithValue("@maxRows", maxRows)
            command.CommandText = "SELECT b.ApBk_DateTime AS Ptd_datetime, b.ApBk_Token AS Token, b.ApBk_SerialNo AS SERIALNO, c.MhcDesc AS MHC_DESC," &
                " d.DoName AS DOC_NAME, b.ApBk_Status AS Status, b.ApBk_Remarks AS ptc_remarks, b.ApBk_SlNo AS val, b.ApBk_DoCode AS do_code," &
                " b.ApBk_SlNo AS bk_slno, b.ApBk_AppHospitalCode AS LH_CODE, b.ApBk_SessionCode AS SESSIONCODE" &
                " FROM appointment_booking b LEFT JOIN doctor d ON d.DoCode = b.ApBk_DoCode LEFT JOIN clinic c ON c.MhcCode = b.ApBk_MhcCode" &
                " WHERE " & filter & " AND b.ApBk_DateTime >= @fromDate AND (@doCode = '' OR b.ApBk_DoCode = @doCode)" &
                " ORDER BY b.ApBk_DateTime" & If(latestFirst, " DESC", "") & " LIMIT @maxRows"
            Return Core.Database.Fill(command)
        End Function

    End Class

End Namespace
