Imports FenvaTra.DTalker
Imports TestPdaVB

' The jobs of TestPdaVB, through Form1 as the program shows it.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As Form1
    Private ReadOnly dt As DTtts

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own shown Form1 and reads
    ''' the form's private _dt field through DtOf.
    ''' </summary>
    Public Sub New()
        form = New Form1()
        form.Show()
        dt = DtOf(form)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The engine is shared by the whole process, so any speech a test leaves running is reset
        ' before the form goes.
        dt.SpeakReset()
        form.Dispose()
    End Sub

    Private ReadOnly Property Label1() As Label
        Get
            Return Find(Of Label)(form, "Label1")
        End Get
    End Property

    ''' <summary>
    ''' Returns False if Label1 has not reached "Done" within the ten seconds PumpUntil allows.
    ''' </summary>
    Private Function Done() As Boolean
        Return PumpUntil(Function() Label1.Text = "Done")
    End Function

    <Fact>
    Public Sub StartHandsTheStartingValuesToDTtts()
        ' Starting values are speed 6, volume 6, pitch 3 and intonation 2, with the program's own
        ' folder as the dictionary path.
        Assert.Equal(6, dt.Speed)
        Assert.Equal(6, dt.Volume)
        Assert.Equal(3, dt.Pitch)
        Assert.Equal(2, dt.Intonation)
        Assert.Equal(IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location), dt.DictPath)
    End Sub

    <Fact>
    Public Sub SpeakAndSpeakWaitShowDone()
        Click(form, "Button2")
        ' Button2 returns while speech is still running, so Busy is True right after the click.
        Assert.True(dt.Busy())
        Assert.True(Done())

        Dim button3 = Find(Of Button)(form, "Button3")
        Dim enabled As New List(Of Boolean)
        AddHandler button3.EnabledChanged, Sub() enabled.Add(button3.Enabled)
        Click(form, "Button3")
        Assert.False(dt.Busy())
        ' The EnabledChanged record shows Button3 disabled and then re-enabled within the click,
        ' and Busy is False once it returns, so the click waits until speech ends.
        Assert.Equal({False, True}, enabled)
        Assert.True(Done())
    End Sub

    <Fact>
    Public Sub ByOneButtonsSpeakTheText()
        For Each name In {"Button4", "Button5", "Button6"}
            Click(form, name)
            Assert.True(dt.Busy())
            Assert.True(Done())
        Next
    End Sub

    <Fact>
    Public Sub ConvertFillsTheReadingAndSpeakKanaSpeaksIt()
        ' "きょうは" is expected to convert to the reading "キョウハ" in TextBox2, which Button8 then
        ' speaks.
        Find(Of TextBox)(form, "TextBox1").Text = "きょうは"
        Click(form, "Button7")
        Assert.Equal("キョウハ", Find(Of TextBox)(form, "TextBox2").Text)
        Click(form, "Button8")
        Assert.True(dt.Busy())
        Assert.True(Done())
    End Sub

    <Fact>
    Public Sub BookMarkShowsEachMarkThenDone()
        Dim shown As New List(Of String)
        ' The record starts with "" because Label1 is cleared by the click, and it ends with the
        ' four marks in order followed by "Done".
        AddHandler Label1.TextChanged, Sub() shown.Add(Label1.Text)
        Click(form, "Button9")
        Assert.True(Done())
        Assert.Equal({"", "Book Mark 1", "Book Mark 2", "Book Mark 3", "Book Mark 4", "Done"}, shown)
    End Sub

    <Fact>
    Public Sub WaveFilePlaysTestWavOfTheCurrentFolderOnly()
        ' A fresh random folder becomes the current directory, so Test.wav is looked up there and
        ' is missing until it is written below.
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim before = Environment.CurrentDirectory
        Environment.CurrentDirectory = folder
        Try
            Assert.NotEqual(0, dt.WaveFilePlay("Test.wav"))
            Click(form, "Button10")
            Assert.False(dt.Busy())
            ' 32000 zero bytes are enough for Button10 to start playback.
            IO.File.WriteAllBytes("Test.wav", New Byte(31999) {})
            Click(form, "Button10")
            Assert.True(dt.Busy())
            Assert.True(Done())
        Finally
            ' The current directory is restored before the folder is removed, so later tests run
            ' from where they started.
            Environment.CurrentDirectory = before
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub PauseHoldsSpeechUntilResumeAndStopEndsIt()
        Click(form, "Button2")
        Click(form, "Button_Pause")
        Dim watch = Stopwatch.StartNew()
        ' After 1.5 seconds of pumping, the engine is still busy and Label1 still shows "", so
        ' paused speech neither ends nor reports "Done".
        PumpUntil(Function() watch.ElapsedMilliseconds > 1500)
        Assert.True(dt.Busy())
        Assert.Equal("", Label1.Text)
        Click(form, "Button_Resume")
        Assert.True(Done())

        Click(form, "Button2")
        Click(form, "Button_stop")
        ' Stop ends speech within the click, yet Label1 is still expected to reach "Done".
        Assert.False(dt.Busy())
        Assert.True(Done())
    End Sub

    ''' <summary>
    ''' Measures from the click until Busy turns False, capped by PumpUntil's ten-second limit.
    ''' </summary>
    Private Function SpeakingTime() As Long
        Dim watch = Stopwatch.StartNew()
        Click(form, "Button2")
        PumpUntil(Function() Not dt.Busy())
        Return watch.ElapsedMilliseconds
    End Function

    <Fact>
    Public Sub VoiceControlsReachTheEngine()
        Dim speed = Find(Of TrackBar)(form, "TrackBar_Speed")
        ' Speed 0 must take longer than speed 10 for the same text, which shows the trackbar
        ' reaches the engine.
        speed.Value = 0
        Dim slow = SpeakingTime()
        speed.Value = 10
        Assert.True(slow > SpeakingTime())

        Find(Of RadioButton)(form, "RadioButton2").Checked = True
        Assert.Equal(DTtts.MALE_FEMALE.女声, dt.Gender)
    End Sub

    <Fact>
    Public Sub MuteSilencesTheOutputVolume()
        ' SetAudio(8) sets a nonzero level, so muting to 0 and unmuting back to 8 shows the level
        ' is kept across the mute.
        dt.SetAudio(8)
        Assert.Equal(8, dt.GetAudio())
        Dim mute = Find(Of CheckBox)(form, "CheckBox_Mute")
        mute.CheckState = CheckState.Checked
        Assert.Equal(0, dt.GetAudio())
        mute.CheckState = CheckState.Unchecked
        Assert.Equal(8, dt.GetAudio())
    End Sub

    <Fact>
    Public Sub UserDictRegistersReadsAndDeletesAWord()
        Dim seen As New List(Of String)
        ' Clicking Button_UserDict is expected to return only after the dialog closes, so this
        ' timer, ticking from the message loop, drives the dialog meanwhile.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.OfType(Of FormUserDict)().FirstOrDefault()
                If dialog Is Nothing Then Return
                ' Stopping the timer at once keeps this tick from running twice.
                timer.Stop()
                Try
                    Dim list = Find(Of ListBox)(dialog, "ListBox1")
                    Dim kana = Find(Of TextBox)(dialog, "TextBox_Kana")
                    seen.Add(Find(Of TextBox)(dialog, "TextBox_Kanji").Text)
                    kana.Text = "カンジ"
                    Click(dialog, "Button_Touroku")
                    seen.Add(String.Join(",", list.Items.Cast(Of String)()))
                    list.SelectedIndex = 0
                    seen.Add(kana.Text)
                    For Each test In {"Button_TestKanji", "Button_TestKana"}
                        ' Speech is reset before each test button, so each Busy value reflects
                        ' that button alone.
                        DtOf(dialog).SpeakReset()
                        Click(dialog, test)
                        seen.Add(DtOf(dialog).Busy().ToString())
                    Next
                    Click(dialog, "Button_Accent")
                    seen.Add(kana.Text)
                    ' Clearing the selection first makes setting index 0 a real change, so the
                    ' fields reload the entry before it is deleted.
                    list.SelectedIndex = -1
                    list.SelectedIndex = 0
                    Click(dialog, "Button_Sakujyo")
                    seen.Add(list.Items.Count.ToString())
                Catch ex As Exception
                    ' Any exception is recorded so the final assertion shows it, while Finally
                    ' still closes the dialog and lets the outer click return.
                    seen.Add(ex.ToString())
                Finally
                    Click(dialog, "Button_OK")
                End Try
            End Sub
        timer.Start()
        Click(form, "Button_UserDict")
        timer.Dispose()
        ' The dialog opens with "漢字登録", registers it as the only word, loads "カンジ" on selection,
        ' starts speech from both test buttons, marks the accent as "カ'ンジ" and ends with an empty
        ' list.
        Assert.Equal({"漢字登録", "漢字登録", "カンジ", "True", "True", "カ'ンジ", "0"}, seen)
        Assert.False(dt.Busy())
    End Sub

    <Fact>
    Public Sub EndClosesTheEngineAndTheWindow()
        Click(form, "Button2")
        ' Button1 pressed during speech hides the form and leaves the engine idle.
        Click(form, "Button1")
        Assert.False(form.Visible)
        Assert.False(dt.Busy())
    End Sub
End Class
