Namespace Cylaza.Mediware.CAS.Domain
    Public Class UserProfileDto
        ''' <summary>
        ''' The "" default marks a failed ValidateUser; a match overwrites it.
        ''' </summary>
        Public Property UserCode As String = ""
        Public Property UserName As String
        Public Property UserDesignation As String
        Public Property GroupCode As String
        Public Property UserPassword As String
    End Class
End Namespace
