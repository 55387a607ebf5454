Option Strict Off
Option Explicit On
Module mdlCommon
''' <summary>
''' Indexed (month, day), but only 1–12 by 1–31 are blanked on load, so slots 0, 13 and 32 keep
''' whatever they held.
''' </summary>
Public HolidayA(13, 32) As String
''' <summary>
''' Blanked only for middle index 1–5 and last index 1–7, although the bounds allow 6 and 8.
''' </summary>
Public HolidayB(13, 6, 8) As String
Public MemorialA(13, 32) As String
Public MemorialB(13, 6, 8) As String
''' <summary>
''' Filled as MG(n, 1..4) from MARGIN lines and never cleared, so values persist across ReadConfig
''' calls.
''' </summary>
Public MG(10, 6) As String
Public MyKaijoKey As String
Public pp As Single
Public MyAppName As String = "写真deカレンダー"
Public MyAppVersion As String = "Version1.1"
Public MyAppUpdateDate As String = "2007/8/29"
Public MyAppAuthor As String = "Presented By サンプル作者"
Public MyAppDataPath As String = Environment.GetEnvironmentVariables.Item("APPDATA") & "\PeldeNia" '個人データ格納ディレクトリ
Public myAppDataFile As String = "pcMyData.txt"
Public KaijoKey As String = "UNLOCK_KEY_PLACEHOLDER"

Public Structure bRGB
    Public touka As Integer
    Public red As Integer
    Public green As Integer
    Public blue As Integer
End Structure

''' <summary>
''' Entries 0–100 come from CB lines; an index above 100 throws, which ends loading like any other
''' bad line.
''' </summary>
Public CB(100) As bRGB
''' <summary>
''' ReadConfig can only set this to False, never back to True.
''' </summary>
Public RiyoSeigen As Boolean = True

Public Sub ReadConfig()
    Dim sLine As String
    Dim sTmp() As String
    Dim iMonth As Integer
    Dim iDay As Integer
    Dim iIndex As Integer
    Dim iPrKBN As Integer

    ' Reset on every call, whatever the file contains.
    pp = 0.55

    For iMonth = 1 To 12
        For iDay = 1 To 31
            HolidayA(iMonth, iDay) = ""
        Next iDay
        For iDay = 1 To 5
            For iIndex = 1 To 7
                HolidayB(iMonth, iDay, iIndex) = ""
            Next iIndex
        Next iDay
    Next iMonth

    ' The Catch only closes the file, so a missing file or any unreadable line silently stops
    ' loading, and entries read before it are kept.
    Try
        iPrKBN = FreeFile()
        FileOpen(iPrKBN, Application.StartupPath & "\pc.ini", OpenMode.Input)
        Do Until EOF(iPrKBN)
            sLine = LineInput(iPrKBN)
            ' Only sTmp(1) is used, so text after a second colon is dropped; "HOLIDAYA:5,3,X:Y"
            ' stores "X" in HolidayA(5, 3).
            sTmp = Split(sLine, ":")
            Select Case UCase(sTmp(0))
                Case "HOLIDAYA"
                    sTmp = Split(sTmp(1), ",")
                    HolidayA(CInt(sTmp(0)), CInt(sTmp(1))) = sTmp(2)
                Case "HOLIDAYB"
                    sTmp = Split(sTmp(1), ",")
                    ' For example, "HOLIDAYB:1,2,3,Name" stores "Name" in HolidayB(1, 2, 3).
                    HolidayB(CInt(sTmp(0)), CInt(sTmp(1)), CInt(sTmp(2))) = sTmp(3)
                Case "MARGIN"
                    sTmp = Split(sTmp(1), ",")
                    MG(CInt(sTmp(0)), 1) = sTmp(1)
                    MG(CInt(sTmp(0)), 2) = sTmp(2)
                    MG(CInt(sTmp(0)), 3) = sTmp(3)
                    MG(CInt(sTmp(0)), 4) = sTmp(4)
                Case "CB"
                    sTmp = Split(sTmp(1), ",")
                    iIndex = CInt(sTmp(0))
                    CB(iIndex).touka = CInt(sTmp(1))
                    CB(iIndex).red = CInt(sTmp(2))
                    CB(iIndex).green = CInt(sTmp(3))
                    CB(iIndex).blue = CInt(sTmp(4))
                Case "KEY"
                    sTmp = Split(sTmp(1), ",")
                    MyKaijoKey = sTmp(0)
                    ' A later KEY line that does not match leaves RiyoSeigen as an earlier match
                    ' set it.
                    If KaijoKey = MyKaijoKey Then
                        RiyoSeigen = False
                    End If
            End Select
        Loop
        FileClose(iPrKBN)
    Catch excpt As Exception
        FileClose(iPrKBN)
    End Try

End Sub

Public Sub ReadMyData()
    Dim sLine As String
    Dim sTmp() As String
    Dim iMonth As Integer
    Dim iDay As Integer
    Dim iIndex As Integer
    Dim iPrKBN As Integer

    For iMonth = 1 To 12
        For iDay = 1 To 31
            MemorialA(iMonth, iDay) = ""
        Next iDay
        For iDay = 1 To 5
            For iIndex = 1 To 7
                MemorialB(iMonth, iDay, iIndex) = ""
            Next iIndex
        Next iDay
    Next iMonth

    Try
        iPrKBN = FreeFile()
        FileOpen(iPrKBN, MyAppDataPath & "\" & myAppDataFile, OpenMode.Input)
        Do Until EOF(iPrKBN)
            sLine = LineInput(iPrKBN)
            sTmp = Split(sLine, ":")
            ' Only MEMORIALA and MEMORIALB lines are used; every other tag is skipped.
            Select Case UCase(sTmp(0))
                Case "MEMORIALA"
                    sTmp = Split(sTmp(1), ",")
                    MemorialA(CInt(sTmp(0)), CInt(sTmp(1))) = sTmp(2)
                Case "MEMORIALB"
                    sTmp = Split(sTmp(1), ",")
                    MemorialB(CInt(sTmp(0)), CInt(sTmp(1)), CInt(sTmp(2))) = sTmp(3)
            End Select
        Loop
        FileClose(iPrKBN)
    Catch excpt As Exception
        FileClose(iPrKBN)
    End Try

End Sub
End Module
