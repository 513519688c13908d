<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.WebView21 = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.Upload_Button = New System.Windows.Forms.Button()
        Me.New_Button = New System.Windows.Forms.Button()
        Me.Illust_Button13 = New System.Windows.Forms.Button()
        Me.Illust_Button12 = New System.Windows.Forms.Button()
        Me.Illust_Button11 = New System.Windows.Forms.Button()
        Me.Illust_Button10 = New System.Windows.Forms.Button()
        Me.Illust_Button9 = New System.Windows.Forms.Button()
        Me.Illust_Button8 = New System.Windows.Forms.Button()
        Me.Illust_Button7 = New System.Windows.Forms.Button()
        Me.Print_Button = New System.Windows.Forms.Button()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.Open_Button = New System.Windows.Forms.Button()
        Me.Save_Button = New System.Windows.Forms.Button()
        Me.Illust_Button6 = New System.Windows.Forms.Button()
        Me.Illust_Button5 = New System.Windows.Forms.Button()
        Me.Illust_Button4 = New System.Windows.Forms.Button()
        Me.Illust_Button3 = New System.Windows.Forms.Button()
        Me.Illust_Button2 = New System.Windows.Forms.Button()
        Me.Illust_Button1 = New System.Windows.Forms.Button()
        Me.PDF_Button = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebView21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.UseAntiAlias = True
        Me.PrintPreviewDialog1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox10)
        Me.Panel1.Controls.Add(Me.PictureBox9)
        Me.Panel1.Controls.Add(Me.PictureBox8)
        Me.Panel1.Controls.Add(Me.PictureBox7)
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Controls.Add(Me.PictureBox5)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(619, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(376, 613)
        Me.Panel1.TabIndex = 37
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(226, 560)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 15)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "け"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(176, 560)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 15)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "だ"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(134, 560)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 15)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "そと"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(79, 560)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 15)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "ようし"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(3, 575)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(371, 19)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "イラストを用紙の外に出すと消すことができます"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Teal
        Me.Label5.Location = New System.Drawing.Point(280, 696)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 16)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "け"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Teal
        Me.Label4.Location = New System.Drawing.Point(217, 696)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "だ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Teal
        Me.Label3.Location = New System.Drawing.Point(166, 696)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "そと"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Teal
        Me.Label2.Location = New System.Drawing.Point(101, 696)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 16)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "ようし"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Teal
        Me.Label1.Location = New System.Drawing.Point(3, 712)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(461, 24)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "イラストを用紙の外に出すと消すことができます"
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox10.Location = New System.Drawing.Point(188, 434)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(176, 106)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox10.TabIndex = 27
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox9.Location = New System.Drawing.Point(12, 434)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(176, 106)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox9.TabIndex = 26
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox8.Location = New System.Drawing.Point(188, 328)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(176, 106)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox8.TabIndex = 25
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Location = New System.Drawing.Point(12, 328)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(176, 106)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 24
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Location = New System.Drawing.Point(188, 222)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(176, 106)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox6.TabIndex = 10
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Location = New System.Drawing.Point(12, 222)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(176, 106)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 9
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Location = New System.Drawing.Point(188, 116)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(176, 106)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 8
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(12, 116)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(176, 106)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(188, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(176, 106)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(12, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(176, 106)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'WebView21
        '
        Me.WebView21.AllowExternalDrop = True
        Me.WebView21.CreationProperties = Nothing
        Me.WebView21.DefaultBackgroundColor = System.Drawing.Color.White
        Me.WebView21.Location = New System.Drawing.Point(246, 12)
        Me.WebView21.Name = "WebView21"
        Me.WebView21.Size = New System.Drawing.Size(354, 613)
        Me.WebView21.TabIndex = 38
        Me.WebView21.TabStop = False
        Me.WebView21.ZoomFactor = 0.8R
        '
        'Upload_Button
        '
        Me.Upload_Button.BackgroundImage = My.Resources.Resources.button110
        Me.Upload_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Upload_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Upload_Button.Location = New System.Drawing.Point(1032, 371)
        Me.Upload_Button.Name = "Upload_Button"
        Me.Upload_Button.Size = New System.Drawing.Size(96, 58)
        Me.Upload_Button.TabIndex = 42
        Me.Upload_Button.UseVisualStyleBackColor = True
        '
        'New_Button
        '
        Me.New_Button.BackgroundImage = My.Resources.Resources.button101
        Me.New_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.New_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.New_Button.Location = New System.Drawing.Point(1030, 12)
        Me.New_Button.Name = "New_Button"
        Me.New_Button.Size = New System.Drawing.Size(96, 58)
        Me.New_Button.TabIndex = 36
        Me.New_Button.UseVisualStyleBackColor = True
        '
        'Illust_Button13
        '
        Me.Illust_Button13.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button13.BackgroundImage = My.Resources.Resources.button13
        Me.Illust_Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button13.Location = New System.Drawing.Point(11, 540)
        Me.Illust_Button13.Name = "Illust_Button13"
        Me.Illust_Button13.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button13.TabIndex = 34
        Me.Illust_Button13.TabStop = False
        Me.Illust_Button13.UseVisualStyleBackColor = False
        '
        'Illust_Button12
        '
        Me.Illust_Button12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button12.BackgroundImage = My.Resources.Resources.button12
        Me.Illust_Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button12.Location = New System.Drawing.Point(11, 496)
        Me.Illust_Button12.Name = "Illust_Button12"
        Me.Illust_Button12.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button12.TabIndex = 33
        Me.Illust_Button12.TabStop = False
        Me.Illust_Button12.UseVisualStyleBackColor = False
        '
        'Illust_Button11
        '
        Me.Illust_Button11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button11.BackgroundImage = My.Resources.Resources.button11
        Me.Illust_Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button11.Location = New System.Drawing.Point(11, 452)
        Me.Illust_Button11.Name = "Illust_Button11"
        Me.Illust_Button11.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button11.TabIndex = 32
        Me.Illust_Button11.TabStop = False
        Me.Illust_Button11.UseVisualStyleBackColor = False
        '
        'Illust_Button10
        '
        Me.Illust_Button10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button10.BackgroundImage = My.Resources.Resources.button10
        Me.Illust_Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button10.Location = New System.Drawing.Point(11, 408)
        Me.Illust_Button10.Name = "Illust_Button10"
        Me.Illust_Button10.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button10.TabIndex = 31
        Me.Illust_Button10.TabStop = False
        Me.Illust_Button10.UseVisualStyleBackColor = False
        '
        'Illust_Button9
        '
        Me.Illust_Button9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button9.BackgroundImage = My.Resources.Resources.button09
        Me.Illust_Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button9.Location = New System.Drawing.Point(11, 364)
        Me.Illust_Button9.Name = "Illust_Button9"
        Me.Illust_Button9.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button9.TabIndex = 30
        Me.Illust_Button9.TabStop = False
        Me.Illust_Button9.UseVisualStyleBackColor = False
        '
        'Illust_Button8
        '
        Me.Illust_Button8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button8.BackgroundImage = My.Resources.Resources.button08
        Me.Illust_Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button8.Location = New System.Drawing.Point(11, 320)
        Me.Illust_Button8.Name = "Illust_Button8"
        Me.Illust_Button8.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button8.TabIndex = 29
        Me.Illust_Button8.TabStop = False
        Me.Illust_Button8.UseVisualStyleBackColor = False
        '
        'Illust_Button7
        '
        Me.Illust_Button7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button7.BackgroundImage = My.Resources.Resources.button07
        Me.Illust_Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button7.Location = New System.Drawing.Point(11, 276)
        Me.Illust_Button7.Name = "Illust_Button7"
        Me.Illust_Button7.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button7.TabIndex = 28
        Me.Illust_Button7.TabStop = False
        Me.Illust_Button7.UseVisualStyleBackColor = False
        '
        'Print_Button
        '
        Me.Print_Button.BackgroundImage = My.Resources.Resources.button104
        Me.Print_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Print_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Print_Button.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Print_Button.Location = New System.Drawing.Point(1030, 250)
        Me.Print_Button.Name = "Print_Button"
        Me.Print_Button.Size = New System.Drawing.Size(96, 58)
        Me.Print_Button.TabIndex = 22
        Me.Print_Button.TabStop = False
        Me.Print_Button.UseVisualStyleBackColor = True
        '
        'Close_Button
        '
        Me.Close_Button.BackgroundImage = My.Resources.Resources.button105
        Me.Close_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Close_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Close_Button.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Close_Button.Location = New System.Drawing.Point(1030, 567)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(96, 58)
        Me.Close_Button.TabIndex = 20
        Me.Close_Button.TabStop = False
        Me.Close_Button.UseVisualStyleBackColor = True
        '
        'Open_Button
        '
        Me.Open_Button.BackgroundImage = My.Resources.Resources.button102
        Me.Open_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Open_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Open_Button.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Open_Button.Location = New System.Drawing.Point(1030, 70)
        Me.Open_Button.Name = "Open_Button"
        Me.Open_Button.Size = New System.Drawing.Size(96, 58)
        Me.Open_Button.TabIndex = 19
        Me.Open_Button.TabStop = False
        Me.Open_Button.UseVisualStyleBackColor = True
        '
        'Save_Button
        '
        Me.Save_Button.BackgroundImage = My.Resources.Resources.button103
        Me.Save_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Save_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Save_Button.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Save_Button.Location = New System.Drawing.Point(1030, 128)
        Me.Save_Button.Name = "Save_Button"
        Me.Save_Button.Size = New System.Drawing.Size(96, 58)
        Me.Save_Button.TabIndex = 18
        Me.Save_Button.TabStop = False
        Me.Save_Button.UseVisualStyleBackColor = True
        '
        'Illust_Button6
        '
        Me.Illust_Button6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button6.BackgroundImage = My.Resources.Resources.button06
        Me.Illust_Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button6.Location = New System.Drawing.Point(11, 232)
        Me.Illust_Button6.Name = "Illust_Button6"
        Me.Illust_Button6.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button6.TabIndex = 15
        Me.Illust_Button6.TabStop = False
        Me.Illust_Button6.UseVisualStyleBackColor = False
        '
        'Illust_Button5
        '
        Me.Illust_Button5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button5.BackgroundImage = My.Resources.Resources.button05
        Me.Illust_Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button5.Location = New System.Drawing.Point(11, 188)
        Me.Illust_Button5.Name = "Illust_Button5"
        Me.Illust_Button5.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button5.TabIndex = 14
        Me.Illust_Button5.TabStop = False
        Me.Illust_Button5.UseVisualStyleBackColor = False
        '
        'Illust_Button4
        '
        Me.Illust_Button4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button4.BackgroundImage = My.Resources.Resources.button04
        Me.Illust_Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button4.Location = New System.Drawing.Point(12, 144)
        Me.Illust_Button4.Name = "Illust_Button4"
        Me.Illust_Button4.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button4.TabIndex = 13
        Me.Illust_Button4.TabStop = False
        Me.Illust_Button4.UseVisualStyleBackColor = False
        '
        'Illust_Button3
        '
        Me.Illust_Button3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button3.BackgroundImage = My.Resources.Resources.button03
        Me.Illust_Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button3.Location = New System.Drawing.Point(11, 100)
        Me.Illust_Button3.Name = "Illust_Button3"
        Me.Illust_Button3.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button3.TabIndex = 12
        Me.Illust_Button3.TabStop = False
        Me.Illust_Button3.UseVisualStyleBackColor = False
        '
        'Illust_Button2
        '
        Me.Illust_Button2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Illust_Button2.BackgroundImage = My.Resources.Resources.button02
        Me.Illust_Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Illust_Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Illust_Button2.Location = New System.Drawing.Point(11, 56)
        Me.Illust_Button2.Name = "Illust_Button2"
        Me.Illust_Button2.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button2.TabIndex = 11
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
        Me.Illust_Button1.Location = New System.Drawing.Point(11, 12)
        Me.Illust_Button1.Name = "Illust_Button1"
        Me.Illust_Button1.Size = New System.Drawing.Size(216, 44)
        Me.Illust_Button1.TabIndex = 7
        Me.Illust_Button1.TabStop = False
        Me.Illust_Button1.UseVisualStyleBackColor = False
        '
        'PDF_Button
        '
        Me.PDF_Button.BackgroundImage = CType(resources.GetObject("PDF_Button.BackgroundImage"), System.Drawing.Image)
        Me.PDF_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PDF_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PDF_Button.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PDF_Button.Location = New System.Drawing.Point(1030, 309)
        Me.PDF_Button.Name = "PDF_Button"
        Me.PDF_Button.Size = New System.Drawing.Size(96, 58)
        Me.PDF_Button.TabIndex = 61
        Me.PDF_Button.TabStop = False
        Me.PDF_Button.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1140, 639)
        Me.Controls.Add(Me.PDF_Button)
        Me.Controls.Add(Me.Upload_Button)
        Me.Controls.Add(Me.WebView21)
        Me.Controls.Add(Me.New_Button)
        Me.Controls.Add(Me.Illust_Button13)
        Me.Controls.Add(Me.Illust_Button12)
        Me.Controls.Add(Me.Illust_Button11)
        Me.Controls.Add(Me.Illust_Button10)
        Me.Controls.Add(Me.Illust_Button9)
        Me.Controls.Add(Me.Illust_Button8)
        Me.Controls.Add(Me.Illust_Button7)
        Me.Controls.Add(Me.Print_Button)
        Me.Controls.Add(Me.Close_Button)
        Me.Controls.Add(Me.Open_Button)
        Me.Controls.Add(Me.Save_Button)
        Me.Controls.Add(Me.Illust_Button6)
        Me.Controls.Add(Me.Illust_Button5)
        Me.Controls.Add(Me.Illust_Button4)
        Me.Controls.Add(Me.Illust_Button3)
        Me.Controls.Add(Me.Illust_Button2)
        Me.Controls.Add(Me.Illust_Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "コミュニケーションカード"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebView21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Illust_Button1 As Button
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Illust_Button2 As Button
    Friend WithEvents Illust_Button3 As Button
    Friend WithEvents Illust_Button6 As Button
    Friend WithEvents Illust_Button5 As Button
    Friend WithEvents Illust_Button4 As Button
    Friend WithEvents Save_Button As Button
    Friend WithEvents Open_Button As Button
    Friend WithEvents Close_Button As Button
    Friend WithEvents Print_Button As Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents Illust_Button7 As Button
    Friend WithEvents Illust_Button8 As Button
    Friend WithEvents Illust_Button9 As Button
    Friend WithEvents Illust_Button10 As Button
    Friend WithEvents Illust_Button11 As Button
    Friend WithEvents Illust_Button12 As Button
    Friend WithEvents Illust_Button13 As Button
    Friend WithEvents New_Button As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents WebView21 As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Upload_Button As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents PDF_Button As Button
End Class
