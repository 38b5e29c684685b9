<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: the database of the site's web.config and the site at SITE_URL, both
''' started by the README's test command. Rows a test inserts have keys and names starting with
''' "ZT" and are removed before and after each test.
''' </summary>
Public MustInherit Class SiteTest
    Implements IDisposable

    Protected Shared ReadOnly Today As Date = Date.Today

    Protected Sub New()
        RemoveTestRows()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveTestRows()
    End Sub

    Private Shared Sub RemoveTestRows()
        Execute("DELETE FROM appointment_booking WHERE ApBk_AppHospitalCode LIKE 'ZT%' OR ApBk_PtNo LIKE 'ZT%'")
        For Each table As String In {"patient WHERE PtNo", "doctor WHERE DoCode", "clinic WHERE MhcCode", "hospital_settings WHERE HoCode"}
            Execute("DELETE FROM " & table & " LIKE 'ZT%'")
        Next
    End Sub

    ''' <summary>Runs the SQL with the values as parameters @p0, @p1, ...</summary>
    Protected Shared Sub Execute(sql As String, ParamArray values() As Object)
        Using connection As New MySqlConnector.MySqlConnection(Configuration.ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            connection.Open()
            Using command As New MySqlConnector.MySqlCommand(sql, connection)
                For index As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" & index, values(index))
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Inserts one row: column names and values in pairs.</summary>
    Protected Shared Sub Insert(table As String, ParamArray columnsAndValues() As Object)
        Dim columns As New List(Of String), values As New List(Of Object)
        For index As Integer = 0 To columnsAndValues.Length - 1 Step 2
            columns.Add(columnsAndValues(index))
            values.Add(columnsAndValues(index + 1))
        Next
        Execute("INSERT INTO " & table & " (" & String.Join(", ", columns) & ") VALUES (" &
                String.Join(", ", columns.Select(Function(c, index) "@p" & index)) & ")", values.ToArray())
    End Sub

    Protected Shared Sub AddHospital(hoCode As String, mode As String)
        Insert("hospital_settings", "HoCode", hoCode, "HoName", "Test hospital " & hoCode, "AppointmentMode", mode)
    End Sub

    Protected Shared Sub AddPatient(ptNo As String, name As String, ParamArray more() As Object)
        Insert("patient", New Object() {"PtNo", ptNo, "PtFullName", name}.Concat(more).ToArray())
    End Sub

    ''' <summary>A booking at the hospital, the doctor and clinic made as needed, at a time of that day.</summary>
    Protected Shared Sub AddBooking(hoCode As String, day As Date, doCode As String, name As String, ParamArray more() As Object)
        Execute("INSERT IGNORE INTO doctor (DoCode, DoName) VALUES (@p0, @p1)", doCode, "Dr " & doCode)
        Execute("INSERT IGNORE INTO clinic (MhcCode, MhcDesc) VALUES ('ZTC', 'ZT Clinic')")
        Insert("appointment_booking", New Object() {"ApBk_AppHospitalCode", hoCode, "ApBk_DateTime", day.AddHours(10), "ApBk_DoCode", doCode,
               "ApBk_MhcCode", "ZTC", "ApBk_PtName", name}.Concat(more).ToArray())
    End Sub

End Class
