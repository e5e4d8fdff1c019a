Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The filter handed to a Retrieve call. The page passes it empty, so every row comes back.
    ''' </summary>
    Public Class Criteria
    End Class

End Namespace
