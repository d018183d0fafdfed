' Stand-in for the desktop's mail handler, which these machines lack; it writes no mail.
' Mono's shell-execute of "mailto:ADDRESS" runs a program of exactly that name from the working
' folder, so ./start links that name to this program in the folder it starts from. It reports the
' address on standard output, and appends the same line to the file named by MAIL_HANDLER_LOG
' when that is set.
Module MailHandler
    Sub Main()
        Dim Target As String = IO.Path.GetFileName(Environment.GetCommandLineArgs()(0))
        Dim Report As String = "Mail handler stand-in: a message to " & Target.Substring(Target.IndexOf(":") + 1)
        Console.WriteLine(Report)
        Dim Log As String = Environment.GetEnvironmentVariable("MAIL_HANDLER_LOG")
        If Log <> "" Then
            IO.File.AppendAllText(Log, Report & vbLf)
        End If
    End Sub
End Module
