Namespace Cylaza.Mediware.CAS.Core
    Public Class MenuBLL
        ' The menus of the module, of the listed types ("R,E") and the kind, that the user's group may use at the clinic.
        Public Function GetUserMenuData(clinicCode As String, userCode As String, userName As String, moduleName As String, menuTypes As String, menuKind As String) As DataTable
            Return Db.Query("SELECT m.menu_group_id AS ""MenuGroupId"", m.menu_group AS ""MenuGroup"", m.menu_id AS ""MenuId"", m.menu_name AS ""MenuName"", " &
                            "m.menu_url AS ""MenuUrl"", m.report_code AS ""ReportCode"", m.module AS ""Module"", m.cmenu_uniqueid AS ""CMENU_UNIQUEID"" " &
                            "FROM menu m JOIN group_menu g ON g.menu_id = m.menu_id JOIN users u ON u.grp_code = g.grp_code " &
                            "WHERE g.mh_code = @p0 AND u.us_code = @p1 AND m.module = @p2 AND m.menu_type = ANY(@p3) AND m.menu_kind = @p4 " &
                            "ORDER BY m.menu_group_id, m.menu_id", clinicCode, userCode, moduleName, menuTypes.Split(","c), menuKind)
        End Function
    End Class
End Namespace
