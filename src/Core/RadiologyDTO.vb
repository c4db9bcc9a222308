Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' One radiology booking, by its serial number.
    ''' </summary>
    Public Class RadiologyDTO
        Public Property BK_SlNo As Long
    End Class

End Namespace
