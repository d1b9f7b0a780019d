<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBoxDec = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxHex = New System.Windows.Forms.TextBox
        Me.ButtonToDec = New System.Windows.Forms.Button
        Me.ButtonToHex = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TextBoxDec
        '
        Me.TextBoxDec.Location = New System.Drawing.Point(137, 9)
        Me.TextBoxDec.Name = "TextBoxDec"
        Me.TextBoxDec.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxDec.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "IPv4"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "TMG-IP"
        '
        'TextBoxHex
        '
        Me.TextBoxHex.Location = New System.Drawing.Point(62, 64)
        Me.TextBoxHex.Name = "TextBoxHex"
        Me.TextBoxHex.Size = New System.Drawing.Size(276, 20)
        Me.TextBoxHex.TabIndex = 1
        '
        'ButtonToDec
        '
        Me.ButtonToDec.Location = New System.Drawing.Point(212, 35)
        Me.ButtonToDec.Name = "ButtonToDec"
        Me.ButtonToDec.Size = New System.Drawing.Size(25, 23)
        Me.ButtonToDec.TabIndex = 2
        Me.ButtonToDec.Text = "/\"
        Me.ButtonToDec.UseVisualStyleBackColor = True
        '
        'ButtonToHex
        '
        Me.ButtonToHex.Location = New System.Drawing.Point(137, 35)
        Me.ButtonToHex.Name = "ButtonToHex"
        Me.ButtonToHex.Size = New System.Drawing.Size(26, 23)
        Me.ButtonToHex.TabIndex = 2
        Me.ButtonToHex.Text = "\/"
        Me.ButtonToHex.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(357, 97)
        Me.Controls.Add(Me.ButtonToHex)
        Me.Controls.Add(Me.ButtonToDec)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxHex)
        Me.Controls.Add(Me.TextBoxDec)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(373, 135)
        Me.MinimumSize = New System.Drawing.Size(373, 135)
        Me.Name = "Form1"
        Me.Text = "TMG IP Translator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxDec As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxHex As System.Windows.Forms.TextBox
    Friend WithEvents ButtonToDec As System.Windows.Forms.Button
    Friend WithEvents ButtonToHex As System.Windows.Forms.Button

End Class
