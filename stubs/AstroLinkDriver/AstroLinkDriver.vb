' STAND-IN, not the real thing: a plain stand-in for the telescope driver that leaves requests for
' AstroGemini in the registry under AstroLink\AstroGemini and reads back what AstroGemini
' publishes there, with VB's SaveSetting and GetSetting as the program does (under Mono these
' live in ~/.mono/registry). Each argument "Key=Value" writes a value, in the order given, so a
' request goes after its targets; a bare "Key" prints what is stored under it. Under Mono the
' section is one file that AstroGemini rewrites in bursts while online, so each write and read
' waits until a burst of that file has ended and lands before the next.
'   AstroLinkDriver TargetRightAscension=05:35:17 TargetDeclination=-05*23:28 SlewToTarget=1
'   AstroLinkDriver RightAscension Declination Slewing
Module AstroLinkDriver

    ReadOnly Values As New IO.FileInfo(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), _
        ".mono/registry/CurrentUser/software/vb and vba program settings/astrolink/astrogemini/values.xml"))

    ' Waits for the end of a burst (a change, then 20 ms without one), or 250 ms without any.
    Sub WaitForStill()
        Dim seen As String = Stamp(), changed As Boolean = False, still As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do Until (changed AndAlso still.ElapsedMilliseconds >= 20) OrElse still.ElapsedMilliseconds >= 250
            Threading.Thread.Sleep(2)
            Dim now As String = Stamp()
            If now <> seen Then seen = now : changed = True : still.Restart()
        Loop
    End Sub

    Function Stamp() As String
        Values.Refresh()
        Return If(Values.Exists, Values.LastWriteTimeUtc.Ticks & "/" & Values.Length, "")
    End Function

    Sub Main(ByVal args() As String)
        For Each arg As String In args
            WaitForStill()
            Dim equals As Integer = arg.IndexOf("="c)
            If equals > 0 Then
                SaveSetting("AstroLink", "AstroGemini", arg.Substring(0, equals), arg.Substring(equals + 1))
            Else
                Console.WriteLine(arg & "=" & GetSetting("AstroLink", "AstroGemini", arg, ""))
            End If
        Next
    End Sub

End Module
