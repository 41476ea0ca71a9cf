' A virtual hand controller window mirrors the mount's display text in a text box and sends key
' commands from its buttons. Load sends :HC1# and starts TimerDisplay. The timer's first tick
' stays in a read loop on FormGemini's serial port until FormClosing sets ExitLoop, and then it
' sends :HC0#. Because the loop calls DoEvents, the buttons can still write to the same port.
Option Explicit On
Option Strict On

Public Class FormHC

#Region " Variabili e costanti private "

    ''' <summary>
    ''' Load sets it to False and FormClosing sets it to True; it is the only way out of the read
    ''' loop.
    ''' </summary>
    Private ExitLoop As Boolean

#End Region

#Region " Finestra "

    Private Sub FormHC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ExitLoop = True

    End Sub
    '
    Private Sub FormHC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GeminiGetLxChar(":HC1#")
        ExitLoop = False
        TimerDisplay.Enabled = True

    End Sub

#End Region

#Region " Timer "

    Private Sub TimerDisplay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDisplay.Tick

        ' Attenzione
        ' Durante il processamento del loop è consentita la gestione di cambiamenti di stato del Gemini
        ' perché l'utente necessita di poter effettuare cambiamenti sulla montatura (es.: correzioni tramite pulsantiera).
        Dim i As Integer = 0
        Dim StrOld As String = ""
        '
        TimerDisplay.Enabled = False
        Do Until (ExitLoop)
            My.Application.DoEvents()
            '
            Try
                ' Mod 128 keeps the low seven bits, and a read timeout becomes 0, which falls to
                ' Case Else.
                i = FormGemini.SerialPortGemini.ReadByte Mod 128
            Catch ex As TimeoutException
                i = 0
            End Try
            '
            Select Case i
                Case 13, 10 ' Line feed
                    StrOld = ""
                Case 12 ' Clear
                    TextBoxDisplay.Text = ""
                Case 25 ' Display row command
                    ' For example, bytes for H and i followed by 25 show Hi; a later 13 empties
                    ' the buffer but leaves the box as it is.
                    TextBoxDisplay.Text = Trim(StrOld)
                Case 32 To 127 ' Add char
                    StrOld = StrOld & Chr(i)
                Case Else
                    My.Application.DoEvents()
            End Select
        Loop
        '
        GeminiGetLxChar(":HC0#")
        Me.Close()

    End Sub

#End Region

#Region " Pulsantiera virtuale con tasti direzionali "

    Private Sub ButtonN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonN.Click

        ' :k@# is also what MouseUp sends for the menu button, so each direction click is a press
        ' followed at once by that release string.
        FormGemini.SerialPortGemini.Write(":kD#")
        FormGemini.SerialPortGemini.Write(":k@#")

    End Sub
    '
    Private Sub ButtonE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonE.Click

        FormGemini.SerialPortGemini.Write(":kA#")
        FormGemini.SerialPortGemini.Write(":k@#")

    End Sub
    '
    Private Sub ButtonW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonW.Click

        FormGemini.SerialPortGemini.Write(":kH#")
        FormGemini.SerialPortGemini.Write(":k@#")

    End Sub
    '
    Private Sub ButtonS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS.Click

        FormGemini.SerialPortGemini.Write(":kB#")
        FormGemini.SerialPortGemini.Write(":k@#")

    End Sub

#End Region

#Region " Pulsantiera virtuale con tasto di MENU "

    Private Sub ButtonMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenu.MouseDown

        FormGemini.SerialPortGemini.Write(":kP#")

    End Sub
    '
    Private Sub ButtonMenu_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMenu.MouseUp

        FormGemini.SerialPortGemini.Write(":k@#")

    End Sub

#End Region

End Class
