Namespace Cylaza.Sysatro.CAS.Core
    Public Class PatientBLL
        ' A patient ID is stored as 10 characters: its letters upper-cased, the digits after them left-padded with zeros.
        Public Function PatientNumberConvert(ByVal patientNo As String) As String
            patientNo = patientNo.Trim().ToUpperInvariant()
            Dim prefixLength As Integer = 0
            While prefixLength < patientNo.Length AndAlso Char.IsLetter(patientNo(prefixLength))
                prefixLength += 1
            End While
            Dim digits As String = patientNo.Substring(prefixLength)
            If digits.Length = 0 OrElse Not digits.All(AddressOf Char.IsDigit) Then
                Return patientNo
            End If
            Return patientNo.Substring(0, prefixLength) & digits.PadLeft(10 - prefixLength, "0"c)
        End Function
    End Class
End Namespace
