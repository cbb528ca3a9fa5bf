Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' DeletePatientDetails reads Rpc_Code from each listed row, and the remarks, entry, visit and
    ''' doctor from the single receipt argument.
    ''' </summary>
    Public Class ReceiptDTO
        Public Property Do_Code As String
        Public Property Vsc_SlNo As String
        Public Property Rpc_SlNo As String
        Public Property Rpc_CanRemark As String
        Public Property Rpc_userRemark As String
        Public Property Rpc_Ent As String
        Public Property Pt_No As String
        Public Property Rpd_Date As Date
        Public Property Rpc_Code As String
    End Class
End Namespace
