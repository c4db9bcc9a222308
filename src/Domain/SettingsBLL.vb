Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    Public Class SettingsBLL

        ''' <summary>
        ''' The hospital's settings; WebImagePath is "" while none are saved.
        ''' </summary>
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim dtTable As DataTable = Db.Query("SELECT WEB_IMAGE_PATH FROM HOSPITAL_SETTINGS LIMIT 1")
            Return New HospitalSettingsDto With {.WebImagePath = If(dtTable.Rows.Count > 0, CStr(dtTable.Rows(0)("WEB_IMAGE_PATH")), "")}
        End Function

    End Class

End Namespace
