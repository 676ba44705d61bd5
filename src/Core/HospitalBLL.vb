Namespace Cylaza.Sysatro.CAS.Core
    Public Class HospitalBLL
        ''' <summary>
        ''' Returns one entry per HOSPITAL row, ordered by HOC_CODE, whatever criteria holds, so the
        ''' page's first element is the row with the lowest code.
        ''' </summary>
        Public Function Retrieve(ByVal criteria As Domain.Criteria) As List(Of Domain.HospitalDto)
            Dim hospitals As New List(Of Domain.HospitalDto)
            For Each row As DataRow In DataAccess.GetDataTable("SELECT HON_DECIMAL FROM HOSPITAL ORDER BY HOC_CODE").Rows
                hospitals.Add(New Domain.HospitalDto With {.HospitalDecimal = CInt(row("HON_DECIMAL"))})
            Next
            Return hospitals
        End Function
    End Class
End Namespace
