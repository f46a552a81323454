Namespace Cylaza.Mediware.CAS.Domain

    Public Class TheaterBLL

        ''' <summary>
        ''' The completed surgeries (those with an end time) of the hospital's theatre bookings, for
        ''' the patients that the condition picks. The condition is SQL that begins with AND; it may
        ''' name THEATBOOK's and PATIENT's columns. SCHEDULEDATE comes as text in dd/MM/yyyy form,
        ''' starttime and endtime in the page's dd/MM/yyyy hh:mm:ss tt form, DURATION as hours and minutes.
        ''' </summary>
        Public Function GetPreviouslyCompletedSurgery(ByVal hoCode As String, ByVal condition As String) As DataTable
            Dim sql As String = "SELECT THEATBOOK.PT_NO, PTC_PTNAME, SURGDESC, 'Dr.' || COALESCE(' ' || DO_NAME, '') AS DONAME," &
                " TO_CHAR(SCHEDULEDATE, 'DD/MM/YYYY') AS SCHEDULEDATE," &
                " TO_CHAR(STARTTIME, 'DD/MM/YYYY HH12:MI:SS AM') AS starttime," &
                " TO_CHAR(ENDTIME, 'DD/MM/YYYY HH12:MI:SS AM') AS endtime," &
                " TO_CHAR(ENDTIME - STARTTIME, 'HH24:MI') AS DURATION" &
                " FROM THEATBOOK JOIN PATIENT ON PATIENT.PT_NO = THEATBOOK.PT_NO" &
                " LEFT JOIN SURGEON ON SURGEON.DO_CODE = THEATBOOK.DO_CODE" &
                " WHERE THEATBOOK.HO_CODE = @HoCode AND THEATBOOK.ENDTIME IS NOT NULL " & condition &
                " ORDER BY THEATBOOK.STARTTIME DESC"
            Using connection As New Npgsql.NpgsqlConnection(Configuration.ConfigurationManager.ConnectionStrings("Theatre").ConnectionString),
                  adapter As New Npgsql.NpgsqlDataAdapter(sql, connection)
                adapter.SelectCommand.Parameters.AddWithValue("HoCode", hoCode)
                Dim table As New DataTable
                adapter.Fill(table)
                Return table
            End Using
        End Function

    End Class

End Namespace
