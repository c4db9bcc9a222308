Namespace Cylaza.Mediware.CAS.Domain

    Public Class MenuBLL

        ''' <summary>
        ''' The rights (CMENU_UNIQUEID) that a user of a hospital holds in a module ("RD" radiology).
        ''' </summary>
        Public Function GetUserMenuData(ByVal HoCode As String, ByVal UserCode As String, ByVal UserName As String, ByVal ModuleCode As String, ByVal MenuType As String, ByVal MenuId As String) As DataTable
            Return Db.Query("SELECT CMENU_UNIQUEID FROM USER_MENU WHERE HO_CODE = @p0 AND USER_CODE = @p1 AND MODULE = @p2", HoCode, UserCode, ModuleCode)
        End Function

    End Class

End Namespace
