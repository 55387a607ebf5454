' A dialog edits eleven colour entries, each with red, green, blue and touka, on a working copy
' wCB taken from the shared CB array, and writes them to pc.ini. Load copies CB into wCB and
' selects the first list entry, which shows that entry in picColor and numTouka. The colour button
' and numTouka change only the selected wCB entry. Button1 saves and closes. Any other close asks
' whether to save if wCB differs from CB, unless Button4 set CFlg first.
Option Explicit On 

'色の設定

Public Class frmColor
    Public CFlg As Boolean = False
    ' The colours being edited, indexes 0-10 as in CB. CB itself changes only on save.
    Private wCB(10) As bRGB

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Call SaveIni()

        ' Close raises Closed, which asks nothing here because SaveIni has just made CB equal to
        ' wCB.
        Close()

    End Sub

    Private Sub SaveIni()
        Dim sLine As String
        Dim sParam() As String
        Dim i As Integer

        'ファイルコピー
        FileCopy(Application.StartupPath & "\pc.ini", Application.StartupPath & "\pc.ini.bak")
        Dim FNo1 As Integer = FreeFile()
        FileOpen(FNo1, Application.StartupPath & "\pc.ini.bak", OpenMode.Input)
        ' FreeFile is called after the first file is open, so tNo differs from FNo1.
        Dim tNo As Integer = FreeFile()
        FileOpen(tNo, Application.StartupPath & "\pc.ini", OpenMode.Output)

        ' Every line but the CB lines is kept; empty lines are dropped.
        Do While Not EOF(FNo1)
            sLine = LineInput(FNo1)
            If sLine.Length > 0 Then
                ' A line with no colon splits into one element, the whole line, so it is kept;
                ' UCase also drops lowercase "cb:" lines.
                sParam = Split(sLine, ":")
                If UCase(sParam(0)) <> "CB" Then
                    PrintLine(tNo, sLine)
                End If
            End If
        Loop

        ' CB is updated too, so the next preview uses the new colours, and ChangeCheck returns
        ' False afterwards. The lines read "CB:index,touka,red,green,blue".
        For i = 0 To 10
            CB(i) = wCB(i)
            PrintLine(tNo, "CB:" & i & "," & CB(i).touka & "," & CB(i).red & "," & CB(i).green & "," & CB(i).blue)
        Next

        FileClose(FNo1)
        FileClose(tNo)

    End Sub

    Private Sub frmColor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        For i = 0 To 10
            wCB(i) = CB(i)
        Next
        lstColor.SelectedIndex = 0
    End Sub

    Private Sub lstColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstColor.SelectedIndexChanged
        Dim i As Integer = lstColor.SelectedIndex
        ' FromArgb with three arguments leaves touka out, since numTouka shows touka on its own.
        picColor.BackColor = Color.FromArgb(wCB(i).red, wCB(i).green, wCB(i).blue)
        numTouka.Value = wCB(i).touka
    End Sub

    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        Dim i As Integer = lstColor.SelectedIndex
        ' The dialog opens on the entry's current colour, and Cancel leaves wCB unchanged.
        ColorDialog1.Color = picColor.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            wCB(i).red = ColorDialog1.Color.R
            wCB(i).green = ColorDialog1.Color.G
            wCB(i).blue = ColorDialog1.Color.B
            picColor.BackColor = Color.FromArgb(wCB(i).red, wCB(i).green, wCB(i).blue)
        End If
    End Sub

    Private Sub numTouka_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numTouka.ValueChanged
        ' The designer sets the value before any colour is chosen.
        If lstColor.SelectedIndex >= 0 Then
            wCB(lstColor.SelectedIndex).touka = numTouka.Value
        End If
    End Sub

    ''' <summary>
    ''' Returns True at the first index whose working colour differs from CB, and False when all
    ''' eleven match.
    ''' </summary>
    Private Function ChangeCheck() As Boolean
        Dim i As Integer
        For i = 0 To 10
            If Not wCB(i).Equals(CB(i)) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' With CFlg set, the Closed handler neither asks nor saves, so the edits in wCB are
        ' dropped.
        CFlg = True
        Me.Close()
    End Sub

    Private Sub frmColor_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        If CFlg = False And ChangeCheck() Then
            '変更がある
            Dim ans As Windows.Forms.DialogResult = MessageBox.Show("変更を保存しますか？", MyAppName, MessageBoxButtons.YesNo)
            If ans = Windows.Forms.DialogResult.Yes Then
                Call SaveIni()
            End If
        End If

    End Sub
End Class
