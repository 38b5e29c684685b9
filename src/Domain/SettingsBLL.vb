Namespace Cylaza.Mediware.CAS.Domain

    Public Class SettingsBLL

        ''' <summary>The settings of the signed-in user's hospital (Session("HoCode")).</summary>
        Public Function GetHospitalSettings() As HospitalSettingsDto
            ' Fill supplies the connection and sets ORACLE sql_mode on it first.
            Dim command As New MySqlConnector.MySqlCommand("SELECT AppointmentMode FROM hospital_settings WHERE HoCode = @hoCode")
            command.Parameters.AddWithValue("@hoCode", System.Web.HttpContext.Current.Session("HoCode"))
            ' Only the first row is read, so the hospital needs a settings row, and its text must
            ' name a mode, such as "TokenBased".
            Return New HospitalSettingsDto With {
                .AppointmentMode = [Enum].Parse(GetType(HospitalSettingsDto.AppointmentModes), Core.Database.Fill(command)(0)("AppointmentMode"))}
        End Function

    End Class

End Namespace
