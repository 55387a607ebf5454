' Jobs 11 to 15 and the pc.ini rules they rest on.
Public Class SettingsTests
    Inherits PhotoPrintTest

    <Test()> Public Sub MemorialDaysAreEditedSavedAndReadBack()
        MemorialA(5, 5) = "誕生日"
        Dim k As New frmKinenbi
        k.Show()
        ' Each memorial is listed as month and day padded to two digits, then its note.
        Assert.AreEqual({"05月05日 誕生日"}, k.mList.Items.Cast(Of String))
        Dim add As Action(Of Integer, Integer, String) = Sub(month, day, note)
                                                           k.mMonth.Value = month
                                                           k.mDay.Value = day
                                                           k.mText.Text = note
                                                           k.Button2.PerformClick()
                                                       End Sub
        add(3, 5, "A")
        ' Adding on a date already used asks before replacing: Yes lets B replace A and No keeps B
        ' over C, so exactly two questions are asked.
        Dim asked As New Answer(DialogResult.Yes, DialogResult.No)
        add(3, 5, "B")
        add(3, 5, "C")
        Assert.AreEqual(2, asked.Seen.Count)
        ' A note of only a space adds nothing; asked has no replies left, so a question here would
        ' block the test.
        add(6, 1, " ")
        Assert.AreEqual({"03月05日 B", "05月05日 誕生日"}, k.mList.Items.Cast(Of String))
        k.mList.SelectedIndex = 1
        Assert.AreEqual("誕生日", k.mText.Text)
        k.Button3.PerformClick()
        ' April has 30 days, so the Validated handler, called directly, must lower day 31 to 30.
        k.mMonth.Value = 4
        k.mDay.Value = 31
        Priv(k, "mDay_Validated", k.mDay, EventArgs.Empty)
        Assert.AreEqual(30D, k.mDay.Value)
        k.Button6.PerformClick()
        ' After the deletion of May 5, the file holds only the March entry; ReadMyData then leaves
        ' May 5 empty.
        Assert.AreEqual({"MemorialA:03,05,B"}, File.ReadAllLines(MyData))
        ReadMyData()
        Assert.AreEqual("B", MemorialA(3, 5))
        Assert.AreEqual("", MemorialA(5, 5))

        ' Closing with an unsaved addition asks; No leaves the file as it was.
        k = New frmKinenbi
        k.Show()
        add(7, 7, "七夕")
        asked = New Answer(DialogResult.No)
        k.Close()
        Assert.AreEqual({"修正内容を保存しますか？"}, asked.Seen)
        Assert.AreEqual({"MemorialA:03,05,B"}, File.ReadAllLines(MyData))

        ' Closing with an unsaved deletion asks too; Yes saves it.
        k = New frmKinenbi
        k.Show()
        k.mList.SelectedIndex = 0
        k.Button3.PerformClick()
        asked = New Answer(DialogResult.Yes)
        k.Close()
        Assert.AreEqual({"修正内容を保存しますか？"}, asked.Seen)
        Assert.IsEmpty(File.ReadAllLines(MyData))
    End Sub

    <Test()> Public Sub ColourIsChosenSavedAndReadBack()
        Dim m As frmMain = ShowMain()
        Dim before As String() = File.ReadAllLines(Ini)
        Dim a As New Answer(Sub(f As Form)
                                ' The colour form is modal, so all work on it happens inside this
                                ' reply.
                                Dim c As frmColor = f
                                c.lstColor.SelectedIndex = 1
                                ' This is created before btnColor's click, which does not return
                                ' until the colour dialog closes; that dialog's private owner
                                ' field is the ColorDialog, whose Color is set before OK.
                                Dim pick As New Answer(Sub(d As Form)
                                                           CType(Priv(d, "owner"), ColorDialog).Color = Color.FromArgb(12, 34, 56)
                                                           d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                                       End Sub)
                                c.btnColor.PerformClick()
                                c.numTouka.Value = 200
                                c.Button1.PerformClick()
                            End Sub)
        m.MenuItem11.PerformClick()
        Assert.AreEqual({"frmColor"}, a.Seen)
        Dim lines As String() = File.ReadAllLines(Ini)
        Assert.That(lines, Has.Member("CB:1,200,12,34,56"))
        Assert.AreEqual(11, lines.Count(Function(l) l.StartsWith("CB:")))
        ' Saving rewrites only the CB lines: all eleven colours are written, and every other line
        ' keeps its text and order.
        Assert.AreEqual(before.Where(Function(l) Not l.StartsWith("CB:")), lines.Where(Function(l) Not l.StartsWith("CB:")))
        Assert.AreEqual(Color.FromArgb(200, 12, 34, 56), CBColor(1))
        CB(1) = New bRGB
        ReadConfig()
        Assert.AreEqual(Color.FromArgb(200, 12, 34, 56), CBColor(1))
    End Sub

    <Test()> Public Sub MarginsAreSavedAndClosingWithChangesAsks()
        ReadConfig()
        Dim y As New frmYohaku
        y.Show()
        Assert.AreEqual(20D, y.tateTop.Value)
        y.tateTop.Value = 33
        y.yokoRight.Value = 7
        y.Button1.PerformClick()
        Dim lines As String() = File.ReadAllLines(Ini)
        ' Margin:1 holds the tate values and Margin:2 the yoko ones, top first and right last, as
        ' the changed 33 and 7 show.
        Assert.That(lines, Has.Member("Margin:1,33,20,20,20"))
        Assert.That(lines, Has.Member("Margin:2,20,20,20,7"))
        Assert.That(lines, Has.Member("HolidayB:1,2,1,成人の日"))
        Assert.That(lines, Has.Member("CB:10,255,230,230,230"))
        MG(1, 1) = Nothing
        ReadConfig()
        Assert.AreEqual("33", MG(1, 1))

        y = New frmYohaku
        y.Show()
        ' Closing with an unsaved change asks, and answering No keeps the saved 33 in MG(1, 1).
        y.tateTop.Value = 40
        Dim asked As New Answer(DialogResult.No)
        y.Close()
        Assert.AreEqual({"変更を保存しますか？"}, asked.Seen)
        Assert.AreEqual("33", MG(1, 1))
    End Sub

    <Test()> Public Sub WrongKeyKeepsTheRestriction()
        Dim before As Byte() = File.ReadAllBytes(Ini)
        Dim k As New frmKey
        k.Show()
        k.txtKaijoKey.Text = "WRONG-KEY"
        Dim a As New Answer(DialogResult.OK)
        k.btnSave.PerformClick()
        ' A wrong key brings one message, leaves RiyoSeigen True and leaves pc.ini unchanged byte
        ' for byte.
        StringAssert.StartsWith("キーが正しくありません", a.Seen.Single)
        Assert.IsTrue(RiyoSeigen)
        Assert.AreEqual(before, File.ReadAllBytes(Ini))
        k.Close()
    End Sub

    <Test()> Public Sub VersionShowsTheAppValues()
        Dim m As frmMain = ShowMain()
        Dim shown As String() = Nothing
        Dim a As New Answer(Sub(f As Form)
                                Dim v As frmAbout = f
                                ' The labels are read inside the reply while frmAbout is still
                                ' open, and then OK closes it.
                                shown = {v.lblAppName.Text, v.lblVersion.Text, v.lblUpdateDate.Text, v.lblAuthor.Text}
                                v.btnOK.PerformClick()
                            End Sub)
        m.MenuItem13.PerformClick()
        Assert.AreEqual({MyAppName, MyAppVersion, MyAppUpdateDate, MyAppAuthor}, shown)
    End Sub

    <Test()> Public Sub ConfigKeysInAnyCaseAndABadLineStopsLoading()
        ReadConfig()
        ' Keys are matched in any case; "CB:3,bad" stops loading, so the CB:3 line after it is
        ' never read and CB(3) keeps the red read at the start.
        File.WriteAllLines(Ini, {"margin:1,11,12,13,14", "Cb:2,255,1,2,3", "HOLIDAYA:6,10,テスト", "CB:3,bad", "CB:3,255,9,9,9"})
        ReadConfig()
        Assert.AreEqual("11", MG(1, 1))
        Assert.AreEqual(Color.FromArgb(255, 1, 2, 3), CBColor(2))
        Assert.AreEqual("テスト", HolidayA(6, 10))
        Assert.AreEqual("", HolidayA(1, 1))
        Assert.AreEqual(Color.Red.ToArgb, CBColor(3).ToArgb)
        ' The file is closed again, so it can be saved.
        Dim y As New frmYohaku
        y.Show()
        ' Saving writes the margin key in its usual case and drops the lowercase line.
        y.Button1.PerformClick()
        Assert.That(File.ReadAllLines(Ini), Has.Member("Margin:1,11,12,13,14"))
        Assert.That(File.ReadAllLines(Ini), Has.No.Member("margin:1,11,12,13,14"))
    End Sub
End Class
