Namespace ASP
Public Class uicomponents_alerts_ascx
    Inherits Global.UIComponents_Alerts
End Class
End Namespace
