Partial Class frmColor
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstColor As System.Windows.Forms.ListBox
    Friend WithEvents picColor As System.Windows.Forms.Label
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numTouka As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmColor))
        Me.lstColor = New System.Windows.Forms.ListBox
        Me.picColor = New System.Windows.Forms.Label
        Me.btnColor = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.numTouka = New System.Windows.Forms.NumericUpDown
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        CType(Me.numTouka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstColor
        '
        Me.lstColor.ItemHeight = 12
        Me.lstColor.Items.AddRange(New Object() {"写真の背景", "日曜日", "土曜日", "祝日", "記念日", "平日", "月の帯", "月の文字", "年の帯", "年の文字", "曜日の帯"})
        Me.lstColor.Location = New System.Drawing.Point(8, 8)
        Me.lstColor.Name = "lstColor"
        Me.lstColor.Size = New System.Drawing.Size(120, 136)
        Me.lstColor.TabIndex = 0
        '
        'picColor
        '
        Me.picColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picColor.Location = New System.Drawing.Point(144, 8)
        Me.picColor.Name = "picColor"
        Me.picColor.Size = New System.Drawing.Size(96, 40)
        Me.picColor.TabIndex = 1
        '
        'btnColor
        '
        Me.btnColor.Location = New System.Drawing.Point(144, 56)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(96, 23)
        Me.btnColor.TabIndex = 2
        Me.btnColor.Text = "色の選択"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(144, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "不透明度"
        '
        'numTouka
        '
        Me.numTouka.Location = New System.Drawing.Point(144, 108)
        Me.numTouka.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numTouka.Name = "numTouka"
        Me.numTouka.Size = New System.Drawing.Size(56, 19)
        Me.numTouka.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(80, 152)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "保存"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(168, 152)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "キャンセル"
        '
        'frmColor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(252, 184)
        Me.Controls.Add(Me.lstColor)
        Me.Controls.Add(Me.picColor)
        Me.Controls.Add(Me.btnColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.numTouka)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "色の設定"
        CType(Me.numTouka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
