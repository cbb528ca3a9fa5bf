Imports System.Configuration

' The product's logo, licence type and footer note that the page's header and footer show, from the application's settings.
Public Class AssemblyInfo
    Public Shared Function GetProductLogo() As String
        Return ConfigurationManager.AppSettings("ProductLogo")
    End Function

    Public Shared Function GetLicenseType() As String
        Return ConfigurationManager.AppSettings("LicenseType")
    End Function

    Public Shared Function GetApplicationFooterNote() As String
        Return ConfigurationManager.AppSettings("FooterNote")
    End Function
End Class
