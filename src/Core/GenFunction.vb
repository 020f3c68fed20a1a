Imports System.Globalization
Imports System.Web

Namespace Cylaza.Sysatro.CAS.Core
    Public Class GenFunction
        ''' <summary>Sends a visitor who has not signed in to a hospital to the sign-in page, and back here after it.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If String.IsNullOrEmpty(CStr(context.Session("HoCode"))) Then
                context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        ''' <summary>Reads the text in exactly the given format; says whether it is such a date.</summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function
    End Class
End Namespace
