Imports System.Collections.Generic
Imports System.Data
Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core
    Public Class HospitalBLL
        ''' <summary>The hospitals' settings, by hospital code.</summary>
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            Dim hospitals As New List(Of HospitalDto)
            ' The rows come in hospital-code order, so the positions in the list follow that
            ' order.
            For Each row As DataRow In Database.Query("SELECT MHN_DECIMAL FROM HOSPITAL ORDER BY MH_CODE").Rows
                ' Only the decimal count is filled in. CInt throws if the column holds NULL.
                hospitals.Add(New HospitalDto With {.HospitalDecimal = CInt(row("MHN_DECIMAL"))})
            Next
            ' A table with no rows gives an empty list, not Nothing.
            Return hospitals
        End Function
    End Class
End Namespace
