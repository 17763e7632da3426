Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class HospitalBLL

        ''' <summary>The hospital rows.</summary>
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            Dim hospitals As New List(Of HospitalDto)
            ' The criteria is never read, so every hospital row is returned. Because of ORDER BY
            ' mh_code, the first item is the hospital with the lowest code.
            For Each row As DataRow In GetTable("SELECT hon_decimal FROM hospital ORDER BY mh_code").Rows
                hospitals.Add(New HospitalDto With {.HospitalDecimal = CInt(row("hon_decimal"))})
            Next
            Return hospitals
        End Function
    End Class
End Namespace
