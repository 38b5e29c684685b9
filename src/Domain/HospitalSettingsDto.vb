Namespace Cylaza.Mediware.CAS.Domain

    Public Class HospitalSettingsDto

        ''' <summary>Whether a hospital's appointments are given by time (serial number) or by token.</summary>
        Public Enum AppointmentModes
            TimeBased
            TokenBased
        End Enum

        Public Property AppointmentMode As AppointmentModes

    End Class

End Namespace
