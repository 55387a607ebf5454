' Lets the user enter an unlock key and, when it equals KaijoKey, sets RiyoSeigen to False and
' rewrites pc.ini with a KEY line holding that key; on load the text box is filled from
' MyKaijoKey.
Partial Public Class frmKey

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The typed key is kept in MyKaijoKey before the comparison, so a wrong key still stays
        ' there and reappears the next time the form loads.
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
        ' pc.ini is copied to pc.ini.bak and read back from the copy, so the original can be
        ' reopened for output and overwritten.
        FileCopy(Application.StartupPath & "\pc.ini", Application.StartupPath & "\pc.ini.bak")
        Dim hIniIn As Integer = FreeFile()
        Call FileOpen(hIniIn, Application.StartupPath & "\pc.ini.bak", OpenMode.Input)
        Dim hIniOut As Integer = FreeFile()
        Call FileOpen(hIniOut, Application.StartupPath & "\pc.ini", OpenMode.Output)
        Dim strLine As String
        Dim sSplit() As String
        While Not EOF(hIniIn)
            strLine = LineInput(hIniIn)
            If strLine.Length > 0 Then
                sSplit = Split(strLine, ":")
                ' Empty lines and lines whose text before the first colon is KEY in any case are
                ' dropped, so "key:abc" is removed and "Name:x" is kept.
                If UCase(sSplit(0)) <> "KEY" Then
                    PrintLine(hIniOut, strLine)
                End If
            End If
        End While
        ' After the copy loop, exactly one KEY line is appended at the end of the file.
        strLine = "KEY:" & MyKaijoKey
        PrintLine(hIniOut, strLine)
        FileClose(hIniIn)
        FileClose(hIniOut)
    End Sub
    '<-- (ADD) 2004/04/01

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtKaijoKey.Text = MyKaijoKey
    End Sub
End Class
