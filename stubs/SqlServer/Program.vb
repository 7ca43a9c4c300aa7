' Stand-in for SQL Server, not SQL Server itself: a small TDS server on loopback that speaks the part of the
' protocol that Mono's SqlClient uses and hands every statement on to SQLite, one database file per name.
' Usage: dotnet run --project stubs/SqlServer -- <folder> [port] [<database>=<script.sql> ...]
Module Program
    Public DataFolder As String

    Sub Main(args As String())
        DataFolder = args(0)
        Directory.CreateDirectory(DataFolder)
        Dim port As Integer = 1433
        For Each arg In args.Skip(1)
            If IsNumeric(arg) Then
                port = CInt(arg)
            Else
                RunScript(arg.Split("="c)(0), File.ReadAllText(arg.Substring(arg.IndexOf("="c) + 1)))
            End If
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1," & port & ", databases in " & DataFolder)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim session As New TdsSession(client)
            Call New Thread(AddressOf session.Run) With {.IsBackground = True}.Start()
        Loop
    End Sub

    ' Runs a T-SQL script, its batches split on GO lines, into the named database.
    Sub RunScript(database As String, script As String)
        Using conn = TSql.Open(database)
            For Each batch In Regex.Split(script, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If batch.Trim() = "" Then Continue For
                Using cmd As New SqliteCommand(TSql.Translate(batch), conn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub
End Module
