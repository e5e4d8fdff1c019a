Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core

    Public Class HospitalBLL

        ''' <summary>
        ''' The hospital rows. The criteria carries no filter.
        ''' </summary>
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            Dim hospitals As New List(Of HospitalDto)
            ' Reads hon_decimal from every hospital row in ho_code order, so a caller taking the
            ' first element gets the lowest code's decimals; CInt throws on a NULL hon_decimal.
            For Each row As DataRow In GetTable("select hon_decimal from hospital order by ho_code").Rows
                hospitals.Add(New HospitalDto With {.HospitalDecimal = CInt(row.Item("hon_decimal"))})
            Next
            Return hospitals
        End Function

    End Class

End Namespace
