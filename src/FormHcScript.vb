''' <summary>
''' Scripts a sequence of menu keystrokes sent through GeminiHcCommand and mirrors each reply in
''' TextBoxDisplay, choosing the sequence from the shared text G_HcScript. Loading the form clears
''' the box, resets the shared G_HcCancel flag and enables TimerScript. The first tick disables the
''' timer and runs the whole script synchronously on the UI thread: it sends ":HC1#" through
''' GeminiGetLxChar, walks the chosen menu path key by key with a fixed pause before each key, and
''' repeats a key wherever it needs a known screen until the reply text matches. ButtonCancel only
''' raises G_HcCancel, which the tick tests after each pause. Whether the script finishes or is
''' cancelled, the tick sends ":HC0#" and closes the form.
''' </summary>
Public Class FormHcScript

    ''' <summary>
    ''' Runs once when the form loads and only prepares state; the script itself starts on the first
    ''' TimerScript tick. A timer tick is a queued message, so it cannot run until this handler has
    ''' returned and the message loop is pumping again. G_HcCancel is raised by ButtonCancel_Click
    ''' and nothing else in this form lowers it, so clearing it here is what lets a new run proceed
    ''' after an earlier run was cancelled.
    ''' </summary>
    Private Sub FormHcScript_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        ' Si inizializza il LCD della HC virtuale e si avvia lo script
        '
        TextBoxDisplay.Clear()
        ' Refresh repaints the cleared box at once instead of waiting for a paint message, so the
        ' box is shown empty before the script writes its first reply into it.
        TextBoxDisplay.Refresh()
        ' Must be cleared before the timer is enabled. Every step of the script jumps to
        ' G_GOTO_END as soon as it sees this flag True, so a leftover True would end the next run
        ' after its first 300 ms pause, having sent only ":HC1#" and ":HC0#" and no menu key.
        G_HcCancel = False
        ' TimerScript_Tick turns the timer off as its first action and only this line turns it on,
        ' so each Load starts exactly one run of the script.
        TimerScript.Enabled = True
    End Sub

    ''' <summary>
    ''' Each step of every branch follows one pattern: Thread.Sleep(liDelay), test G_HcCancel, send
    ''' one key with GeminiHcCommand, copy the reply into TextBoxDisplay, Refresh and DoEvents. The
    ''' sleeps block the UI thread, so the DoEvents after each reply is the only moment queued
    ''' input, including a ButtonCancel click, is handled; the flag set by that click is seen at the
    ''' next test. Steps that need a known screen repeat a key in a loop with no retry limit and
    ''' leave it only on a matching reply or a cancel.
    ''' </summary>
    Private Sub TimerScript_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScript.Tick
        '
        ' Questa procedura emula il comportamento della HC
        '
        ' Holds the last display text returned by the controller. Every wait loop compares against
        ' this value, so it must be reassigned after each command.
        Dim lsHcStatus As String = ""
        ' Pause in milliseconds before every key and before every poll in the closing wait loops;
        ' changing it changes the pace of every branch. A goto branch whose waits all match on the
        ' first reply sleeps this value eight times, 8 × 300 = 2400 ms, before its closing loop
        ' starts. Apart from the fixed 1500 ms closing pauses, it is also the longest stretch of
        ' plain waiting between two cancel tests.
        Dim liDelay As Integer = 300
        '
        TimerScript.Enabled = False
        '
        ' Si blocca l'Interrupt dall'NCU
        GeminiGetLxChar(":HC1#")
        ' Starting value only: every branch assigns the reply of its first "M" before comparing
        ' anything, so this empty text is never matched against a target.
        lsHcStatus = ""
        '
        ' Si imposta la stringa di ricerca
        '
        Select Case G_HcScript
            ' This goto branch and the nine that follow share one key sequence and differ only in
            ' the entry they wait for: "M" until "M E N U"; "R" then "D" until "Object Database";
            ' "R" then "D" until "Solar System"; "R" then "D" until the target entry; then "R", an
            ' empty command, "R", "R" and a closing polling loop. Here the target is "Sun
            ' (Filter!)". A change to the common sequence has to be repeated in each goto branch.
            Case "goto sun"
                '
                ' Vai a sole
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Objects  M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Cancellation is tested only here, after a pause and before a key. The reply to
                ' the last key already sent has been shown, and the GoTo leaves the Select and any
                ' enclosing Do loop in one jump.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                ' The text is assigned first and Refresh then forces an immediate repaint, so the
                ' reply is visible before the next Sleep blocks the thread again.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                ' Lets queued input run now. Without this call a click on ButtonCancel would wait
                ' until the whole script had finished, and G_HcCancel would be raised too late to
                ' stop anything.
                My.Application.DoEvents()
                ' If the first reply is already "M E N U" the loop is skipped. Unlike the later
                ' wait loops, this one tests the reply at the bottom of its body, right after each
                ' new "M".
                If lsHcStatus <> "M E N U" Then
                    ' Example: if the first two "M" replies are some other text and the third is
                    ' "M E N U", the step spends three 300 ms pauses, about 900 ms plus command
                    ' time, and leaves on the third reply. If "M E N U" never comes, only a cancel
                    ' ends this loop.
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* +Solar Sys.R+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Guard and loop form a check-then-poll: the test at the top of the loop looks at
                ' the reply from the previous pass. On the first pass that test cannot succeed,
                ' because this If has already found a mismatch, so the first real work is a pause
                ' and a "D".
                If lsHcStatus <> "Object Database" Then
                    Do
                        If lsHcStatus = "Object Database" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        ' Example: if "R" returned some other text and the second "D" returns
                        ' "Object Database", the loop runs three passes: two with a pause and a
                        ' "D", then a third whose top test matches and exits. The step took three
                        ' 300 ms pauses, counting the one before "R".
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Same check-then-poll, waiting for the exact text "Solar System".
                If lsHcStatus <> "Solar System" Then
                    Do
                        If lsHcStatus = "Solar System" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Sun (FILTER!)+ *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' The comparison uses the exact reply text "Sun (Filter!)", parentheses and
                ' exclamation mark included, so any difference in the reply keeps the loop
                ' pressing "D".
                If lsHcStatus <> "Sun (Filter!)" Then
                    Do
                        If lsHcStatus = "Sun (Filter!)" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        ' Inside every wait loop the cancel test comes right after the pause, so a
                        ' cancel stops the walk without sending another "D".
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Sun (FILTER!)+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '******************
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* +Sun (FILTER!) * *
                '*GO TO          ? *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '*******************
                '*Sun (FILTER!)   *
                '*GO TO          *C
                '*Continue       *R
                '*******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '********************
                '*________________  *
                '*     CONFIRM?   -N*
                '*Sun (FILTER!)  -Y*
                '********************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Closing wait loop with no retry limit. Each pass checks the current reply for
                ' "BELOW HORIZON !", then pauses, polls with an empty command and checks the new
                ' reply for "F I N I S H E D" or "* Interrupted *". A "BELOW HORIZON !" reply from
                ' a poll is caught at the top of the next pass without sending anything more.
                ' Example: if the fourth poll returns "F I N I S H E D" and all earlier waits
                ' matched first time, the branch sleeps 2400 + 1200 + 1500 = 5100 ms.
                Do
                    '********************
                    '*< BELOW HORIZON !> *
                    '*     13.15m 09s +2%  *
                    '*Sun (FILTER!)    50a*
                    '********************
                    '
                    If lsHcStatus = "BELOW HORIZON !" Then
                        ' Keeps the final reply on screen for 1500 ms. No cancel test follows;
                        ' after Exit Do the branch ends and the form closes.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                    ' Delay
                    '
                    Threading.Thread.Sleep(liDelay)
                    ' If the display never shows one of the three end texts, this test is the only
                    ' way out of the loop.
                    If G_HcCancel Then GoTo G_GOTO_END
                    '
                    lsHcStatus = GeminiHcCommand("")
                    TextBoxDisplay.Text = lsHcStatus
                    TextBoxDisplay.Refresh()
                    My.Application.DoEvents()
                    '
                    If lsHcStatus = "F I N I S H E D" Or lsHcStatus = "* Interrupted *" Then
                        ' "* Interrupted *" is handled exactly like "F I N I S H E D": same pause,
                        ' same exit, same close, so the script reports neither to its caller.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                Loop
                '
                ' End ********************************************************************
                '
            Case "goto mercury"
                '
                ' Vai a mercury
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Objects  M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' The Mercury branch repeats the Sun branch key for key; only the target entry
                ' text "Mercury" differs, as the matching at the third descent shows.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' From whatever screen the display is on, the branch keeps pressing "M", so
                ' progress depends only on some "M" eventually producing exactly "M E N U".
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* +Solar Sys.R+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' As in every goto branch, "R" is sent once from the menu screen and "D" repeated;
                ' the first menu level is entered by "R", not by "D" as in the site and home
                ' branches.
                If lsHcStatus <> "Object Database" Then
                    Do
                        If lsHcStatus = "Object Database" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                If lsHcStatus <> "Solar System" Then
                    Do
                        If lsHcStatus = "Solar System" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Mercury   + *

                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Waits for the exact entry "Mercury". Example: if the "R" reply is already
                ' "Mercury" this If is false and the step costs one 300 ms pause; if the text only
                ' appears after the fifth "D", the step costs six pauses, 1800 ms.
                If lsHcStatus <> "Mercury" Then
                    Do
                        If lsHcStatus = "Mercury" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Mercury   + *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Reply ignored, like the three keys after it; the next key follows after one
                ' fixed pause whatever this screen shows.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '******************
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* +Mercury    + *
                '*GO TO          ? *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '*******************
                '*Mercury        *
                '*GO TO          *C
                '*Continue       *R
                '*******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '********************
                '*________________  *
                '*     CONFIRM?   -N*
                '*Mercury        -Y*
                '********************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Last key before the closing loop; its reply is tested only for "BELOW HORIZON
                ' !".
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' If the reply to the last "R" is "BELOW HORIZON !", the loop never polls: it
                ' pauses 1500 ms and exits at once, so with every earlier wait matched first time
                ' the branch sleeps 2400 + 1500 = 3900 ms in all.
                Do
                    '********************
                    '*< BELOW HORIZON !> *
                    '*     13.15m 09s +2%  *
                    '*Mercury        50a*
                    '********************
                    '
                    If lsHcStatus = "BELOW HORIZON !" Then
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                    ' Delay
                    '
                    Threading.Thread.Sleep(liDelay)
                    ' Each poll costs one 300 ms pause, so a move that needs ten polls before an
                    ' end text appears keeps the form open about 3000 ms in this loop plus the
                    ' final 1500 ms.
                    If G_HcCancel Then GoTo G_GOTO_END
                    '
                    lsHcStatus = GeminiHcCommand("")
                    TextBoxDisplay.Text = lsHcStatus
                    TextBoxDisplay.Refresh()
                    My.Application.DoEvents()
                    '
                    If lsHcStatus = "F I N I S H E D" Or lsHcStatus = "* Interrupted *" Then
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                Loop
                '
                ' End ********************************************************************
                '
            Case "goto venus"
                '
                ' Vai a venus
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Objects  M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Venus branch, the same key sequence as the Sun branch with "Venus" as the target
                ' entry.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Skipping the loop when the first reply already matches saves one pause; entering
                ' it always costs at least one more pause and one more "M".
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* +Solar Sys.R+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' The top-of-loop test repeats the guard on the first pass only; on later passes
                ' it is the test that ends the loop after a successful "D".
                If lsHcStatus <> "Object Database" Then
                    Do
                        If lsHcStatus = "Object Database" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' The wait for "Solar System" starts from wherever the previous step stopped,
                ' which is the "Object Database" entry.
                If lsHcStatus <> "Solar System" Then
                    Do
                        If lsHcStatus = "Solar System" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Venus     + *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Waits for the exact entry "Venus". Every "D" here is separated by 300 ms, so
                ' stepping past n other entries costs n + 1 pauses for the step including the one
                ' before "R".
                If lsHcStatus <> "Venus" Then
                    Do
                        If lsHcStatus = "Venus" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Venus     + *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' The reply to this "R" is written to the box but not compared, so a wrong screen
                ' here is not detected before the next three keys are sent.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '******************
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* +Venus      + *
                '*GO TO          ? *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '*******************
                '*Venus          *
                '*GO TO          *C
                '*Continue       *R
                '*******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '********************
                '*________________  *
                '*     CONFIRM?   -N*
                '*Venus          -Y*
                '********************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' The two final "R" keys follow each other after one pause each; only this reply
                ' reaches the closing loop.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '
                Do
                    '********************
                    '*< BELOW HORIZON !> *
                    '*     13.15m 09s +2%  *
                    '*Venus          50a*
                    '********************
                    '
                    If lsHcStatus = "BELOW HORIZON !" Then
                        ' Ends on "BELOW HORIZON !" with the same 1500 ms pause used for the other
                        ' end texts, so the box shows that text before the form closes.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                    ' Delay
                    '
                    Threading.Thread.Sleep(liDelay)
                    ' Cancel is tested on every poll, so a cancel during a long wait ends the
                    ' script within about one pause plus one command after the click is handled.
                    If G_HcCancel Then GoTo G_GOTO_END
                    '
                    lsHcStatus = GeminiHcCommand("")
                    TextBoxDisplay.Text = lsHcStatus
                    TextBoxDisplay.Refresh()
                    My.Application.DoEvents()
                    '
                    If lsHcStatus = "F I N I S H E D" Or lsHcStatus = "* Interrupted *" Then
                        ' A pause here rather than an immediate close gives the final reply 1500
                        ' ms on screen; it blocks the UI thread and handles no input.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                Loop
                '
                ' End ********************************************************************
                '                
            Case "goto moon"
                '
                ' Vai a luna
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Objects  M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Moon branch, the same key sequence with "Moon" as the target entry.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' The menu loop always sends "M", so the same key is both how the menu is reached
                ' and how it is re-requested when the reply differs.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* +Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Only an exact "Object Database" reply ends this wait; the loop keeps pressing
                ' "D" otherwise, with no limit on the number of presses.
                If lsHcStatus <> "Object Database" Then
                    Do
                        If lsHcStatus = "Object Database" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Because each descent begins with a single "R", a failed match does not go back
                ' up; the loop only moves through the current level with "D".
                If lsHcStatus <> "Solar System" Then
                    Do
                        If lsHcStatus = "Solar System" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Moon      + *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Waits for the exact entry "Moon"; a reply that merely contains "Moon" among
                ' other text does not match, since the whole reply string is compared.
                If lsHcStatus <> "Moon" Then
                    Do
                        If lsHcStatus = "Moon" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Moon      + *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' The selection has been made; the next three keys run blind, each after one
                ' pause.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '******************
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* +Moon       + *
                '*GO TO          ? *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("")
                ' Empty command sent after a pause, its reply shown; nothing is checked.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '*******************
                '*Moon           *
                '*GO TO          *C
                '*Continue       *R
                '*******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '********************
                '*________________  *
                '*     CONFIRM?   -N*
                '*Moon           -Y*
                '********************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Reply handed to the closing loop, which first compares it with "BELOW HORIZON
                ' !".
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Each pass of this loop costs one pause and one empty command unless the top test
                ' ends it; there is no counter, so the loop may run as long as the display shows
                ' something else.
                Do
                    '********************
                    '*< BELOW HORIZON !> *
                    '*     13.15m 09s +2%  *
                    '*Moon           50a*
                    '********************
                    '
                    If lsHcStatus = "BELOW HORIZON !" Then
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                    ' Delay
                    '
                    Threading.Thread.Sleep(liDelay)
                    ' The cancel jump leaves the loop and the Select together, skipping the 1500
                    ' ms pause used by the normal exits.
                    If G_HcCancel Then GoTo G_GOTO_END
                    '
                    lsHcStatus = GeminiHcCommand("")
                    TextBoxDisplay.Text = lsHcStatus
                    TextBoxDisplay.Refresh()
                    My.Application.DoEvents()
                    '
                    If lsHcStatus = "F I N I S H E D" Or lsHcStatus = "* Interrupted *" Then
                        ' Same end handling as every goto branch: either end text, a 1500 ms
                        ' pause, then the form closes.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                Loop
                '
                ' End ********************************************************************
                '                
            Case "goto mars"
                '
                ' Vai a mars
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Objects  M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Mars branch, the same key sequence with "Mars" as the target entry.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Example: if the first reply is "M E N U", the step costs one 300 ms pause and
                ' the loop below is never entered.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* +Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Entry into the first menu level by "R", then movement by "D" only, exactly as in
                ' the other goto branches.
                If lsHcStatus <> "Object Database" Then
                    Do
                        If lsHcStatus = "Object Database" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' A reply of Nothing or an empty string compares equal to "" in Visual Basic, so
                ' it never equals "Solar System" and simply leads to another "D".
                If lsHcStatus <> "Solar System" Then
                    Do
                        If lsHcStatus = "Solar System" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Mars      + *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Waits for the exact entry "Mars". A short target is still compared as a whole
                ' string, so a reply beginning with "Mars" but holding more text keeps the loop
                ' going.
                If lsHcStatus <> "Mars" Then
                    Do
                        If lsHcStatus = "Mars" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Mars      + *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Reply ignored; from here on only fixed pauses separate the keys.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '******************
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* +Mars       + *
                '*GO TO          ? *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("")
                ' Empty command after the ignored "R"; it is the same command the closing loop
                ' repeats.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '*******************
                '*Mars           *
                '*GO TO          *C
                '*Continue       *R
                '*******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '********************
                '*________________  *
                '*     CONFIRM?   -N*
                '*Mars           -Y*
                '********************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' The reply to the last "R" feeds the closing loop directly, without an extra poll
                ' first.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Loop order matters: "BELOW HORIZON !" is looked for before each poll and the
                ' other two end texts after it, so each end text is caught at the earliest point
                ' the code checks for it.
                Do
                    '********************
                    '*< BELOW HORIZON !> *
                    '*     13.15m 09s +2%  *
                    '*Mars           50a*
                    '********************
                    '
                    If lsHcStatus = "BELOW HORIZON !" Then
                        ' 1500 ms pause before leaving; the form closes right after, with ":HC0#"
                        ' sent first.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                    ' Delay
                    '
                    Threading.Thread.Sleep(liDelay)
                    ' Cancel test between polls; it is reached once per 300 ms pass.
                    If G_HcCancel Then GoTo G_GOTO_END
                    '
                    lsHcStatus = GeminiHcCommand("")
                    TextBoxDisplay.Text = lsHcStatus
                    TextBoxDisplay.Refresh()
                    My.Application.DoEvents()
                    '
                    If lsHcStatus = "F I N I S H E D" Or lsHcStatus = "* Interrupted *" Then
                        ' The end texts are compared in full, spaces and asterisks included.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                Loop
                '
                ' End ********************************************************************
                '                
            Case "goto jupiter"
                '
                ' Vai a jupiter
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Objects  M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Jupiter branch, the same key sequence with "Jupiter" as the target entry.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' This retry loop cannot end on its own if "M" never produces "M E N U";
                ' G_HcCancel is its only other exit.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* +Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Example: three "D" presses before "Object Database" appears make the step cost
                ' four 300 ms pauses, about 1200 ms plus command time.
                If lsHcStatus <> "Object Database" Then
                    Do
                        If lsHcStatus = "Object Database" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for the second level, one "R" and then "D" until "Solar System".
                If lsHcStatus <> "Solar System" Then
                    Do
                        If lsHcStatus = "Solar System" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + *Jupiter   + *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Waits for the exact entry "Jupiter". Every entry passed on the way costs one
                ' more pause and one more "D".
                If lsHcStatus <> "Jupiter" Then
                    Do
                        If lsHcStatus = "Jupiter" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Jupiter     + *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Fixed-step part of the sequence begins; replies are only displayed.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '******************
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* +Jupiter    + *
                '*GO TO          ? *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("")
                ' Empty command, reply displayed, nothing compared.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '*******************
                '*Jupiter           *
                '*GO TO          *C
                '*Continue       *R
                '*******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '********************
                '*________________  *
                '*     CONFIRM?   -N*
                '*Jupiter        -Y*
                '********************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Last reply before the closing loop; only "BELOW HORIZON !" is looked for in it.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' With every earlier wait matched first time, the branch reaches this loop after
                ' 2400 ms of pauses; each pass adds 300 ms.
                Do
                    '********************
                    '*< BELOW HORIZON !> *
                    '*     13.15m 09s +2%  *
                    '*Jupiter        50a*
                    '********************
                    '
                    If lsHcStatus = "BELOW HORIZON !" Then
                        ' Same 1500 ms end pause as the other end texts.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                    ' Delay
                    '
                    Threading.Thread.Sleep(liDelay)
                    ' Cancel test inside the closing loop; it skips the end pause.
                    If G_HcCancel Then GoTo G_GOTO_END
                    '
                    lsHcStatus = GeminiHcCommand("")
                    TextBoxDisplay.Text = lsHcStatus
                    TextBoxDisplay.Refresh()
                    My.Application.DoEvents()
                    '
                    If lsHcStatus = "F I N I S H E D" Or lsHcStatus = "* Interrupted *" Then
                        ' Either end text ends the wait the same way.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                Loop
                '
                ' End ********************************************************************
                '                
            Case "goto saturn"
                '
                ' Vai a saturn
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Objects  M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Saturn branch, the same key sequence with "Saturn" as the target entry.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Example of cancel timing: a click handled during the DoEvents after an "M"
                ' raises the flag, the next pass pauses 300 ms and then jumps to G_GOTO_END, so
                ' the form closes about 300 ms after the click is handled.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* +Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Object Database"; the guard test and the top-of-loop test are the same
                ' comparison, which matters only after a "D".
                If lsHcStatus <> "Object Database" Then
                    Do
                        If lsHcStatus = "Object Database" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Descent into "Solar System" by one "R" and repeated "D".
                If lsHcStatus <> "Solar System" Then
                    Do
                        If lsHcStatus = "Solar System" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Saturn   + *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Waits for the exact entry "Saturn"; a mistaken target text here would keep the
                ' loop pressing "D" until cancelled.
                If lsHcStatus <> "Saturn" Then
                    Do
                        If lsHcStatus = "Saturn" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Saturn   + *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Ignored reply; the next keys go out after fixed pauses.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '******************
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* +Saturn     + *
                '*GO TO          ? *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("")
                ' Empty command with its reply displayed.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '*******************
                '*Saturn         *
                '*GO TO          *C
                '*Continue       *R
                '*******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '********************
                '*________________  *
                '*     CONFIRM?   -N*
                '*Saturn         -Y*
                '********************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Reply to the final "R", first checked at the top of the closing loop.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' The loop leaves on "BELOW HORIZON !", "F I N I S H E D", "* Interrupted *" or a
                ' cancel, and on nothing else.
                Do
                    '********************
                    '*< BELOW HORIZON !> *
                    '*     13.15m 09s +2%  *
                    '*Saturn         50a*
                    '********************
                    '
                    If lsHcStatus = "BELOW HORIZON !" Then
                        ' 1500 ms pause, then the branch ends.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                    ' Delay
                    '
                    Threading.Thread.Sleep(liDelay)
                    ' Cancel test per poll.
                    If G_HcCancel Then GoTo G_GOTO_END
                    '
                    lsHcStatus = GeminiHcCommand("")
                    TextBoxDisplay.Text = lsHcStatus
                    TextBoxDisplay.Refresh()
                    My.Application.DoEvents()
                    '
                    If lsHcStatus = "F I N I S H E D" Or lsHcStatus = "* Interrupted *" Then
                        ' End text reached; pause and leave.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                Loop
                '
                ' End ********************************************************************
                '               
            Case "goto uranus"
                '
                ' Vai a Uranus
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Objects  M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Uranus branch, the same key sequence with "Uranus" as the target entry.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' The first "M" and the looped "M" are the same key; the loop only repeats it
                ' until the exact menu text appears.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* +Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Object Database" after one "R".
                If lsHcStatus <> "Object Database" Then
                    Do
                        If lsHcStatus = "Object Database" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Solar System" after one "R".
                If lsHcStatus <> "Solar System" Then
                    Do
                        If lsHcStatus = "Solar System" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Uranus   + *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Waits for the exact entry "Uranus". Example: if the reply after "R" is other
                ' text and the first "D" returns "Uranus", the step costs two 300 ms pauses.
                If lsHcStatus <> "Uranus" Then
                    Do
                        If lsHcStatus = "Uranus" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Uranus   + *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Reply only shown; the following empty command comes after one pause regardless.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '******************
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* +Uranus     + *
                '*GO TO          ? *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("")
                ' Empty command; the reply is shown but drives nothing.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '*******************
                '*Uranus         *
                '*GO TO          *C
                '*Continue       *R
                '*******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '********************
                '*________________  *
                '*     CONFIRM?   -N*
                '*Uranus         -Y*
                '********************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Reply passed to the closing loop, whose first check is for "BELOW HORIZON !".
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Each pass either leaves at the top on "BELOW HORIZON !" or sends exactly one
                ' empty command.
                Do
                    '********************
                    '*< BELOW HORIZON !> *
                    '*     13.15m 09s +2%  *
                    '*Uranus         50a*
                    '********************
                    '
                    If lsHcStatus = "BELOW HORIZON !" Then
                        ' End pause of 1500 ms, no cancel test after it.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                    ' Delay
                    '
                    Threading.Thread.Sleep(liDelay)
                    ' Cancel test per poll.
                    If G_HcCancel Then GoTo G_GOTO_END
                    '
                    lsHcStatus = GeminiHcCommand("")
                    TextBoxDisplay.Text = lsHcStatus
                    TextBoxDisplay.Refresh()
                    My.Application.DoEvents()
                    '
                    If lsHcStatus = "F I N I S H E D" Or lsHcStatus = "* Interrupted *" Then
                        ' Either end text ends the wait.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                Loop
                '
                ' End ********************************************************************
                '              
            Case "goto neptune"
                '
                ' Vai a neptune
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Objects  M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Neptune branch, the same key sequence with "Neptune" as the target entry.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Menu wait: the comparison sits after the new reply, so the loop exits as soon as
                ' a reply matches.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* +Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Object Database" after one "R".
                If lsHcStatus <> "Object Database" Then
                    Do
                        If lsHcStatus = "Object Database" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Solar System" after one "R".
                If lsHcStatus <> "Solar System" Then
                    Do
                        If lsHcStatus = "Solar System" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + *Neptune   + *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Waits for the exact entry "Neptune". Example: six other entries passed means
                ' seven pauses for this step, 2100 ms plus command time.
                If lsHcStatus <> "Neptune" Then
                    Do
                        If lsHcStatus = "Neptune" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Neptune  + *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Selection made; three blind keys follow.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '******************
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + Neptune  + *
                '*GO TO          ? *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("")
                ' Empty command with its reply shown.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '*******************
                '*Neptune        *
                '*GO TO          *C
                '*Continue       *R
                '*******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '********************
                '*________________  *
                '*     CONFIRM?   -N*
                '*Neptune      -Y*
                '********************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Reply passed to the closing loop.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Worked total: all waits matched first time and "F I N I S H E D" on the second
                ' poll gives 2400 + 600 + 1500 = 4500 ms of sleeping before the form closes.
                Do
                    '********************
                    '*< BELOW HORIZON !> *
                    '*     13.15m 09s +2%  *
                    '*Neptune        50a*
                    '********************
                    '
                    If lsHcStatus = "BELOW HORIZON !" Then
                        ' 1500 ms end pause.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                    ' Delay
                    '
                    Threading.Thread.Sleep(liDelay)
                    ' Cancel test per poll.
                    If G_HcCancel Then GoTo G_GOTO_END
                    '
                    lsHcStatus = GeminiHcCommand("")
                    TextBoxDisplay.Text = lsHcStatus
                    TextBoxDisplay.Refresh()
                    My.Application.DoEvents()
                    '
                    If lsHcStatus = "F I N I S H E D" Or lsHcStatus = "* Interrupted *" Then
                        ' End text reached; pause and leave.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                Loop
                '
                ' End ********************************************************************
                '               
            Case "goto pluto"
                '
                ' Vai a pluto
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Objects  M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Pluto branch, the same key sequence with "Pluto" as the target entry.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Menu wait, as in every branch of this Select.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* +Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Object Database" after one "R".
                If lsHcStatus <> "Object Database" Then
                    Do
                        If lsHcStatus = "Object Database" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Solar System" after one "R".
                If lsHcStatus <> "Solar System" Then
                    Do
                        If lsHcStatus = "Solar System" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Pluto    + *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Waits for the exact entry "Pluto"; any other reply leads to another "D" after
                ' 300 ms.
                If lsHcStatus <> "Pluto" Then
                    Do
                        If lsHcStatus = "Pluto" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + * Pluto    + *
                '*                *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Reply ignored; the rest of the key sequence runs on fixed pauses.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '******************
                '* + * Objects  * *
                '* + * Solar Sys.+ *
                '* + Pluto    + *
                '*GO TO          ? *
                '******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("")
                ' Empty command with its reply shown.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '*******************
                '*Pluto        *
                '*GO TO          *C
                '*Continue       *R
                '*******************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '********************
                '*________________  *
                '*     CONFIRM?   -N*
                '*Pluto      -Y*
                '********************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Reply passed to the closing loop.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Last goto closing loop; same exits as the others.
                Do
                    '********************
                    '*< BELOW HORIZON !> *
                    '*     13.15m 09s +2%  *
                    '*Pluto          50a*
                    '********************
                    '
                    If lsHcStatus = "BELOW HORIZON !" Then
                        ' 1500 ms end pause.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                    ' Delay
                    '
                    Threading.Thread.Sleep(liDelay)
                    ' Cancel test per poll.
                    If G_HcCancel Then GoTo G_GOTO_END
                    '
                    lsHcStatus = GeminiHcCommand("")
                    TextBoxDisplay.Text = lsHcStatus
                    TextBoxDisplay.Refresh()
                    My.Application.DoEvents()
                    '
                    If lsHcStatus = "F I N I S H E D" Or lsHcStatus = "* Interrupted *" Then
                        ' End text reached; pause and leave.
                        Threading.Thread.Sleep(1500)
                        Exit Do
                    End If
                Loop
                '
                ' End ********************************************************************
                '                 
            Case "set home"
                '
                ' Set Home position:
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Setup    M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Set-home branch: "M" until "M E N U", then "D" until "Setup", "R" and "D" until
                ' "Mount Parameters", "R" and "D" until "Set Home Posit.", and one final "R". It
                ' has no closing wait loop; it ends with a fixed 1500 ms pause.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Same menu wait as the goto branches.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '******************
                '* +------------+ *
                '* + * Setup    * *
                '* +            D +
                '*    set home posit.
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("D")
                ' The first key after the menu here is "D", and "D" is also the repeated key, so
                ' "Setup" is reached by moving with "D" alone from the menu screen; the goto
                ' branches use "R" at this point.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Example: if the first "D" returns other text and the second returns "Setup", the
                ' step costs two 300 ms pauses.
                If lsHcStatus <> "Setup" Then
                    Do
                        If lsHcStatus = "Setup" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* +Mount Param+  *       *
                '*set home posit.
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for the exact text "Mount Parameters" after one "R".
                If lsHcStatus <> "Mount Parameters" Then
                    Do
                        If lsHcStatus = "Mount Parameters" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Mount Param+
                '* set home posit.
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for the exact text "Set Home Posit.", trailing period included; a reply
                ' without it keeps the loop pressing "D".
                If lsHcStatus <> "Set Home Posit." Then
                    Do
                        If lsHcStatus = "Set Home Posit." Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Mount Param*
                '* +set home posit.*
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' This last "R" is sent without checking its reply; whether the setting took
                ' effect is visible only in the box text shown during the pause that follows.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Fixed 1500 ms pause with no cancel test after it; the Select ends and ":HC0#" is
                ' sent next.
                Threading.Thread.Sleep(1500)
                '
                ' End ********************************************************************
                '
            Case "recall site 1"
                '
                ' Load Site GEO LOCATION #1:
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Setup    M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Recall-site branch for site 1: "M" until "M E N U", "D" until "Setup", "R" and
                ' "D" until "Geogr. Location", "R" and "D" until "Load Site", "R" and "D" until
                ' the reply starts with "#1", then one "R" and a 1500 ms pause. The four recall
                ' branches differ only in that two-character prefix.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Menu wait, identical to the other branches.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Date/Time +
                '* + * Geogr.Loc.D
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("D")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' "Setup" is reached with "D" alone, as in the set-home branch.
                If lsHcStatus <> "Setup" Then
                    Do
                        If lsHcStatus = "Setup" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for the exact text "Geogr. Location" after one "R".
                If lsHcStatus <> "Geogr. Location" Then
                    Do
                        If lsHcStatus = "Geogr. Location" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + * Load Site *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for the exact text "Load Site" after one "R".
                If lsHcStatus <> "Load Site" Then
                    Do
                        If lsHcStatus = "Load Site" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* +  #2 Selected*
                '* * Load Site  *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Only the first two characters are compared through Strings.Left, so any reply
                ' beginning with "#1" ends the wait whatever follows it. A reply shorter than two
                ' characters is compared whole and does not match. Example: a reply of "#3
                ' Selected" gives "#3", so another "D" is sent.
                If Strings.Left(lsHcStatus, 2) <> "#1" Then
                    Do
                        ' Same prefix test at the top of the loop, so a "D" that brings up "#1"
                        ' ends the loop on the next pass.
                        If Strings.Left(lsHcStatus, 2) = "#1" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc +
                '* +  #2 Selected*
                '* +LOAD SITE? *
                '*        Y/N   -Y   *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Last key of the branch, sent without checking its reply; the 1500 ms pause after
                ' it has no cancel test, so once this key is sent the branch runs on to the close.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + * Load Site *
                '*                      *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(1500)
                '
                ' End ********************************************************************
            Case "recall site 2"
                '
                ' Load Site GEO LOCATION #2:
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Setup    M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Recall-site branch for site 2; the same steps as site 1 with the prefix "#2".
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Menu wait.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Date/Time +
                '* + * Geogr.Loc.D
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("D")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' "Setup" reached with "D" alone.
                If lsHcStatus <> "Setup" Then
                    Do
                        If lsHcStatus = "Setup" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Geogr. Location" after one "R".
                If lsHcStatus <> "Geogr. Location" Then
                    Do
                        If lsHcStatus = "Geogr. Location" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + * Load Site *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Load Site" after one "R".
                If lsHcStatus <> "Load Site" Then
                    Do
                        If lsHcStatus = "Load Site" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* +  #1 Selected*
                '* * Load Site  *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Prefix test for "#2"; the rest of the reply is not looked at.
                If Strings.Left(lsHcStatus, 2) <> "#2" Then
                    Do
                        If Strings.Left(lsHcStatus, 2) = "#2" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc +
                '* +  #2 Selected*
                '* +LOAD SITE? *
                '*        Y/N   -Y   *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Final key with its reply ignored, followed by the fixed 1500 ms pause.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + * Load Site *
                '*                      *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(1500)
                '
                ' End ********************************************************************
                '
            Case "recall site 3"
                '
                ' Load Site GEO LOCATION #3:
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Setup    M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Recall-site branch for site 3; the same steps as site 1 with the prefix "#3".
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Menu wait.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Date/Time +
                '* + * Geogr.Loc.D
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("D")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' "Setup" reached with "D" alone.
                If lsHcStatus <> "Setup" Then
                    Do
                        If lsHcStatus = "Setup" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Geogr. Location" after one "R".
                If lsHcStatus <> "Geogr. Location" Then
                    Do
                        If lsHcStatus = "Geogr. Location" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + * Load Site *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Load Site" after one "R".
                If lsHcStatus <> "Load Site" Then
                    Do
                        If lsHcStatus = "Load Site" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* +  #3 Selected*
                '* * Load Site  *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Prefix test for "#3". Example: starting from a reply beginning "#1", two "D"
                ' presses that bring up "#2" and then "#3" end the step after three 300 ms pauses.
                If Strings.Left(lsHcStatus, 2) <> "#3" Then
                    Do
                        If Strings.Left(lsHcStatus, 2) = "#3" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc +
                '* +  #2 Selected*
                '* +LOAD SITE? *
                '*        Y/N   -Y   *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Final key with its reply ignored, followed by the fixed 1500 ms pause.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + * Load Site *
                '*                      *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(1500)
                '
                ' End ********************************************************************
            Case "recall site 4"
                '
                ' Load Site GEO LOCATION #4:
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Setup    M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Recall-site branch for site 4; the same steps as site 1 with the prefix "#4".
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Menu wait.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Date/Time +
                '* + * Geogr.Loc.D
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("D")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' "Setup" reached with "D" alone.
                If lsHcStatus <> "Setup" Then
                    Do
                        If lsHcStatus = "Setup" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Geogr. Location" after one "R".
                If lsHcStatus <> "Geogr. Location" Then
                    Do
                        If lsHcStatus = "Geogr. Location" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + * Load Site *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Load Site" after one "R".
                If lsHcStatus <> "Load Site" Then
                    Do
                        If lsHcStatus = "Load Site" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* +  #4 Selected*
                '* * Load Site  *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Prefix test for "#4"; if no reply ever starts with "#4", only a cancel ends this
                ' loop.
                If Strings.Left(lsHcStatus, 2) <> "#4" Then
                    Do
                        If Strings.Left(lsHcStatus, 2) = "#4" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc +
                '* +  #2 Selected*
                '* +LOAD SITE? *
                '*        Y/N   -Y   *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Final key with its reply ignored, followed by the fixed 1500 ms pause.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '****************************
                '* +------------+      *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + * Load Site *
                '*                      *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(1500)
                '
                ' End ********************************************************************
                '
            Case "store site 1"
                '
                ' STORE SITE GEO LOCATION #1:
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Setup    M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Store-site branch for site 1: the same path as the recall branches except that
                ' the third wait is for "Store Site" instead of "Load Site"; then "D" until the
                ' reply starts with "#1", one "R" and a 1500 ms pause. The four store branches
                ' differ only in the prefix.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Menu wait.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Date/Time +
                '* + * Geogr.Loc.D
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("D")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' "Setup" reached with "D" alone.
                If lsHcStatus <> "Setup" Then
                    Do
                        If lsHcStatus = "Setup" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Geogr. Location" after one "R".
                If lsHcStatus <> "Geogr. Location" Then
                    Do
                        If lsHcStatus = "Geogr. Location" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + Store Site *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for the exact text "Store Site" after one "R"; this is the only step that
                ' separates a store branch from a recall branch.
                If lsHcStatus <> "Store Site" Then
                    Do
                        If lsHcStatus = "Store Site" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + Store Site *
                '* +  #1 Selected*
                '* * Store Site  *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Prefix test for "#1" through Strings.Left, as in the recall branches.
                If Strings.Left(lsHcStatus, 2) <> "#1" Then
                    Do
                        If Strings.Left(lsHcStatus, 2) = "#1" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc +      *
                '* +  #1 Selected*
                '* +STORE SITE? *
                '*        Y/N   -Y   *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Final key with its reply ignored; the 1500 ms pause after it is the last step of
                ' the branch.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '
                Threading.Thread.Sleep(1500)
            ' Visual Basic Case blocks do not fall through, so after the store-site-1 pause
            ' control leaves the Select and goes to the closing command; this Case starts the
            ' store branch for site 2, which uses the prefix "#2".
            Case "store site 2"
                '
                ' STORE SITE GEO LOCATION #2:
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Setup    M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Cancel test before the first "M" of the branch.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Menu wait.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Date/Time +
                '* + * Geogr.Loc.D
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("D")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' "Setup" reached with "D" alone.
                If lsHcStatus <> "Setup" Then
                    Do
                        If lsHcStatus = "Setup" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Geogr. Location" after one "R".
                If lsHcStatus <> "Geogr. Location" Then
                    Do
                        If lsHcStatus = "Geogr. Location" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + Store Site *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Store Site" after one "R".
                If lsHcStatus <> "Store Site" Then
                    Do
                        If lsHcStatus = "Store Site" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + Store Site *
                '* +  #2 Selected*
                '* * Store Site  *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Prefix test for "#2".
                If Strings.Left(lsHcStatus, 2) <> "#2" Then
                    Do
                        If Strings.Left(lsHcStatus, 2) = "#2" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc +      *
                '* +  #2 Selected*
                '* +STORE SITE? *
                '*        Y/N   -Y   *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Final key with its reply ignored, followed by the fixed 1500 ms pause.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '
                Threading.Thread.Sleep(1500)
                '
            Case "store site 3"
                '
                ' STORE SITE GEO LOCATION #3:
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Setup    M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Store-site branch for site 3, prefix "#3".
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Menu wait.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Date/Time +
                '* + * Geogr.Loc.D
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("D")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' "Setup" reached with "D" alone.
                If lsHcStatus <> "Setup" Then
                    Do
                        If lsHcStatus = "Setup" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Geogr. Location" after one "R".
                If lsHcStatus <> "Geogr. Location" Then
                    Do
                        If lsHcStatus = "Geogr. Location" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + Store Site *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Store Site" after one "R".
                If lsHcStatus <> "Store Site" Then
                    Do
                        If lsHcStatus = "Store Site" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + Store Site *
                '* +  #3 Selected*
                '* * Store Site  *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Prefix test for "#3".
                If Strings.Left(lsHcStatus, 2) <> "#3" Then
                    Do
                        If Strings.Left(lsHcStatus, 2) = "#3" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc +      *
                '* +  #3 Selected*
                '* +STORE SITE? *
                '*        Y/N   -Y   *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Final key with its reply ignored, followed by the fixed 1500 ms pause.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '
                Threading.Thread.Sleep(1500)
            ' Last Case: store-site branch for site 4, prefix "#4". A G_HcScript value matching
            ' none of the Case texts runs no branch at all.
            Case "store site 4"
                '
                ' STORE SITE GEO LOCATION #4:
                '
                '******************
                '* +------------+ *
                '* +   M E N U  + *
                '* + Setup    M + *
                '*                *
                '******************
                '
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                ' Cancel test before the first "M" of the branch.
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("M")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Menu wait.
                If lsHcStatus <> "M E N U" Then
                    Do
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("M")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                        If lsHcStatus = "M E N U" Then
                            Exit Do
                        End If
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Date/Time +
                '* + * Geogr.Loc.D
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("D")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' "Setup" reached with "D" alone.
                If lsHcStatus <> "Setup" Then
                    Do
                        If lsHcStatus = "Setup" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Geogr. Location" after one "R".
                If lsHcStatus <> "Geogr. Location" Then
                    Do
                        If lsHcStatus = "Geogr. Location" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + Store Site *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Wait for "Store Site" after one "R".
                If lsHcStatus <> "Store Site" Then
                    Do
                        If lsHcStatus = "Store Site" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc. +
                '* + Store Site *
                '* +  #4 Selected*
                '* * Store Site  *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                ' Prefix test for "#4"; with no limit on retries, only a match or a cancel ends
                ' it.
                If Strings.Left(lsHcStatus, 2) <> "#4" Then
                    Do
                        If Strings.Left(lsHcStatus, 2) = "#4" Then
                            Exit Do
                        End If
                        ' Delay
                        Threading.Thread.Sleep(liDelay)
                        If G_HcCancel Then GoTo G_GOTO_END
                        lsHcStatus = GeminiHcCommand("D")
                        TextBoxDisplay.Text = lsHcStatus
                        TextBoxDisplay.Refresh()
                        My.Application.DoEvents()
                    Loop
                End If
                '****************************
                '* +------------+       *
                '* + * Setup    *       *
                '* + Geogr. Loc +      *
                '* +  #4 Selected*
                '* +STORE SITE? *
                '*        Y/N   -Y   *
                '****************************
                ' Delay
                '
                Threading.Thread.Sleep(liDelay)
                If G_HcCancel Then GoTo G_GOTO_END
                '
                lsHcStatus = GeminiHcCommand("R")
                ' Final key with its reply ignored, followed by the fixed 1500 ms pause.
                TextBoxDisplay.Text = lsHcStatus
                TextBoxDisplay.Refresh()
                My.Application.DoEvents()
                '
                Threading.Thread.Sleep(1500)
        End Select
        '
        ' END ********************************************************************************
        '
        GeminiGetLxChar(":HC0#")
        ' Normal exit: ":HC0#" has just been sent, and the form closes itself from inside its own
        ' tick handler.
        Close()
        ' Needed so the normal path does not run on into the label and send ":HC0#" and Close a
        ' second time.
        Exit Sub
' Reached only by the GoTo in a cancel test, from any step of any branch.
G_GOTO_END:
        ' The cancel path sends the same closing command as the normal path, so ":HC1#" is
        ' followed by ":HC0#" whichever way the script ends.
        GeminiGetLxChar(":HC0#")
        Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Only raises the shared flag; the tick sees it at its next cancel test. The click is handled
    ''' during the DoEvents after a reply, and a 300 ms pause follows before that test, so a click
    ''' at the start of a pause keeps the form open up to about 600 ms plus one command.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' Stays True until the next Load clears it, so every cancel test left in this run jumps to
        ' G_GOTO_END.
        G_HcCancel = True
    End Sub
End Class
