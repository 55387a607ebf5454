Partial Public Class frmKey

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        MyKaijoKey = txtKaijoKey.Text
        If KaijoKey = MyKaijoKey Then
            RiyoSeigen = False
            ' 制限解除の場合 --> (ADD) 2004/03/31
            Call SaveIni()
            Call MessageBox.Show("シェアウエアにご協力ありがとうございます。" & vbCrLf & "使用制限は解除されました。", MyAppName)
            Me.Close()
        Else
            Call MessageBox.Show("キーが正しくありません。正しいキーを入力してください。", MyAppName)
        End If
    End Sub
    '--> (ADD) 2004/04/01
    Private Sub SaveIni()
        ' Every KEY line, in any case, is dropped, so the file ends with exactly one KEY line.
        Call RewriteIni("KEY", "KEY:" & MyKaijoKey)
    End Sub
    '<-- (ADD) 2004/04/01

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtKaijoKey.Text = MyKaijoKey
    End Sub
End Class
