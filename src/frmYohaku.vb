' A dialog for editing two sets of four margins (top, bottom, left, right), set 1 from the tate
' controls and set 2 from the yoko controls. On load it fills the controls from the shared MG
' array. Saving writes the values back to MG and rewrites pc.ini with two Margin lines. On close,
' unsaved differences lead to a save prompt unless Button4 was used.
Option Explicit On 

'余白の調整

Public Class frmYohaku
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set only by Button4. When True, the Closed handler skips the prompt, so edits are discarded.
    ''' </summary>
    Public CFlg As Boolean = False

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        '
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        '
        InitializeComponent()

    End Sub
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' SaveIni also updates MG, so when the form then closes, ChangeCheck finds no difference
        ' and no prompt appears.
        Call SaveIni()

        Close()

    End Sub

    Private Sub SaveIni()
        Dim sLine As String
        Dim sParam() As String

        'ファイルコピー
        FileCopy(Application.StartupPath & "\pc.ini", Application.StartupPath & "\pc.ini.bak")
        ' The backup is read as the source so that pc.ini can be recreated under the same name.
        Dim FNo1 As Integer = FreeFile()
        FileOpen(FNo1, Application.StartupPath & "\pc.ini.bak", OpenMode.Input)
        Dim tNo As Integer = FreeFile()
        FileOpen(tNo, Application.StartupPath & "\pc.ini", OpenMode.Output)

        Do While Not EOF(FNo1)
            sLine = LineInput(FNo1)

            '１文字もない行
            If sLine.Length > 0 Then

                sParam = Split(sLine, ":")

                ' The key is the text before the first colon, compared case-insensitively. Any
                ' existing Margin lines are dropped here and replaced by the two written below.
                Select Case UCase(sParam(0))
                    Case "MARGIN"
                        '書き込まない
                    Case Else
                        '入力ファイルに書く
                        PrintLine(tNo, sLine)
                End Select
            End If
        Loop

        MG(1, 1) = CStr(tateTop.Value)
        MG(1, 2) = CStr(tateBottom.Value)
        MG(1, 3) = CStr(tateLeft.Value)
        MG(1, 4) = CStr(tateRight.Value)
        MG(2, 1) = CStr(yokoTop.Value)
        MG(2, 2) = CStr(yokoBottom.Value)
        MG(2, 3) = CStr(yokoLeft.Value)
        MG(2, 4) = CStr(yokoRight.Value)

        ' Example: tate values 10, 10, 15, 15 produce "Margin:1,10,10,15,15".
        sLine = "Margin:1," & tateTop.Value & "," & tateBottom.Value & "," & tateLeft.Value & "," & tateRight.Value
        PrintLine(tNo, sLine)
        sLine = "Margin:2," & yokoTop.Value & "," & yokoBottom.Value & "," & yokoLeft.Value & "," & yokoRight.Value
        PrintLine(tNo, sLine)


        FileClose(FNo1)
        FileClose(tNo)

    End Sub

    Private Sub frmConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        tateTop.Value = MG(1, 1)
        tateBottom.Value = MG(1, 2)
        tateLeft.Value = MG(1, 3)
        tateRight.Value = MG(1, 4)
        yokoTop.Value = MG(2, 1)
        yokoBottom.Value = MG(2, 2)
        yokoLeft.Value = MG(2, 3)
        yokoRight.Value = MG(2, 4)

    End Sub

    ''' <summary>
    ''' Returns True as soon as any of the eight controls differs from its MG entry.
    ''' </summary>
    Private Function ChangeCheck() As Boolean
        If tateTop.Value = MG(1, 1) And _
           tateBottom.Value = MG(1, 2) And _
           tateLeft.Value = MG(1, 3) And _
           tateRight.Value = MG(1, 4) And _
           yokoTop.Value = MG(2, 1) And _
           yokoBottom.Value = MG(2, 2) And _
           yokoLeft.Value = MG(2, 3) And _
           yokoRight.Value = MG(2, 4) Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        CFlg = True
        Me.Close()
    End Sub

    Private Sub frmYohaku_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        If CFlg = False And ChangeCheck() Then
            '変更がある
            Dim ans As Windows.Forms.DialogResult = MessageBox.Show("変更を保存しますか？", MyAppName, MessageBoxButtons.YesNo)
            If ans = Windows.Forms.DialogResult.Yes Then
                Call SaveIni()
            End If
        End If

    End Sub
End Class
