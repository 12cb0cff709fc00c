''' <summary>
''' Manages a user dictionary for a speech engine held in dt. On load, GetSet enumerates the stored
''' words into the list box, and then the kanji passed in through KanjiData is shown. Picking a word
''' asks the engine for its pronunciation. The test and accent buttons speak the boxes' text, and
''' the register and delete buttons change the dictionary, announce the outcome aloud and reload the
''' list. The enabled state of the buttons follows the kana box, and OK closes the engine.
''' </summary>
Public Class FormUserDict

    Public Sub New()
        MyBase.New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' One engine instance serves every handler, from enumeration and lookup to speech,
    ''' registration and deletion.
    ''' </summary>
    Private WithEvents dt As New FenvaTra.DTalker.DTtts
    Private strInitKanji As String = ""
    Public Property KanjiData() As String
        Get
            Return Me.strInitKanji
        End Get
        Set(ByVal Value As String)
            Me.strInitKanji = Value
        End Set
    End Property

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetSet empties the kanji box, so it must run before the initial kanji is assigned, or
        ' that value would be wiped.
        GetSet()
        Me.TextBox_Kanji.Text = strInitKanji

    End Sub
    Private Sub GetSet()
        Dim i, r As Integer
        Dim w As String = ""
        Me.ListBox1.Items.Clear()
        Me.TextBox_Kanji.Text = ""
        Me.TextBox_Kana.Text = ""
        r = 0
        i = 0
        ' Indices are tried from 0 upward, and a word is added for each call that returns 0; the
        ' first nonzero result ends the loop, so a gap in indices hides later words.
        While r = 0
            r = dt.Get_WordList(w, i)
            If r = 0 Then
                Me.ListBox1.Items.Add(w)
            End If
            i = i + 1
        End While


    End Sub

    Private Sub ListBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedValueChanged
        If Me.ListBox1.SelectedIndex <> -1 Then
            Dim w As String
            w = Me.ListBox1.SelectedItem.ToString
            Me.TextBox_Kanji.Text = w
            ' The kana box text is handed to the engine as the pronunciation argument for the
            ' selected word.
            dt.Get_PronFromWord(w, Me.TextBox_Kana.Text)
        End If

    End Sub

    Private Sub Button_TestKanji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TestKanji.Click
        dt.SpeakKanji(Me.TextBox_Kanji.Text)
    End Sub

    Private Sub Button_TestKana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TestKana.Click
        dt.SpeakKana(Me.TextBox_Kana.Text)
    End Sub

    Private Sub Button_Accent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Accent.Click
        ' The engine's transformed kana replaces the box text before it is spoken, so repeated
        ' clicks apply the change again to the result.
        Me.TextBox_Kana.Text = dt.ChangeAccent(Me.TextBox_Kana.Text)
        dt.SpeakKana(Me.TextBox_Kana.Text)
    End Sub

    Private Sub Button_Touroku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Touroku.Click
        Dim r As Integer
        If Me.TextBox_Kanji.Text.Length = 0 Then
            Exit Sub
        End If
        If Me.TextBox_Kana.Text.Length = 0 Then
            Exit Sub

        End If

        r = dt.Regist_Word(Me.TextBox_Kanji.Text, Me.TextBox_Kana.Text)
        If r = 0 Then
            dt.SpeakKanji("登録しました")
        Else
            dt.SpeakKanji("登録できません")
        End If
        ' Reloading also clears both text boxes, which in turn disables the register, delete and
        ' accent buttons.
        GetSet()
    End Sub


    Private Sub Button_Sakujyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Sakujyo.Click
        Dim r As Integer
        If Me.TextBox_Kanji.Text.Length = 0 Then
            Exit Sub
        End If
        If Me.TextBox_Kana.Text.Length = 0 Then
            Exit Sub

        End If

        r = dt.Delete_Word(Me.TextBox_Kanji.Text, Me.TextBox_Kana.Text)
        If r = 0 Then
            dt.SpeakKanji("削除しました")
        Else
            dt.SpeakKanji("削除できません")
        End If
        GetSet()
    End Sub

    Private Sub TextBox_Kana_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Kana.TextChanged
        ' Button state is recomputed only when the kana box changes, so editing the kanji box
        ' alone does not update it.
        If Me.TextBox_Kana.Text.Length <> 0 And Me.TextBox_Kanji.Text.Length <> 0 Then
            Me.Button_Touroku.Enabled = True
            Me.Button_Sakujyo.Enabled = True
        Else
            Me.Button_Touroku.Enabled = False
            Me.Button_Sakujyo.Enabled = False
        End If
        If Me.TextBox_Kana.Text.Length <> 0 Then
            Me.Button_Accent.Enabled = True
        Else
            Me.Button_Accent.Enabled = False
        End If
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        dt.Close()
    End Sub
End Class
