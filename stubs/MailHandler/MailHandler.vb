' Stand-in for the desktop's mail handler, which these machines lack; it writes no mail.
' Mono's shell-execute of "mailto:ADDRESS" runs an executable of exactly that name found on PATH,
' so the start command puts a copy of this program on PATH under that name. It reports the
' address on standard output, and appends the same line to the file named by MAIL_HANDLER_LOG
' when that is set.
Module MailHandler
    Sub Main()
        Dim Target As String = IO.Path.GetFileName(Environment.GetCommandLineArgs()(0))
        Dim Report As String = "Mail handler stand-in: a message to " & Target.Substring(Target.IndexOf(":") + 1)
        Console.WriteLine(Report)
        If Environment.GetEnvironmentVariable("MAIL_HANDLER_LOG") <> "" Then
            IO.File.AppendAllText(Environment.GetEnvironmentVariable("MAIL_HANDLER_LOG"), Report & vbLf)
        End If
    End Sub
End Module
