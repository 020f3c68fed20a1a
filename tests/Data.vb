Imports Npgsql

''' <summary>Each test's own rows, in a hospital of its own, in the started site's database.</summary>
Public Module Data
    Private ReadOnly random As New Random()

    ''' <summary>A number of the given length that no other test uses.</summary>
    Public Function NewNumber(ByVal length As Integer) As String
        SyncLock random
            Return String.Concat(Enumerable.Range(0, length).Select(Function(i) random.Next(10).ToString()))
        End SyncLock
    End Function

    Public Function NewHospital() As String
        Return "T" & NewNumber(6)
    End Function

    ''' <summary>Adds a refund of an advance of 500 that the patient paid in the hospital.</summary>
    Public Sub AddRefund(ByVal hospital As String, ByVal patientNo As String, ByVal patientName As String, ByVal advanceNo As String,
                         ByVal refundNo As String, ByVal refundDate As Date, ByVal amount As Decimal, Optional ByVal cancel As String = "N")
        Using connection As New NpgsqlConnection("Host=localhost;Port=5433;Database=refund;Username=postgres")
            connection.Open()
            Using command As New NpgsqlCommand(
                "INSERT INTO Patient VALUES (@pt, 'Mr.', @name) ON CONFLICT DO NOTHING;" &
                "INSERT INTO OPADVANCE VALUES (@ar, @ho, @pt, 500) ON CONFLICT DO NOTHING;" &
                "INSERT INTO REFUNDOPADVANCE VALUES (@ho || '-' || @rf, @ho, @rf, @date, @ar, @amount, @cancel)", connection)
                command.Parameters.AddWithValue("pt", patientNo)
                command.Parameters.AddWithValue("name", patientName)
                command.Parameters.AddWithValue("ar", advanceNo)
                command.Parameters.AddWithValue("ho", hospital)
                command.Parameters.AddWithValue("rf", refundNo)
                command.Parameters.AddWithValue("date", NpgsqlTypes.NpgsqlDbType.Date, refundDate)
                command.Parameters.AddWithValue("amount", amount)
                command.Parameters.AddWithValue("cancel", If(CObj(cancel), DBNull.Value))
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
