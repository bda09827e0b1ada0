''' <summary>
''' Opens a SQLite file through SQLiteService, keeps a setting in it through OV and reads it back,
''' then sends one message with SMTP to the host and port given on the command line.
''' Usage: mono Example.exe HOST PORT [DATABASE-FILE]
''' </summary>
Module Program
    Function Main(args() As String) As Integer
        If args.Length < 2 Then
            Console.WriteLine("Usage: mono Example.exe HOST PORT [DATABASE-FILE]")
            Return 2
        End If

        Dim db As New SQLiteService With {.DbFile = If(args.Length > 2, args(2), "example.db")}
        If Not db.Connect() Then
            Console.WriteLine("Cannot open " & db.DbFile)
            Return 1
        End If
        db.Modify("CREATE TABLE IF NOT EXISTS appsettings(property TEXT, value TEXT)")
        Dim ov As New OV(db)
        ov.SetAppSetting("last_run", Now.ToString("yyyy-MM-dd HH:mm:ss"))
        Console.WriteLine("Setting last_run in " & db.DbFile & ": " & ov.GetAppSetting("last_run"))
        db.Disconnect()

        Dim smtp As New SMTP
        AddHandler smtp.ErrorOccurred, Sub(e) Console.WriteLine("SMTP error: " & e)
        Dim msg As New TMailMessage With {.Sender = New MailAddress("me@example.test"), .From = New MailAddress("me@example.test", "BRIROVO example"),
                                          .Subject = "Hello", .Body = "Sent by the BRIROVO example."}
        msg.To.Add("you@example.test")
        Dim sent As Boolean = smtp.Connect(args(0), CInt(args(1))) AndAlso smtp.SendMsg(msg)
        smtp.Disconnect()
        Console.WriteLine(If(sent, "Message sent to ", "Message not sent to ") & args(0) & ":" & args(1))
        Return If(sent, 0, 1)
    End Function
End Module
