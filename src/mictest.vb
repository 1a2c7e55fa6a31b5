Public Class mictest


    Private Ret As String = "", Ret2 As String = "", Ret3 As String = ""

    Private waveFile As String

    Private Declare Function mciSendString Lib "Winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Cmd As String = "open new type waveaudio alias Rec"
        mciSendString(Cmd, Ret2, 255, 0)

        ' bytespersec must equal samplespersec times alignment, so 44100 × 2 = 88200, where
        ' alignment 2 is one channel of 16-bit samples.
        Cmd = "set Rec channels 1 samplespersec 44100 bytespersec 88200 alignment 2 bitspersample 16"
        mciSendString(Cmd, Ret2, 255, 0)

        Cmd = "record Rec"
        mciSendString(Cmd, Ret2, 255, 0)
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        waveFile = "aaa.wav"
        Dim Cmd As String = "save Rec " & waveFile
        ' The recording exists only in the Rec device until it is saved, so save must run before
        ' close.
        mciSendString("stop Rec", Ret, 255, 0)
        ' A file still open from Play can't be saved over, so it is closed first.
        mciSendString("close " & waveFile, Ret3, 255, 0)
        mciSendString(Cmd, Ret2, 255, 0)
        mciSendString("close Rec", Ret3, 255, 0)
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' waveFile is set only by Button2_Click, so playback needs a saved recording first. A file
        ' left open by an earlier Play is closed first, so that it opens and plays again.
        mciSendString("Close " & waveFile, Ret3, 255, 0)
        Dim Cmd As String = "Open " & waveFile
        mciSendString(Cmd, Ret, 255, 0)
        Cmd = "Play " & waveFile
        mciSendString(Cmd, Ret2, 255, 0)
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Cmd As String = "Stop " & waveFile
        mciSendString(Cmd, Ret, 255, 0)
        Cmd = "Close " & waveFile
        mciSendString(Cmd, Ret2, 255, 0)
    End Sub
End Class
