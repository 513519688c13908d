Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports Ionic.Zip
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private strPath0 As String
    Private strPathMain As String
    Public strKubun As String
    ''' <summary>
    ''' Public, so other code can read or replace it; like the other initialized fields, it is set
    ''' when a Form2 is constructed, before InitializeComponent runs.
    ''' </summary>
    Public credit As String = "協力：bratemex　コミュニケーションボード"
    ''' <summary>
    ''' A new 10-point Font is created for each Form2 instance at construction, before any control
    ''' exists.
    ''' </summary>
    Public fnt As Font = New Font("MS UI Gothic", 10)
    Private strPicFileName As String

    ''' <summary>
    ''' Every control field stays Nothing until this call creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer adds no non-visual components, as here.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component registered in it, so those
                ' components need no separate cleanup here.
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its handle and child controls even
            ' if disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.WebView24 = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.Upload_Button = New System.Windows.Forms.Button()
        Me.New_Button = New System.Windows.Forms.Button()
        Me.Print_Button = New System.Windows.Forms.Button()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.Open_Button = New System.Windows.Forms.Button()
        Me.Save_Button = New System.Windows.Forms.Button()
        Me.Illust_Button13 = New System.Windows.Forms.Button()
        Me.Illust_Button12 = New System.Windows.Forms.Button()
        Me.Illust_Button11 = New System.Windows.Forms.Button()
        Me.Illust_Button10 = New System.Windows.Forms.Button()
        Me.Illust_Button9 = New System.Windows.Forms.Button()
        Me.Illust_Button8 = New System.Windows.Forms.Button()
        Me.Illust_Button7 = New System.Windows.Forms.Button()
        Me.Illust_Button6 = New System.Windows.Forms.Button()
        Me.Illust_Button5 = New System.Windows.Forms.Button()
        Me.Illust_Button4 = New System.Windows.Forms.Button()
        Me.Illust_Button3 = New System.Windows.Forms.Button()
        Me.Illust_Button2 = New System.Windows.Forms.Button()
        Me.Illust_Button1 = New System.Windows.Forms.Button()
        Me.Select_Button = New System.Windows.Forms.Button()
        Me.PDF_Button = New System.Windows.Forms.Button()
        Me.TextBox_PDF = New System.Windows.Forms.TextBox()
        CType(Me.WebView24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebView24
        '
        Me.WebView24.AllowExternalDrop = True
        Me.WebView24.CreationProperties = Nothing
        Me.WebView24.DefaultBackgroundColor = System.Drawing.Color.White
        Me.WebView24.Location = New System.Drawing.Point(240, 12)
        Me.WebView24.Name = "WebView24"
        Me.WebView24.Size = New System.Drawing.Size(347, 594)
        Me.WebView24.TabIndex = 48
        Me.WebView24.ZoomFactor = 0.8R
        '
        'Upload_Button
        '
        Me.Upload_Button.BackgroundImage = My.Resources.Resources.button110
        Me.Upload_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Upload_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Upload_Button.Location = New System.Drawing.Point(1038, 408)
        Me.Upload_Button.Name = "Upload_Button"
        Me.Upload_Button.Size = New System.Drawing.Size(96, 58)
        Me.Upload_Button.TabIndex = 56
        Me.Upload_Button.UseVisualStyleBackColor = True
        '
        'New_Button
        '
        Me.New_Button.BackgroundImage = My.Resources.Resources.button101
        Me.New_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.New_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.New_Button.Location = New System.Drawing.Point(1038, 12)
        Me.New_Button.Name = "New_Button"
        Me.New_Button.Size = New System.Drawing.Size(96, 58)
        Me.New_Button.TabIndex = 54
        Me.New_Button.UseVisualStyleBackColor = True
        '
        'Print_Button
        '
        Me.Print_Button.BackgroundImage = My.Resources.Resources.button104
        Me.Print_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Print_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Print_Button.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Print_Button.Location = New System.Drawing.Point(1038, 290)
        Me.Print_Button.Name = "Print_Button"
        Me.Print_Button.Size = New System.Drawing.Size(96, 58)
        Me.Print_Button.TabIndex = 53
        Me.Print_Button.TabStop = False
        Me.Print_Button.UseVisualStyleBackColor = True
        '
        'Close_Button
        '
        Me.Close_Button.BackgroundImage = My.Resources.Resources.button105
        Me.Close_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Close_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Close_Button.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Close_Button.Location = New System.Drawing.Point(1038, 548)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(96, 58)
        Me.Close_Button.TabIndex = 52
        Me.Close_Button.TabStop = False
        Me.Close_Button.UseVisualStyleBackColor = True
        '
        'Open_Button
        '
        Me.Open_Button.BackgroundImage = My.Resources.Resources.button102
        Me.Open_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Open_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Open_Button.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Open_Button.Location = New System.Drawing.Point(1038, 122)
        Me.Open_Button.Name = "Open_Button"
        Me.Open_Button.Size = New System.Drawing.Size(96, 58)
        Me.Open_Button.TabIndex = 51
        Me.Open_Button.TabStop = False
        Me.Open_Button.UseVisualStyleBackColor = True
        '
        'Save_Button
        '
        Me.Save_Button.BackgroundImage = My.Resources.Resources.button103
        Me.Save_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Save_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Save_Button.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Save_Button.Location = New System.Drawing.Point(1038, 178)
        Me.Save_Button.Name = "Save_Button"
        Me.Save_Button.Size = New System.Drawing.Size(96, 58)
        Me.Save_Button.TabIndex = 50
        Me.Save_Button.TabStop = False
        Me.Save_Button.UseVisualStyleBackColor = True
        '
        'Illust_Button13
        '
        Me.Illust_Button13.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button13.BackgroundImage = My.Resources.Resources.button13
        Me.Illust_Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button13.Location = New System.Drawing.Point(13, 541)
        Me.Illust_Button13.Name = "Illust_Button13"
        Me.Illust_Button13.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button13.TabIndex = 47
        Me.Illust_Button13.TabStop = False
        Me.Illust_Button13.UseVisualStyleBackColor = False
        '
        'Illust_Button12
        '
        Me.Illust_Button12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button12.BackgroundImage = My.Resources.Resources.button12
        Me.Illust_Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button12.Location = New System.Drawing.Point(13, 496)
        Me.Illust_Button12.Name = "Illust_Button12"
        Me.Illust_Button12.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button12.TabIndex = 46
        Me.Illust_Button12.TabStop = False
        Me.Illust_Button12.UseVisualStyleBackColor = False
        '
        'Illust_Button11
        '
        Me.Illust_Button11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button11.BackgroundImage = My.Resources.Resources.button11
        Me.Illust_Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button11.Location = New System.Drawing.Point(13, 452)
        Me.Illust_Button11.Name = "Illust_Button11"
        Me.Illust_Button11.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button11.TabIndex = 45
        Me.Illust_Button11.TabStop = False
        Me.Illust_Button11.UseVisualStyleBackColor = False
        '
        'Illust_Button10
        '
        Me.Illust_Button10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button10.BackgroundImage = My.Resources.Resources.button10
        Me.Illust_Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button10.Location = New System.Drawing.Point(13, 408)
        Me.Illust_Button10.Name = "Illust_Button10"
        Me.Illust_Button10.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button10.TabIndex = 44
        Me.Illust_Button10.TabStop = False
        Me.Illust_Button10.UseVisualStyleBackColor = False
        '
        'Illust_Button9
        '
        Me.Illust_Button9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button9.BackgroundImage = My.Resources.Resources.button09
        Me.Illust_Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button9.Location = New System.Drawing.Point(13, 364)
        Me.Illust_Button9.Name = "Illust_Button9"
        Me.Illust_Button9.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button9.TabIndex = 43
        Me.Illust_Button9.TabStop = False
        Me.Illust_Button9.UseVisualStyleBackColor = False
        '
        'Illust_Button8
        '
        Me.Illust_Button8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button8.BackgroundImage = My.Resources.Resources.button08
        Me.Illust_Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button8.Location = New System.Drawing.Point(13, 320)
        Me.Illust_Button8.Name = "Illust_Button8"
        Me.Illust_Button8.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button8.TabIndex = 42
        Me.Illust_Button8.TabStop = False
        Me.Illust_Button8.UseVisualStyleBackColor = False
        '
        'Illust_Button7
        '
        Me.Illust_Button7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button7.BackgroundImage = My.Resources.Resources.button07
        Me.Illust_Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button7.Location = New System.Drawing.Point(13, 276)
        Me.Illust_Button7.Name = "Illust_Button7"
        Me.Illust_Button7.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button7.TabIndex = 41
        Me.Illust_Button7.TabStop = False
        Me.Illust_Button7.UseVisualStyleBackColor = False
        '
        'Illust_Button6
        '
        Me.Illust_Button6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button6.BackgroundImage = My.Resources.Resources.button06
        Me.Illust_Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button6.Location = New System.Drawing.Point(13, 232)
        Me.Illust_Button6.Name = "Illust_Button6"
        Me.Illust_Button6.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button6.TabIndex = 40
        Me.Illust_Button6.TabStop = False
        Me.Illust_Button6.UseVisualStyleBackColor = False
        '
        'Illust_Button5
        '
        Me.Illust_Button5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button5.BackgroundImage = My.Resources.Resources.button05
        Me.Illust_Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button5.Location = New System.Drawing.Point(13, 188)
        Me.Illust_Button5.Name = "Illust_Button5"
        Me.Illust_Button5.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button5.TabIndex = 39
        Me.Illust_Button5.TabStop = False
        Me.Illust_Button5.UseVisualStyleBackColor = False
        '
        'Illust_Button4
        '
        Me.Illust_Button4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button4.BackgroundImage = My.Resources.Resources.button04
        Me.Illust_Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button4.Location = New System.Drawing.Point(13, 144)
        Me.Illust_Button4.Name = "Illust_Button4"
        Me.Illust_Button4.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button4.TabIndex = 38
        Me.Illust_Button4.TabStop = False
        Me.Illust_Button4.UseVisualStyleBackColor = False
        '
        'Illust_Button3
        '
        Me.Illust_Button3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button3.BackgroundImage = My.Resources.Resources.button03
        Me.Illust_Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button3.Location = New System.Drawing.Point(13, 100)
        Me.Illust_Button3.Name = "Illust_Button3"
        Me.Illust_Button3.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button3.TabIndex = 37
        Me.Illust_Button3.TabStop = False
        Me.Illust_Button3.UseVisualStyleBackColor = False
        '
        'Illust_Button2
        '
        Me.Illust_Button2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button2.BackgroundImage = My.Resources.Resources.button02
        Me.Illust_Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button2.Location = New System.Drawing.Point(13, 56)
        Me.Illust_Button2.Name = "Illust_Button2"
        Me.Illust_Button2.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button2.TabIndex = 36
        Me.Illust_Button2.TabStop = False
        Me.Illust_Button2.UseVisualStyleBackColor = False
        '
        'Illust_Button1
        '
        Me.Illust_Button1.AllowDrop = True
        Me.Illust_Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button1.BackgroundImage = My.Resources.Resources.button01
        Me.Illust_Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button1.Location = New System.Drawing.Point(13, 12)
        Me.Illust_Button1.Name = "Illust_Button1"
        Me.Illust_Button1.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button1.TabIndex = 35
        Me.Illust_Button1.TabStop = False
        Me.Illust_Button1.UseVisualStyleBackColor = False
        '
        'Select_Button
        '
        Me.Select_Button.BackgroundImage = CType(resources.GetObject("Select_Button.BackgroundImage"), System.Drawing.Image)
        Me.Select_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Select_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Select_Button.Location = New System.Drawing.Point(1038, 67)
        Me.Select_Button.Name = "Select_Button"
        Me.Select_Button.Size = New System.Drawing.Size(96, 58)
        Me.Select_Button.TabIndex = 58
        Me.Select_Button.UseVisualStyleBackColor = True
        '
        'PDF_Button
        '
        Me.PDF_Button.BackgroundImage = CType(resources.GetObject("PDF_Button.BackgroundImage"), System.Drawing.Image)
        Me.PDF_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PDF_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PDF_Button.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PDF_Button.Location = New System.Drawing.Point(1038, 350)
        Me.PDF_Button.Name = "PDF_Button"
        Me.PDF_Button.Size = New System.Drawing.Size(96, 58)
        Me.PDF_Button.TabIndex = 60
        Me.PDF_Button.TabStop = False
        Me.PDF_Button.UseVisualStyleBackColor = True
        '
        'TextBox_PDF
        '
        Me.TextBox_PDF.Location = New System.Drawing.Point(13, 601)
        Me.TextBox_PDF.Name = "TextBox_PDF"
        Me.TextBox_PDF.Size = New System.Drawing.Size(35, 19)
        Me.TextBox_PDF.TabIndex = 61
        Me.TextBox_PDF.Visible = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1154, 632)
        Me.Controls.Add(Me.TextBox_PDF)
        Me.Controls.Add(Me.PDF_Button)
        Me.Controls.Add(Me.Select_Button)
        Me.Controls.Add(Me.Upload_Button)
        Me.Controls.Add(Me.New_Button)
        Me.Controls.Add(Me.Print_Button)
        Me.Controls.Add(Me.Close_Button)
        Me.Controls.Add(Me.Open_Button)
        Me.Controls.Add(Me.Save_Button)
        Me.Controls.Add(Me.WebView24)
        Me.Controls.Add(Me.Illust_Button13)
        Me.Controls.Add(Me.Illust_Button12)
        Me.Controls.Add(Me.Illust_Button11)
        Me.Controls.Add(Me.Illust_Button10)
        Me.Controls.Add(Me.Illust_Button9)
        Me.Controls.Add(Me.Illust_Button8)
        Me.Controls.Add(Me.Illust_Button7)
        Me.Controls.Add(Me.Illust_Button6)
        Me.Controls.Add(Me.Illust_Button5)
        Me.Controls.Add(Me.Illust_Button4)
        Me.Controls.Add(Me.Illust_Button3)
        Me.Controls.Add(Me.Illust_Button2)
        Me.Controls.Add(Me.Illust_Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.Text = "コミュニケーションボード"
        CType(Me.WebView24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields; assigning another control moves the
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents Illust_Button13 As Button
    ''' <summary>
    ''' InitializeComponent gives these buttons the same 216 by 44 size in the left column, spaced
    ''' 44 pixels apart at y = 364, 408, 452 and 496.
    ''' </summary>
    Friend WithEvents Illust_Button12 As Button
    Friend WithEvents Illust_Button11 As Button
    Friend WithEvents Illust_Button10 As Button
    Friend WithEvents Illust_Button9 As Button
End Class
