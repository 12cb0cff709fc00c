' Wraps the DTalker.dll speech engine as a component. Most public members first call openTTS,
' which opens the engine once with the configured dictionary paths and caches the result in
' varOpened; when opening fails they do nothing or return -1, 0 or an empty string. Voice
' attributes live in fields: each setter sends its value to the engine, and AttrSet sends them all
' again before each speak call. Speaking starts Timer1, whose ticks poll AudioBusy and raise
' SpeakDone once audio stops. Bookmark reports arrive as a window message in DTttsWndProc, which
' decodes the text and raises an event that DTtts forwards as its own BookMarkDone.
Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System

Public Class DTtts
    ''' <summary>
    ''' Becomes True once OpenDTalker succeeds, and openTTS skips all engine setup while it stays
    ''' True. Only Close, or an exception inside openTTS, sets it back to False.
    ''' </summary>
    Private varOpened As Boolean = False

    ''' <summary>
    ''' Dictionary paths that openTTS hands to the engine before opening it; an empty string means
    ''' the matching Set...DictPath call is skipped.
    ''' </summary>
    Private varVc1DictPath As String = ""
    Private varVc2DictPath As String = ""

    ''' <summary>
    ''' Passed unchanged as the sync argument of every attribute call, both in the setters and in
    ''' AttrSet.
    ''' </summary>
    Private varSync As Integer = 1
    Private varSpeed As Integer = 6
    Private varVolume As Integer = 7
    Private varPitch As Integer = 2
    Private varGender As MALE_FEMALE = MALE_FEMALE.男声
    Private varHighTone As Boolean = False
    Private varIntonation As Integer = 2
    Private varWarp As Boolean = False
    Private varKigouDict As Boolean = False
    ''' <summary>
    ''' Dictionary path read back from the engine after a successful open; it stays empty until
    ''' then.
    ''' </summary>
    Private varNowDictPath As String = ""
    Private Const WM_USER = 1024
    ''' <summary>
    ''' Message number given to SetBookMarkReportWnd; it must equal the number that
    ''' DTttsWndProc.WndProc compares against, also 2024, or bookmark messages raise no event.
    ''' </summary>
    Private varWM_USER As Integer = 2024

    '性別定数の定義(DTalkerと互換性があります)
    Public Enum MALE_FEMALE
        男声
        女声
    End Enum


    '関数の宣言部
    '文字列はLPStrで渡します(Declareの既定のVBByRefStrでは、Monoが日本語の文字列を書き戻せません)
    Private Declare Sub SetDictPath Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal path As String)
    Private Declare Sub GetDictPath Lib "DTalker.dll" (ByVal path As System.Text.StringBuilder)
    Private Declare Sub SetVC2DictPath Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal path As String)

    Private Declare Function OpenDTalker Lib "DTalker.dll" () As Boolean
    Private Declare Sub CloseDTalker Lib "DTalker.dll" ()
    Private Declare Sub KigouDictEnable Lib "DTalker.dll" (ByVal bv As Boolean)
    ''' <summary>
    ''' Returns a pointer to engine memory; Convert copies the text out and then hands the pointer
    ''' back through FreeMem.
    ''' </summary>
    Private Declare Function ConvertPhoneme Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal spData As String) As IntPtr
    Private Declare Function SpeakAlias Lib "DTalker.dll" Alias "Speak" (<MarshalAs(UnmanagedType.LPStr)> ByVal spData As String) As Integer
    Private Declare Function SpeakPhoneme Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal spData As String) As Integer
    Private Declare Function SpeakEx Lib "DTalker.dll" (ByVal spData As String) As Integer

    Private Declare Function SpeedSet Lib "DTalker.dll" (ByVal value As Integer, ByVal sync As Integer) As Integer
    Private Declare Function VolumeSet Lib "DTalker.dll" (ByVal value As Integer, ByVal sync As Integer) As Integer
    Private Declare Function PitchSet Lib "DTalker.dll" (ByVal value As Integer, ByVal sync As Integer) As Integer
    Private Declare Function GenderSet Lib "DTalker.dll" (ByVal value As Integer, ByVal sync As Integer) As Integer
    Private Declare Function GenderGet Lib "DTalker.dll" (ByVal sync As Integer) As Integer
    Private Declare Function HighToneSet Lib "DTalker.dll" (ByVal value As Integer, ByVal sync As Integer) As Integer
    Private Declare Function IntonationSet Lib "DTalker.dll" (ByVal value As Integer, ByVal sync As Integer) As Integer
    Private Declare Sub WarpSet Lib "DTalker.dll" (ByVal value As Integer)

    Private Declare Function AudioPause Lib "DTalker.dll" () As Integer
    Private Declare Function AudioReset Lib "DTalker.dll" () As Integer
    Private Declare Function AudioResume Lib "DTalker.dll" () As Integer
    Private Declare Function AudioBusy Lib "DTalker.dll" () As Integer
    Private Declare Function GetAudioVol Lib "DTalker.dll" () As UInteger
    Private Declare Sub SetAudioVol Lib "DTalker.dll" (ByVal value As UInteger)
    Private Declare Function AudioPlayFile Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal fileName As String) As Integer
    Private Declare Sub WaitForAudioComplete Lib "DTalker.dll" ()

    '単語登録用
    Private Declare Function RegistWord Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strKanji As String, <MarshalAs(UnmanagedType.LPStr)> ByVal strYomi As String) As Integer
    Private Declare Function DeleteWord Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strKanji As String, <MarshalAs(UnmanagedType.LPStr)> ByVal strYomi As String) As Integer
    Private Declare Function GetWordList Lib "DTalker.dll" (ByVal strKanji As System.Text.StringBuilder, ByVal No As Integer) As Integer
    Private Declare Function WordToPron Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal strKanji As String, ByVal no As System.Text.StringBuilder) As Integer
    Private Declare Function SpeakSyosaiA_One Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal kanji As String) As Integer
    Private Declare Function SpeakSyosaiB Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal kanji As String) As Integer
    Private Declare Function Speak_One Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal kanji As String) As Integer
    Private Declare Sub SetWarpMode Lib "DTalker.dll" (ByVal n As Integer)
    Private Declare Sub SetBookMarkReportWnd Lib "DTalker.dll" (ByVal hWnd As IntPtr, ByVal n As Integer)

    Private Declare Sub SetBookMark Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal value As String)
    Private Declare Sub FreeMem Lib "DTalker.dll" (ByVal value As IntPtr)
    Private Declare Sub SetMute Lib "DTalker.dll" (ByVal n As Integer)

    Private Declare Sub ChangeAccentPos Lib "DTalker.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal spData As String, ByVal spChanged As System.Text.StringBuilder)


    ''' <summary>
    ''' Raised from the timer tick, not by the engine, the first time AudioBusy reads 0 after a
    ''' speak or play call.
    ''' </summary>
    Public Event SpeakDone()
    Public Event BookMarkDone(ByVal bookMark As String)


    Public Sub New()
        MyBase.New()

        Dim dictPath As String
        ' Both dictionary paths default to the directory that holds the executing assembly's first
        ' module.
        dictPath = System.IO.Path.GetDirectoryName( _
         System.Reflection.Assembly.GetExecutingAssembly() _
         .GetModules()(0).FullyQualifiedName)
        varVc1DictPath = dictPath
        varVc2DictPath = dictPath

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'コンストラクタ　Vc1(Vc2)辞書パスを設定します。
    'dictPath... Vc1辞書パス
    Public Sub New(ByVal dictPath As String)
        MyBase.New()

        varVc1DictPath = dictPath
        ' An empty VC2 path makes openTTS skip SetVC2DictPath, so only the main dictionary path is
        ' sent.
        varVc2DictPath = ""

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'コンストラクタ Vc1辞書パス  Vc2辞書パスを指定します
    'Vc1dictPath... Vc1辞書パス
    'Vc2dictPath... Vc2辞書パス
    Public Sub New(ByVal Vc1dictPath As String, ByVal Vc2DictPath As String)
        MyBase.New()

        varVc1DictPath = Vc1dictPath
        varVc2DictPath = Vc2DictPath

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'TTS操作を開始します
    'falseの場合はエラー。続けて処理できません。
    Private Function openTTS() As Boolean
        Try
            If varOpened = False Then
                '辞書がある場合
                If varVc2DictPath.Length <> 0 Then
                    SetVC2DictPath(varVc2DictPath)
                End If
                '辞書がある場合
                If varVc1DictPath.Length <> 0 Then
                    SetDictPath(varVc1DictPath)
                End If

                ' The result of OpenDTalker becomes the cached open state, so a failed open is
                ' simply tried again on the next call.
                varOpened = OpenDTalker()
                '辞書パス取得用のStringBuilderクラス
                If varOpened = True Then
                    ' A 256-character buffer receives the path the engine actually uses; DictPath
                    ' returns this copy.
                    Dim strPath As New System.Text.StringBuilder("", 256)
                    GetDictPath(strPath)
                    varNowDictPath = strPath.ToString
                End If
            End If
        Catch oExcept As Exception
            varOpened = False
        End Try

        Return varOpened
    End Function


    '使用しているメイン辞書/VC2辞書パス(読み取り専用)
    Public ReadOnly Property DictPath() As String
        Get
            Return varNowDictPath
        End Get
    End Property

    '各種プロパティの設定
    <System.ComponentModel.DefaultValue(1)> _
    Public Property AttrSync() As Integer
        Get
            Return varSync
        End Get
        Set(ByVal Value As Integer)
            ' Only stored here; the new sync value reaches the engine with the next setter or
            ' AttrSet call.
            varSync = Value
        End Set
    End Property


    <System.ComponentModel.DefaultValue(6)> _
    Public Property Speed() As Integer
        Get
            Return varSpeed
        End Get
        Set(ByVal Value As Integer)
            ' The field is updated even when the engine cannot open, so AttrSet still applies the
            ' value at the next successful speak call. The other attribute setters follow the same
            ' pattern.
            varSpeed = Value
            If openTTS() = True Then
                SpeedSet(Value, varSync)
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(7)> _
    Public Property Volume() As Integer
        Get
            Return varVolume
        End Get
        Set(ByVal Value As Integer)
            varVolume = Value
            If openTTS() = True Then
                VolumeSet(Value, varSync)
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(2)> _
    Public Property Pitch() As Integer
        Get
            Return varPitch
        End Get
        Set(ByVal Value As Integer)
            varPitch = Value
            If openTTS() = True Then
                PitchSet(Value, varSync)
            End If
        End Set
    End Property

    Public Property Gender() As MALE_FEMALE
        Get
            Return varGender
        End Get
        Set(ByVal Value As MALE_FEMALE)
            varGender = Value
            If openTTS() = True Then
                ' The enum converts to its ordinal value: 男声 sends 0 and 女声 sends 1.
                GenderSet(Value, varSync)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Designer serialization hook. Gender has no DefaultValue attribute, so returning False for 男声
    ''' keeps the default gender out of generated code, and only 女声 is written.
    ''' </summary>
    Public Overloads Function ShouldSerializeGender() As Boolean
        If varGender.Equals(MALE_FEMALE.男声) Then
            Return False
        Else
            Return True
        End If
    End Function

    <System.ComponentModel.DefaultValue(False)> _
    Public Property HighTone() As Boolean
        Get
            Return varHighTone
        End Get
        Set(ByVal Value As Boolean)
            varHighTone = Value
            If openTTS() = True Then
                ' The engine takes 1 or 0 here rather than a Boolean, while KigouDictEnable takes
                ' the Boolean directly.
                If varHighTone = True Then
                    HighToneSet(1, varSync)
                Else
                    HighToneSet(0, varSync)
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(2)> _
    Public Property Intonation() As Integer
        Get
            Return varIntonation
        End Get
        Set(ByVal Value As Integer)
            varIntonation = Value
            If openTTS() = True Then
                IntonationSet(Value, varSync)
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property Warp() As Boolean
        Get
            Return varWarp
        End Get
        Set(ByVal Value As Boolean)
            varWarp = Value
            If openTTS() = True Then
                If varWarp = True Then
                    WarpSet(1)
                Else
                    WarpSet(0)
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property kigouDict() As Boolean
        Get
            Return varKigouDict
        End Get
        Set(ByVal Value As Boolean)
            varKigouDict = Value
            If openTTS() = True Then
                KigouDictEnable(Value)
            End If
        End Set
    End Property

    '保持している各種属性を一括で設定します
    Private Sub AttrSet()

        ' Sends all cached attributes again so the engine matches this object's fields before each
        ' utterance, including values set while the engine was closed.
        GenderSet(varGender, varSync)
        SpeedSet(varSpeed, varSync)
        VolumeSet(varVolume, varSync)
        PitchSet(varPitch, varSync)

        If varHighTone = True Then
            HighToneSet(1, varSync)
        Else
            HighToneSet(0, varSync)
        End If

        IntonationSet(varIntonation, varSync)

        If varWarp = True Then
            WarpSet(1)
        Else
            WarpSet(0)
        End If
        KigouDictEnable(varKigouDict)
    End Sub

    '機能： 汎用的な発声実行を行います(読み上げ中にもう一度呼び出した場合、自動的に割り込みモードで読み上げます)
    '引数： sptData  読み上げデータ(漢字かな混じりの文章）
    '戻り: integer
    Public Function Speak(ByVal spData As String) As Integer
        ' -1 means the engine could not be opened; otherwise the engine's own return code is
        ' passed back.
        Dim lRet As Integer = -1

        If openTTS() = False Then
            Return lRet
        End If

        AttrSet()
        ' Starts the AudioBusy polling that later raises SpeakDone for this utterance.
        TimerStart()
        lRet = SpeakAlias(spData)

        Return lRet
    End Function

    '機能： 漢字の発声実行を行います(読み上げ中にもう一度呼び出した場合、自動的に割り込みモードでよみあげます)
    '引数：  sptData  読み上げデータ(漢字）
    '戻り: integer　
    Public Function SpeakKanji(ByVal spData As String) As Integer
        Dim lRet As Integer = -1
        '辞書パス設定
        If openTTS() = False Then
            Return lRet
        End If

        AttrSet()
        TimerStart()
        ' Uses the same Speak entry point as Speak, so kanji input goes through exactly the same
        ' path as mixed text.
        lRet = SpeakAlias(spData)
        Return lRet
    End Function

    '機能： かなの発声実行を行います(読み上げ中にもう一度呼び出した場合、自動的に割り込みモードでよみあげます)
    '引数：  sptData  読み上げデータ(ひらがな等）
    '戻り: integer　
    Public Function SpeakKana(ByVal spData As String) As Integer
        Dim lRet As Integer = -1
        '辞書パス設定
        If openTTS() = False Then
            Return lRet
        End If

        AttrSet()
        TimerStart()
        ' Differs from SpeakKanji only in calling SpeakPhoneme instead of the Speak entry point.
        lRet = SpeakPhoneme(spData)
        Return lRet
    End Function

    '機能： 指定したファイルの再生(再生中にもう一度呼び出した場合、自動的に割り込みモードでよみあげます)
    '引数：  waveFile  再生してほしいLPCWaveファイル(wavファイルではありません)
    '戻り: integer　
    Public Function WaveFilePlay(ByVal waveFile As String) As Integer
        '辞書パス設定
        If openTTS() = False Then
            Return -1
        End If
        ' No AttrSet call here, so file playback does not send the voice attributes again;
        ' SpeakDone is still raised when playback ends.
        TimerStart()
        Return AudioPlayFile(waveFile)
    End Function

    '機能： 漢字かな混じり文を変換します
    '引数：  sptData  読み上げデータ(漢字）
    '戻り: 文字列　
    Public Function Convert(ByVal spData As String) As String
        '辞書パス設定
        If openTTS() = False Then
            Return ""
        End If

        Dim pStr As IntPtr
        pStr = ConvertPhoneme(spData)
        ' The text is copied into a managed string before FreeMem releases the engine buffer;
        ' freeing first would leave the pointer dangling. PtrToStringUni reads UTF-16 characters
        ' up to the first null.
        Dim strTemp As String = Runtime.InteropServices.Marshal.PtrToStringUni(pStr)
        FreeMem(pStr)
        Return strTemp
    End Function

    '機能： １文字ごと発声実行
    '引数：  sptData  読み上げデータ(漢字）
    '戻り: integer　
    Public Function SpeakByOne(ByVal spData As String) As Integer
        Dim lRet As Integer = -1

        If openTTS() = False Then
            Return lRet
        End If

        AttrSet()
        TimerStart()
        lRet = Speak_One(spData)

        Return lRet
    End Function

    '機能： 熟語発声実行
    '引数：  sptData  読み上げデータ(漢字）　mode 0 通常読み上げ 1 全読み 2 自立語のみ
    '戻り: integer　
    Public Function SpeakByOneSyosai(ByVal spData As String, ByVal mode As Integer) As Integer
        Dim lRet As Integer = -1

        If openTTS() = False Then
            Return lRet
        End If
        ' The warp mode is set before AttrSet and the speak call, so it is in effect for this
        ' utterance.
        SetWarpMode(mode)
        AttrSet()
        TimerStart()
        lRet = SpeakSyosaiA_One(spData)

        Return lRet
    End Function

    '機能： 熟語発声実行
    '引数：  sptData  読み上げデータ(漢字）
    '戻り: integer　
    Public Function SpeakByOneIME(ByVal spData As String) As Integer
        Dim lRet As Integer = -1

        '辞書パス設定
        If openTTS() = False Then
            Return lRet
        End If

        AttrSet()
        TimerStart()
        ' Same order of steps as SpeakByOne: open, AttrSet, start the timer, then speak, but
        ' through SpeakSyosaiB.
        lRet = SpeakSyosaiB(spData)

        Return lRet
    End Function

    '機能： ユーザー辞書を設定
    '引数：  sptData  読み上げデータ(漢字）
    '戻り: なし
    Public Sub UserDict(ByVal spData As String)
        If openTTS() = False Then
            Return
        End If
        ' Shows the dialog modally with the text preset. Its result is ignored, and the dialog is
        ' disposed as soon as it closes.
        Dim dialog As New FormUserDict()
        dialog.KanjiData = spData
        If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            '何もしない
        End If

        dialog.Dispose()
        dialog = Nothing
    End Sub

    '機能： しおり(発声中のスタート位置)を設定
    '引数：  spData  読み上げデータ(漢字）
    '戻り: なし
    Public Sub BookMark(ByVal spData As String)
        If openTTS() = False Then
            Return
        End If
        ' The report window and the message number are registered on every call, before the
        ' bookmark text, so reports go to DTWnd's handle as message 2024.
        SetBookMarkReportWnd(DTWnd.Hwnd, varWM_USER)
        SetBookMark(spData)
    End Sub

    '機能： 音声一時中止
    '引数：  なし
    '戻り: なし
    Public Sub SpeakPause()
        If openTTS() = False Then
            Return
        End If

        AudioPause()
    End Sub

    '機能： 音声停止(リセット)
    '引数：  なし
    '戻り: なし
    Public Sub SpeakReset()
        If openTTS() = False Then
            Return
        End If

        AudioReset()
    End Sub

    '機能： 音声再開
    '引数：  なし
    '戻り: なし
    Public Sub SpeakResume()
        If openTTS() = False Then
            Return
        End If

        AudioResume()
    End Sub

    '機能： 音声再生中かを返す
    '引数：  なし
    '戻り: True 再生中 False 再生中でない
    Public Function Busy() As Boolean
        Dim lval As Integer
        If openTTS() = False Then
            Return False
        End If

        ' Any nonzero engine value counts as busy; a failed open also reads as not busy.
        lval = AudioBusy()
        If lval <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    '機能： 発音が終わるまで待つ
    '引数：  なし
    '戻り: なし
    Public Sub WaitUntilDone()
        If openTTS() = False Then
            Return
        End If

        WaitForAudioComplete()
    End Sub

    '機能： 現在の出力音量を返す
    '引数：  なし
    '戻り: 0 ～ 10
    Public Function GetAudio() As Integer
        If openTTS() = False Then
            ' A failed open returns 0, which cannot be told apart from a real volume of 0.
            Return 0
        End If

        ' The engine's UInteger is narrowed to Integer by the implicit conversion that Option
        ' Strict Off allows.
        Return GetAudioVol()
    End Function

    '機能： 発生「停止中」出力音量を設定
    '引数：  0 ～ 10
    '戻り: なし
    Public Sub SetAudio(ByVal vol As Integer)
        If openTTS() = False Then
            Return
        End If

        SetAudioVol(vol)
    End Sub

    '機能： 発生「停止中」ミュート設定
    '引数：  False 解除  True 有効
    '戻り: なし
    Public Sub Mute(ByVal value As Boolean)
        If openTTS() = False Then
            Return
        End If

        ' The engine takes 1 for mute on and 0 for mute off.
        If value = True Then
            SetMute(1)
        Else
            SetMute(0)
        End If
    End Sub

    '機能： 単語登録
    '引数：  strKanji   読み上げデータ(漢字）
    '引数：  strYomi    読み上げデータ(読み)
    '戻り値：  DTalkerのエラーコードが返ります
    '備考： DTalkerの同名の関数と互換性があります。
    Public Function Regist_Word(ByVal strKanji As String, ByVal strYomi As String) As Integer
        '辞書パス設定
        If Not openTTS() Then
            ' Returns -1 without registering anything if the engine cannot be opened.
            Return -1
        End If

        Dim l_Ret As Integer
        l_Ret = RegistWord(strKanji, strYomi)

        Return l_Ret
    End Function

    '機能： 単語削除
    '引数：  strKanji   読み上げデータ(漢字）
    '引数：  strYomi    読み上げデータ(読み)
    '戻り値：  DTalkerのエラーコードが返ります
    Public Function Delete_Word(ByVal strKanji As String, ByVal strYomi As String) As Integer
        '辞書パス設定
        If Not openTTS() Then
            Return -1
        End If
        Dim l_Ret As Integer
        l_Ret = DeleteWord(strKanji, strYomi)

        Return l_Ret
    End Function

    '機能： 登録されている単語を取得
    '引数：  strKanji   単語取得
    '引数：  No         取得単語No
    '戻り値：  DTalkerのエラーコードが返ります 0なら成功 0以外なら失敗
    Public Function Get_WordList(ByRef strKanji As String, ByVal No As Integer) As Integer
        '辞書パス設定
        If Not openTTS() Then
            ' When the engine cannot open this returns -1, so callers such as
            ' FormUserDict.GetSet stop reading, and strKanji keeps the caller's value.
            Return -1
        End If

        ' The engine writes word number No into a 256-character buffer. strKanji is cleared, and
        ' it is filled only when the return code is 0, so any failure leaves it empty.
        Dim strTemp As New System.Text.StringBuilder("", 256)
        Dim l_Ret As Integer
        l_Ret = GetWordList(strTemp, No)
        strKanji = ""
        If l_Ret = 0 Then
            strKanji = strTemp.ToString
        End If

        Return l_Ret
    End Function

    '機能： 単語からよみを取得
    '引数：  strKanji    読み上げデータ(漢字）
    '引数：  strYomi    読み上げデータ(読み)
    '戻り: なし
    Public Sub Get_PronFromWord(ByVal strKanji As String, ByRef strYomi As String)
        Dim lRet As Integer
        ' Cleared first, so a failed open leaves an empty reading instead of the caller's old
        ' value.
        strYomi = ""

        '辞書パス設定
        If openTTS() = False Then
            Return
        End If
        Dim strTemp As New System.Text.StringBuilder("", 256)
        ' The return code is not checked: strYomi gets whatever the buffer holds, which is empty
        ' if the engine wrote nothing.
        lRet = WordToPron(strKanji, strTemp)
        strYomi = strTemp.ToString
    End Sub

    '　機能：　辞書のクローズ
    '　引数：　なし
    '　戻り値：　なし
    '　備考：　なし
    Public Sub Close()
        ' Only an opened engine is closed. Clearing the flag makes the next call reopen it, which
        ' sends the dictionary paths again.
        If varOpened = True Then
            CloseDTalker()
            varOpened = False
        End If
    End Sub

    '　機能：　アクセント変換
    '　引数：　文字列
    '　戻り値：　変換後の文字列
    '　備考：　なし
    Public Function ChangeAccent(ByVal strYomi As String) As String
        ' The engine writes the converted reading into this 256-character buffer, which is then
        ' returned as a string.
        Dim strChanged As New System.Text.StringBuilder("", 256)
        ChangeAccentPos(strYomi, strChanged)
        Return strChanged.ToString
    End Function

    Private Sub TimerStart()
        ' Polls every 20 milliseconds until the tick handler finds the engine idle.
        Timer1.Interval = 20
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim lVal As Integer
        ' Each time a tick sees 0, it raises SpeakDone and stops the timer, so each run of the
        ' timer raises at most one SpeakDone, however many TimerStart calls happened while it ran.
        lVal = AudioBusy()
        If lVal = 0 Then
            RaiseEvent SpeakDone()
            Timer1.Enabled = False
        End If
    End Sub

    '　機能：　しおりコールバック関数
    '　引数：　しおり
    '　戻り値：　なし
    '　備考：　このフォームがあればそれで完了するのだが 複数のフォームを使用されるお客様がいるので対応
    Private Sub DTWnd_BookMarkDone(ByVal bookMark As String) Handles DTWnd.BookMarkDone
        ' Raises the bookmark text again as this object's event, so consumers subscribe here
        ' rather than to the message window.
        RaiseEvent BookMarkDone(bookMark)
    End Sub

