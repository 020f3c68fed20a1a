Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>A hospital's settings row.</summary>
    Public Class HospitalDto
        ''' <summary>Number of decimals that the hospital's amounts are shown with.</summary>
        Public Property HospitalDecimal As Integer
    End Class
End Namespace
