' Builds a printable page from an image dropped onto the first picture box and two title images
' rendered from another form's rich text boxes. Load clears those text boxes, then Start positions
' the form, enables dropping and saves the titles as PNG and RTF files, and ImageDelete clears the
' boxes and resets the flags. The flags intMove, intDrag and intDelete are shared by the mouse and
' drag handlers. They decide whether a drop is a drag of PictureBox1's own image or an outside
' drop. An outside drop loads pic.png, which DragEnter downloads from an address built from the
' clipboard text. PrintPage reads the title PNGs that Start copied and draws them with the current
' image.
Imports System.IO

Public Class FormP01
    ''' <summary>
    ''' Set to 1 in MouseDown while PictureBox1 starts dragging its own image, and reset to 0 by
    ''' MouseMove once DoDragDrop returns; 0 means drops come from outside.
    ''' </summary>
    Dim intMove As Integer
    ''' <summary>
    ''' MouseMove returns at once when this is 1; the code here only ever sets it to 0.
    ''' </summary>
    Dim intDelete As Integer
    Dim wvFaleName As String
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' 1 means the next outside drop should load pic.png; DragDrop sets it to 0 after loading, and
    ''' DragEnter then refuses non-file data.
    ''' </summary>
    Dim intDrag As Integer
    Dim strFilePic As String
    Dim strPath0 As String
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Slot 1 holds the clipboard text of the image shown; CheckPic moves it to slot 0 when the box
    ''' has been emptied.
    ''' </summary>
    Public ImageFileName(1) As String
    ''' <summary>
    ''' Holds 1 or 2 for which title box was clicked; the string literals are converted to Integer.
    ''' </summary>
    Public intP01kubun As Integer

    ''' <summary>
    ''' Copying into a new Bitmap lets the stream and source image be closed, so the file is not
    ''' held open and can be deleted afterwards, as DragDrop does with Image01.png.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim fs As New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
        Dim src As Image = Image.FromStream(fs)
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        fs.Close()
        Return img
    End Function

    Public Sub ImageDelete()

        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing

        End If

        If PictureBox2.Image IsNot Nothing Then
            PictureBox2.Image.Dispose()
            PictureBox2.Image = Nothing

        End If

        If PictureBox3.Image IsNot Nothing Then
            PictureBox3.Image.Dispose()
            PictureBox3.Image = Nothing

        End If
        Dim i As Integer = 0
        ' intDrag is set to 1 so the next outside drop loads the downloaded pic.png.
        intMove = 0
        intDelete = 0
        intDrag = 1

    End Sub

    ''' <summary>
    ''' Each call builds the download address from the clipboard text and downloads it into
    ''' pic.png. The method returns after the file is written.
    ''' </summary>
    Public Sub GetimgFileName()
        intDrag = 1
        ' For example, clipboard text "a.png" gives the catalogue folder setting followed by
        ' "png_files/a.png"; the Uri constructor throws before the Try if the result is not a
        ' valid absolute address.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText

        strFilePic = strPath0 & "pic.png"
        Dim wc As System.Net.WebClient = Nothing
        Dim fileUri As New System.Uri(wvFaleName)
        wc = New System.Net.WebClient()
        Try
            ' A WebException is swallowed, so pic.png keeps whatever it held before and DragDrop
            ' loads that.
            wc.DownloadFile(fileUri, strFilePic)
        Catch ex As System.Net.WebException
        End Try
        wc.Dispose()
    End Sub

    Public Sub Start()

        Me.Left = 600
        Me.Top = 10
        strPathMain = "C:\weldatec-mimenix\"
        ' Temporary folder for pic.png and Image01.png; it must be set before GetimgFileName runs,
        ' which Load ensures by calling Start.
        strPath0 = strPathMain & "cbpic\temporary\"
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True

        Me.BackColor = Color.FromArgb(255, 255, 255)

        FormBc01.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)
        Form2.strKubun = "new"


        FormPc01.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormPc01.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        ' Each title is saved as PNG and RTF, then copied to the TextTitle1/TextTitle2 names that
        ' PrintPage reads; True overwrites earlier copies.
        FormPc01.SaveControlImage1(FormPc01.RichTextBox1, "c:\weldatec-mimenix\cbpic\p01\TextTitle01.png")
        FormPc01.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p01\TextTitle01.rtf", RichTextBoxStreamType.RichText)
        File.Copy("c:\weldatec-mimenix\cbpic\p01\TextTitle01.rtf", "c:\weldatec-mimenix\cbpic\p01\TextTitle1.rtf", True)
        File.Copy("c:\weldatec-mimenix\cbpic\p01\TextTitle01.png", "c:\weldatec-mimenix\cbpic\p01\TextTitle1.png", True)

        FormPc01.RichTextBox2.SelectionAlignment = HorizontalAlignment.Center
        FormPc01.RichTextBox2.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        FormPc01.SaveControlImage2(FormPc01.RichTextBox2, "c:\weldatec-mimenix\cbpic\p01\TextTitle02.png")
        FormPc01.RichTextBox2.SaveFile("c:\weldatec-mimenix\cbpic\p01\TextTitle02.rtf", RichTextBoxStreamType.RichText)
        File.Copy("c:\weldatec-mimenix\cbpic\p01\TextTitle02.rtf", "c:\weldatec-mimenix\cbpic\p01\TextTitle2.rtf", True)
        File.Copy("c:\weldatec-mimenix\cbpic\p01\TextTitle02.png", "c:\weldatec-mimenix\cbpic\p01\TextTitle2.png", True)

    End Sub
    Public Sub CheckPic()

        ' After an own drag has cleared the box, the pending name moves to slot 0 so the drop
        ' handler can put it back into slot 1.
        If ImageFileName(1) <> "" And PictureBox1.Image Is Nothing Then

            ImageFileName(0) = ImageFileName(1)
            ImageFileName(1) = ""
        End If


    End Sub
    ''' <summary>
    ''' The new image is assigned before the old one is disposed, so the box never shows a disposed
    ''' image; passing Nothing just clears it.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)

        With myPictureBox
            Dim oldImage As System.Drawing.Image = .Image
            If oldImage Is Nothing Then

                .Image = newImage

            Else
                .Image = newImage
                oldImage.Dispose()

                oldImage = Nothing

            End If

        End With

    End Sub
    Private Sub FormP01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 600
        Me.Top = 10
        Me.BackColor = Color.FromArgb(255, 255, 255)
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

        FormPc01.RichTextBox1.Text = ""
        FormPc01.RichTextBox1.Text = Nothing
        FormPc01.RichTextBox2.Text = ""
        FormPc01.RichTextBox2.Text = Nothing

        Start()
        ImageDelete()

    End Sub
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        ' Any error jumps to L0, so the temporary Image01.png is still removed.
        On Error GoTo L0
        'ドロップされたすべてのファイル名を取得する
        Dim fileName As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox1

            If intMove = 1 Then

                CheckPic()
                ' Own drag: the bitmap comes back from the drag data and the name is restored from
                ' slot 0.
                SChangeImage(PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                ImageFileName(1) = ImageFileName(0)

            Else

                If intMove = 0 Then


                    If intDrag = 1 Then
                        ' The image comes from pic.png downloaded in DragEnter, not from the
                        ' dropped file names.
                        SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' The image is saved, disposed and reloaded through CreateImage so the box
                        ' holds an in-memory copy and pic.png is released.
                        PictureBox1.Image.Save(strPath0 & "Image01.png")


                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing
                        PictureBox1.Image = CreateImage(strPath0 & "Image01.png")



                        ImageFileName(1) = My.Computer.Clipboard.GetText()

                    Else

                    End If

                End If

            End If

        End With
L0:
1000:
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

        ' The lower-case name still matches the saved Image01.png because Windows file names
        ' ignore case.
        strPath00 = strPath0 & "image01.png"

        boolFile_Exists = System.IO.File.Exists(strPath00)
        Dim setpath As String
        setpath = strPath00

        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(setpath)
        End If
    End Sub

    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
        ' The download runs on every entry, so pic.png reflects the clipboard at the time of the
        ' drag.
        GetimgFileName()
        'オブジェクトにドラッグされているデータがファイルならば
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
        End If

        'コントロール内にドロップされた時、カーソルをコピーにする
        e.Effect = DragDropEffects.Copy

        ' Outside drags are copied, and non-file data is refused only when intDrag is 0; own drags
        ' are accepted only as bitmap data and moved.
        If intMove = 0 Then

            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else

                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If

            End If

        ElseIf intMove = 1 Then

            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move

            Else
                e.Effect = DragDropEffects.None

            End If

        End If
    End Sub

    Private Sub PictureBox1_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then

            If intMove = 1 Then
                ' The image is cleared without disposing it, because the same object is being
                ' dropped.
                PictureBox1.Image = Nothing
            End If

        End If
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If PictureBox1.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then

            Return
        End If
        If MouseIsDown Then

            ' DoDragDrop blocks until the drag ends, and only then do CheckPic and the flag resets
            ' run.
            PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()

        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' Box 2 opens the editor at 527×128 with a 40-point font, and box 3 at 296×149 with 20
        ' points.
        intP01kubun = "1"
        FormBc02.RichTextBox1.Width = 527
        FormBc02.RichTextBox1.Height = 128
        FormBc02.RichTextBox1.Font = New Font("MS UI Gothic", 40)
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        FormBc02.Show()
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        intP01kubun = "2"
        FormBc02.RichTextBox1.Width = 296
        FormBc02.RichTextBox1.Height = 149
        FormBc02.RichTextBox1.Font = New Font("MS UI Gothic", 20)
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        FormBc02.Show()
    End Sub

    Public Sub PrintDocument1_PrintPage(ByVal sender As Object,
    ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles PrintDocument1.PrintPage
        Dim img As Image
        Dim dpix As Int32 = 150
        Dim dpiy As Int32 = 150
        Dim tabPos(2) As Integer

        Dim topMargin As Single

        ' When the PDF flag text is "1", the images and the credit line shift 15 units right.
        If Form2.TextBox_PDF.Text = "1" Then
            topMargin = 15

        Else
            topMargin = 0
        End If


        '全体的に
        Dim LeftMarginX As Single = 10 + topMargin

        Dim LeftMarginY As Single = 0




        ' The photo is printed at 1.2 times its on-screen size, e.g. a 200×150 box prints 240×180.
        Dim phtSizeW As Single = 1.2F
        Dim phtSizeH As Single = 1.2F


        Dim phtH, phtW As Single


        phtW = Me.PictureBox1.Width * phtSizeW
        phtH = Me.PictureBox1.Height * phtSizeH

        Dim DrawColor As SolidBrush = New SolidBrush(Color.FromArgb(255, 255, 255))

        ' A white background is painted first, so later images draw over it.
        e.Graphics.FillRectangle(DrawColor, 0, 0, 600, 400)
        DrawColor.Dispose()

        Dim TextImage1 As Image = System.Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\p01\TextTitle1.png")
        Dim TextImage2 As Image = System.Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\p01\TextTitle2.png")

        e.Graphics.DrawImage(TextImage1, 100 + LeftMarginX, 40 + LeftMarginY, 362, 90)
        e.Graphics.DrawImage(TextImage2, 250 + LeftMarginX, 150 + LeftMarginY, 217, 110)
        TextImage1.Dispose()
        TextImage2.Dispose()

        img = Me.PictureBox1.Image

        If Not img Is Nothing Then
            e.Graphics.DrawImage(img, 50 + LeftMarginX, 150 + LeftMarginY, phtW, phtH)
        End If
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187 + topMargin, 340)

        ' Everything fits on one page, so printing stops here.
        e.HasMorePages = False

    End Sub

End Class
