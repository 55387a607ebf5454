Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlView As System.Windows.Forms.Panel
    Friend WithEvents picView As System.Windows.Forms.PictureBox
    Friend WithEvents picOrg As System.Windows.Forms.PictureBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo12Month As System.Windows.Forms.RadioButton
    Friend WithEvents rdo1Month As System.Windows.Forms.RadioButton
    Friend WithEvents ckMemorial As System.Windows.Forms.CheckBox
    Friend WithEvents ckHoliday As System.Windows.Forms.CheckBox
    Friend WithEvents ckFuchiNasi As System.Windows.Forms.CheckBox
    Friend WithEvents numYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.picView = New System.Windows.Forms.PictureBox
        Me.pnlView = New System.Windows.Forms.Panel
        Me.picOrg = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.ckMemorial = New System.Windows.Forms.CheckBox
        Me.ckHoliday = New System.Windows.Forms.CheckBox
        Me.ckFuchiNasi = New System.Windows.Forms.CheckBox
        Me.rdo12Month = New System.Windows.Forms.RadioButton
        Me.rdo1Month = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lblYear = New System.Windows.Forms.Label
        Me.numYear = New System.Windows.Forms.NumericUpDown
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        CType(Me.picView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlView.SuspendLayout()
        CType(Me.picOrg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picView
        '
        Me.picView.Location = New System.Drawing.Point(24, 24)
        Me.picView.Name = "picView"
        Me.picView.Size = New System.Drawing.Size(88, 160)
        Me.picView.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picView.TabIndex = 4
        Me.picView.TabStop = False
        '
        'pnlView
        '
        Me.pnlView.AllowDrop = True
        Me.pnlView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlView.Controls.Add(Me.picView)
        Me.pnlView.Controls.Add(Me.picOrg)
        Me.pnlView.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pnlView.Location = New System.Drawing.Point(4, 8)
        Me.pnlView.Name = "pnlView"
        Me.pnlView.Size = New System.Drawing.Size(416, 367)
        Me.pnlView.TabIndex = 5
        '
        'picOrg
        '
        Me.picOrg.Location = New System.Drawing.Point(120, 24)
        Me.picOrg.Name = "picOrg"
        Me.picOrg.Size = New System.Drawing.Size(88, 160)
        Me.picOrg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOrg.TabIndex = 6
        Me.picOrg.TabStop = False
        Me.picOrg.Visible = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(8, 104)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.ShowToday = False
        Me.MonthCalendar1.ShowTodayCircle = False
        Me.MonthCalendar1.TabIndex = 10
        '
        'ckMemorial
        '
        Me.ckMemorial.Checked = True
        Me.ckMemorial.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckMemorial.Location = New System.Drawing.Point(8, 48)
        Me.ckMemorial.Name = "ckMemorial"
        Me.ckMemorial.Size = New System.Drawing.Size(104, 16)
        Me.ckMemorial.TabIndex = 21
        Me.ckMemorial.Text = "記念日を印刷"
        '
        'ckHoliday
        '
        Me.ckHoliday.Checked = True
        Me.ckHoliday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckHoliday.Location = New System.Drawing.Point(8, 32)
        Me.ckHoliday.Name = "ckHoliday"
        Me.ckHoliday.Size = New System.Drawing.Size(104, 16)
        Me.ckHoliday.TabIndex = 20
        Me.ckHoliday.Text = "祝日名を印刷"
        '
        'ckFuchiNasi
        '
        Me.ckFuchiNasi.Checked = True
        Me.ckFuchiNasi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckFuchiNasi.Location = New System.Drawing.Point(8, 16)
        Me.ckFuchiNasi.Name = "ckFuchiNasi"
        Me.ckFuchiNasi.Size = New System.Drawing.Size(126, 16)
        Me.ckFuchiNasi.TabIndex = 19
        Me.ckFuchiNasi.Text = "余白を塗りつぶす"
        '
        'rdo12Month
        '
        Me.rdo12Month.Location = New System.Drawing.Point(8, 88)
        Me.rdo12Month.Name = "rdo12Month"
        Me.rdo12Month.Size = New System.Drawing.Size(96, 16)
        Me.rdo12Month.TabIndex = 2
        Me.rdo12Month.Text = "年間カレンダー"
        '
        'rdo1Month
        '
        Me.rdo1Month.Checked = True
        Me.rdo1Month.Location = New System.Drawing.Point(8, 72)
        Me.rdo1Month.Name = "rdo1Month"
        Me.rdo1Month.Size = New System.Drawing.Size(96, 16)
        Me.rdo1Month.TabIndex = 1
        Me.rdo1Month.TabStop = True
        Me.rdo1Month.Text = "単月カレンダー"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.lblYear)
        Me.GroupBox3.Controls.Add(Me.numYear)
        Me.GroupBox3.Controls.Add(Me.MonthCalendar1)
        Me.GroupBox3.Controls.Add(Me.rdo1Month)
        Me.GroupBox3.Controls.Add(Me.rdo12Month)
        Me.GroupBox3.Controls.Add(Me.ckMemorial)
        Me.GroupBox3.Controls.Add(Me.ckFuchiNasi)
        Me.GroupBox3.Controls.Add(Me.ckHoliday)
        Me.GroupBox3.Location = New System.Drawing.Point(424, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(154, 373)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(84, 256)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 22)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "印刷"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 256)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 22)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "プレビュー"
        '
        'lblYear
        '
        Me.lblYear.Location = New System.Drawing.Point(70, 114)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(24, 14)
        Me.lblYear.TabIndex = 23
        Me.lblYear.Text = "年"
        '
        'numYear
        '
        Me.numYear.Location = New System.Drawing.Point(8, 110)
        Me.numYear.Maximum = New Decimal(New Integer() {2999, 0, 0, 0})
        Me.numYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.numYear.Name = "numYear"
        Me.numYear.Size = New System.Drawing.Size(56, 19)
        Me.numYear.TabIndex = 22
        Me.numYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numYear.Value = New Decimal(New Integer() {1900, 0, 0, 0})
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem9, Me.MenuItem13})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8})
        Me.MenuItem1.Text = "ファイル(&F)"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.MenuItem2.Text = "写真を開く(&O)"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.MenuItem4.Text = "プリンター設定"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "プリントプレビュー"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.MenuItem6.Text = "カレンダー印刷"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        Me.MenuItem7.Text = "-"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 6
        Me.MenuItem8.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.MenuItem8.Text = "終了"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 1
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem14, Me.MenuItem15})
        Me.MenuItem9.Text = "設定(&S)"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 0
        Me.MenuItem10.Text = "記念日の登録"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 1
        Me.MenuItem11.Text = "色の設定"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.Text = "余白の調整"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 3
        Me.MenuItem14.Text = "-"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 4
        Me.MenuItem15.Text = "使用制限の解除"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 2
        Me.MenuItem13.Text = "バージョン(&V)"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(582, 384)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.pnlView)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.Text = "かんたんカレンダー印刷"
        CType(Me.picView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlView.ResumeLayout(False)
        Me.pnlView.PerformLayout()
        CType(Me.picOrg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
