Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core
    Public Class SettingsBLL
        Public Function GetHospitalSettings() As HospitalSettingsDto
            ' Reads the row with the lowest hospital_code; Rows(0) throws when the table is empty.
            Dim row As DataRow = Db.Query("SELECT central_hospital, appointment_mode FROM hospital ORDER BY hospital_code LIMIT 1").Rows(0)
            ' appointment_mode must spell an enum member exactly, e.g. "TokenBased"; this Parse
            ' overload is case-sensitive and throws otherwise.
            Return New HospitalSettingsDto With {
                .CentralHospital = row("central_hospital"),
                .AppointmentMode = [Enum].Parse(GetType(HospitalSettingsDto.AppointmentModes), row("appointment_mode"))}
        End Function
    End Class
End Namespace
