Namespace Cylaza.Mediware.CAS.Domain

    Public Class CssdBLL

        ''' <summary>
        ''' The machines of a type ("R" radiology); an empty code means all of them.
        ''' </summary>
        Public Function GetMachines(ByVal EqType As String, ByVal EqCode As String) As DataTable
            Return Db.Query("SELECT EQ_CODE, EQ_NAME FROM MACHINE WHERE EQ_TYPE = @p0 AND (@p1 = '' OR EQ_CODE = @p1) ORDER BY EQ_NAME", EqType, EqCode)
        End Function

        ''' <summary>
        ''' The radiologists; an empty code means all of them.
        ''' </summary>
        Public Function GetDoctorsForRadiology(ByVal DoCode As String) As DataTable
            Return Db.Query("SELECT DO_CODE, DOC_NAME FROM DOCTOR WHERE DO_RADIOLOGIST = 'Y' AND (@p0 = '' OR DO_CODE = @p0) ORDER BY DOC_NAME", DoCode)
        End Function

    End Class

End Namespace
