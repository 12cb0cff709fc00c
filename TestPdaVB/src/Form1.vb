' A Windows Forms test screen for the DTtts speech object held in the form-level field dt. Each
' button reads TextBox1 or TextBox2 and calls one speaking, conversion, bookmark, wave or control
' method on dt. Sliders and check boxes write their values straight into dt's properties. The form
' handles dt's BookMarkDone and SpeakDone events to update Label1, so most speak buttons clear
' Label1 first to show only the current run's result.
Imports FenvaTra.DTalker
Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' dt is closed before the application exits.
        dt.Close()
        Application.Exit()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Label1.Text = ""

        dt.Speak(TextBox1.Text)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The button stays disabled until WaitUntilDone returns, so it can't be pressed again
        ' while this text is still being waited on.
        Button3.Enabled = False

        Label1.Text = ""

        dt.SpeakKanji(Me.TextBox1.Text)
        dt.WaitUntilDone()

        Button3.Enabled = True

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim s As String = TextBox1.Text
        Dim t As String = s

        Label1.Text = ""


        ' Each character is sent in its own SpeakByOne call; for "abc" the loop makes three calls
        ' with "a", "b" and "c". Empty text makes no calls.
        For i As Integer = 0 To s.Length - 1
            t = s.Substring(i, 1)
            dt.SpeakByOne(t)
        Next

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim s As String = TextBox1.Text
        Dim t As String = s

        Label1.Text = ""

        For i As Integer = 0 To s.Length - 1
            t = s.Substring(i, 1)
            ' Same per-character loop as Button4, but through SpeakByOneSyosai with a second
            ' argument fixed at 0.
            dt.SpeakByOneSyosai(t, 0)
        Next

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Label1.Text = ""
        dt.SpeakByOneIME(Me.TextBox1.Text)

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' The converted form goes into TextBox2, where it can be edited before Button8 speaks it
        ' with SpeakKana.
        Me.TextBox2.Text = dt.Convert(Me.TextBox1.Text)

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Label1.Text = ""
        dt.SpeakKana(Me.TextBox2.Text)

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Label1.Text = ""

        ' Each BookMark call comes just before its SpeakKanji call. dt_BookMarkDone writes the
        ' received name into Label1, so Label1 shows the name most recently reported by dt.
        dt.BookMark("Book Mark 1")
        dt.SpeakKanji("Book Mark 1 です。")

        dt.BookMark("Book Mark 2")
        dt.SpeakKanji("Book Mark 2 です。")

        dt.BookMark("Book Mark 3")
        dt.SpeakKanji("Book Mark 3 です。")

        dt.BookMark("Book Mark 4")
        dt.SpeakKanji("Book Mark 4 です。")
    End Sub

#Region "Wav関連"

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Label1.Text = ""
        Dim ret As Integer

        ' ret is assigned the return value of WaveFilePlay, and only a bare file name is passed.
        ret = dt.WaveFilePlay("Test.wav")

    End Sub

#End Region

#Region "処理コントロール"

    Private Sub Button_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_stop.Click
        dt.SpeakReset()
    End Sub

    Private Sub Button_Pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Pause.Click
        dt.SpeakPause()
    End Sub

    Private Sub Button_Resume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Resume.Click
        dt.SpeakResume()
    End Sub

#End Region

#Region "属性"

    Private Sub TrackBar_Speed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar_Speed.ValueChanged
        ' ValueChanged fires on every step of the slider, so dt.Speed follows the slider while it
        ' is dragged. The same holds for the other three sliders below.
        dt.Speed = TrackBar_Speed.Value
    End Sub

    Private Sub TrackBar_Volume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar_Volume.ValueChanged
        dt.Volume = TrackBar_Volume.Value
    End Sub

    Private Sub TrackBar_Intonation_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar_Intonation.ValueChanged
        dt.Intonation = TrackBar_Intonation.Value
    End Sub

    Private Sub TrackBar_Pitch_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar_Pitch.ValueChanged
        dt.Pitch = TrackBar_Pitch.Value
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Only RadioButton1 is handled. CheckedChanged also fires when it becomes unchecked, for
        ' example when another option in its group is chosen, and that path sets 女声.
        If RadioButton1.Checked Then
            dt.Gender = DTtts.MALE_FEMALE.男声
        Else
            dt.Gender = DTtts.MALE_FEMALE.女声
        End If
    End Sub

    Private Sub CheckBox_High_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_High.CheckStateChanged
        If CheckBox_High.Checked Then
            dt.HighTone = True
        Else
            dt.HighTone = False
        End If
    End Sub

    Private Sub CheckBox_Kigou_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Kigou.CheckStateChanged
        If CheckBox_Kigou.Checked Then
            dt.kigouDict = True
        Else
            dt.kigouDict = False
        End If
    End Sub

    Private Sub CheckBox_Mute_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Mute.CheckStateChanged
        ' Mute is a method taking the flag, unlike the other check boxes, which set properties.
        If CheckBox_Mute.Checked Then
            dt.Mute(True)
        Else
            dt.Mute(False)
        End If
    End Sub

    Private Sub CheckBox_Sync_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Sync.CheckStateChanged
        If CheckBox_Sync.Checked Then
            dt.AttrSync = True
        Else
            dt.AttrSync = False
        End If
    End Sub

    Private Sub CheckBox_Warp_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Warp.CheckStateChanged
        If CheckBox_Warp.Checked Then
            dt.Warp = True
        Else
            dt.Warp = False
        End If
    End Sub

#End Region

#Region "発声時イベント"

    ''' <summary>
    ''' Runs through the WithEvents declaration of dt below and shows the name delivered with the
    ''' event.
    ''' </summary>
    Private Sub dt_BookMarkDone(ByVal bookMark As String) Handles dt.BookMarkDone
        Label1.Text = bookMark
    End Sub

    Private Sub dt_SpeakDone() Handles dt.SpeakDone
        ' "Done" replaces whatever text Label1 held, including any bookmark name.
        Label1.Text = "Done"
    End Sub

    Private Sub Button_UserDict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button_UserDict.Click

        dt.UserDict("漢字登録")

    End Sub
#End Region

    ''' <summary>
    ''' Field initializers run in declaration order, so this must stay above dt. If the order were
    ''' swapped, fullAppName would still be Nothing when dt is constructed.
    ''' </summary>
    Private fullAppName As String = System.Reflection.Assembly.GetExecutingAssembly().Location

    ''' <summary>
    ''' dt is constructed with the directory that holds the running assembly. WithEvents is what
    ''' lets the Handles dt.BookMarkDone and Handles dt.SpeakDone clauses bind.
    ''' </summary>
    Private WithEvents dt As DTtts = New DTtts(System.IO.Path.GetDirectoryName(fullAppName))

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
