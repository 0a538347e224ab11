Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class MenuBLL
        ''' <summary>The menus of a module that a user holds rights to in a hospital, ordered by group.
        ''' menuType and menuFor are further codes of the menu table that the caller matches.</summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal menuFor As String) As DataTable
            Return DataAccess.GetDataTable("SELECT g.menugroupid, g.menugroup, m.menuid, m.menuname, m.menuurl" &
                " FROM menus m JOIN menugroups g ON g.menugroupid = m.menugroupid JOIN userrights r ON r.menuid = m.menuid" &
                " WHERE r.hocode = @p0 AND r.usercode = @p1 AND m.module = @p2 AND m.menutype = @p3 AND m.menufor = @p4" &
                " ORDER BY g.menugroupid, m.menuid", hoCode, userCode, moduleCode, menuType, menuFor)
        End Function
    End Class
End Namespace
