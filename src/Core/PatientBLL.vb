Namespace Cylaza.Sysatro.CAS.Core
    Public Class PatientBLL
        ''' <summary>Length of a stored patient number.</summary>
        Private Const PatientNumberLength As Integer = 10

        ''' <summary>The stored form of a typed patient ID: left-padded with zeros.</summary>
        Public Function PatientNumberConvert(ByVal patientNumber As String) As String
            Return patientNumber.PadLeft(PatientNumberLength, "0"c)
        End Function
    End Class
End Namespace
