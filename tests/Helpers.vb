Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers
    ReadOnly Property DataFile As String
        Get
            Return Path.Combine(Application.StartupPath, "data", "VoiceData.mdb")
        End Get
    End Property

    ' The program's database made anew from schema.sql, as at a first start.
    Sub Fresh()
        For Each c In {con, con1, con2, con3, condel}
            c.Close()
        Next
        File.Delete(DataFile)
        Connect()
    End Sub

    ' Reads or writes the database file directly, beside the program's own connections.
    Function Query(ByVal sql As String) As List(Of String)
        Dim found As New List(Of String)
        Using c As New SqliteConnection("Data Source=" & DataFile)
            c.Open()
            Using r = New SqliteCommand(sql, c).ExecuteReader()
                While r.Read()
                    found.Add(Convert.ToString(r.GetValue(0)))
                End While
            End Using
        End Using
        Return found
    End Function

    ' Waits up to ten seconds for the condition.
    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(10)
        While Not condition() And Now < until
            Threading.Thread.Sleep(100)
        End While
        Return condition()
    End Function

    ' Whether a server answers the URL.
    Function Responds(ByVal url As String) As Boolean
        Try
            Using client As New Net.WebClient
                client.DownloadString(url)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Runs the action, closing each message box it opens; returns their titles.
    Function Answering(ByVal action As Action) As List(Of String)
        Dim titles As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then titles.Add(f.Text) : f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return titles
    End Function
End Module
