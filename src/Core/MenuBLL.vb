Namespace Cylaza.Sysatro.CAS.Core
    Public Class MenuBLL

        ' The menus granted to a user of a hospital for a module and menu type.
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal parent As String) As DataTable
            Return DbHelper.GetDataTable("select cmenu_uniqueid from user_menu_rights where ho_code = @p0 and user_code = @p1 and module = @p2 and menu_type = @p3", hoCode, userCode, moduleCode, menuType)
        End Function
    End Class
End Namespace
