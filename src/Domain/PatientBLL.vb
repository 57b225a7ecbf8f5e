Namespace Cylaza.Mediware.CAS.Domain
    Public Class PatientBLL

        ''' <summary>Patient numbers are stored as 10 characters: an entry of digits only is padded
        ''' on the left with zeros; any other entry comes back trimmed and upper-cased.</summary>
        Public Function PatientNumberConvert(ByVal text As String) As String
            Dim ptNo As String = Trim(text).ToUpperInvariant()
            If ptNo <> "" AndAlso Not ptNo Like "*[!0-9]*" Then
                Return ptNo.PadLeft(10, "0"c)
            End If
            Return ptNo
        End Function

    End Class
End Namespace
