Imports System.Diagnostics
Imports System.IO
Imports System.Reflection

''' <summary>
''' Starts the controller stand-in (stubs/GeminiStandIn) on a pseudo-terminal linked as COM1 in the
''' tests' folder, as ../../start does, and stops it again. One per test class.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Private ReadOnly Socat As Process
    Private Shared ReadOnly Trace As New Text.StringBuilder

    ''' <summary>Every command the stand-in has received, one a line, as it traces them.</summary>
    Public Shared Function Received() As String
        Pump(Function() False, 0.3)
        SyncLock Trace
            Return Trace.ToString()
        End SyncLock
    End Function

    ''' <summary>Stops ("STOP") or resumes ("CONT") the stand-in's process, as a mount that falls silent.</summary>
    Public Shared Sub Signal(ByVal name As String)
        Process.Start("pkill", "-" & name & " -f ""^mono .*GeminiStandIn.exe""").WaitForExit()
    End Sub

    Public Sub New()
        Me.New("--online")
    End Sub

    Protected Sub New(ByVal args As String)
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.SetCurrentDirectory(folder)
        File.Delete(Path.Combine(folder, "COM1"))
        Socat = Process.Start(New ProcessStartInfo("socat",
            "PTY,link=COM1,raw,echo=0 ""EXEC:mono " & Path.Combine(folder, "GeminiStandIn.exe") & " " & args & """") With {.UseShellExecute = False, .RedirectStandardError = True})
        AddHandler Socat.ErrorDataReceived, Sub(sender, e)
                                                SyncLock Trace
                                                    Trace.AppendLine(e.Data)
                                                End SyncLock
                                            End Sub
        Socat.BeginErrorReadLine()
        Ui.Pump(Function() File.Exists(Path.Combine(folder, "COM1")), 10)
        SaveSetting("AstroGemini", "5.0", "PortName", "COM1")
        SaveSetting("AstroGemini", "5.0", "Mount", "5")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Disconnect()
        If Not Socat.HasExited Then Socat.Kill()
        Socat.WaitForExit()
    End Sub
End Class

''' <summary>The stand-in at power-on, asking for the GPS site first.</summary>
Public Class StandInAtPowerOn
    Inherits StandIn
    Public Sub New()
        MyBase.New("")
    End Sub
End Class

''' <summary>Drives the program's own forms the way a user does, from the test thread.</summary>
Public Module Ui

    Public ReadOnly Property Main As FormGemini
        Get
            Return AstroGemini.My.MyProject.Forms.FormGemini
        End Get
    End Property

    ''' <summary>Runs the message loop until the condition holds; False when the time runs out.</summary>
    Public Function Pump(ByVal condition As Func(Of Boolean), ByVal seconds As Double) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Waits inside whatever modal loop is running for forms whose type name is given, then runs
    ''' the action once on each of the next ones, as many as given. Returns a list that holds what
    ''' the action returned.
    ''' </summary>
    Public Function WhenShown(ByVal typeName As String, ByVal action As Func(Of Form, String), Optional ByVal count As Integer = 1) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New List(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.GetType().Name = typeName AndAlso f.Visible AndAlso Not handled.Contains(f) Then
                                           handled.Add(f)
                                           If handled.Count = count Then timer.Stop()
                                           seen.Add(action(f))
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return seen
    End Function

    ''' <summary>
    ''' Answers the next message boxes, as many as given, with the given result, and keeps each one's
    ''' caption and text as "caption|text".
    ''' </summary>
    Public Function Answer(ByVal result As DialogResult, Optional ByVal count As Integer = 1) As List(Of String)
        Return WhenShown("MessageBoxForm", Function(box)
                                               Dim text As Object = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                                               box.DialogResult = result
                                               Return box.Text & "|" & CStr(text)
                                           End Function, count)
    End Function

    Public Function IsOpen(ByVal typeName As String) As Boolean
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = typeName AndAlso f.Visible Then Return True
        Next
        Return False
    End Function

    Public Sub Press(ByVal control As Control, ByVal methodName As String)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        control.GetType().GetMethod(methodName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {args})
    End Sub

    ''' <summary>The colour an LED picture shows at its centre: "Red", "Green", "Yellow" or "Black".</summary>
    Public Function Led(ByVal box As PictureBox) As String
        Dim c As Drawing.Color = CType(box.Image, Drawing.Bitmap).GetPixel(8, 8)
        If c.R > 128 AndAlso c.G > 128 Then Return "Yellow"
        If c.R > 128 Then Return "Red"
        If c.G > 128 Then Return "Green"
        Return "Black"
    End Function

    ''' <summary>Degrees of a reply such as "+45*30:15" or "180*00:00".</summary>
    Public Function Degrees(ByVal text As String) As Double
        Dim parts() As String = text.TrimStart("+"c, "-"c).Split("*"c, ":"c)
        Dim value As Double = Val(parts(0)) + Val(parts(1)) / 60 + Val(parts(2)) / 3600
        Return If(text.StartsWith("-"), -value, value)
    End Function

    Public Function Declination() As Double
        Return Degrees(GeminiGetLx(":GD#"))
    End Function

    Public Sub Connect()
        Main.Show()
        If Not Main.MenuConnect.Checked Then Main.MenuConnect.PerformClick()
        Assert.True(Pump(Function() Main.StatusConnect.Text = "Online" AndAlso Not G_FirstLoop, 40), "not online: " & Main.StatusConnect.Text)
    End Sub

    Public Sub Disconnect()
        If Main.MenuConnect.Checked Then
            Main.MenuConnect.PerformClick()
            Pump(Function() Main.StatusAr.Text = "-", 10)
        End If
    End Sub

    ''' <summary>Waits for the next online poll to have run.</summary>
    Public Sub NextPoll()
        Dim before As String = GetSetting("AstroLink", "AstroGemini", "Connected", "0")
        SaveSetting("AstroLink", "AstroGemini", "Connected", "poll")
        Assert.True(Pump(Function() GetSetting("AstroLink", "AstroGemini", "Connected", "") <> "poll", 20))
    End Sub
End Module
