Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The radiology settings of one hospital and outlet.
    ''' </summary>
    Public Class RadiologyParameterDTO
        Public Property CallMode As String
        Public Property CallPatient As String
    End Class

End Namespace
