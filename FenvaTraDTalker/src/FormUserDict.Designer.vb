<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormUserDict
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    ' Form はコンポーネント一覧をオーバーライドしてクリーンアップを行います。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button_Touroku As System.Windows.Forms.Button
    Friend WithEvents Button_Sakujyo As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Accent As System.Windows.Forms.Button
    Friend WithEvents Button_TestKanji As System.Windows.Forms.Button
    Friend WithEvents Button_TestKana As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Kana As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Kanji As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button_Accent = New System.Windows.Forms.Button
        Me.Button_TestKanji = New System.Windows.Forms.Button
        Me.Button_TestKana = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox_Kana = New System.Windows.Forms.TextBox
        Me.TextBox_Kanji = New System.Windows.Forms.TextBox
        Me.Button_Touroku = New System.Windows.Forms.Button
        Me.Button_Sakujyo = New System.Windows.Forms.Button
        Me.Button_OK = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Location = New System.Drawing.Point(10, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 98)
        '
        'ListBox1
        '
        Me.ListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.Location = New System.Drawing.Point(0, 26)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(240, 162)
        Me.ListBox1.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button_Accent)
        Me.Panel3.Controls.Add(Me.Button_TestKanji)
        Me.Panel3.Controls.Add(Me.Button_TestKana)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.TextBox_Kana)
        Me.Panel3.Controls.Add(Me.TextBox_Kanji)
        Me.Panel3.Controls.Add(Me.Button_Touroku)
        Me.Panel3.Controls.Add(Me.Button_Sakujyo)
        Me.Panel3.Controls.Add(Me.Button_OK)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 93)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(260, 140)
        '
        'Button_Accent
        '
        Me.Button_Accent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Accent.Location = New System.Drawing.Point(9, 93)
        Me.Button_Accent.Name = "Button_Accent"
        Me.Button_Accent.Size = New System.Drawing.Size(239, 19)
        Me.Button_Accent.TabIndex = 28
        Me.Button_Accent.Text = "ｱｸｾﾝﾄ変更 "
        '
        'Button_TestKanji
        '
        Me.Button_TestKanji.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_TestKanji.Location = New System.Drawing.Point(206, 9)
        Me.Button_TestKanji.Name = "Button_TestKanji"
        Me.Button_TestKanji.Size = New System.Drawing.Size(42, 16)
        Me.Button_TestKanji.TabIndex = 27
        Me.Button_TestKanji.Text = "test"
        '
        'Button_TestKana
        '
        Me.Button_TestKana.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_TestKana.Location = New System.Drawing.Point(206, 52)
        Me.Button_TestKana.Name = "Button_TestKana"
        Me.Button_TestKana.Size = New System.Drawing.Size(42, 16)
        Me.Button_TestKana.TabIndex = 26
        Me.Button_TestKana.Text = "test"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(11, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 16)
        Me.Label2.Text = "読み方（半角ｶﾀｶﾅ）"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 15)
        Me.Label1.Text = "登録したい漢字"
        '
        'TextBox_Kana
        '
        Me.TextBox_Kana.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Kana.Location = New System.Drawing.Point(9, 69)
        Me.TextBox_Kana.Name = "TextBox_Kana"
        Me.TextBox_Kana.Size = New System.Drawing.Size(240, 23)
        Me.TextBox_Kana.TabIndex = 25
        Me.TextBox_Kana.Text = "TextBox2"
        '
        'TextBox_Kanji
        '
        Me.TextBox_Kanji.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Kanji.Location = New System.Drawing.Point(9, 26)
        Me.TextBox_Kanji.Name = "TextBox_Kanji"
        Me.TextBox_Kanji.Size = New System.Drawing.Size(240, 23)
        Me.TextBox_Kanji.TabIndex = 24
        Me.TextBox_Kanji.Text = "TextBox1"
        '
        'Button_Touroku
        '
        Me.Button_Touroku.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Touroku.Location = New System.Drawing.Point(10, 114)
        Me.Button_Touroku.Name = "Button_Touroku"
        Me.Button_Touroku.Size = New System.Drawing.Size(55, 23)
        Me.Button_Touroku.TabIndex = 9
        Me.Button_Touroku.Text = "登録"
        '
        'Button_Sakujyo
        '
        Me.Button_Sakujyo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button_Sakujyo.Location = New System.Drawing.Point(98, 114)
        Me.Button_Sakujyo.Name = "Button_Sakujyo"
        Me.Button_Sakujyo.Size = New System.Drawing.Size(55, 23)
        Me.Button_Sakujyo.TabIndex = 8
        Me.Button_Sakujyo.Text = "削除"
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_OK.Location = New System.Drawing.Point(193, 114)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(55, 23)
        Me.Button_OK.TabIndex = 7
        Me.Button_OK.Text = "OK"
        '
        'FormUserDict
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(260, 233)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "FormUserDict"
        Me.Text = "ユーザー辞書登録"
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
