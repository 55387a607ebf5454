' What the tests share: not part of PhotoPrint.

' Answers the next modal dialogs that open, so that no dialog blocks a test: each reply in
' turn, a DialogResult that closes the dialog or a Sub(f As Form) that handles it. Seen notes
' each dialog: a message box's text, or the form's type name. Each has its own timer, so an
' answer made inside another's reply takes a dialog that the reply opens.
Friend Class Answer
    Private Shared ReadOnly waiting As New List(Of Answer)
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly replies As Queue(Of Object)
    Private answered As Form
    Private WithEvents tmr As New Timer With {.Interval = 100}

    Public Sub New(ByVal ParamArray replies() As Object)
        Me.replies = New Queue(Of Object)(replies)
        waiting.Add(Me)
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        ' It goes on ticking when done: a modal loop that a reply ended may wait for a message.
        If replies.Count = 0 OrElse (answered IsNot Nothing AndAlso answered.Visible) Then Return
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
        If f Is Nothing Then Return
        answered = f
        Dim text As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Seen.Add(If(text Is Nothing, f.GetType.Name, CStr(text.GetValue(f))))
        Dim reply As Object = replies.Dequeue()
        If TypeOf reply Is DialogResult Then
            f.DialogResult = reply
        Else
            CType(reply, [Delegate]).DynamicInvoke(f)
        End If
    End Sub

    Public Shared Sub StopAll()
        For Each a As Answer In waiting
            a.tmr.Stop()
        Next
        waiting.Clear()
    End Sub
End Class

Public MustInherit Class PhotoPrintTest
    Protected Shared ReadOnly Ini As String = Path.Combine(Application.StartupPath, "pc.ini")
    Protected Shared ReadOnly MyData As String = Path.Combine(Environment.GetEnvironmentVariable("APPDATA"), "PeldeNia", "pcMyData.txt")
    Protected Main As frmMain
    Private iniText As String

    <SetUp()> Public Sub KeepIni()
        iniText = File.ReadAllText(Ini)
    End Sub

    ' Puts pc.ini and the memorial file back, and reloads them as the program does.
    <TearDown()> Public Sub RestoreIni()
        Answer.StopAll()
        If Main IsNot Nothing Then Main.Dispose()
        Application.DoEvents()
        File.WriteAllText(Ini, iniText)
        File.Delete(Ini & ".bak")
        File.Delete(MyData)
        ReadConfig()
        ReadMyData()
    End Sub

    ' frmMain as the program starts it: created, then shown, which loads pc.ini.
    Protected Function ShowMain() As frmMain
        Main = New frmMain
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    ' A JPEG of one colour.
    Protected Shared Function Photo(ByVal w As Integer, ByVal h As Integer, ByVal c As Color) As String
        Dim name As String = Path.Combine(Path.GetTempPath, "photo" & w & "x" & h & ".jpg")
        Using b As New Bitmap(w, h), g As Graphics = Graphics.FromImage(b)
            g.Clear(c)
            b.Save(name, Imaging.ImageFormat.Jpeg)
        End Using
        Return name
    End Function

    ' A private method's result, or a private field's value, the field maybe on a base type.
    Protected Shared Function Priv(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Const all As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim m As MethodInfo = o.GetType.GetMethod(name, all)
        If m IsNot Nothing Then Return m.Invoke(o, args)
        Dim t As Type = o.GetType
        Do While t.GetField(name, all) Is Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, all).GetValue(o)
    End Function

    ' The page that PrintDocument1 draws, as the preview gets it.
    Protected Shared Function Render(ByVal m As frmMain) As Bitmap
        Dim c As New Printing.PreviewPrintController
        m.PrintDocument1.PrintController = c
        m.PrintDocument1.Print()
        Return c.GetPreviewPageInfo()(0).Image
    End Function

    ' How many pixels in the part (x, y, w, h given as fractions of the page) are near colour c.
    Protected Shared Function Count(ByVal page As Bitmap, ByVal c As Color, ByVal x As Double, ByVal y As Double, ByVal w As Double, ByVal h As Double) As Integer
        Dim data As Imaging.BitmapData = page.LockBits(New Rectangle(Point.Empty, page.Size), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim pixels((data.Stride \ 4) * page.Height - 1) As Integer
        Runtime.InteropServices.Marshal.Copy(data.Scan0, pixels, 0, pixels.Length)
        page.UnlockBits(data)
        Dim n As Integer
        For i As Integer = CInt(x * page.Width) To Math.Min(CInt((x + w) * page.Width), page.Width) - 1
            For j As Integer = CInt(y * page.Height) To Math.Min(CInt((y + h) * page.Height), page.Height) - 1
                Dim p As Color = Color.FromArgb(pixels(j * (data.Stride \ 4) + i))
                If Math.Abs(CInt(p.R) - c.R) < 40 AndAlso Math.Abs(CInt(p.G) - c.G) < 40 AndAlso Math.Abs(CInt(p.B) - c.B) < 40 Then n += 1
            Next
        Next
        Return n
    End Function

    Protected Shared Function CBColor(ByVal i As Integer) As Color
        Return Color.FromArgb(CB(i).touka, CB(i).red, CB(i).green, CB(i).blue)
    End Function
End Class
