Namespace Cylaza.Mediware.CAS.Domain

    Public Class PatientBLL

        ''' <summary>
        ''' Returns the typed patient number in the form that PT_NO is stored in: upper case.
        ''' </summary>
        Public Function PatientNumberConvert(ByVal number As String) As String
            Return number.ToUpper()
        End Function

    End Class

End Namespace
