Partial Class frmYohaku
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

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tateTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents tateLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents tateBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents tateRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents yokoRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents yokoBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents yokoLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents yokoTop As System.Windows.Forms.NumericUpDown
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmYohaku))
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tateRight = New System.Windows.Forms.NumericUpDown
        Me.tateBottom = New System.Windows.Forms.NumericUpDown
        Me.tateLeft = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tateTop = New System.Windows.Forms.NumericUpDown
        Me.Button4 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.yokoRight = New System.Windows.Forms.NumericUpDown
        Me.yokoBottom = New System.Windows.Forms.NumericUpDown
        Me.yokoLeft = New System.Windows.Forms.NumericUpDown
        Me.yokoTop = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.tateRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tateBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tateLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tateTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.yokoRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.yokoBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.yokoLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.yokoTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 144)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "保存"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tateRight)
        Me.GroupBox1.Controls.Add(Me.tateBottom)
        Me.GroupBox1.Controls.Add(Me.tateLeft)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.tateTop)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 128)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "縦印刷時"
        '
        'tateRight
        '
        Me.tateRight.Location = New System.Drawing.Point(102, 58)
        Me.tateRight.Name = "tateRight"
        Me.tateRight.Size = New System.Drawing.Size(44, 19)
        Me.tateRight.TabIndex = 11
        Me.tateRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tateBottom
        '
        Me.tateBottom.Location = New System.Drawing.Point(64, 82)
        Me.tateBottom.Name = "tateBottom"
        Me.tateBottom.Size = New System.Drawing.Size(44, 19)
        Me.tateBottom.TabIndex = 10
        Me.tateBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tateLeft
        '
        Me.tateLeft.Location = New System.Drawing.Point(26, 58)
        Me.tateLeft.Name = "tateLeft"
        Me.tateLeft.Size = New System.Drawing.Size(44, 19)
        Me.tateLeft.TabIndex = 9
        Me.tateLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 15)
        Me.Label4.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 15)
        Me.Label3.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 15)
        Me.Label2.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 15)
        Me.Label1.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(76, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 15)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "上"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(76, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 15)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "下"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 60)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 15)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "左"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(144, 60)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 15)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "右"
        '
        'tateTop
        '
        Me.tateTop.Location = New System.Drawing.Point(64, 32)
        Me.tateTop.Name = "tateTop"
        Me.tateTop.Size = New System.Drawing.Size(44, 19)
        Me.tateTop.TabIndex = 8
        Me.tateTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(272, 144)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 18
        Me.Button4.Text = "キャンセル"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.yokoRight)
        Me.GroupBox2.Controls.Add(Me.yokoBottom)
        Me.GroupBox2.Controls.Add(Me.yokoLeft)
        Me.GroupBox2.Controls.Add(Me.yokoTop)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(180, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(168, 128)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "横印刷時"
        '
        'yokoRight
        '
        Me.yokoRight.Location = New System.Drawing.Point(100, 58)
        Me.yokoRight.Name = "yokoRight"
        Me.yokoRight.Size = New System.Drawing.Size(44, 19)
        Me.yokoRight.TabIndex = 15
        Me.yokoRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'yokoBottom
        '
        Me.yokoBottom.Location = New System.Drawing.Point(62, 82)
        Me.yokoBottom.Name = "yokoBottom"
        Me.yokoBottom.Size = New System.Drawing.Size(44, 19)
        Me.yokoBottom.TabIndex = 14
        Me.yokoBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'yokoLeft
        '
        Me.yokoLeft.Location = New System.Drawing.Point(24, 58)
        Me.yokoLeft.Name = "yokoLeft"
        Me.yokoLeft.Size = New System.Drawing.Size(44, 19)
        Me.yokoLeft.TabIndex = 13
        Me.yokoLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'yokoTop
        '
        Me.yokoTop.Location = New System.Drawing.Point(62, 32)
        Me.yokoTop.Name = "yokoTop"
        Me.yokoTop.Size = New System.Drawing.Size(44, 19)
        Me.yokoTop.TabIndex = 12
        Me.yokoTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 15)
        Me.Label5.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 15)
        Me.Label6.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 15)
        Me.Label7.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 15)
        Me.Label8.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(76, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 15)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "上"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(76, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 15)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "下"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 15)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "左"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(144, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 15)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "右"
        '
        'frmYohaku
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(352, 176)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmYohaku"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "余白の調整"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.tateRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tateBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tateLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tateTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.yokoRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.yokoBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.yokoLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.yokoTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