End Class

'　機能：　しおりコールバック関数
'　引数：　なし
'　戻り値：　なし
'　備考：　このフォームがあればそれで完了するのだが 複数のフォームを使用されるお客様がいるので対応
Friend Class DTttsWndProc
    Inherits Microsoft.WindowsCE.Forms.MessageWindow

    Private Const WM_USER = 1024
    ''' <summary>
    ''' Compared with m.Msg in WndProc; it must match the number DTtts passes to
    ''' SetBookMarkReportWnd.
    ''' </summary>
    Private varWM_USER As Integer = 2024
    ''' <summary>
    ''' Keeps the most recent bookmark text received.
    ''' </summary>
    Private bookmarkStr As String = ""
    Public Event BookMarkDone(ByVal bookMark As String)

    ''' <summary>
    ''' Runs for each message sent to this MessageWindow. Only the bookmark message is decoded, and
    ''' every message, matching or not, is still passed on to the base WndProc.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Microsoft.WindowsCE.Forms.Message)
        If m.Msg = varWM_USER Then
            ' LParam is read as a null-terminated UTF-16 string, so the sender must put a pointer
            ' to Unicode text there.
            Dim strTemp As String = Runtime.InteropServices.Marshal.PtrToStringUni(m.LParam)
            bookmarkStr = strTemp
            RaiseEvent BookMarkDone(strTemp)
        End If
        MyBase.WndProc(m)
    End Sub

End Class
