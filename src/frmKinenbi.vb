''' <summary>
''' Edits a list of yearly dates, each with a text, shown as "MM月DD日 text" strings. The list is
''' filled from the MemorialA array on load. Entries are added or replaced from the month, day and
''' text controls, or removed. Saving rebuilds MemorialA and the data file from the list. Every
''' parse relies on fixed positions: month at 0–1, day at 3–4, and text from index 7. UFlg records
''' unsaved edits and CFlg records a cancel, and both are read when the form closes.
''' </summary>
Public Class frmKinenbi

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A blank or whitespace-only text adds nothing.
        If Trim(mText.Text) = "" Then
            Exit Sub
        End If
        Dim newMX As String
        Dim i As Integer
        newMX = GetMX()
        If mList.Items.Count >= 1 Then
            Dim oldMDX As String
            For i = 0 To mList.Items.Count - 1
                oldMDX = mList.Items(i)
                ' The first six characters, such as "04月01日", are the date key, so each date keeps
                ' at most one entry.
                oldMDX = oldMDX.Substring(0, 6)
                If oldMDX = newMX.Substring(0, 6) Then
                    Dim RC As DialogResult
                    RC = MessageBox.Show(oldMDX & "は既に登録されています。修正しますか？", MyAppName, MessageBoxButtons.YesNo)
                    ' Answering No leaves both the list and the typed text unchanged.
                    If RC <> DialogResult.Yes Then
                        Exit Sub
                    End If
                    ' Leaving the loop right after RemoveAt means the shifted indexes are never
                    ' read.
                    mList.Items.RemoveAt(i)
                    Exit For
                End If
            Next
        End If
        ' A replaced entry moves to the end, because the list is never re-sorted by date.
        mList.Items.Add(newMX)
        mText.Text = ""
        UFlg = True
    End Sub
    ''' <summary>
    ''' Each number is padded by prefixing "0" and keeping the last two characters when that gives
    ''' three. For example, month 3 gives "03", and day 11 gives "011", which becomes "11",
    ''' producing "03月11日 " followed by the text.
    ''' </summary>
    Private Function GetMX() As String
        Dim S As String
        Dim D As String
        S = "0" & mMonth.Value
        If S.Length = 3 Then
            S = S.Substring(1, 2)
        End If
        D = S & "月"
        S = "0" & mDay.Value
        If S.Length = 3 Then
            S = S.Substring(1, 2)
        End If
        D = D & S & "日 " & mText.Text
        Return D
    End Function

    Private Sub mMonth_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mMonth.Validated
        mMonthDayCheck()
    End Sub

    Private Sub mDay_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mDay.Validated
        mMonthDayCheck()
    End Sub
    ''' <summary>
    ''' Clamps the month to 1–12 and the day to 1 through that month's limit. For example, month 4
    ''' with day 31 becomes day 30, and February allows 29.
    ''' </summary>
    Private Sub mMonthDayCheck()
        If Val(mMonth.Value) < 1.0# Then
            mMonth.Value = 1
        End If
        If Val(mMonth.Value) > 12.0# Then
            mMonth.Value = 12
        End If
        If Val(mDay.Value) < 1.0# Then
            mDay.Value = 1
        End If
        Dim maxDay As Integer
        Select Case (mMonth.Value)
            Case "4", "6", "9", "11"
                maxDay = 30
            Case "2"
                maxDay = 29
            Case Else
                maxDay = 31
        End Select
        If Val(mDay.Value) > maxDay Then
            mDay.Value = maxDay
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer
        ' With no selection, nothing is removed.
        i = mList.SelectedIndex
        If i < 0 Then
            Exit Sub
        End If
        mList.Items.RemoveAt(i)
        UFlg = True
    End Sub

    Private Sub mList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mList.SelectedIndexChanged
        Dim i As Integer
        Dim s As String
        i = mList.SelectedIndex
        If i < 0 Then
            Exit Sub
        End If
        ' Loads the selected entry back into the controls, so adding it again goes through the
        ' duplicate check and replaces it.
        s = mList.Items(i)
        mMonth.Value = Val(s.Substring(0, 2))
        mDay.Value = Val(s.Substring(3, 2))
        mText.Text = s.Substring(7, s.Length - 7)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Set only by Button5.
    ''' </summary>
    Public CFlg As Boolean
    ''' <summary>
    ''' Set by every add or delete, and cleared only by SaveMyData.
    ''' </summary>
    Public UFlg As Boolean

    ''' <summary>
    ''' Rebuilds the list from MemorialA in month-then-day order, skipping cells whose text is
    ''' blank.
    ''' </summary>
    Private Sub frmSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j As Integer
        CFlg = False
        UFlg = False
        For i = 1 To 12
            For j = 1 To 31
                If Trim(MemorialA(i, j)) <> "" Then
                    Dim S As String
                    Dim D As String
                    S = "0" & i
                    If S.Length = 3 Then
                        S = S.Substring(1, 2)
                    End If
                    D = S & "月"
                    S = "0" & j
                    If S.Length = 3 Then
                        S = S.Substring(1, 2)
                    End If
                    D = D & S & "日 "
                    mList.Items.Add(D & MemorialA(i, j))
                End If
            Next
        Next
    End Sub

    Private Sub frmSchedule_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Cancel sets CFlg, and saving clears UFlg, so the prompt appears only after an unsaved
        ' add or delete when the form is closed some other way.
        If Not CFlg And UFlg Then
            Dim RC As DialogResult
            RC = MessageBox.Show("修正内容を保存しますか？", "", MessageBoxButtons.YesNo)
            If RC = DialogResult.Yes Then
                SaveMyData()
            End If
        End If
    End Sub
    Private Sub SaveMyData()
        Dim i, j, k As Integer
        For i = 1 To 12
            For j = 1 To 31
                ' Clearing the whole array first means dates deleted from the list are also gone
                ' from MemorialA.
                MemorialA(i, j) = ""
            Next
        Next
        k = FreeFile()
        Try
            ' Any error from MkDir, such as the folder already existing, is ignored.
            MkDir(MyAppDataPath)
        Catch ex As Exception

        End Try
        ' Output mode replaces the whole file with the current list.
        FileOpen(k, MyAppDataPath & "\" & myAppDataFile, OpenMode.Output)
        For i = 0 To mList.Items.Count - 1
            Dim S As String
            Dim D As String
            Dim E As String
            S = mList.Items(i)
            D = S.Substring(7, S.Length - 7)
            ' Val turns "03" into index 3.
            MemorialA(Val(S.Substring(0, 2)), Val(S.Substring(3, 2))) = D
            E = "MemorialA:" & S.Substring(0, 2) & "," & S.Substring(3, 2) & "," & D
            PrintLine(k, E)
        Next
        FileClose(k)
        UFlg = False
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Saving clears UFlg, so the Closed handler does not prompt.
        SaveMyData()
        Me.Close()
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Neither MemorialA nor the file is touched, so the list edits are dropped.
        CFlg = True
        Me.Close()
    End Sub
End Class
