' Prints a calendar under or beside a photo. The user picks a JPEG with the file dialog or drops a
' file on pnlView, and DrawPhoto loads it twice: the picOrg copy is the one printed, and the
' picView copy is fitted inside the panel. Preview and print both go through PrintDocument1. Its
' PrintPage handler places the photo at the top of a portrait page or at the left of a landscape
' one, then fills the remaining rectangle with one month grid or with twelve small month blocks.
' Every day's colour and label come from getDateAttr, which reads the HolidayA, HolidayB and
' MemorialA tables, the equinox formulas and the ckHoliday and ckMemorial boxes. The Load handlers
' fill the WD and MN name arrays and call ReadConfig and ReadMyData, and PhotoPrint and
' PrintPreview do nothing until picView holds an image.
Partial Public Class frmMain

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Pixel size of the loaded image, set by DrawPhoto. Only their ratio is used, to scale the
    ''' photo on screen and on paper.
    ''' </summary>
    Public OrgWidth As Integer '原本の大きさ
    Public OrgHeight As Integer
    ''' <summary>
    ''' Size given to picView after the image is fitted inside pnlView with a 5-pixel border on each
    ''' side.
    ''' </summary>
    Public ViewWidth As Integer 'PictureBoxサイズ
    Public ViewHeight As Integer
    ''' <summary>
    ''' Overwritten at the start of every PrintPage from MG: row 1 in portrait and row 2 in
    ''' landscape, with columns 1–4 giving top, bottom, left and right.
    ''' </summary>
    Public mLeft As Integer
    Public mRight As Integer
    Public mTop As Integer
    Public mBottom As Integer
    ''' <summary>
    ''' PrintPage sets this to the first day of the chosen month, or to January 1 of numYear;
    ''' getDateAttr's parameter of the same name hides it inside that function.
    ''' </summary>
    Public YMD As Date

    ''' <summary>
    ''' WD holds day names at indexes 0 (Sunday) to 6 (Saturday), matching Weekday() - 1, and MN
    ''' holds month names at indexes 1 to 12; frmMain_Load fills them and the other slots stay
    ''' empty.
    ''' </summary>
    Public WD(8) As String
    Public MN(13) As String
    ''' <summary>
    ''' Path of the last chosen or dropped file; DrawPhoto reads the image from it, and
    ''' pnlView_Resize reloads from it.
    ''' </summary>
    Public PicPath As String

    ''' <summary>
    ''' Result of getDateAttr for one day. x is the column (0 Sunday to 6 Saturday) and y is the
    ''' week row within the month (0 for the first, partial week); holiday and memorial stay empty
    ''' unless the check boxes allow them.
    ''' </summary>
    Private Structure DateAttr
        Public br As System.Drawing.Brush
        Public x As Integer
        Public y As Integer
        Public wdc As Integer
        Public holiday As String
        Public memorial As String
    End Structure

    ''' <summary>
    ''' Prints straight to the printer without the preview. It checks picView, but the page draws
    ''' picOrg; DrawPhoto fills both from the same file.
    ''' </summary>
    Private Sub PhotoPrint()
        If picView.Image Is Nothing Then
            MessageBox.Show("写真を選択してください")
            Exit Sub
        End If
        PrintDocument1.DocumentName = "カレンダー"
        ' The preview leaves its own controller on the document under Mono, and printing with it
        ' sends nothing to the printer.
        PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
        ' HasMorePages is never set in PrintPage, so exactly one page is printed.
        PrintDocument1.Print()
    End Sub


    ''' <summary>
    ''' Works in two phases. The first places the photo and leaves the calendar rectangle in _x, _y,
    ''' _w and _h; the second draws a month or a year into that rectangle. Assignments from Double
    ''' to Integer round to the nearest value (ties go to even).
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim m As Integer
        Dim w As Integer
        Dim h As Integer
        Dim _h As Integer
        Dim _w As Integer
        Dim _x As Integer
        Dim _y As Integer
        Dim mw As Integer
        Dim x As Integer
        Dim y As Integer
        Dim xx As Integer
        Dim yy As Integer
        Dim xi As Integer
        Dim yi As Integer
        Dim xj As Integer
        Dim br As System.Drawing.Brush
        Dim SF As System.Drawing.Font
        Dim WF As System.Drawing.Font
        Dim YF As System.Drawing.Font
        Dim SB As System.Drawing.SolidBrush
        Dim SizeF As System.Drawing.SizeF
        Dim YMD2 As Date
        Dim da As DateAttr
        Dim strHoliday As String
        Dim strMemorial As String

        ' In portrait the photo takes the full width and the calendar goes below it; in landscape
        ' the photo takes the full height and the calendar goes to its right.
        If e.PageSettings.Landscape = False Then
            mTop = MG(1, 1)
            mBottom = MG(1, 2)
            mLeft = MG(1, 3)
            mRight = MG(1, 4)

            ' With ckFuchiNasi checked, the photo starts at the page corner and ignores the
            ' margins; the margins are used only for the calendar area.
            If ckFuchiNasi.Checked Then

                x = 0
                y = 0
                w = e.PageBounds.Right - x
                ' Height follows the photo's aspect ratio: a 3000×2000 image with w = 800 gives h
                ' = 2000 / 3000 * 800 = 533.33, which is stored as 533.
                h = OrgHeight / OrgWidth * w

                ' When the photo would be taller than the page height times pp, its height is
                ' capped there and its width shrunk to match. The photo is centred, and a CB(0)
                ' band fills the strip behind it across the full width.
                If h > (e.PageBounds.Bottom - y) * pp Then
                    h = (e.PageBounds.Bottom - y) * pp
                    w = OrgWidth / OrgHeight * h
                    x = (e.PageBounds.Right - w) / 2
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(0).touka, CB(0).red, CB(0).green, CB(0).blue)), 0, 0, e.PageBounds.Right, h)
                End If
                e.Graphics.DrawImage(picOrg.Image, New Rectangle(x, y, w, h))
                _x = mLeft
                ' The calendar begins right under the photo and keeps the left, right and bottom
                ' margins.
                _y = h
                _w = e.PageBounds.Right - 0 - mLeft - mRight
                _h = e.PageBounds.Bottom - h - mBottom

            Else
                x = mLeft
                y = mTop
                ' Without ckFuchiNasi the photo sits inside the margins, and the calendar starts
                ' directly below it.
                w = e.PageBounds.Right - mRight - mLeft + 1
                h = OrgHeight / OrgWidth * w

                If h > e.PageBounds.Bottom * pp Then
                    h = e.PageBounds.Bottom * pp - mTop
                    w = OrgWidth / OrgHeight * h
                    x = (e.PageBounds.Right - w) / 2 + mLeft
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(0).touka, CB(0).red, CB(0).green, CB(0).blue)), mLeft, mTop, e.PageBounds.Right - mRight - mLeft + 1, h)
                End If
                e.Graphics.DrawImage(picOrg.Image, New Rectangle(x, y, w, h))
                _x = mLeft
                _y = y + h
                _w = e.PageBounds.Right - mLeft - mRight
                _h = e.PageBounds.Bottom - _y - mBottom
            End If

        Else
            mTop = MG(2, 1)
            mBottom = MG(2, 2)
            mLeft = MG(2, 3)
            mRight = MG(2, 4)

            If ckFuchiNasi.Checked Then

                x = 0
                y = 0

                ' Landscape mirrors portrait: the height is fixed to the page first and the width
                ' follows the ratio.
                h = e.PageBounds.Bottom - y
                w = OrgWidth / OrgHeight * h

                ' When the photo is too wide, its width is capped at the page width times pp and
                ' the photo is centred vertically in a full-height CB(0) band.
                If w > (e.PageBounds.Right - x) * pp Then

                    w = (e.PageBounds.Right - x) * pp
                    h = OrgHeight / OrgWidth * w

                    y = (e.PageBounds.Bottom - h) / 2

                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(0).touka, CB(0).red, CB(0).green, CB(0).blue)), 0, 0, w, e.PageBounds.Bottom)

                End If
                e.Graphics.DrawImage(picOrg.Image, New Rectangle(x, y, w, h))
                ' The calendar rectangle starts at the photo's right edge and uses the top and
                ' bottom margins.
                _x = w
                _y = mTop

                _w = e.PageBounds.Right - w - mLeft
                _h = e.PageBounds.Bottom - _y - mBottom

            Else
                x = mLeft
                y = mTop
                h = e.PageBounds.Bottom - mTop - mBottom + 1
                w = OrgWidth / OrgHeight * h

                If w > e.PageBounds.Right * pp Then
                    w = e.PageBounds.Right * pp - mLeft
                    h = OrgHeight / OrgWidth * w
                    y = (e.PageBounds.Bottom - h) / 2
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(0).touka, CB(0).red, CB(0).green, CB(0).blue)), mLeft, mTop, w, e.PageBounds.Bottom - mTop - mBottom + 1)
                End If

                e.Graphics.DrawImage(picOrg.Image, New Rectangle(x, y, w, h))

                _x = x + w
                _y = mTop

                _w = e.PageBounds.Right - w - mLeft
                _h = e.PageBounds.Bottom - _y - mBottom
            End If
        End If

        If rdo1Month.Checked Then
            ' Takes the first eight characters of SelectionStart's text and appends "01", then
            ' converts back to Date. This yields the first of the month only when the date text
            ' begins with a yyyy/MM/ form.
            YMD = CStr(MonthCalendar1.SelectionStart).Substring(0, 8) & "01"
            ' xx is the row unit: the title row and the day-name row are each xx tall, and the
            ' remaining _h - 2 * xx is split among the week rows. Fonts scale with xx, smaller in
            ' landscape.
            xx = Int(_h / 18)
            If e.PageSettings.Landscape = False Then '縦
                SF = New Font("ＭＳＰゴシック", CInt(xx * 0.6))
                WF = New Font("Times New Roman", CInt(xx * 0.4))
                YF = New Font("ＭＳＰゴシック", CInt(xx * 0.3))

                If ckFuchiNasi.Checked Then
                    ' The CB(6) title band runs to the page's right edge, and black fills cover
                    ' the left, right and bottom margin strips around the calendar.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(6).touka, CB(6).red, CB(6).green, CB(6).blue)), _x, _y, e.PageBounds.Right, xx)

                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), 0, _y, _x + 1, e.PageBounds.Bottom - _y)
                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), _x + _w, _y, mRight, e.PageBounds.Bottom - _y)
                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), 0, _y + _h, e.PageBounds.Right, mBottom + 1)
                Else
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(6).touka, CB(6).red, CB(6).green, CB(6).blue)), _x, _y, _w + 1, xx)
                End If

            Else
                SF = New Font("ＭＳＰゴシック", CInt(xx * 0.4))
                WF = New Font("Times New Roman", CInt(xx * 0.25))
                YF = New Font("ＭＳＰゴシック", CInt(xx * 0.2))

                If ckFuchiNasi.Checked Then
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(6).touka, CB(6).red, CB(6).green, CB(6).blue)), _x, _y, e.PageBounds.Right, xx)
                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), _x, 0, _w, _y)
                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), _x + _w, 0, e.PageBounds.Right - _w - w, e.PageBounds.Bottom)
                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), _x, _y + _h, _w, _y)
                Else
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(6).touka, CB(6).red, CB(6).green, CB(6).blue)), _x, _y, _w + 1, xx)
                End If
            End If
            Dim ym As String
            ym = CStr(YMD.Year) & "/" & CStr(YMD.Month)
            SB = New System.Drawing.SolidBrush(Color.FromArgb(CB(7).touka, CB(7).red, CB(7).green, CB(7).blue))
            SizeF = e.Graphics.MeasureString(ym, SF)
            ' The "year/month" title is centred horizontally in the area and vertically in the
            ' first xx-high row.
            e.Graphics.DrawString(ym, SF, SB, _x + (_w - SizeF.Width) / 2, _y + (xx - SizeF.Height) / 2)

            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(10).touka, CB(10).red, CB(10).green, CB(10).blue)), _x, _y + xx, _w, xx)

            For i = 0 To 6
                SizeF = e.Graphics.MeasureString(WD(i), WF)
                ' Seven equal columns. The Sunday and Saturday name colours, CB(1) and CB(2),
                ' match the ones getDateAttr gives those days' numbers.
                x = CInt(i * (_w / 7)) + _x
                Select Case i
                    Case 0
                        br = New SolidBrush(Color.FromArgb(CB(1).touka, CB(1).red, CB(1).green, CB(1).blue))
                    Case 6
                        br = New SolidBrush(Color.FromArgb(CB(2).touka, CB(2).red, CB(2).green, CB(2).blue))
                    Case Else
                        br = New SolidBrush(Color.FromArgb(CB(5).touka, CB(5).red, CB(5).green, CB(5).blue))
                End Select
                e.Graphics.DrawString(WD(i), WF, br, x + (Int(_w / 7) - SizeF.Width) / 2, _y + xx + (xx - SizeF.Height) / 2)
            Next

            ' Same formula as xd in getDateAttr: the day of the month that starts the second week
            ' row.
            xi = 9 - Weekday(YMD)

            ' Finds the row of the month's last day. Day i + 1 sits in row Int((i + 1 - xi) / 7) +
            ' 1. The loop stops at the first offset that leaves the month, so yy keeps the last
            ' day's row. For a 30-day month that starts on Sunday, xi = 8 and the last pass gives
            ' Int(22 / 7) + 1 = 4.
            For i = 1 To 31
                If YMD.Month <> DateAdd(DateInterval.Day, i, YMD).Month Then
                    Exit For
                End If
                yy = Int((i + 1 - xi) / 7) + 1
            Next

            ' xj is the number of week rows (the last row plus one), so 5 in the example above.
            ' Week-row heights and day positions both use it.
            xj = yy + 1
            For i = 0 To xj
                ' Draws xj + 1 horizontal lines, from the top of the first week row to the bottom
                ' of the area.
                yy = CInt(i * ((_h - xx * 2) / xj)) + _y + xx * 2
                e.Graphics.DrawLine(New Pen(Color.Black, 1), _x, yy, _x + _w, yy)
            Next

            e.Graphics.DrawLine(New Pen(Color.Black, 1), _x, _y + xx, _x + _w, _y + xx)
            ' Eight vertical lines bound seven columns, from the day-name row down.
            For i = 0 To 7
                x = CInt(i * (_w / 7)) + _x
                e.Graphics.DrawLine(New Pen(Color.Black, 1), x, _y + xx, x, _y + _h)
            Next

            ' Offsets 0–31 give day numbers 1–32, and the month check skips every number past the
            ' month's last day.
            For i = 0 To 31
                If YMD.Month = DateAdd(DateInterval.Day, i, YMD).Month Then
                    YMD2 = DateAdd(DateInterval.Day, i, YMD)
                    da = getDateAttr(YMD2)
                    ' The day number goes at the top-left corner of its cell; da.x and da.y index
                    ' the same grid that the lines were drawn on.
                    xi = _x + da.x * (_w / 7)
                    yi = da.y * ((_h - xx * 2) / xj) + _y + xx * 2
                    e.Graphics.DrawString(CStr(i + 1), WF, da.br, xi, yi)

                    strHoliday = da.holiday
                    If strHoliday <> "" Then
                        ' Drops trailing characters until the label is narrower than a column. A
                        ' label that never fits ends up empty.
                        Do Until strHoliday.Length = 0
                            SizeF = e.Graphics.MeasureString(strHoliday, YF)
                            If SizeF.Width < _w / 7 Then
                                Exit Do
                            End If
                            strHoliday = strHoliday.Substring(0, strHoliday.Length - 1)
                        Loop
                        ' The holiday label is drawn one number-font line below the day number.
                        yi = yi + WF.Height
                        e.Graphics.DrawString(strHoliday, YF, da.br, xi, yi)
                    End If

                    strMemorial = da.memorial
                    If strMemorial <> "" Then
                        Do Until strMemorial.Length = 0
                            SizeF = e.Graphics.MeasureString(strMemorial, YF)
                            If SizeF.Width < _w / 7 Then
                                Exit Do
                            End If
                            strMemorial = strMemorial.Substring(0, strMemorial.Length - 1)
                        Loop
                        ' The memorial label goes under the holiday label if one is drawn,
                        ' otherwise under the day number.
                        If strHoliday = "" Then yi = yi + WF.Height Else yi = yi + YF.Height
                        e.Graphics.DrawString(strMemorial, YF, da.br, xi, yi)
                    End If

                End If

            Next

        ElseIf rdo12Month.Checked Then
            ' Year mode always starts at January 1 of numYear and ignores MonthCalendar1.
            YMD = numYear.Value & "/01/01"
            ' Keeps the top eighteenth of the area for the year title, then divides the rest into
            ' 3 rows by 4 columns of month blocks, each mw wide and xx tall.
            _y = _y + Int(_h / 18) + 1
            _h = _h - Int(_h / 18)
            mw = Int(_w / 4)
            xx = Int(_h / 3)
            If e.PageSettings.Landscape = False Then
                SF = New Font("ＭＳＰゴシック", CInt(xx / 16))
                WF = New Font("ＭＳＰゴシック", CInt(xx / 10))

                If ckFuchiNasi.Checked Then
                    ' The CB(8) year band and black margin fills mirror the one-month layout,
                    ' placed above the shifted _y.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(8).touka, CB(8).red, CB(8).green, CB(8).blue)), 0, _y - _h \ 18 - 1, e.PageBounds.Right, _h \ 18 - 1)

                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), 0, _y - _h \ 18 - 1, _x + 1, e.PageBounds.Bottom)
                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), _x + _w, _y - _h \ 18 - 1, mRight, e.PageBounds.Bottom)
                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), 0, _y + _h, e.PageBounds.Right, mBottom + 1)

                Else
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(8).touka, CB(8).red, CB(8).green, CB(8).blue)), _x, _y - _h \ 18 - 1, _w, _h \ 18 - 1)
                End If
            Else
                SF = New Font("ＭＳＰゴシック", CInt(xx / 32))
                WF = New Font("ＭＳＰゴシック", CInt(xx / 20))
                If ckFuchiNasi.Checked Then
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(8).touka, CB(8).red, CB(8).green, CB(8).blue)), _x, _y - _h \ 18 - 2, e.PageBounds.Right, _h \ 18)
                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), _x, 0, _w, _y - _h \ 18 - 2)
                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), _x + _w, 0, e.PageBounds.Right - _w - w, e.PageBounds.Bottom)
                    e.Graphics.FillRectangle(New SolidBrush(Color.Black), _x, _y + _h, _w, _y)
                Else
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(8).touka, CB(8).red, CB(8).green, CB(8).blue)), _x, mTop, _w, _h \ 18)
                End If
            End If
            Dim ys As String
            ys = CStr(YMD.Year)
            SB = New System.Drawing.SolidBrush(Color.FromArgb(CB(9).touka, CB(9).red, CB(9).green, CB(9).blue))
            SizeF = e.Graphics.MeasureString(ys, WF)

            ' The year is centred in the title band that sits just above the month blocks.
            e.Graphics.DrawString(ys, WF, SB, _x + (_w - SizeF.Width) / 2, _y - CInt(_h / 18) + CInt((CInt(_h / 18) - SizeF.Height) / 2))

            j = 0

            ' i is the block row and k the block column, so j counts months 1–12 in reading order.
            For i = 1 To 3
                For k = 1 To 4
                    j = j + 1
                    ' Each block is split into seven strips xx \ 7 tall. Strip 0 is the CB(6)
                    ' month-name header, inset by one unit on each side.
                    e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(CB(6).touka, CB(6).red, CB(6).green, CB(6).blue)), _x + mw * (k - 1) + 1, _y + xx * (i - 1), mw - 2, xx \ 7)
                    x = _x + mw * (k - 1) + (mw - e.Graphics.MeasureString(MN(j), SF).Width) / 2 + 1
                    y = _y + xx * (i - 1) + (Int(xx / 7) - SF.Height) / 2
                    e.Graphics.DrawString(MN(j), SF, New SolidBrush(Color.FromArgb(CB(7).touka, CB(7).red, CB(7).green, CB(7).blue)), x, y)
                    For m = 0 To 31
                        ' Builds the first of month j from text and adds m days, stopping at the
                        ' first date outside month j.
                        YMD2 = DateAdd(DateInterval.Day, m, CDate(CStr(YMD.Year) & "/" & CStr(j) & "/01"))
                        If YMD2.Month <> j Then
                            Exit For
                        End If
                        da = getDateAttr(YMD2)
                        ' Right-aligns each number at its column's right edge. Weekday runs from 1
                        ' to 7, so Sunday's numbers end at mw / 7 and Saturday's at mw.
                        x = _x + mw * (k - 1) + Weekday(YMD2) * (mw / 7) - e.Graphics.MeasureString(CStr(m + 1), SF).Width
                        ' Week row da.y goes into strip da.y + 1. da.y reaches at most 5 (for
                        ' example, a 31-day month starting on Saturday), so every strip fits
                        ' inside the block.
                        y = _y + xx * (i - 1) + Int(xx / 7) * (da.y + 1) + Int((Int(xx / 7) - SF.Height) / 2)
                        e.Graphics.DrawString(CStr(m + 1), SF, da.br, x, y)

                    Next

                Next

            Next

        End If

        ' When RiyoSeigen is set, a fixed pink line of text is drawn at (10, 10) over whatever the
        ' page already holds.
        If RiyoSeigen Then
            Dim strSharewear As String
            strSharewear = "シェアウエアにご協力お願いします！"
            SF = New Font("ＭＳＰゴシック", 14)
            e.Graphics.DrawString(strSharewear, SF, New SolidBrush(Color.Pink), 10, 10)
        End If

    End Sub

    Private Sub PhotoFileSelect()
        Dim Ret As DialogResult
        Ret = OpenFileDialog1.ShowDialog
        If Ret <> DialogResult.OK Then
            Exit Sub
        End If
        ' Cancelling the dialog leaves PicPath and both images unchanged.
        PicPath = OpenFileDialog1.FileName
        Call DrawPhoto()
    End Sub

    ''' <summary>
    ''' Loads PicPath into picOrg and records its size, then fits a second copy into pnlView. If the
    ''' file can't be read, a message is shown and everything is left as it was, including the
    ''' earlier image.
    ''' </summary>
    Private Sub DrawPhoto()
        Dim msgstr As String
        Dim oldImage As Image

        oldImage = picOrg.Image
        Try
            picOrg.Image = Image.FromFile(PicPath)
        Catch exp As Exception
            msgstr = "利用できないファイルフォーマットです。" & vbCrLf & _
            "ファイルを指定しなおしてください。"
            MessageBox.Show(msgstr, MyAppName)
            Exit Sub
        End Try
        ' The image's own pixel size, not picOrg's: picOrg is never shown, so its AutoSize is not
        ' applied. These two values drive every aspect-ratio calculation here and in printing.
        OrgWidth = picOrg.Image.Width
        OrgHeight = picOrg.Image.Height
        ' The image loaded before is let go, so it holds no memory and no file; so is picView's
        ' below.
        If Not oldImage Is Nothing Then
            oldImage.Dispose()
        End If

        ' picView stays hidden while its position, image and size change, and is shown again at
        ' the end.
        picView.Visible = False


        ' A wide image is fitted to the panel width first, and a tall or square one to the height
        ' first. The other dimension is then checked and the image centred along the free axis.
        ' With a 410×310 panel, a 4000×2000 image becomes 400×200 at Top 55, Left 5.
        If OrgWidth > OrgHeight Then
            ViewWidth = pnlView.Width - 10
            ViewHeight = OrgHeight / OrgWidth * ViewWidth
            If ViewHeight > pnlView.Height - 10 Then
                ' Scales both sides by the same factor when the height overflows. A 4000×3600
                ' image in a 410×310 panel first gives 400×360, then 333×300 at Left 38.
                ViewWidth = ViewWidth * ((pnlView.Height - 10) / ViewHeight)
                ViewHeight = pnlView.Height - 10
                picView.Top = 5
                picView.Left = (pnlView.Width - ViewWidth) / 2
            Else
                picView.Top = (pnlView.Height - ViewHeight) / 2
                picView.Left = 5
            End If
        Else
            ViewHeight = pnlView.Height - 10
            ViewWidth = (OrgWidth / OrgHeight) * ViewHeight
            If ViewWidth > pnlView.Width - 10 Then
                ViewHeight = ViewHeight * ((pnlView.Width - 10) / ViewWidth)
                ViewWidth = pnlView.Width - 10
                picView.Top = (pnlView.Height - ViewHeight) / 2
                picView.Left = 5
            Else
                picView.Top = 5
                picView.Left = (pnlView.Width - ViewWidth) / 2
            End If
        End If

        oldImage = picView.Image
        ' A second file read supplies picView its own copy, so disposing one image never affects
        ' the other.
        picView.Image = Image.FromFile(PicPath)
        If Not oldImage Is Nothing Then
            oldImage.Dispose()
        End If
        picView.Size = New Size(ViewWidth, ViewHeight)

        picView.Visible = True

    End Sub

    ''' <summary>
    ''' Uses the same picView check as PhotoPrint before opening the preview dialog.
    ''' </summary>
    Private Sub PrintPreview()
        If picView.Image Is Nothing Then
            MessageBox.Show("写真を選択してください")
            Exit Sub
        End If

        PrintDocument1.DocumentName = "カレンダー"
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' This handler and frmMain_Load both handle the form's Load event.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ReadConfig()
        Call ReadMyData()

    End Sub

    ''' <summary>
    ''' Opens the dialog modally; nothing is read back from it here.
    ''' </summary>
    Private Sub YohakuSetting()
        Dim fref As frmYohaku

        fref = New frmYohaku
        fref.ShowDialog()


    End Sub

    Private Sub ColorSetting()
        Dim fref As frmColor

        fref = New frmColor
        fref.ShowDialog()

    End Sub

    Private Sub ScheduleSetting()
        Dim fref As frmKinenbi
        fref = New frmKinenbi
        fref.ShowDialog()

    End Sub

    ''' <summary>
    ''' With Document set, the printer and page choices made in the dialog go into PrintDocument1's
    ''' printer settings, which the next preview or print uses.
    ''' </summary>
    Private Sub PrintSetting()
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowDialog()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = MyAppName

        ' The dialog offers only .jpg files, but dropped files are not filtered.
        OpenFileDialog1.Filter = "*.jpg|*.jpg"

        '年初期設定
        numYear.Value = Today.Year()

        'テキスト定数
        WD(1) = "Monday"
        WD(2) = "Tuesday"
        WD(3) = "Wednesday"
        WD(4) = "Thursday"
        WD(5) = "Friday"
        WD(6) = "Saturday"
        WD(0) = "Sunday"
        MN(1) = "Janualy"
        MN(2) = "February"
        MN(3) = "March"
        MN(4) = "April"
        MN(5) = "May"
        MN(6) = "June"
        MN(7) = "July"
        MN(8) = "August"
        MN(9) = "September"
        MN(10) = "October"
        MN(11) = "November"
        MN(12) = "December"


    End Sub

    ''' <summary>
    ''' Works out one day's column, week row, brush and labels. The colour priority is weekday
    ''' colour, then holiday colour CB(3), then memorial colour CB(4); a HolidayB name replaces a
    ''' HolidayA or equinox name.
    ''' </summary>
    Private Function getDateAttr(ByVal YMD As Date) As DateAttr
        Dim year As Integer
        Dim st_spring As Integer
        Dim st_autumn As Integer
        Dim da As DateAttr

        da.br = Brushes.Black
        da.holiday = ""
        da.memorial = ""

        '祝日追加　春分・秋分

        year = YMD.Year
        st_spring = 0
        st_autumn = 0

        If year >= 1851 And year <= 1899 Then
            ' Int rounds down, negatives included. For 1960 in the next branch: 20.8357 - 4.84388
            ' - Int(-23 / 4) = 15.99182 + 6 = 21.99, which becomes March 21.
            st_spring = Int(19.8277 + 0.242194 * (year - 1980) - Int((year - 1983) / 4))
            st_autumn = Int(22.2588 + 0.242194 * (year - 1980) - Int((year - 1983) / 4))

        ElseIf year >= 1900 And year <= 1979 Then
            st_spring = Int(20.8357 + 0.242194 * (year - 1980) - Int((year - 1983) / 4))
            st_autumn = Int(23.2588 + 0.242194 * (year - 1980) - Int((year - 1983) / 4))

        ElseIf year >= 1980 And year <= 2099 Then
            ' The day is the whole part of the result. For 2030: 20.8431 + 0.242194 * 50 - Int(50 /
            ' 4) = 20.9528, which becomes March 20.
            st_spring = Int(20.8431 + 0.242194 * (year - 1980) - Int((year - 1980) / 4))
            st_autumn = Int(23.2488 + 0.242194 * (year - 1980) - Int((year - 1980) / 4))

        ElseIf year >= 2100 And year <= 2150 Then
            st_spring = Int(21.851 + 0.242194 * (year - 1980) - Int((year - 1980) / 4))
            st_autumn = Int(24.2488 + 0.242194 * (year - 1980) - Int((year - 1980) / 4))
        End If

        ' Outside 1851–2150 both values stay 0, and no day of that year is an equinox. The equinox
        ' is not written into HolidayA, so a page of another year does not keep this year's days.
        Dim holidayName As String = HolidayA(YMD.Month, YMD.Day)
        If YMD.Month = 3 And YMD.Day = st_spring Then holidayName = "春分の日"
        If YMD.Month = 9 And YMD.Day = st_autumn Then holidayName = "秋分の日"


        Dim xd As Integer

        ' xd is the day of the month that opens the second week row. If the 1st is a Sunday, xd is
        ' 8 and days 1–7 are row 0; if the 1st is a Saturday, xd is 2 and day 2 starts row 1.
        xd = 9 - Weekday(CDate(YMD.Year & "/" & YMD.Month & "/1"))

        ' Weekday counts Sunday as 1, so x runs from 0 (Sunday) to 6 (Saturday), the same order as
        ' WD.
        da.x = Weekday(YMD) - 1
        da.y = Int((YMD.Day - xd) / 7) + 1
        ' wdc is Int((Day - 1) / 7) + 1, so days 1–7 give 1, days 8–14 give 2, and so on. It is
        ' only used as the middle index into HolidayB.
        da.wdc = Int((YMD.Day - 1) / 7) + 1

        ' Every day gets a weekday colour here, so the black default above is always replaced.
        Select Case da.x
            Case 0
                da.br = New System.Drawing.SolidBrush(Color.FromArgb(CB(1).touka, CB(1).red, CB(1).green, CB(1).blue))
            Case 6
                da.br = New System.Drawing.SolidBrush(Color.FromArgb(CB(2).touka, CB(2).red, CB(2).green, CB(2).blue))
            Case Else
                da.br = New System.Drawing.SolidBrush(Color.FromArgb(CB(5).touka, CB(5).red, CB(5).green, CB(5).blue))
        End Select

        ' A holiday takes the holiday colour even when ckHoliday is off; the check box controls
        ' only whether its name is printed.
        If holidayName <> "" Then
            da.br = New System.Drawing.SolidBrush(Color.FromArgb(CB(3).touka, CB(3).red, CB(3).green, CB(3).blue))
            If ckHoliday.Checked Then da.holiday = holidayName
        End If

        ' HolidayB is looked up by month, week number and weekday column, so it can match holidays
        ' that fall on a given weekday of a given week.
        If HolidayB(YMD.Month, da.wdc, da.x) <> "" Then
            da.br = New System.Drawing.SolidBrush(Color.FromArgb(CB(3).touka, CB(3).red, CB(3).green, CB(3).blue))
            If ckHoliday.Checked Then da.holiday = HolidayB(YMD.Month, da.wdc, da.x)
        End If


        ' Memorials count only while ckMemorial is checked; their colour then replaces any holiday
        ' colour, and their label goes in a separate field from the holiday's.
        If ckMemorial.Checked And Not MemorialA(YMD.Month, YMD.Day) = "" Then
            da.br = New System.Drawing.SolidBrush(Color.FromArgb(CB(4).touka, CB(4).red, CB(4).green, CB(4).blue))
            da.memorial = MemorialA(YMD.Month, YMD.Day)
        End If

        getDateAttr = da

    End Function

    Private Sub rdo1Month_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo1Month.CheckedChanged
        ' One-month printing reads MonthCalendar1 and twelve-month printing reads numYear, so only
        ' the input that matters is shown.
        If rdo1Month.Checked Then
            MonthCalendar1.Visible = True
            numYear.Visible = False
            lblYear.Visible = False
        Else
            MonthCalendar1.Visible = False
            numYear.Visible = True
            lblYear.Visible = True
        End If
    End Sub

    Private Sub numYear_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numYear.ValueChanged

    End Sub

    ''' <summary>
    ''' The limits are applied after focus leaves the box, so PrintPage reads the clamped value.
    ''' </summary>
    Private Sub numYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles numYear.Validated
        If numYear.Value < 1900 Then
            numYear.Value = 1900
        End If
        If numYear.Value > 2999 Then
            numYear.Value = 2999
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Call PhotoFileSelect()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Call PrintSetting()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Call PrintPreview()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Call PhotoPrint()
    End Sub

    ''' <summary>
    ''' End stops the program at once.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        End
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Call ScheduleSetting()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Call ColorSetting()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Call YohakuSetting()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call PrintPreview()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call PhotoPrint()
    End Sub

    Private Sub pnlView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlView.Paint

    End Sub

    ''' <summary>
    ''' Reloads and refits the photo whenever the panel changes size. Nothing happens while PicPath
    ''' is blank (Trim turns an unset path into "") or when Dir finds no file there.
    ''' </summary>
    Private Sub pnlView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlView.Resize
        If Trim(PicPath) <> "" Then
            If Dir(PicPath) <> "" Then
                Call DrawPhoto()
            End If
        End If
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim fref As frmAbout
        fref = New frmAbout()
        fref.ShowDialog()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim fref As frmKey
        fref = New frmKey()
        fref.ShowDialog()
    End Sub

    Private Sub pnlView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnlView.DragEnter
        ' Only file drops are accepted, as a copy.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub pnlView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnlView.DragDrop

        Dim fn As String()
        fn = e.Data.GetData(DataFormats.FileDrop)
        ' Only the first dropped file is used; DrawPhoto rejects it with a message if it can't be
        ' loaded as an image.
        PicPath = fn(0)
        Call DrawPhoto()

    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub
End Class
