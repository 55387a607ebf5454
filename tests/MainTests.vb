' Jobs 1 to 10: the main window, its photo, its page.
Public Class MainTests
    Inherits PhotoPrintTest

    ' A photo dropped on the preview panel, as pnlView_DragDrop gets it.
    Private Shared Sub Drop(ByVal m As frmMain, ByVal ParamArray files() As String)
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        ' DragEnter runs before DragDrop as in a real drag and must offer Copy for the file list;
        ' DragDrop then receives every file given.
        Priv(m, "pnlView_DragEnter", m.pnlView, e)
        Assert.AreEqual(DragDropEffects.Copy, e.Effect)
        Priv(m, "pnlView_DragDrop", m.pnlView, e)
    End Sub

    ' A file picked in the open dialog as a user does: its name typed, then Open.
    Private Shared Function Pick(ByVal m As frmMain, ByVal file As String) As Object
        ' The Sub is an Answer reply run while the open dialog is modal: it types the path into
        ' the dialog's private name box and presses its private open button, so the dialog ends
        ' through its own checks.
        Return Sub(f As Form)
                   CType(Priv(m.OpenFileDialog1, "fileNameComboBox"), ComboBox).Text = file
                   CType(Priv(m.OpenFileDialog1, "openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' For 400 by 300 the ratio is 1.333, so a view of 533 by 400 (1.3325) passes the 0.02 check;
    ''' the view must also lie inside the panel's client area.
    ''' </summary>
    Private Shared Sub AssertFitted(ByVal m As frmMain, ByVal w As Integer, ByVal h As Integer)
        Assert.AreEqual(w, m.OrgWidth)
        Assert.AreEqual(h, m.OrgHeight)
        Assert.AreEqual(w / h, m.picView.Width / m.picView.Height, 0.02)
        Assert.That(m.picView.Right <= m.pnlView.ClientSize.Width AndAlso m.picView.Bottom <= m.pnlView.ClientSize.Height)
    End Sub

    <Test()> Public Sub StartReadsSettingsAndMemorialDays()
        Directory.CreateDirectory(Path.GetDirectoryName(MyData))
        File.WriteAllText(MyData, "MemorialA:05,05,誕生日" & vbCrLf)
        ' These are cleared first, so showing the form must read them again from pc.ini rather
        ' than keep earlier values.
        MG(1, 1) = Nothing
        CB(1) = New bRGB
        Dim m As frmMain = ShowMain()
        Assert.AreEqual(MyAppName, m.Text)
        Assert.AreEqual("20", MG(1, 1))
        ' Both sides use ToArgb, because a named Color such as Color.Red does not equal an unnamed
        ' one with the same values.
        Assert.AreEqual(Color.Red.ToArgb, CBColor(1).ToArgb)
        Assert.AreEqual("成人の日", HolidayB(1, 2, 1))
        Assert.AreEqual("誕生日", MemorialA(5, 5))
    End Sub

    <Test()> Public Sub OpenPhotoFitsItWithItsOwnProportions()
        Dim m As frmMain = ShowMain()
        For Each size As Size In {New Size(400, 300), New Size(300, 400)}
            Dim file As String = Photo(size.Width, size.Height, Color.Green)
            ' The Answer must exist before the click, since PerformClick returns only after the
            ' dialog closes.
            Dim a As New Answer(Pick(m, file))
            m.MenuItem2.PerformClick()
            Assert.AreEqual(file, m.PicPath)
            AssertFitted(m, size.Width, size.Height)
        Next
        Dim bad As String = Path.Combine(Path.GetTempPath, "notaphoto.jpg")
        File.WriteAllText(bad, "text")
        ' The first reply picks the bad file and the second closes the error message, so Seen(0)
        ' is the dialog's type name and Seen(1) the message.
        Dim message As New Answer(Pick(m, bad), DialogResult.OK)
        m.MenuItem2.PerformClick()
        StringAssert.StartsWith("利用できないファイルフォーマット", message.Seen(1))
    End Sub

    <Test()> Public Sub DropPhotoTakesTheFirstFile()
        Dim m As frmMain = ShowMain()
        Dim first As String = Photo(300, 400, Color.Blue)
        ' The two files have opposite shapes, so fitting to 300 by 400 shows that the first was
        ' taken.
        Drop(m, first, Photo(400, 300, Color.Red))
        Assert.AreEqual(first, m.PicPath)
        AssertFitted(m, 300, 400)
    End Sub

    <Test()> Public Sub ResizeFitsThePhotoAgain()
        Dim m As frmMain = ShowMain()
        Drop(m, Photo(400, 300, Color.Blue))
        Dim before As Integer = m.picView.Width
        Dim loaded As Image() = {m.picOrg.Image, m.picView.Image}
        m.Size = New Size(m.Width + 300, m.Height + 200)
        Application.DoEvents()
        Assert.Greater(m.picView.Width, before)
        AssertFitted(m, 400, 300)
        ' The images loaded before are let go.
        For Each old As Image In loaded
            ' A disposed System.Drawing image throws ArgumentException when Width is read, so each
            ' throw shows that the resize released that image.
            Assert.Throws(Of ArgumentException)(Function() old.Width)
        Next
    End Sub

    <Test()> Public Sub PreviewAndPrintNeedAPhotoThenPrintToThePrinter()
        Dim m As frmMain = ShowMain()
        ' The command is typed as Object so that a late-bound PerformClick serves both a Button
        ' and a MenuItem; with no photo, each must show only the request for one.
        For Each command As Object In {m.Button1, m.MenuItem6}
            Dim a As New Answer(DialogResult.OK)
            command.PerformClick()
            Assert.AreEqual({"写真を選択してください"}, a.Seen)
        Next
        Drop(m, Photo(400, 300, Color.Green))
        Dim preview As New Answer(DialogResult.OK)
        m.MenuItem5.PerformClick()
        Assert.AreEqual({"PrintPreviewDialog"}, preview.Seen)

        Dim pdf As New DirectoryInfo(Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF"))
        ' The printer is expected to write PDF files under HOME; the loop polls once a second for
        ' up to 60 seconds for a non-empty one newer than one second before the click.
        Dim started As Date = Date.Now.AddSeconds(-1)
        m.Button2.PerformClick()
        For i As Integer = 1 To 60
            pdf.Refresh()
            If pdf.Exists AndAlso pdf.GetFiles("*.pdf").Any(Function(f) f.LastWriteTime > started AndAlso f.Length > 0) Then Return
            Threading.Thread.Sleep(1000)
        Next
        Assert.Fail("no PDF in " & pdf.FullName)
    End Sub

    <Test()> Public Sub PrinterSettingsWorkOnTheDocument()
        Dim m As frmMain = ShowMain()
        Dim a As New Answer(DialogResult.OK)
        m.MenuItem4.PerformClick()
        Assert.AreEqual(1, a.Seen.Count)
        ' The print dialog must work on PrintDocument1 itself, whose printer is the one named PDF.
        Assert.AreSame(m.PrintDocument1, m.PrintDialog1.Document)
        Assert.AreEqual("PDF", m.PrintDocument1.PrinterSettings.PrinterName)
    End Sub

    <Test()> Public Sub ExitEndsTheProgram()
        ' The program is started as its own process and must exit within 30 seconds; xdotool waits
        ' for a visible window whose title matches "de", pauses two seconds, focuses it and sends
        ' Ctrl+X.
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", Path.Combine(Application.StartupPath, "PhotoPrint.exe")) With {.UseShellExecute = False})
        Dim keys As Process = Process.Start(New ProcessStartInfo("xdotool", "search --sync --onlyvisible --name de sleep 2 windowfocus --sync key ctrl+x") With {.UseShellExecute = False})
        Try
            Assert.IsTrue(p.WaitForExit(30000))
        Finally
            If Not keys.HasExited Then keys.Kill()
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    <Test()> Public Sub LayoutChoiceShowsItsPickerAndClampsTheYear()
        Dim m As frmMain = ShowMain()
        Assert.IsTrue(m.MonthCalendar1.Visible)
        Assert.IsFalse(m.numYear.Visible)
        m.rdo12Month.Checked = True
        Assert.IsFalse(m.MonthCalendar1.Visible)
        Assert.IsTrue(m.numYear.Visible And m.lblYear.Visible)
        m.numYear.Text = "3500"
        ' The handler is called directly, as focus never leaves the box here, and it must bring a
        ' typed 3500 down to 2999.
        Priv(m, "numYear_Validated", m.numYear, EventArgs.Empty)
        Assert.AreEqual(2999D, m.numYear.Value)
    End Sub

    <Test()> Public Sub MonthPageHasPhotoBandDayColoursAndSharewareLine()
        Dim m As frmMain = ShowMain()
        Dim green As Color = Color.FromArgb(0, 160, 0)
        Drop(m, Photo(300, 300, green))
        CB(0) = New bRGB With {.touka = 255, .red = 255, .green = 255, .blue = 0}
        m.MonthCalendar1.SetDate(#6/10/2030#)
        ' Regions passed to Count are fractions of the page, and a pixel counts if each channel is
        ' within 39, which leaves room for JPEG shifting the photo's colour; the PNG is kept for
        ' inspection.
        Dim page As Bitmap = Render(m)
        page.Save(Path.Combine(Path.GetTempPath, "month.png"))
        Assert.Greater(Count(page, green, 0.3, 0.1, 0.4, 0.3), 0, "photo")
        Assert.Greater(Count(page, Color.Yellow, 0, 0.1, 0.05, 0.3), 0, "photo band")
        Assert.Greater(Count(page, CBColor(1), 0, 0.5, 0.15, 0.5), 0, "Sunday")
        Assert.AreEqual(0, Count(page, CBColor(1), 0.3, 0.5, 0.4, 0.5), "weekdays")
        Assert.Greater(Count(page, CBColor(2), 0.8, 0.5, 0.2, 0.5), 0, "Saturday")
        Assert.Greater(Count(page, Color.Pink, 0, 0, 0.4, 0.05), 0, "shareware line")

        ' Landscape with margins: the photo on the left, the calendar on the right. Mono keeps the
        ' page itself upright.
        m.ckFuchiNasi.Checked = False
        m.PrintDocument1.DefaultPageSettings.Landscape = True
        page = Render(m)
        page.Save(Path.Combine(Path.GetTempPath, "landscape.png"))
        Assert.Greater(Count(page, green, 0.05, 0.3, 0.3, 0.4), 0, "photo")
        Assert.Greater(Count(page, CBColor(6), 0.6, 0, 0.4, 0.2), 0, "month band")
        ' None of the month band colour may appear in the left 40 percent, so the calendar sits on
        ' the right only.
        Assert.AreEqual(0, Count(page, CBColor(6), 0, 0, 0.4, 1), "month band left")
    End Sub

    <Test()> Public Sub YearPageHasYearBandAndTwelveMonths()
        Dim m As frmMain = ShowMain()
        Drop(m, Photo(400, 300, Color.Green))
        m.rdo12Month.Checked = True
        m.numYear.Value = 2030
        Dim page As Bitmap = Render(m)
        page.Save(Path.Combine(Path.GetTempPath, "year.png"))
        Assert.Greater(Count(page, CBColor(8), 0, 0.4, 1, 0.2), 0, "year band")
        Assert.Greater(Count(page, CBColor(6), 0, 0.5, 1, 0.5), 0, "month bands")
    End Sub

    <Test()> Public Sub DayAttributesFollowHolidaysAndMemorialDays()
        Dim m As frmMain = ShowMain()
        ' The private getDateAttr and the br field of its result are both reached by reflection;
        ' br's colour is the day's colour.
        Dim day As Func(Of Date, Object) = Function(d) Priv(m, "getDateAttr", d)
        Dim colour As Func(Of Object, Color) = Function(da) CType(Priv(da, "br"), SolidBrush).Color
        ' HolidayB(1, 2, 1): the second Monday of January 2030 is the 14th, not the 7th.
        Assert.AreEqual("成人の日", Priv(day(#1/14/2030#), "holiday"))
        Assert.AreEqual(CBColor(3), colour(day(#1/14/2030#)))
        Assert.AreEqual("", Priv(day(#1/7/2030#), "holiday"))
        ' January 7, 2030 is an ordinary Monday, so it takes CBColor(5), the weekday colour.
        Assert.AreEqual(CBColor(5), colour(day(#1/7/2030#)))
        Assert.AreEqual("春分の日", Priv(day(#3/20/2030#), "holiday"))
        ' The equinox of 2030 is not kept for 2031, whose equinox is the 21st.
        Assert.AreEqual("", Priv(day(#3/20/2031#), "holiday"))
        Assert.AreEqual(CBColor(5), colour(day(#3/20/2031#)))
        Assert.AreEqual("春分の日", Priv(day(#3/21/2031#), "holiday"))
        ' A memorial day takes its colour over a holiday; names only where they are printed.
        MemorialA(5, 5) = "誕生日"
        m.ckHoliday.Checked = False
        ' May 5, 2030 is a Sunday and a holiday; with holiday names off, its holiday name is empty
        ' while the memorial supplies both name and colour.
        Assert.AreEqual("", Priv(day(#5/5/2030#), "holiday"))
        Assert.AreEqual("誕生日", Priv(day(#5/5/2030#), "memorial"))
        Assert.AreEqual(CBColor(4), colour(day(#5/5/2030#)))
        m.ckMemorial.Checked = False
        Assert.AreEqual("", Priv(day(#5/5/2030#), "memorial"))
        ' With memorials off too, the holiday colour CBColor(3) wins over the Sunday colour
        ' CBColor(1).
        Assert.AreEqual(CBColor(3), colour(day(#5/5/2030#)))
    End Sub
End Class
