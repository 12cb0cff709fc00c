<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button_stop = New System.Windows.Forms.Button()
        Me.Button_Pause = New System.Windows.Forms.Button()
        Me.Button_Resume = New System.Windows.Forms.Button()
        Me.TrackBar_Speed = New System.Windows.Forms.TrackBar()
        Me.TrackBar_Volume = New System.Windows.Forms.TrackBar()
        Me.TrackBar_Pitch = New System.Windows.Forms.TrackBar()
        Me.TrackBar_Intonation = New System.Windows.Forms.TrackBar()
        Me.CheckBox_High = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Warp = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Mute = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Sync = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kigou = New System.Windows.Forms.CheckBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_UserDict = New System.Windows.Forms.Button()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(327, 27)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 22)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "End"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(165, 27)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 22)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Speak"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 27)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(153, 47)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "今日の天気はいかがですか？"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(6, 80)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(153, 41)
        Me.TextBox2.TabIndex = 3
        Me.TextBox2.Text = "TextBox2"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(165, 50)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(76, 22)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Speak/Wait"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(165, 74)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(76, 22)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "ByOne"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(165, 98)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(76, 22)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "ByOne_A"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(165, 122)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(76, 22)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "ByOne_B"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(247, 27)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(76, 22)
        Me.Button7.TabIndex = 8
        Me.Button7.Text = "Convert"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(247, 51)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(76, 22)
        Me.Button8.TabIndex = 9
        Me.Button8.Text = "SpeakKana"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(247, 75)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(76, 22)
        Me.Button9.TabIndex = 10
        Me.Button9.Text = "BookMark"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(247, 99)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(76, 22)
        Me.Button10.TabIndex = 11
        Me.Button10.Text = "WaveFile"
        '
        'Button_stop
        '
        Me.Button_stop.Location = New System.Drawing.Point(5, 150)
        Me.Button_stop.Name = "Button_stop"
        Me.Button_stop.Size = New System.Drawing.Size(41, 22)
        Me.Button_stop.TabIndex = 12
        Me.Button_stop.Text = "Stop"
        '
        'Button_Pause
        '
        Me.Button_Pause.Location = New System.Drawing.Point(56, 150)
        Me.Button_Pause.Name = "Button_Pause"
        Me.Button_Pause.Size = New System.Drawing.Size(44, 22)
        Me.Button_Pause.TabIndex = 13
        Me.Button_Pause.Text = "Pause"
        '
        'Button_Resume
        '
        Me.Button_Resume.Location = New System.Drawing.Point(106, 150)
        Me.Button_Resume.Name = "Button_Resume"
        Me.Button_Resume.Size = New System.Drawing.Size(51, 22)
        Me.Button_Resume.TabIndex = 14
        Me.Button_Resume.Text = "Resume"
        '
        'TrackBar_Speed
        '
        Me.TrackBar_Speed.LargeChange = 1
        Me.TrackBar_Speed.Location = New System.Drawing.Point(-3, 177)
        Me.TrackBar_Speed.Name = "TrackBar_Speed"
        Me.TrackBar_Speed.Size = New System.Drawing.Size(66, 23)
        Me.TrackBar_Speed.TabIndex = 15
        Me.TrackBar_Speed.Value = 6
        '
        'TrackBar_Volume
        '
        Me.TrackBar_Volume.LargeChange = 1
        Me.TrackBar_Volume.Location = New System.Drawing.Point(69, 178)
        Me.TrackBar_Volume.Name = "TrackBar_Volume"
        Me.TrackBar_Volume.Size = New System.Drawing.Size(66, 23)
        Me.TrackBar_Volume.TabIndex = 16
        Me.TrackBar_Volume.Value = 6
        '
        'TrackBar_Pitch
        '
        Me.TrackBar_Pitch.LargeChange = 1
        Me.TrackBar_Pitch.Location = New System.Drawing.Point(-3, 202)
        Me.TrackBar_Pitch.Maximum = 5
        Me.TrackBar_Pitch.Minimum = 1
        Me.TrackBar_Pitch.Name = "TrackBar_Pitch"
        Me.TrackBar_Pitch.Size = New System.Drawing.Size(66, 23)
        Me.TrackBar_Pitch.TabIndex = 17
        Me.TrackBar_Pitch.Value = 3
        '
        'TrackBar_Intonation
        '
        Me.TrackBar_Intonation.LargeChange = 1
        Me.TrackBar_Intonation.Location = New System.Drawing.Point(69, 202)
        Me.TrackBar_Intonation.Maximum = 3
        Me.TrackBar_Intonation.Name = "TrackBar_Intonation"
        Me.TrackBar_Intonation.Size = New System.Drawing.Size(66, 23)
        Me.TrackBar_Intonation.TabIndex = 18
        Me.TrackBar_Intonation.Value = 2
        '
        'CheckBox_High
        '
        Me.CheckBox_High.Location = New System.Drawing.Point(170, 160)
        Me.CheckBox_High.Name = "CheckBox_High"
        Me.CheckBox_High.Size = New System.Drawing.Size(65, 22)
        Me.CheckBox_High.TabIndex = 19
        Me.CheckBox_High.Text = "High"
        '
        'CheckBox_Warp
        '
        Me.CheckBox_Warp.Location = New System.Drawing.Point(254, 160)
        Me.CheckBox_Warp.Name = "CheckBox_Warp"
        Me.CheckBox_Warp.Size = New System.Drawing.Size(65, 22)
        Me.CheckBox_Warp.TabIndex = 20
        Me.CheckBox_Warp.Text = "Warp"
        '
        'CheckBox_Mute
        '
        Me.CheckBox_Mute.Location = New System.Drawing.Point(170, 179)
        Me.CheckBox_Mute.Name = "CheckBox_Mute"
        Me.CheckBox_Mute.Size = New System.Drawing.Size(65, 22)
        Me.CheckBox_Mute.TabIndex = 21
        Me.CheckBox_Mute.Text = "Mute"
        '
        'CheckBox_Sync
        '
        Me.CheckBox_Sync.Location = New System.Drawing.Point(254, 178)
        Me.CheckBox_Sync.Name = "CheckBox_Sync"
        Me.CheckBox_Sync.Size = New System.Drawing.Size(65, 22)
        Me.CheckBox_Sync.TabIndex = 22
        Me.CheckBox_Sync.Text = "Sync"
        '
        'CheckBox_Kigou
        '
        Me.CheckBox_Kigou.Location = New System.Drawing.Point(170, 198)
        Me.CheckBox_Kigou.Name = "CheckBox_Kigou"
        Me.CheckBox_Kigou.Size = New System.Drawing.Size(65, 22)
        Me.CheckBox_Kigou.TabIndex = 23
        Me.CheckBox_Kigou.Text = "記号"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(10, 129)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(59, 15)
        Me.RadioButton1.TabIndex = 24
        Me.RadioButton1.Text = "男声"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(77, 127)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(59, 15)
        Me.RadioButton2.TabIndex = 25
        Me.RadioButton2.TabStop = False
        Me.RadioButton2.Text = "女声"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(258, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button_UserDict
        '
        Me.Button_UserDict.Location = New System.Drawing.Point(247, 122)
        Me.Button_UserDict.Name = "Button_UserDict"
        Me.Button_UserDict.Size = New System.Drawing.Size(76, 22)
        Me.Button_UserDict.TabIndex = 26
        Me.Button_UserDict.Text = "辞書"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(409, 233)
        Me.Controls.Add(Me.Button_UserDict)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.CheckBox_Kigou)
        Me.Controls.Add(Me.CheckBox_Sync)
        Me.Controls.Add(Me.CheckBox_Mute)
        Me.Controls.Add(Me.CheckBox_Warp)
        Me.Controls.Add(Me.CheckBox_High)
        Me.Controls.Add(Me.TrackBar_Intonation)
        Me.Controls.Add(Me.TrackBar_Pitch)
        Me.Controls.Add(Me.TrackBar_Volume)
        Me.Controls.Add(Me.TrackBar_Speed)
        Me.Controls.Add(Me.Button_Resume)
        Me.Controls.Add(Me.Button_Pause)
        Me.Controls.Add(Me.Button_stop)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Menu = Me.mainMenu1
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button_stop As System.Windows.Forms.Button
    Friend WithEvents Button_Pause As System.Windows.Forms.Button
    Friend WithEvents Button_Resume As System.Windows.Forms.Button
    Friend WithEvents TrackBar_Speed As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar_Volume As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar_Pitch As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar_Intonation As System.Windows.Forms.TrackBar
    Friend WithEvents CheckBox_High As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Warp As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Mute As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Sync As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Kigou As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_UserDict As System.Windows.Forms.Button

#Region "変数"

    Dim mainMenu1 As System.Windows.Forms.MainMenu


#End Region


End Class
