Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(103, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(136, 19)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "192.168.0.1"
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.Button1.Location = New System.Drawing.Point(253, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "送信"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.Indicator
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Location = New System.Drawing.Point(333, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "終了"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(103, 37)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(305, 19)
        Me.TextBox2.TabIndex = 3
        Me.TextBox2.Text = "This is a Test Message for Syslog 1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "送信先ＩＰアドレス"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(10, 35)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(86, 24)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.Text = "送信文字列"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(10, 57)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(86, 24)
        Me.RadioButton2.TabIndex = 8
        Me.RadioButton2.Text = "送信文字列"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(103, 59)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(305, 19)
        Me.TextBox3.TabIndex = 7
        Me.TextBox3.Text = "This is a Test Message for Syslog 2"
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(10, 79)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(86, 24)
        Me.RadioButton3.TabIndex = 10
        Me.RadioButton3.Text = "送信文字列"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(103, 81)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(305, 19)
        Me.TextBox4.TabIndex = 9
        Me.TextBox4.Text = "This is a Test Message for Syslog 3"
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(10, 101)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(86, 24)
        Me.RadioButton4.TabIndex = 12
        Me.RadioButton4.Text = "送信文字列"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(103, 103)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(305, 19)
        Me.TextBox5.TabIndex = 11
        Me.TextBox5.Text = "This is a Test Message for Syslog 4"
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(10, 123)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(86, 24)
        Me.RadioButton5.TabIndex = 14
        Me.RadioButton5.Text = "送信文字列"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(103, 125)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(305, 19)
        Me.TextBox6.TabIndex = 13
        Me.TextBox6.Text = "This is a Test Message for Syslog 5"
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(10, 145)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(86, 24)
        Me.RadioButton6.TabIndex = 16
        Me.RadioButton6.Text = "送信文字列"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(103, 147)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(305, 19)
        Me.TextBox7.TabIndex = 15
        Me.TextBox7.Text = "This is a Test Message for Syslog 6"
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(10, 167)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(86, 24)
        Me.RadioButton7.TabIndex = 18
        Me.RadioButton7.Text = "送信文字列"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(103, 169)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(305, 19)
        Me.TextBox8.TabIndex = 17
        Me.TextBox8.Text = "This is a Test Message for Syslog 7"
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(10, 189)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(86, 24)
        Me.RadioButton8.TabIndex = 20
        Me.RadioButton8.Text = "送信文字列"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(103, 191)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(305, 19)
        Me.TextBox9.TabIndex = 19
        Me.TextBox9.Text = "This is a Test Message for Syslog 8"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(32, 224)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(376, 16)
        Me.ProgressBar1.TabIndex = 21
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(416, 218)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ProgressBar1, Me.RadioButton8, Me.TextBox9, Me.RadioButton7, Me.TextBox8, Me.RadioButton6, Me.TextBox7, Me.RadioButton5, Me.TextBox6, Me.RadioButton4, Me.TextBox5, Me.RadioButton3, Me.TextBox4, Me.RadioButton2, Me.TextBox3, Me.RadioButton1, Me.Label1, Me.TextBox2, Me.Button2, Me.Button1, Me.TextBox1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Syslog送信(テスト用)"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton

End Class
