' Sets up and prints page 16 through the same steps as FormP15. The editor is sized 804 by 103 and
' its capture is written to the p16 folder. On the printed page, the image sits at top 20 and is
' stretched 1.5 times vertically. Load runs Start before ImageDelete, so the temporary path exists
' before any download uses it.
Imports System.Drawing.Printing
Imports System.IO
Imports ZXing
Imports Ionic.Zip
Public Class FormP16
    Dim intMove As Integer
    Dim intDelete As Integer
    Dim wvFaleName As String
    Dim MouseIsDown As Boolean = False

    Dim intDrag As Integer
    Dim strFilePic As String
    Dim strPath0 As String
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean

    Public strRGB(2) As String
    Public ImageFileName(2) As String
    ''' <summary>
    ''' Decodes from an in-memory copy and closes the file stream only after decoding; the returned
    ''' Image reads from the memory copy, not from the file.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim fs As New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
        Dim ms As New IO.MemoryStream()
        fs.CopyTo(ms)
        ms.Position = 0
        Dim img As Image = Image.FromStream(ms)
        fs.Close()
        Return img
    End Function
    ''' <summary>
    ''' Frees the preview image's resources before dropping it, then sets the move and delete
    ''' counters to 0 and the drag flag to 1.
    ''' </summary>
    Public Sub ImageDelete()
        If PictureBox0.Image Is Nothing Then
        Else
            PictureBox0.Image.Dispose()
            PictureBox0.Image = Nothing
        End If

        Dim i As Integer = 0
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub
    Public Sub GetimgFileName()
        intDrag = 1
        ' The clipboard text becomes a file name under the catalogue folder's png_files path; the
        ' result must parse as an absolute URI or the Uri constructor throws.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText()
        strFilePic = strPath0 & "pic.png"
        Dim wc As System.Net.WebClient = Nothing

        Dim u As New System.Uri(wvFaleName)
        wc = New System.Net.WebClient()

        '非同期ダウンロードを開始する
        wc.DownloadFileAsync(u, strFilePic)

        'WebClientを解放する
        wc.Dispose()
    End Sub
    Public Sub Start()
        Me.Left = 600
        Me.Top = 10
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\"
        Me.BackColor = Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)
        Form2.strKubun = "new"

        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 103
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        ' Saves the editor as both picture and RTF, then overwrites the TextTitle copies because
        ' the True arguments allow replacement.
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\p16\TextTitle0.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p16\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        File.Copy("c:\weldatec-mimenix\cbpic\p16\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\p16\TextTitle.rtf", True)
        File.Copy("c:\weldatec-mimenix\cbpic\p16\TextTitle0.png", "c:\weldatec-mimenix\cbpic\p16\TextTitle.png", True)

    End Sub
    ''' <summary>
    ''' Promotes slot 1 into slot 0 and clears slot 1 only if slot 1 is filled and PictureBox1 has
    ''' no image.
    ''' </summary>
    Public Sub CheckPic()
        If ImageFileName(1) = "" Or PictureBox1.Image IsNot Nothing Then
        Else
            ImageFileName(0) = ImageFileName(1)
            ImageFileName(1) = ""

        End If


    End Sub
    Public Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim img2 As Image

        Dim intWidthA4 As Integer = 212
        Dim intHeightA4 As Integer = 212

        Dim JishaMarkLeft As Single
        ' A PDF flag of "1" shifts the image and the credit 15 units right, for example moving the
        ' credit from 187 to 202.
        If Form2.TextBox_PDF.Text = "1" Then
            JishaMarkLeft = 15
        Else
            JishaMarkLeft = 0.0!
        End If

        Dim ImageaLeft = 0.0! + JishaMarkLeft

        Dim ImageTop = 0.0!

        Dim ImageXshift = 1.3!
        Dim imageyShift = 1.5!
        ' The scale is 1.3 wide by 1.5 tall, so a 200 by 150 box prints as 260 by 225.
        Dim ImageWidthA4 = PictureBox1.Width * ImageXshift
        Dim ImageHeightA4 = PictureBox1.Height * imageyShift

        Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
        e.Graphics.FillRectangle(myBrush, 0, 0, 600, 400)
        myBrush.Dispose()

        img2 = PictureBox1.BackgroundImage
        ' The image is placed 20 units from the top here, against 85 on page 15, so the taller
        ' image still fits above the credit at 345.
        If img2 IsNot Nothing Then e.Graphics.DrawImage(img2, ImageaLeft + 55, ImageTop + 20, ImageWidthA4, ImageHeightA4)


        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187 + JishaMarkLeft, 345)


        e.HasMorePages = False

    End Sub

    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.Show()
    End Sub
    Private Sub FormP16_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Left = 600
        Me.Top = 10
        Me.BackColor = Color.FromArgb(255, 255, 255)

        ' Clears the editor so that Start saves blank title files.
        FormBc02.RichTextBox1.Text = ""

        FormBc02.RichTextBox1.Text = Nothing


        Start()
        ImageDelete()

    End Sub

End Class
