<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBc03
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormBc03))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox4 = New System.Windows.Forms.RichTextBox()
        Me.Edit_Font_Button1 = New System.Windows.Forms.Button()
        Me.Edit_Color_Button1 = New System.Windows.Forms.Button()
        Me.Edit_Color_Button2 = New System.Windows.Forms.Button()
        Me.Edit_Font_Button2 = New System.Windows.Forms.Button()
        Me.Edit_Color_Button3 = New System.Windows.Forms.Button()
        Me.Edit_Font_Button3 = New System.Windows.Forms.Button()
        Me.Edit_Color_Button4 = New System.Windows.Forms.Button()
        Me.Edit_Font_Button4 = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RichTextBox1.Location = New System.Drawing.Point(359, 42)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(268, 49)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RichTextBox2.Location = New System.Drawing.Point(266, 135)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox2.Size = New System.Drawing.Size(361, 55)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = "〒"
        '
        'RichTextBox3
        '
        Me.RichTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RichTextBox3.Location = New System.Drawing.Point(400, 231)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox3.Size = New System.Drawing.Size(227, 49)
        Me.RichTextBox3.TabIndex = 3
        Me.RichTextBox3.Text = ""
        '
        'RichTextBox4
        '
        Me.RichTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RichTextBox4.Location = New System.Drawing.Point(338, 325)
        Me.RichTextBox4.Name = "RichTextBox4"
        Me.RichTextBox4.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox4.Size = New System.Drawing.Size(289, 53)
        Me.RichTextBox4.TabIndex = 4
        Me.RichTextBox4.Text = ""
        '
        'Edit_Font_Button1
        '
        Me.Edit_Font_Button1.Location = New System.Drawing.Point(666, 49)
        Me.Edit_Font_Button1.Name = "Edit_Font_Button1"
        Me.Edit_Font_Button1.Size = New System.Drawing.Size(98, 35)
        Me.Edit_Font_Button1.TabIndex = 5
        Me.Edit_Font_Button1.Text = "文字の編集"
        Me.Edit_Font_Button1.UseVisualStyleBackColor = True
        '
        'Edit_Color_Button1
        '
        Me.Edit_Color_Button1.Location = New System.Drawing.Point(774, 50)
        Me.Edit_Color_Button1.Name = "Edit_Color_Button1"
        Me.Edit_Color_Button1.Size = New System.Drawing.Size(98, 35)
        Me.Edit_Color_Button1.TabIndex = 6
        Me.Edit_Color_Button1.Text = "文字色の編集"
        Me.Edit_Color_Button1.UseVisualStyleBackColor = True
        '
        'Edit_Color_Button2
        '
        Me.Edit_Color_Button2.Location = New System.Drawing.Point(774, 146)
        Me.Edit_Color_Button2.Name = "Edit_Color_Button2"
        Me.Edit_Color_Button2.Size = New System.Drawing.Size(98, 35)
        Me.Edit_Color_Button2.TabIndex = 8
        Me.Edit_Color_Button2.Text = "文字色の編集"
        Me.Edit_Color_Button2.UseVisualStyleBackColor = True
        '
        'Edit_Font_Button2
        '
        Me.Edit_Font_Button2.Location = New System.Drawing.Point(666, 145)
        Me.Edit_Font_Button2.Name = "Edit_Font_Button2"
        Me.Edit_Font_Button2.Size = New System.Drawing.Size(98, 35)
        Me.Edit_Font_Button2.TabIndex = 7
        Me.Edit_Font_Button2.Text = "文字の編集"
        Me.Edit_Font_Button2.UseVisualStyleBackColor = True
        '
        'Edit_Color_Button3
        '
        Me.Edit_Color_Button3.Location = New System.Drawing.Point(774, 238)
        Me.Edit_Color_Button3.Name = "Edit_Color_Button3"
        Me.Edit_Color_Button3.Size = New System.Drawing.Size(98, 35)
        Me.Edit_Color_Button3.TabIndex = 10
        Me.Edit_Color_Button3.Text = "文字色の編集"
        Me.Edit_Color_Button3.UseVisualStyleBackColor = True
        '
        'Edit_Font_Button3
        '
        Me.Edit_Font_Button3.Location = New System.Drawing.Point(666, 237)
        Me.Edit_Font_Button3.Name = "Edit_Font_Button3"
        Me.Edit_Font_Button3.Size = New System.Drawing.Size(98, 35)
        Me.Edit_Font_Button3.TabIndex = 9
        Me.Edit_Font_Button3.Text = "文字の編集"
        Me.Edit_Font_Button3.UseVisualStyleBackColor = True
        '
        'Edit_Color_Button4
        '
        Me.Edit_Color_Button4.Location = New System.Drawing.Point(774, 335)
        Me.Edit_Color_Button4.Name = "Edit_Color_Button4"
        Me.Edit_Color_Button4.Size = New System.Drawing.Size(98, 35)
        Me.Edit_Color_Button4.TabIndex = 12
        Me.Edit_Color_Button4.Text = "文字色の編集"
        Me.Edit_Color_Button4.UseVisualStyleBackColor = True
        '
        'Edit_Font_Button4
        '
        Me.Edit_Font_Button4.Location = New System.Drawing.Point(666, 334)
        Me.Edit_Font_Button4.Name = "Edit_Font_Button4"
        Me.Edit_Font_Button4.Size = New System.Drawing.Size(98, 35)
        Me.Edit_Font_Button4.TabIndex = 11
        Me.Edit_Font_Button4.Text = "文字の編集"
        Me.Edit_Font_Button4.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(350, 439)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(101, 43)
        Me.Cancel_Button.TabIndex = 36
        Me.Cancel_Button.Text = "キャンセル"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(156, 439)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(101, 43)
        Me.OK_Button.TabIndex = 35
        Me.OK_Button.Text = "Ｏ Ｋ"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(627, 406)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'FormBc03
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(970, 504)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Edit_Color_Button4)
        Me.Controls.Add(Me.Edit_Font_Button4)
        Me.Controls.Add(Me.Edit_Color_Button3)
        Me.Controls.Add(Me.Edit_Font_Button3)
        Me.Controls.Add(Me.Edit_Color_Button2)
        Me.Controls.Add(Me.Edit_Font_Button2)
        Me.Controls.Add(Me.Edit_Color_Button1)
        Me.Controls.Add(Me.Edit_Font_Button1)
        Me.Controls.Add(Me.RichTextBox4)
        Me.Controls.Add(Me.RichTextBox3)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormBc03"
        Me.Text = "文字の入力"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents RichTextBox2 As RichTextBox
    Friend WithEvents RichTextBox3 As RichTextBox
    Friend WithEvents RichTextBox4 As RichTextBox
    Friend WithEvents Edit_Font_Button1 As Button
    Friend WithEvents Edit_Color_Button1 As Button
    Friend WithEvents Edit_Color_Button2 As Button
    Friend WithEvents Edit_Font_Button2 As Button
    Friend WithEvents Edit_Color_Button3 As Button
    Friend WithEvents Edit_Font_Button3 As Button
    Friend WithEvents Edit_Color_Button4 As Button
    Friend WithEvents Edit_Font_Button4 As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents OK_Button As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents FontDialog1 As FontDialog
End Class
