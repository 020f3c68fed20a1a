Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>Selection passed to a BLL's Retrieve; an empty one selects every row.</summary>
    Public Class Criteria
    End Class
End Namespace
