Imports System.Data.OleDb

''' <summary>
''' Moves each scheduled call whose date and time have come from the schedule to the outbox, and
''' marks it processed; calls still in the future stay. Runs until scheduleflag is set.
''' </summary>
Public Class ScheduleThread

    Public Sub CheckSchedule()
        While scheduleflag = False
            Try
                Dim tdr As OleDbDataReader = New OleDbCommand("select * from schedule where status='UnProcessed'", con).ExecuteReader
                While tdr.Read
                    Dim due As String = tdr("scheduledate") & " " & tdr("scheduletime")
                    If IsDate(due) AndAlso CDate(due) <= Now Then
                        SyncLock ObjLock
                            CreateOutBoxEntry(FindNextNo("outbox"), tdr("mobileno"), tdr("audiofile"), tdr("channel"), tdr("priority"), 1)
                        End SyncLock
                        Dim tcom As New OleDbCommand("update schedule set status='Processed' where autono=?", con)
                        tcom.Parameters.AddWithValue("?", tdr("autono"))
                        tcom.ExecuteNonQuery()
                    End If
                End While
                tdr.Close()
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            Threading.Thread.Sleep(1000)
        End While
    End Sub

End Class
