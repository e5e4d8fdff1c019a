Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One hospital row, as HospitalBLL.Retrieve returns it.
    ''' </summary>
    Public Class HospitalDto
        ''' <summary>Number of decimal places for quantities and amounts.</summary>
        Public Property HospitalDecimal As Integer
    End Class

End Namespace
