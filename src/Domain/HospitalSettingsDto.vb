Namespace Cylaza.Mediware.CAS.Domain
    Public Class HospitalSettingsDto
        ''' <summary>
        ''' Names must match appointment_mode text exactly for SettingsBLL's Enum.Parse.
        ''' </summary>
        Public Enum AppointmentModes
            TimeBased
            TokenBased
        End Enum

        Public Property CentralHospital As Boolean
        Public Property AppointmentMode As AppointmentModes
    End Class
End Namespace
