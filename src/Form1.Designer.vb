<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnDisconnect = New System.Windows.Forms.Button
        Me.btnConnect = New System.Windows.Forms.Button
        Me.textSerial = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckKey4 = New System.Windows.Forms.CheckBox
        Me.CheckKey3 = New System.Windows.Forms.CheckBox
        Me.CheckKey2 = New System.Windows.Forms.CheckBox
        Me.CheckKey1 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnEnd = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnDisconnect)
        Me.GroupBox1.Controls.Add(Me.btnConnect)
        Me.GroupBox1.Controls.Add(Me.textSerial)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(257, 112)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "接続/切断"
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Enabled = False
        Me.btnDisconnect.Location = New System.Drawing.Point(191, 78)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(56, 23)
        Me.btnDisconnect.TabIndex = 3
        Me.btnDisconnect.Text = "切断"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(129, 78)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(56, 23)
        Me.btnConnect.TabIndex = 3
        Me.btnConnect.Text = "接続"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'textSerial
        '
        Me.textSerial.Location = New System.Drawing.Point(77, 80)
        Me.textSerial.MaxLength = 4
        Me.textSerial.Name = "textSerial"
        Me.textSerial.Size = New System.Drawing.Size(46, 19)
        Me.textSerial.TabIndex = 2
        Me.textSerial.Text = "0"
        Me.textSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "S/N(下4桁)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 64)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "製品のシリアル番号の下4桁を入力して接続ボタンを押すと指定の製品に接続します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0 として接続すると、最" & _
            "初に見つかった製品に接続します。"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckKey4)
        Me.GroupBox2.Controls.Add(Me.CheckKey3)
        Me.GroupBox2.Controls.Add(Me.CheckKey2)
        Me.GroupBox2.Controls.Add(Me.CheckKey1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 130)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(257, 98)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "キー入力"
        '
        'CheckKey4
        '
        Me.CheckKey4.AutoSize = True
        Me.CheckKey4.Location = New System.Drawing.Point(191, 72)
        Me.CheckKey4.Name = "CheckKey4"
        Me.CheckKey4.Size = New System.Drawing.Size(48, 16)
        Me.CheckKey4.TabIndex = 5
        Me.CheckKey4.Text = "KEY4"
        Me.CheckKey4.UseVisualStyleBackColor = True
        '
        'CheckKey3
        '
        Me.CheckKey3.AutoSize = True
        Me.CheckKey3.Location = New System.Drawing.Point(130, 72)
        Me.CheckKey3.Name = "CheckKey3"
        Me.CheckKey3.Size = New System.Drawing.Size(48, 16)
        Me.CheckKey3.TabIndex = 5
        Me.CheckKey3.Text = "KEY3"
        Me.CheckKey3.UseVisualStyleBackColor = True
        '
        'CheckKey2
        '
        Me.CheckKey2.AutoSize = True
        Me.CheckKey2.Location = New System.Drawing.Point(69, 72)
        Me.CheckKey2.Name = "CheckKey2"
        Me.CheckKey2.Size = New System.Drawing.Size(48, 16)
        Me.CheckKey2.TabIndex = 5
        Me.CheckKey2.Text = "KEY2"
        Me.CheckKey2.UseVisualStyleBackColor = True
        '
        'CheckKey1
        '
        Me.CheckKey1.AutoSize = True
        Me.CheckKey1.Location = New System.Drawing.Point(8, 72)
        Me.CheckKey1.Name = "CheckKey1"
        Me.CheckKey1.Size = New System.Drawing.Size(48, 16)
        Me.CheckKey1.TabIndex = 5
        Me.CheckKey1.Text = "KEY1"
        Me.CheckKey1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(245, 54)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "入力が ON になると対応するチェックボックスにチェックが入ります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "接続中はキーボード動作が禁止されます。"
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(213, 234)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(56, 23)
        Me.btnEnd.TabIndex = 3
        Me.btnEnd.Text = "終了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 267)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "it4_sample"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents textSerial As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckKey4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckKey3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckKey2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckKey1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
