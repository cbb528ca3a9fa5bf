Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' The class declares no members.
    ''' </summary>
    Public Class DoctorDto
    End Class
End Namespace
