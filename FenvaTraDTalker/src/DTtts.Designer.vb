Partial Public Class DTtts
    Inherits System.Windows.Forms.Button

    ' この呼び出しは、Windows フォーム デザイナで必要です。
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DTWnd As DTttsWndProc

    Private Sub InitializeComponent()
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.DTWnd = New DTttsWndProc
        Me.SuspendLayout()

        Me.ResumeLayout(False)

    End Sub

End Class
