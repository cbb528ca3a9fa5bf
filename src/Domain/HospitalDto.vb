Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' One hospital row as HospitalBLL.Retrieve maps it.
    ''' </summary>
    Public Class HospitalDto
        Public Property HospitalCode As String
        Public Property HospitalName As String
        Public Property HospitalAddress1 As String
        Public Property HospitalAddress2 As String
        Public Property HospitalAddress3 As String
        Public Property HospitalAddress4 As String
        ''' <summary>
        ''' Decides whether sign-in stores HospitalCode as HoCode.
        ''' </summary>
        Public Property CentralHospital As Boolean
    End Class
End Namespace
