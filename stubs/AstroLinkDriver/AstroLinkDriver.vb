' STAND-IN, not the real thing: a plain stand-in for the telescope driver that leaves requests for
' AstroGemini in the registry under AstroLink\AstroGemini and reads back what AstroGemini
' publishes there, with VB's SaveSetting and GetSetting as the program does (under Mono these
' live in ~/.mono/registry). Each argument "Key=Value" writes a value, in the order given, so a
' request goes after its targets; a bare "Key" prints what is stored under it.
'   AstroLinkDriver TargetRightAscension=05:35:17 TargetDeclination=-05*23:28 SlewToTarget=1
'   AstroLinkDriver RightAscension Declination Slewing
Module AstroLinkDriver

    Sub Main(ByVal args() As String)
        For Each arg As String In args
            Dim equals As Integer = arg.IndexOf("="c)
            If equals > 0 Then
                SaveSetting("AstroLink", "AstroGemini", arg.Substring(0, equals), arg.Substring(equals + 1))
            Else
                Console.WriteLine(arg & "=" & GetSetting("AstroLink", "AstroGemini", arg, ""))
            End If
        Next
    End Sub

End Module
