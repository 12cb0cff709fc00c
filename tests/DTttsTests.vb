Imports FenvaTra.DTalker

' The jobs of the library for other programs, and the rules they rest on.
Public Class DTttsTests
    ''' <summary>
    ''' The folder holding the DTtts assembly, which the no-argument constructor is expected to
    ''' report as DictPath.
    ''' </summary>
    Private Shared ReadOnly libraryFolder As String = IO.Path.GetDirectoryName(GetType(DTtts).Assembly.Location)
    Private Shared ReadOnly temp As String = IO.Path.GetTempPath()
    ''' <summary>
    ''' A path under the temp folder that the tests expect cannot be opened, so every member on it
    ''' shows its failure value.
    ''' </summary>
    Private Shared ReadOnly missing As String = IO.Path.Combine(temp, "no such folder")

    <Fact>
    Public Sub ConstructorsHandTheirPathsToTheEngine()
        Dim noPath As New DTtts()
        ' Each Busy call runs before DictPath is read, so the path is checked only after a member
        ' has used that instance's path; with two paths, the first one is expected.
        noPath.Busy()
        Assert.Equal(libraryFolder, noPath.DictPath)
        Dim onePath As New DTtts(temp)
        onePath.Busy()
        Assert.Equal(temp, onePath.DictPath)
        Dim twoPaths As New DTtts(libraryFolder, temp)
        twoPaths.Busy()
        Assert.Equal(libraryFolder, twoPaths.DictPath)
    End Sub

    <Fact>
    Public Sub APathThatCannotBeOpenedLeavesEveryMemberOnItsFailureValue()
        ' Failure values differ by member: -1 for the speak calls, WaveFilePlay and Regist_Word,
        ' an empty string for Convert and DictPath, False for Busy, and 0 for GetAudio.
        Dim dt As New DTtts(missing)
        Assert.Equal(-1, dt.Speak("語"))
        Assert.Equal(-1, dt.SpeakKanji("語"))
        Assert.Equal(-1, dt.SpeakKana("ゴ"))
        Assert.Equal(-1, dt.SpeakByOne("語"))
        Assert.Equal(-1, dt.SpeakByOneSyosai("語", 0))
        Assert.Equal(-1, dt.SpeakByOneIME("語"))
        Assert.Equal(-1, dt.WaveFilePlay("Test.wav"))
        Assert.Equal("", dt.Convert("ご"))
        Assert.False(dt.Busy())
        Assert.Equal(0, dt.GetAudio())
        Assert.Equal(-1, dt.Regist_Word("語", "ゴ"))
        Assert.Equal("", dt.DictPath)

        ' reading starts as Nothing, so expecting "" shows that Get_PronFromWord writes an empty
        ' string instead of leaving the argument untouched.
        Dim reading As String = Nothing
        Call New DTtts().Get_PronFromWord("語", reading)
        Assert.Equal("", reading)
    End Sub

    <Fact>
    Public Sub CloseEndsSpeechAndTheNextMemberOpensAgainWithItsPath()
        Dim dt As New DTtts(temp)
        dt.Speak("今日の天気")
        dt.Close()
        ' A member on a second DTtts with the unopenable path runs between Close and dt's next
        ' call; dt's Speak still returns 0 and starts speech, so dt reopens with its own temp
        ' path.
        Call New DTtts(missing).Busy()
        Assert.False(dt.Busy())
        Assert.Equal(0, dt.Speak("今日の天気"))
        Assert.True(dt.Busy())
        ' The engine is one per process, so speech is reset here so it does not carry into other
        ' tests.
        dt.SpeakReset()
    End Sub

    <Fact>
    Public Sub GetWordListPastTheLastWordReturnsNonzeroAndNoWord()
        Dim dt As New DTtts()
        Dim word As String = Nothing
        Assert.Equal(0, dt.Regist_Word("語", "ゴ"))
        ' Index 0 returns 0 with the registered word; index 1, past the last word, returns nonzero
        ' and clears word to "".
        Assert.Equal(0, dt.Get_WordList(word, 0))
        Assert.Equal("語", word)
        Assert.NotEqual(0, dt.Get_WordList(word, 1))
        Assert.Equal("", word)
        ' Deleting the word leaves the user dictionary as it was before the test.
        Assert.Equal(0, dt.Delete_Word("語", "ゴ"))
    End Sub

    <Fact>
    Public Sub DialogRegistersAndDeletesOnlyWithBothFieldsAndAccentNeedsTheReading()
        Using dialog As New FormUserDict()
            dialog.Show()
            Dim kanji = Find(Of TextBox)(dialog, "TextBox_Kanji")
            Dim kana = Find(Of TextBox)(dialog, "TextBox_Kana")
            Dim touroku = Find(Of Button)(dialog, "Button_Touroku")
            Dim sakujyo = Find(Of Button)(dialog, "Button_Sakujyo")
            Dim accent = Find(Of Button)(dialog, "Button_Accent")
            ' Empty fields disable all three buttons, a reading alone enables only Accent, and
            ' both fields are needed for register and delete.
            Assert.False(touroku.Enabled Or sakujyo.Enabled Or accent.Enabled)
            kana.Text = "ゴ"
            Assert.False(touroku.Enabled Or sakujyo.Enabled)
            Assert.True(accent.Enabled)
            kanji.Text = "語"
            kana.Text = "ゴウ"
            Assert.True(touroku.Enabled And sakujyo.Enabled)

            ' With the kanji field cleared, both clicks must do nothing, so the reading stays and
            ' the list stays empty.
            kanji.Text = ""
            touroku.PerformClick()
            sakujyo.PerformClick()
            Assert.Equal("ゴウ", kana.Text)
            Assert.Equal(0, Find(Of ListBox)(dialog, "ListBox1").Items.Count)
        End Using
    End Sub
End Class
