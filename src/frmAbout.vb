'バージョン情報

Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Copies the four program-wide MyApp values into the labels on each load, so the dialog shows
    ''' whatever they hold when it opens.
    ''' </summary>
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblAppName.Text = MyAppName
        lblVersion.Text = MyAppVersion
        lblUpdateDate.Text = MyAppUpdateDate
        lblAuthor.Text = MyAppAuthor
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
