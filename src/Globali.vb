' Holds the application-wide state and the serial helpers that talk to the Gemini mount through
' FormGemini.SerialPortGemini, which must be open before any helper is called. The query helpers
' discard pending input, write a command and read up to the '#' terminator, returning "TimeOut"
' when the port times out. Native commands carry an id, a parameter and an XOR checksum character.
' Two status readers unpack numeric replies into the GemStatus_ and PecStatus_ flags.
' GeminiHcCommand emulates key presses and waits for display text, and SetAscomSpeed turns a
' stored speed into slew or centering rates.
Option Explicit On
Option Strict On
Imports System.Threading

Module Globali

    Public G_HcScript As String
    ''' <summary>
    ''' GeminiHcCommand reads this flag on every pass of its wait loop, where it sends a stop and
    ''' ends the wait once the mount falls silent.
    ''' </summary>
    Public G_HcCancel As Boolean

    Public G_ParkMode As String = ""

    Public G_NextAction As String = ""

    Public G_FirstLoop As Boolean = True

    Public G_PecMax As Integer = 25600

    Public G_ObjectName As String
    Public G_ObjectAr As String
    Public G_ObjectDec As String
    Public G_SiteIndex As Integer
    Public Array_SiteNames As New ArrayList
    Public Array_Coordinates As New ArrayList
    Public G_OldSlewSpeed As Integer
    Public G_OldCenteringSpeed As Integer
    Public G_FileAction As String
    Public G_FileName As String

    ''' <summary>
    ''' These six flags are all overwritten by each GeminiGetStatus call.
    ''' </summary>
    Public GemStatus_Aligned As Boolean = False
    Public GemStatus_UsingModel As Boolean = False
    Public GemStatus_ObjSelected As Boolean = False
    Public GemStatus_Goto As Boolean = False
    Public GemStatus_Limits As Boolean = False
    Public GemStatus_J2000 As Boolean = False

    ''' <summary>
    ''' These six flags are all overwritten by each GeminiPecStatus call.
    ''' </summary>
    Public PecStatus_Active As Boolean = False
    Public PecStatus_Data As Boolean = False
    Public PecStatus_TrainProgress As Boolean = False
    Public PecStatus_TrainComplete As Boolean = False
    Public PecStatus_TrainWillStart As Boolean = False
    Public PecStatus_Backup As Boolean = False

    Public C_SideralDay As Double = 86164.0905
    ''' <summary>
    ''' Degrees per second at the sidereal rate, 360 / 86164.0905 ≈ 0.0041781. SetAscomSpeed divides
    ''' by it to express a speed as a multiple of tracking rate.
    ''' </summary>
    Public C_OneTrack As Double = 360# / C_SideralDay

    Public G_NowMoving As String = ""

    Public Function GeminiGetLx(ByVal LxCommand As String) As String

        ' Stale input is dropped first so that old bytes are not read as this reply. ReadTo
        ' returns the text without the '#'.
        FormGemini.SerialPortGemini.DiscardInBuffer()
        FormGemini.SerialPortGemini.Write(LxCommand)

        Try
            GeminiGetLx = FormGemini.SerialPortGemini.ReadTo("#")
        Catch ex As System.TimeoutException
            GeminiGetLx = "TimeOut"
        End Try

    End Function

    Public Function GeminiGetLxHighPrecision() As Boolean
        ' T if high precision mode
        Dim Precision As String
        Dim n As Integer

        Precision = ""
        ' Set High Precision Mode
        FormGemini.SerialPortGemini.Write(":P#")

        For n = 1 To 14
            ' Exactly 14 characters are read, the length of "HIGH PRECISION", and the result is
            ' True only on an exact match.
            Precision = Precision & Chr(FormGemini.SerialPortGemini.ReadChar)
        Next
        GeminiGetLxHighPrecision = (Precision = "HIGH PRECISION")
    End Function

    Public Function GeminiGetLxChar(ByVal LxCommand As String) As String

        FormGemini.SerialPortGemini.DiscardInBuffer()
        FormGemini.SerialPortGemini.Write(LxCommand)

        Try
            ' ReadChar returns a character code, which Chr turns back into a one-character string.
            GeminiGetLxChar = Chr(FormGemini.SerialPortGemini.ReadChar())
        Catch ex As System.TimeoutException
            GeminiGetLxChar = "TimeOut"
        End Try

    End Function

    Public Function GeminiGetNative(ByVal Id As Integer, Optional ByVal Parameter As String = "") As String
        Dim NativeCommand As String

        NativeCommand = "<" & Id.ToString & ":" & Parameter
        ' For Id 99 with no parameter, the checksum over "<99:" is 60 Xor 57 Xor 57 Xor 58 = 6,
        ' plus 64 = 70 ('F'), so "<99:F#" is sent.
        NativeCommand = NativeCommand & NativeChecksum(NativeCommand) & "#"
        FormGemini.SerialPortGemini.DiscardInBuffer()
        FormGemini.SerialPortGemini.Write(NativeCommand)
        Try
            GeminiGetNative = FormGemini.SerialPortGemini.ReadTo("#")
            ' The checksum that ends a reply is dropped; the timeout marker below stays whole.
            If Len(GeminiGetNative) > 0 Then GeminiGetNative = Left(GeminiGetNative, Len(GeminiGetNative) - 1)
        Catch ex As System.TimeoutException
            GeminiGetNative = "TimeOut"
        End Try
    End Function

    Public Sub GeminiGetStatus()
        Dim GemStatus As Integer

        ' The reply is a bit sum that is peeled from 32 down to 1. For example, 41 = 32 + 8 + 1
        ' sets J2000, Goto and Aligned. Val("TimeOut") is 0, so a timeout clears every flag.
        GemStatus = CInt(Val(GeminiGetNative(99)))
        If GemStatus >= 32 Then
            GemStatus_J2000 = True
            GemStatus = GemStatus - 32
        Else
            GemStatus_J2000 = False
        End If
        If GemStatus >= 16 Then
            GemStatus_Limits = True
            GemStatus = GemStatus - 16
        Else
            GemStatus_Limits = False
        End If
        If GemStatus >= 8 Then
            GemStatus_Goto = True
            GemStatus = GemStatus - 8
        Else
            GemStatus_Goto = False
        End If
        If GemStatus >= 4 Then
            GemStatus_ObjSelected = True
            GemStatus = GemStatus - 4
        Else
            GemStatus_ObjSelected = False
        End If
        If GemStatus >= 2 Then
            GemStatus_UsingModel = True
            GemStatus = GemStatus - 2
        Else
            GemStatus_UsingModel = False
        End If
        ' After the higher values are removed, only a remainder of exactly 1 marks the mount as
        ' aligned.
        GemStatus_Aligned = (GemStatus = 1)
    End Sub

    Public Sub GeminiPecStatus()
        Dim PecStatus As Integer

        ' The same peeling scheme applies here, with PEC meanings: 32 data, 16 training will
        ' start, 8 complete, 4 in progress, 2 backup, 1 active.
        PecStatus = CInt(Val(GeminiGetNative(509)))
        If PecStatus >= 32 Then
            PecStatus_Data = True
            PecStatus = PecStatus - 32
        Else
            PecStatus_Data = False
        End If
        If PecStatus >= 16 Then
            PecStatus_TrainWillStart = True
            PecStatus = PecStatus - 16
        Else
            PecStatus_TrainWillStart = False
        End If
        If PecStatus >= 8 Then
            PecStatus_TrainComplete = True
            PecStatus = PecStatus - 8
        Else
            PecStatus_TrainComplete = False
        End If
        If PecStatus >= 4 Then
            PecStatus_TrainProgress = True
            PecStatus = PecStatus - 4
        Else
            PecStatus_TrainProgress = False
        End If
        If PecStatus >= 2 Then
            PecStatus_Backup = True
            PecStatus = PecStatus - 2
        Else
            PecStatus_Backup = False
        End If
        PecStatus_Active = (PecStatus = 1)
    End Sub

    Public Sub GeminiSetNative(ByVal Id As Integer, Optional ByVal Parameter As String = "")
        Dim NativeCommand As String

        NativeCommand = ">" & Id.ToString & ":" & Parameter
        ' The checksum covers only ">id:param", because the leading '#' is added afterwards. No
        ' reply is read, and input is discarded after the write.
        NativeCommand = "#" & NativeCommand & NativeChecksum(NativeCommand) & "#"
        FormGemini.SerialPortGemini.Write(NativeCommand)
        FormGemini.SerialPortGemini.DiscardInBuffer()
    End Sub

    Public Function NativeChecksum(ByVal NativeCommand As String) As String
        Dim CheckSum As Integer, n As Integer

        CheckSum = 0
        For n = 1 To Len(NativeCommand)
            CheckSum = CheckSum Xor Asc(Mid(NativeCommand, n, 1))
        Next
        ' Mod 128 keeps the value in 0–127, and adding 64 gives a character code from 64 to 191.
        CheckSum = CheckSum Mod 128
        CheckSum = CheckSum + 64
        Return Chr(CheckSum)
    End Function

    Public Function GeminiAck() As String

        FormGemini.SerialPortGemini.DiscardInBuffer()
        ' Sends the ACK byte, character code 6, and returns the reply up to '#'.
        FormGemini.SerialPortGemini.Write(Chr(6))

        Try
            GeminiAck = FormGemini.SerialPortGemini.ReadTo("#")
        Catch ex As System.TimeoutException
            GeminiAck = "TimeOut"
        End Try

    End Function

    ''' <summary>
    ''' Presses an emulated hand-controller key, releases it with ":k@#" after 100 ms, then collects
    ''' display text. Byte 25 ends the loop; timeouts keep it waiting, until a cancel is asked for.
    ''' </summary>
    Public Function GeminiHcCommand(ByVal Command As String) As String
        Dim n As Integer
        Dim Ret As String

        n = 0
        Ret = ""

        ' Each direction or menu key is sent as its ":k" code. A Command outside U, D, L, R and M
        ' sends nothing and goes straight to reading.
        Select Case Command
            Case "U"
                FormGemini.SerialPortGemini.Write(":kD#")
                Thread.Sleep(100)
                FormGemini.SerialPortGemini.Write(":k@#")
            Case "D"
                FormGemini.SerialPortGemini.Write(":kB#")
                Thread.Sleep(100)
                FormGemini.SerialPortGemini.Write(":k@#")
            Case "L"
                FormGemini.SerialPortGemini.Write(":kA#")
                Thread.Sleep(100)
                FormGemini.SerialPortGemini.Write(":k@#")
            Case "R"
                FormGemini.SerialPortGemini.Write(":kH#")
                Thread.Sleep(100)
                FormGemini.SerialPortGemini.Write(":k@#")
            Case "M"
                FormGemini.SerialPortGemini.Write(":kP#")
                Thread.Sleep(100)
                FormGemini.SerialPortGemini.Write(":k@#")
        End Select

        Do
            ' An abort can come from the shared AstroLink "AbortSlew" setting or from G_HcCancel.
            ' The setting is reset to "0" so that one request is handled once, while G_HcCancel,
            ' which is not reset here, repeats the stop on each pass.
            If GetSetting("AstroLink", "AstroGemini", "AbortSlew", "0") = "1" Or G_HcCancel Then
                SaveSetting("AstroLink", "AstroGemini", "AbortSlew", "0")
                ' Stop all motion.
                FormGemini.SerialPortGemini.Write(":kA#")
                Thread.Sleep(100)
                FormGemini.SerialPortGemini.Write(":k@#")
            End If
            ' Pumping UI messages here lets a Cancel button set G_HcCancel while the loop runs.
            My.Application.DoEvents()
            Try
                ' Mod 128 strips the top bit, so a byte of 153 is treated as 25.
                n = FormGemini.SerialPortGemini.ReadByte Mod 128
            Catch ex As System.TimeoutException
                ' A silent mount ends the wait once Cancel has been pressed, as byte 25 would.
                If G_HcCancel Then n = 25 Else n = 0
            End Try
            Select Case n
                ' Carriage return, line feed and form feed clear the collected text, so only the
                ' text after the last line break is returned.
                Case 13, 10, 12
                    Ret = ""
                Case 25
                    Ret = Trim(Ret)
                    Exit Do
                Case 32 To 127
                    Ret = Ret + Chr(n)
                ' Control bytes and the 0 left by a timeout are ignored and the wait continues.
                Case Else
                    My.Application.DoEvents()
            End Select
        Loop
        Return Ret
    End Function

    ''' <summary>
    ''' Walks back from the end to the last "\" and keeps what follows it, or the whole string if
    ''' there is none. With ExtLen it also cuts the extension and its dot: "C:\obs\m31.txt" with 3
    ''' gives "m31".
    ''' </summary>
    Public Function FileTitle(ByVal FileName As String, Optional ByVal ExtLen As Integer = 0) As String
        Dim part As String
        Dim i As Integer

        FileTitle = ""
        For i = Len(FileName) To 1 Step -1
            part = Mid(FileName, i, 1)
            If part = "\" Then
                Exit For
            End If
            FileTitle = part & FileTitle
        Next
        If ExtLen > 0 Then
            ExtLen = ExtLen + 1 ' to count the "." char
            FileTitle = Left(FileTitle, Len(FileTitle) - ExtLen)
        End If
    End Function

    Public Sub SetAscomSpeed()
        Dim ValAscom As String
        Dim Speed As Double

        ' The stored value is divided by degrees per second of tracking, so it is read as degrees
        ' per second.
        ValAscom = GetSetting("AstroLink", "AstroGemini", "MoveSpeed", "0")
        Speed = Val(ValAscom)
        ' A missing or non-numeric setting gives Val 0, and the rates are left unchanged.
        If Speed = 0 Then
            Exit Sub
        End If
        Speed = Speed / C_OneTrack
        ' For example, 0.1 / 0.0041781 ≈ 23.9 rounds to a slew speed of 24, while 0.01 gives ≈ 2.4
        ' and a centering speed of 2.
        If Speed >= 20 Then
            ' Speed move
            Speed = Math.Round(Speed)
            If Speed < 20 Then Speed = 20
            If Speed > 2000 Then Speed = 2000
            ' The control's previous value is kept before it is overwritten, and ":RS#" then
            ' selects the slewing rate in the LX200 command set.
            G_OldSlewSpeed = Convert.ToInt32(FormGemini.UpDownSlewing.Value)
            FormGemini.UpDownSlewing.Value = CDec(Speed)
            FormGemini.SerialPortGemini.Write(":RS#")
        Else
            ' Centering move
            Speed = Math.Round(Speed)
            If Speed < 1 Then Speed = 1
            If Speed > 255 Then Speed = 255
            ' The previous centering value is kept before it is overwritten, and ":RC#" selects
            ' the centering rate.
            G_OldCenteringSpeed = Convert.ToInt32(FormGemini.UpDownCentering.Value)
            FormGemini.UpDownCentering.Value = CDec(Speed)
            FormGemini.SerialPortGemini.Write(":RC#")
        End If
    End Sub

End Module
