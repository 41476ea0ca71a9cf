''' <summary>
''' Reads ten numeric settings by code through GeminiGetNative into up-down controls when the form
''' opens, and writes them back under the same codes only when OK is pressed. Cancel closes without
''' writing, so edits are discarded.
''' </summary>
Public Class FormModel

    Private Sub FormModel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Val turns text that doesn't start with a number, including an empty reply, into 0, and a
        ' value outside the control's Minimum to Maximum range makes this assignment throw.
        UpDownModelA.Value = Val(GeminiGetNative(201, ""))
        UpDownModelE.Value = Val(GeminiGetNative(202, ""))
        UpDownModelNP.Value = Val(GeminiGetNative(203, ""))
        UpDownModelNE.Value = Val(GeminiGetNative(204, ""))
        UpDownModelIH.Value = Val(GeminiGetNative(205, ""))
        UpDownModelID.Value = Val(GeminiGetNative(206, ""))
        UpDownModelFR.Value = Val(GeminiGetNative(207, ""))
        UpDownModelFD.Value = Val(GeminiGetNative(208, ""))
        UpDownModelCF.Value = Val(GeminiGetNative(209, ""))
        UpDownModelTF.Value = Val(GeminiGetNative(211, ""))
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        ' Each code here must match the one its control was loaded from in Load.
        GeminiSetNative(201, UpDownModelA.Value.ToString)
        GeminiSetNative(202, UpDownModelE.Value.ToString)
        GeminiSetNative(203, UpDownModelNP.Value.ToString)
        GeminiSetNative(204, UpDownModelNE.Value.ToString)
        GeminiSetNative(205, UpDownModelIH.Value.ToString)
        GeminiSetNative(206, UpDownModelID.Value.ToString)
        GeminiSetNative(207, UpDownModelFR.Value.ToString)
        GeminiSetNative(208, UpDownModelFD.Value.ToString)
        GeminiSetNative(209, UpDownModelCF.Value.ToString)
        GeminiSetNative(211, UpDownModelTF.Value.ToString)
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
End Class
