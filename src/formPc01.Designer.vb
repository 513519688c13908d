<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPc01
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPc01))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Edit_Font_Button1 = New System.Windows.Forms.Button()
        Me.Edit_Color_Button1 = New System.Windows.Forms.Button()
        Me.Edit_Color_Button2 = New System.Windows.Forms.Button()
        Me.Edit_Font_Button2 = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(28, 172)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(125, 125)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RichTextBox1.Location = New System.Drawing.Point(28, 18)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(362, 90)
        Me.RichTextBox1.TabIndex = 27
        Me.RichTextBox1.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RichTextBox2.Location = New System.Drawing.Point(176, 187)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox2.Size = New System.Drawing.Size(217, 110)
        Me.RichTextBox2.TabIndex = 28
        Me.RichTextBox2.Text = ""
        '
        'Edit_Font_Button1
        '
        Me.Edit_Font_Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Edit_Font_Button1.Location = New System.Drawing.Point(179, 115)
        Me.Edit_Font_Button1.Name = "Edit_Font_Button1"
        Me.Edit_Font_Button1.Size = New System.Drawing.Size(101, 43)
        Me.Edit_Font_Button1.TabIndex = 29
        Me.Edit_Font_Button1.Text = "文字の編集"
        Me.Edit_Font_Button1.UseVisualStyleBackColor = True
        '
        'Edit_Color_Button1
        '
        Me.Edit_Color_Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Edit_Color_Button1.Location = New System.Drawing.Point(289, 115)
        Me.Edit_Color_Button1.Name = "Edit_Color_Button1"
        Me.Edit_Color_Button1.Size = New System.Drawing.Size(101, 43)
        Me.Edit_Color_Button1.TabIndex = 30
        Me.Edit_Color_Button1.Text = "文字色の編集"
        Me.Edit_Color_Button1.UseVisualStyleBackColor = True
        '
        'Edit_Color_Button2
        '
        Me.Edit_Color_Button2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Edit_Color_Button2.Location = New System.Drawing.Point(289, 304)
        Me.Edit_Color_Button2.Name = "Edit_Color_Button2"
        Me.Edit_Color_Button2.Size = New System.Drawing.Size(101, 43)
        Me.Edit_Color_Button2.TabIndex = 32
        Me.Edit_Color_Button2.Text = "文字色の編集"
        Me.Edit_Color_Button2.UseVisualStyleBackColor = True
        '
        'Edit_Font_Button2
        '
        Me.Edit_Font_Button2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Edit_Font_Button2.Location = New System.Drawing.Point(179, 304)
        Me.Edit_Font_Button2.Name = "Edit_Font_Button2"
        Me.Edit_Font_Button2.Size = New System.Drawing.Size(101, 43)
        Me.Edit_Font_Button2.TabIndex = 31
        Me.Edit_Font_Button2.Text = "文字の編集"
        Me.Edit_Font_Button2.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(257, 376)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(101, 43)
        Me.Cancel_Button.TabIndex = 34
        Me.Cancel_Button.Text = "キャンセル"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(63, 376)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(101, 43)
        Me.OK_Button.TabIndex = 33
        Me.OK_Button.Text = "Ｏ Ｋ"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'FormPc01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 452)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Edit_Color_Button2)
        Me.Controls.Add(Me.Edit_Font_Button2)
        Me.Controls.Add(Me.Edit_Color_Button1)
        Me.Controls.Add(Me.Edit_Font_Button1)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPc01"
        Me.Text = "主催・連絡先等の入力"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents RichTextBox2 As RichTextBox
    Friend WithEvents Edit_Font_Button1 As Button
    Friend WithEvents Edit_Color_Button1 As Button
    Friend WithEvents Edit_Color_Button2 As Button
    Friend WithEvents Edit_Font_Button2 As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents OK_Button As Button
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents ColorDialog1 As ColorDialog
End Class
