' Shows pictures in three picture boxes and prints them together on one page. Start sets the form
' position and the temporary folder that GetimgFileName downloads into, and lets the boxes accept
' drops. ImageDelete disposes the images the boxes show and resets the form's counters.
' PrintDocument1_PrintPage draws the boxes' background images and Form2's caption at fixed
' positions.
Imports System.Drawing.Printing

Public Class FormP02
    Dim intMove As Integer
    Dim intDelete As Integer
    Dim wvFaleName As String
    Dim MouseIsDown As Boolean = False   'マウスが現在押されているか
    Dim intDrag As Integer
    Dim strFilePic As String

    Dim strPath0 As String
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean

    Public ImageFileName(1) As String

    ''' <summary>
    ''' Copying into a new Bitmap lets the source image and the stream be released while the
    ''' returned image stays usable.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As System.Drawing.Image
        Dim fs As New System.IO.FileStream( _
            filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        'ImageオブジェクトをFileStreamから作成
        Dim src As System.Drawing.Image = System.Drawing.Image.FromStream(fs)
        Dim img As System.Drawing.Image = New System.Drawing.Bitmap(src)
        src.Dispose()
        fs.Close()

        Return img
    End Function

    Public Sub ImageDelete()
        ' Only the Image property is cleared here, not BackgroundImage, which is what gets
        ' printed.
        If Not (PictureBox1.Image Is Nothing) Then
            'Imageオブジェクトを解放する
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
        If Not (PictureBox2.Image Is Nothing) Then
            'Imageオブジェクトを解放する
            PictureBox2.Image.Dispose()
            PictureBox2.Image = Nothing
        End If
        If Not (PictureBox3.Image Is Nothing) Then
            'Imageオブジェクトを解放する
            PictureBox3.Image.Dispose()
            PictureBox3.Image = Nothing
        End If

        Dim intL As Integer = 0
        intMove = 0
        intDelete = 0
        intDrag = 1

    End Sub
    Public Sub GetimgFileName()
        intDrag = 1

        ' The clipboard text is appended to the configured folder and "png_files/", and the result
        ' must form an absolute URI or New Uri throws.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText
        ' strPath0 is only set in Start, so Start must run first or the target is just "pic.png".
        strFilePic = strPath0 & "pic.png"

        Dim w As Net.WebClient = Nothing
        Dim u As Uri = New Uri(wvFaleName)
        w = New Net.WebClient()
        ' The download runs asynchronously, so pic.png may not exist yet when this method returns.
        Call w.DownloadFileAsync(u, strFilePic)
        w.Dispose()
    End Sub

    Public Sub Start()
        Me.Left = 600
        Me.Top = 10

        strPathMain = "C:\weldatec-mimenix\"

        strPath0 = strPathMain & "cbpic\temporary\"

        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True

        Me.BackColor = Color.FromArgb(255, 255, 255)
        Form2.strKubun = "new"
    End Sub

    Private Sub FormP02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 600
        Me.Top = 10

        Me.BackColor = Color.FromArgb(255, 255, 255)
    End Sub


    Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim w As Integer = 150 ' 画像の表示領域をプレビュー
        Dim h As Integer = 150

        Dim img As Image
        Dim img2 As Image
        Dim img3 As Image
        Dim PrepW As Integer
        Dim PrepH As Integer

        Dim intAy(2) As Integer

        Dim fRate1 As Single
        Dim dPosX1 As Single
        Dim dPosY1 As Single
        Dim fRate2 As Single
        Dim fRate3 As Single

        Dim w1, h1, w2, h2 As Single

        ' In PDF mode every drawn item shifts 15 units to the right.
        If Form2.TextBox_PDF.Text = "1" Then
            dPosX1 = 15
        Else
            dPosX1 = 0
        End If

        ' With the shift, fRate1 is 25, so the first two images start at x 145 and 305 and the
        ' third at x 145, y 20.
        fRate1 = 10 + dPosX1
        dPosY1 = 0
        fRate2 = 1.2
        fRate3 = 1.2

        ' The first two images both use PictureBox1's size scaled by 1.2, so a 100x100 box prints
        ' as 120x120.
        w1 = PictureBox1.Width * fRate2
        h1 = PictureBox1.Height * fRate3
        w2 = PictureBox3.Width * fRate2
        h2 = PictureBox3.Height * fRate3

        Dim SolidBrushTemp As New SolidBrush(Color.FromArgb(255, 255, 255))
        e.Graphics.FillRectangle(SolidBrushTemp, 0, 0, 400, 600)
        SolidBrushTemp.Dispose()

        'PictureBoxのImageを取得
        img = PictureBox1.BackgroundImage
        img2 = PictureBox2.BackgroundImage
        img3 = PictureBox3.BackgroundImage

        'サイズ変更
        e.Graphics.DrawImage(img, fRate1 + 120, dPosY1 + 80, w1, h1)
        e.Graphics.DrawImage(img2, fRate1 + 280, dPosY1 + 80, w1, h1)
        e.Graphics.DrawImage(img3, fRate1 + 120, dPosY1 + 20, w2, h2)

        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187 + dPosX1, 340)

        ' The output is always a single page.
        e.HasMorePages = False
    End Sub


End Class
