Partial Class frmKinenbi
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents mText As System.Windows.Forms.TextBox
    Friend WithEvents mMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents mDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents mList As System.Windows.Forms.ListBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKinenbi))
        Me.mDay = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.mText = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.mList = New System.Windows.Forms.ListBox
        Me.mMonth = New System.Windows.Forms.NumericUpDown
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        CType(Me.mDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'mDay
        '
        Me.mDay.Location = New System.Drawing.Point(56, 176)
        Me.mDay.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.mDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.mDay.Name = "mDay"
        Me.mDay.Size = New System.Drawing.Size(40, 19)
        Me.mDay.TabIndex = 4
        Me.mDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(104, 158)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "内容"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(56, 158)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 12)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "日"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 158)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "月"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(136, 200)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 23)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "削除"
        '
        'mText
        '
        Me.mText.Location = New System.Drawing.Point(104, 176)
        Me.mText.Name = "mText"
        Me.mText.Size = New System.Drawing.Size(112, 19)
        Me.mText.TabIndex = 5
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 200)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 23)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "追加・修正"
        '
        'mList
        '
        Me.mList.ItemHeight = 12
        Me.mList.Location = New System.Drawing.Point(8, 16)
        Me.mList.Name = "mList"
        Me.mList.Size = New System.Drawing.Size(208, 136)
        Me.mList.Sorted = True
        Me.mList.TabIndex = 2
        '
        'mMonth
        '
        Me.mMonth.Location = New System.Drawing.Point(8, 176)
        Me.mMonth.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.mMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.mMonth.Name = "mMonth"
        Me.mMonth.Size = New System.Drawing.Size(40, 19)
        Me.mMonth.TabIndex = 3
        Me.mMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button5
        '
        Me.Button5.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button5.Location = New System.Drawing.Point(152, 240)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = "キャンセル"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(8, 240)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 19
        Me.Button6.Text = "保存"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.mDay)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.mText)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.mList)
        Me.GroupBox3.Controls.Add(Me.mMonth)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(224, 232)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        '
        'frmKinenbi
        '
        Me.AcceptButton = Me.Button6
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.Button5
        Me.ClientSize = New System.Drawing.Size(240, 270)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKinenbi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "記念日の登録"
        CType(Me.mDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
