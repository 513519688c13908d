<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form8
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form8))
        Me.ButtonB02 = New System.Windows.Forms.Button()
        Me.ButtonB01 = New System.Windows.Forms.Button()
        Me.ButtonB03 = New System.Windows.Forms.Button()
        Me.ButtonB04 = New System.Windows.Forms.Button()
        Me.ButtonB05 = New System.Windows.Forms.Button()
        Me.ButtonB06 = New System.Windows.Forms.Button()
        Me.ButtonB07 = New System.Windows.Forms.Button()
        Me.ButtonB08 = New System.Windows.Forms.Button()
        Me.ButtonB09 = New System.Windows.Forms.Button()
        Me.ButtonB10 = New System.Windows.Forms.Button()
        Me.ButtonB11 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ButtonP01 = New System.Windows.Forms.Button()
        Me.ButtonP02 = New System.Windows.Forms.Button()
        Me.ButtonP03 = New System.Windows.Forms.Button()
        Me.ButtonP04 = New System.Windows.Forms.Button()
        Me.ButtonP08 = New System.Windows.Forms.Button()
        Me.ButtonP07 = New System.Windows.Forms.Button()
        Me.ButtonP06 = New System.Windows.Forms.Button()
        Me.ButtonP05 = New System.Windows.Forms.Button()
        Me.ButtonP12 = New System.Windows.Forms.Button()
        Me.ButtonP11 = New System.Windows.Forms.Button()
        Me.ButtonP10 = New System.Windows.Forms.Button()
        Me.ButtonP09 = New System.Windows.Forms.Button()
        Me.ButtonP16 = New System.Windows.Forms.Button()
        Me.ButtonP15 = New System.Windows.Forms.Button()
        Me.ButtonP14 = New System.Windows.Forms.Button()
        Me.ButtonP13 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonB02
        '
        Me.ButtonB02.BackgroundImage = CType(resources.GetObject("ButtonB02.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB02.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB02.Location = New System.Drawing.Point(156, 44)
        Me.ButtonB02.Name = "ButtonB02"
        Me.ButtonB02.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB02.TabIndex = 1
        Me.ButtonB02.UseVisualStyleBackColor = True
        '
        'ButtonB01
        '
        Me.ButtonB01.BackgroundImage = CType(resources.GetObject("ButtonB01.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB01.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB01.Location = New System.Drawing.Point(32, 44)
        Me.ButtonB01.Name = "ButtonB01"
        Me.ButtonB01.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB01.TabIndex = 0
        Me.ButtonB01.UseVisualStyleBackColor = True
        '
        'ButtonB03
        '
        Me.ButtonB03.BackgroundImage = CType(resources.GetObject("ButtonB03.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB03.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB03.Location = New System.Drawing.Point(280, 44)
        Me.ButtonB03.Name = "ButtonB03"
        Me.ButtonB03.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB03.TabIndex = 2
        Me.ButtonB03.UseVisualStyleBackColor = True
        '
        'ButtonB04
        '
        Me.ButtonB04.BackgroundImage = CType(resources.GetObject("ButtonB04.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB04.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB04.Location = New System.Drawing.Point(404, 44)
        Me.ButtonB04.Name = "ButtonB04"
        Me.ButtonB04.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB04.TabIndex = 3
        Me.ButtonB04.UseVisualStyleBackColor = True
        '
        'ButtonB05
        '
        Me.ButtonB05.BackgroundImage = CType(resources.GetObject("ButtonB05.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB05.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB05.Location = New System.Drawing.Point(31, 234)
        Me.ButtonB05.Name = "ButtonB05"
        Me.ButtonB05.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB05.TabIndex = 4
        Me.ButtonB05.UseVisualStyleBackColor = True
        '
        'ButtonB06
        '
        Me.ButtonB06.BackgroundImage = CType(resources.GetObject("ButtonB06.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB06.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB06.Location = New System.Drawing.Point(156, 234)
        Me.ButtonB06.Name = "ButtonB06"
        Me.ButtonB06.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB06.TabIndex = 5
        Me.ButtonB06.UseVisualStyleBackColor = True
        '
        'ButtonB07
        '
        Me.ButtonB07.BackgroundImage = CType(resources.GetObject("ButtonB07.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB07.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB07.Location = New System.Drawing.Point(280, 234)
        Me.ButtonB07.Name = "ButtonB07"
        Me.ButtonB07.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB07.TabIndex = 6
        Me.ButtonB07.UseVisualStyleBackColor = True
        '
        'ButtonB08
        '
        Me.ButtonB08.BackgroundImage = CType(resources.GetObject("ButtonB08.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB08.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB08.Location = New System.Drawing.Point(404, 234)
        Me.ButtonB08.Name = "ButtonB08"
        Me.ButtonB08.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB08.TabIndex = 7
        Me.ButtonB08.UseVisualStyleBackColor = True
        '
        'ButtonB09
        '
        Me.ButtonB09.BackgroundImage = CType(resources.GetObject("ButtonB09.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB09.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB09.Location = New System.Drawing.Point(32, 445)
        Me.ButtonB09.Name = "ButtonB09"
        Me.ButtonB09.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB09.TabIndex = 8
        Me.ButtonB09.UseVisualStyleBackColor = True
        '
        'ButtonB10
        '
        Me.ButtonB10.BackgroundImage = CType(resources.GetObject("ButtonB10.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB10.Location = New System.Drawing.Point(156, 445)
        Me.ButtonB10.Name = "ButtonB10"
        Me.ButtonB10.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB10.TabIndex = 9
        Me.ButtonB10.UseVisualStyleBackColor = True
        '
        'ButtonB11
        '
        Me.ButtonB11.BackgroundImage = CType(resources.GetObject("ButtonB11.BackgroundImage"), System.Drawing.Image)
        Me.ButtonB11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonB11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonB11.Location = New System.Drawing.Point(280, 445)
        Me.ButtonB11.Name = "ButtonB11"
        Me.ButtonB11.Size = New System.Drawing.Size(118, 168)
        Me.ButtonB11.TabIndex = 10
        Me.ButtonB11.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(15, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(525, 617)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PictureBox2.Location = New System.Drawing.Point(564, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(605, 616)
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'ButtonP01
        '
        Me.ButtonP01.BackgroundImage = CType(resources.GetObject("ButtonP01.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP01.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP01.Location = New System.Drawing.Point(583, 44)
        Me.ButtonP01.Name = "ButtonP01"
        Me.ButtonP01.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP01.TabIndex = 13
        Me.ButtonP01.UseVisualStyleBackColor = True
        '
        'ButtonP02
        '
        Me.ButtonP02.BackgroundImage = CType(resources.GetObject("ButtonP02.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP02.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP02.Location = New System.Drawing.Point(726, 44)
        Me.ButtonP02.Name = "ButtonP02"
        Me.ButtonP02.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP02.TabIndex = 14
        Me.ButtonP02.UseVisualStyleBackColor = True
        '
        'ButtonP03
        '
        Me.ButtonP03.BackgroundImage = CType(resources.GetObject("ButtonP03.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP03.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP03.Location = New System.Drawing.Point(869, 44)
        Me.ButtonP03.Name = "ButtonP03"
        Me.ButtonP03.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP03.TabIndex = 15
        Me.ButtonP03.UseVisualStyleBackColor = True
        '
        'ButtonP04
        '
        Me.ButtonP04.BackgroundImage = CType(resources.GetObject("ButtonP04.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP04.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP04.Location = New System.Drawing.Point(1012, 44)
        Me.ButtonP04.Name = "ButtonP04"
        Me.ButtonP04.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP04.TabIndex = 16
        Me.ButtonP04.UseVisualStyleBackColor = True
        '
        'ButtonP08
        '
        Me.ButtonP08.BackgroundImage = CType(resources.GetObject("ButtonP08.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP08.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP08.Location = New System.Drawing.Point(1012, 170)
        Me.ButtonP08.Name = "ButtonP08"
        Me.ButtonP08.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP08.TabIndex = 20
        Me.ButtonP08.UseVisualStyleBackColor = True
        '
        'ButtonP07
        '
        Me.ButtonP07.BackgroundImage = CType(resources.GetObject("ButtonP07.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP07.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP07.Location = New System.Drawing.Point(869, 170)
        Me.ButtonP07.Name = "ButtonP07"
        Me.ButtonP07.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP07.TabIndex = 19
        Me.ButtonP07.UseVisualStyleBackColor = True
        '
        'ButtonP06
        '
        Me.ButtonP06.BackgroundImage = CType(resources.GetObject("ButtonP06.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP06.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP06.Location = New System.Drawing.Point(726, 170)
        Me.ButtonP06.Name = "ButtonP06"
        Me.ButtonP06.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP06.TabIndex = 18
        Me.ButtonP06.UseVisualStyleBackColor = True
        '
        'ButtonP05
        '
        Me.ButtonP05.BackgroundImage = CType(resources.GetObject("ButtonP05.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP05.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP05.Location = New System.Drawing.Point(583, 170)
        Me.ButtonP05.Name = "ButtonP05"
        Me.ButtonP05.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP05.TabIndex = 17
        Me.ButtonP05.UseVisualStyleBackColor = True
        '
        'ButtonP12
        '
        Me.ButtonP12.BackgroundImage = CType(resources.GetObject("ButtonP12.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP12.Location = New System.Drawing.Point(1012, 297)
        Me.ButtonP12.Name = "ButtonP12"
        Me.ButtonP12.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP12.TabIndex = 24
        Me.ButtonP12.UseVisualStyleBackColor = True
        '
        'ButtonP11
        '
        Me.ButtonP11.BackgroundImage = CType(resources.GetObject("ButtonP11.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP11.Location = New System.Drawing.Point(869, 297)
        Me.ButtonP11.Name = "ButtonP11"
        Me.ButtonP11.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP11.TabIndex = 23
        Me.ButtonP11.UseVisualStyleBackColor = True
        '
        'ButtonP10
        '
        Me.ButtonP10.BackgroundImage = CType(resources.GetObject("ButtonP10.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP10.Location = New System.Drawing.Point(726, 297)
        Me.ButtonP10.Name = "ButtonP10"
        Me.ButtonP10.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP10.TabIndex = 22
        Me.ButtonP10.UseVisualStyleBackColor = True
        '
        'ButtonP09
        '
        Me.ButtonP09.BackgroundImage = CType(resources.GetObject("ButtonP09.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP09.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP09.Location = New System.Drawing.Point(583, 297)
        Me.ButtonP09.Name = "ButtonP09"
        Me.ButtonP09.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP09.TabIndex = 21
        Me.ButtonP09.UseVisualStyleBackColor = True
        '
        'ButtonP16
        '
        Me.ButtonP16.BackgroundImage = CType(resources.GetObject("ButtonP16.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP16.Location = New System.Drawing.Point(1012, 424)
        Me.ButtonP16.Name = "ButtonP16"
        Me.ButtonP16.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP16.TabIndex = 28
        Me.ButtonP16.UseVisualStyleBackColor = True
        '
        'ButtonP15
        '
        Me.ButtonP15.BackgroundImage = CType(resources.GetObject("ButtonP15.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP15.Location = New System.Drawing.Point(869, 424)
        Me.ButtonP15.Name = "ButtonP15"
        Me.ButtonP15.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP15.TabIndex = 27
        Me.ButtonP15.UseVisualStyleBackColor = True
        '
        'ButtonP14
        '
        Me.ButtonP14.BackgroundImage = CType(resources.GetObject("ButtonP14.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP14.Location = New System.Drawing.Point(726, 424)
        Me.ButtonP14.Name = "ButtonP14"
        Me.ButtonP14.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP14.TabIndex = 26
        Me.ButtonP14.UseVisualStyleBackColor = True
        '
        'ButtonP13
        '
        Me.ButtonP13.BackgroundImage = CType(resources.GetObject("ButtonP13.BackgroundImage"), System.Drawing.Image)
        Me.ButtonP13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonP13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonP13.Location = New System.Drawing.Point(583, 424)
        Me.ButtonP13.Name = "ButtonP13"
        Me.ButtonP13.Size = New System.Drawing.Size(137, 110)
        Me.ButtonP13.TabIndex = 25
        Me.ButtonP13.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 16)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Ａ４サイズ　表面"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(35, 423)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 16)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Ａ４サイズ　裏面"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(584, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 16)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "はがきサイズ"
        '
        'CloseButton
        '
        Me.CloseButton.BackgroundImage = CType(resources.GetObject("CloseButton.BackgroundImage"), System.Drawing.Image)
        Me.CloseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CloseButton.Location = New System.Drawing.Point(1025, 558)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(124, 55)
        Me.CloseButton.TabIndex = 32
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'Form8
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1182, 641)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonP16)
        Me.Controls.Add(Me.ButtonP15)
        Me.Controls.Add(Me.ButtonP14)
        Me.Controls.Add(Me.ButtonP13)
        Me.Controls.Add(Me.ButtonP12)
        Me.Controls.Add(Me.ButtonP11)
        Me.Controls.Add(Me.ButtonP10)
        Me.Controls.Add(Me.ButtonP09)
        Me.Controls.Add(Me.ButtonP08)
        Me.Controls.Add(Me.ButtonP07)
        Me.Controls.Add(Me.ButtonP06)
        Me.Controls.Add(Me.ButtonP05)
        Me.Controls.Add(Me.ButtonP04)
        Me.Controls.Add(Me.ButtonP03)
        Me.Controls.Add(Me.ButtonP02)
        Me.Controls.Add(Me.ButtonP01)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ButtonB11)
        Me.Controls.Add(Me.ButtonB10)
        Me.Controls.Add(Me.ButtonB09)
        Me.Controls.Add(Me.ButtonB08)
        Me.Controls.Add(Me.ButtonB07)
        Me.Controls.Add(Me.ButtonB06)
        Me.Controls.Add(Me.ButtonB05)
        Me.Controls.Add(Me.ButtonB04)
        Me.Controls.Add(Me.ButtonB03)
        Me.Controls.Add(Me.ButtonB02)
        Me.Controls.Add(Me.ButtonB01)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form8"
        Me.Text = "用紙選択"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonB01 As Button
    Friend WithEvents ButtonB02 As Button
    Friend WithEvents ButtonB03 As Button
    Friend WithEvents ButtonB04 As Button
    Friend WithEvents ButtonB05 As Button
    Friend WithEvents ButtonB06 As Button
    Friend WithEvents ButtonB07 As Button
    Friend WithEvents ButtonB08 As Button
    Friend WithEvents ButtonB09 As Button
    Friend WithEvents ButtonB10 As Button
    Friend WithEvents ButtonB11 As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents ButtonP01 As Button
    Friend WithEvents ButtonP02 As Button
    Friend WithEvents ButtonP03 As Button
    Friend WithEvents ButtonP04 As Button
    Friend WithEvents ButtonP08 As Button
    Friend WithEvents ButtonP07 As Button
    Friend WithEvents ButtonP06 As Button
    Friend WithEvents ButtonP05 As Button
    Friend WithEvents ButtonP12 As Button
    Friend WithEvents ButtonP11 As Button
    Friend WithEvents ButtonP10 As Button
    Friend WithEvents ButtonP09 As Button
    Friend WithEvents ButtonP16 As Button
    Friend WithEvents ButtonP15 As Button
    Friend WithEvents ButtonP14 As Button
    Friend WithEvents ButtonP13 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents CloseButton As Button
End Class
