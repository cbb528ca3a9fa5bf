Namespace Cylaza.Mediware.CAS.Core
    Public Class OPAdvanceBLL
        ' The discount authorities that the user may use.
        Public Function GetDiscountAuthority(userCode As String) As DataTable
            ' Only authorities joined to the user's code come back, sorted by description; a user
            ' with none gets an empty table.
            Return Db.Query("SELECT a.da_code AS ""DA_CODE"", a.dac_desc AS ""DAC_DESC"" FROM discount_authority a " &
                            "JOIN user_discount_authority u ON u.da_code = a.da_code WHERE u.us_code = @p0 ORDER BY a.dac_desc", userCode)
        End Function
    End Class
End Namespace
