Public Partial Class UIComponents_Alerts
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' As a public property of a UserControl, it can be set as an attribute where the control is
    ''' placed.
    ''' </summary>
    Public Property CurrentModule As String
End Class
