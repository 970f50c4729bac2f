Namespace Cylaza.Mediware.CAS.Core

    Public Class PatientBLL

        ' The patient number as stored: 10 characters, digits padded with leading zeros.
        Public Function PatientNumberConvert(text As String) As String
            text = text.Trim().ToUpper()
            If text.Length > 0 AndAlso text.Length < 10 AndAlso text.All(AddressOf Char.IsDigit) Then
                Return text.PadLeft(10, "0"c)
            End If
            Return text
        End Function

    End Class

End Namespace
