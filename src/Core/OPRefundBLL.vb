Namespace Cylaza.Mediware.CAS.Core

    Public Class OPRefundBLL

        ''' <summary>
        ''' The hospital's first month of the financial year, 1 to 12.
        ''' </summary>
        Public Function GetHON_FMONTH() As Integer
            Return CInt(GetValue("select hon_fmonth from hospital order by ho_code limit 1"))
        End Function

    End Class

End Namespace
