' Runs a four-cell image sheet: users drag catalogue images into PictureBox1–4, move them between
' cells, pick a background color for each cell through PictureBox11–14, and print the result. A
' drag entering a cell downloads the PNG named by the clipboard text into a temporary pic.png, and
' the drop loads that file. A drag between cells instead hands the bitmap across, and CheckPic
' moves the image's name to the matching ImageFileName slot. The handlers share intMove, intDrag
' and MouseIsDown, and Start must set strPath0 before any drag, which Load does before calling
' ImageDelete.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO
Imports System.Drawing.Printing

Public Class FormP12
    ''' <summary>
    ''' Set to 1 by MouseDown on a cell that holds an image, and back to 0 once DoDragDrop returns
    ''' in MouseMove; DragEnter and DragDrop read 1 as a move between cells and 0 as a drag from
    ''' outside.
    ''' </summary>
    Private intMove As Integer
    ''' <summary>
    ''' MouseMove returns at once while this is 1; MouseDown, MouseMove and ImageDelete set it to 0.
    ''' </summary>
    Private intDelete As Integer
    ''' <summary>
    ''' Full source URI of the PNG to download, built from the catalogue folder setting and the
    ''' clipboard text; a successful external drop clears it.
    ''' </summary>
    Private wvFaleName As String
    ''' <summary>
    ''' Armed only by MouseDown on a cell that has an image, and cleared by the next MouseMove, so
    ''' one press starts at most one drag.
    ''' </summary>
    Private MouseIsDown As Boolean = False
    ''' <summary>
    ''' 1 means pic.png holds a usable download; a failed download or one external drop resets it to
    ''' 0.
    ''' </summary>
    Private intDrag As Integer
    ''' <summary>
    ''' Download target, strPath0 plus "pic.png"; every external drop reads this same file.
    ''' </summary>
    Private strFilePic As String
    ''' <summary>
    ''' Temporary folder set by Start; GetimgFileName and the drop handlers build their paths from
    ''' it.
    ''' </summary>
    Private strPath0 As String
    ''' <summary>
    ''' Per-cell temporary copy that each DragDrop deletes in its shared cleanup.
    ''' </summary>
    Private strPath00 As String
    Private strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Slots 1 to 4 hold each cell's background as "R,G,B" text, e.g. "210,210,210"; PrintPage
    ''' splits it at the first and last comma, so each entry needs exactly that shape.
    ''' </summary>
    Public strRGB(4) As String
    ''' <summary>
    ''' Slots 1 to 4 name the image in each cell; slot 0 is scratch space where CheckPic leaves the
    ''' name taken from a cell that was just emptied by a move.
    ''' </summary>
    Public ImageFileName(4) As String

    Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' Copies the decoded image into a new Bitmap before closing the stream, so the result doesn't
    ''' depend on the file; that is why the drop handlers can delete the file straight after loading
    ''' it. A missing file makes the FileStream constructor throw.
    ''' </summary>
    Public Shared Function CreateImage(filename As String) As Image
        Dim fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
        Dim src As Image = Image.FromStream(fs)
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        fs.Close()
        Return img
    End Function

    ''' <summary>
    ''' Disposes and clears the images of all five boxes, then resets the drag flags; intDrag ends
    ''' at 1, not 0.
    ''' </summary>
    Public Sub ImageDelete()
        If PictureBox0.Image IsNot Nothing Then
            PictureBox0.Image.Dispose() : PictureBox0.Image = Nothing
        End If
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose() : PictureBox1.Image = Nothing
        End If
        If PictureBox2.Image IsNot Nothing Then
            PictureBox2.Image.Dispose() : PictureBox2.Image = Nothing
        End If
        If PictureBox3.Image IsNot Nothing Then
            PictureBox3.Image.Dispose() : PictureBox3.Image = Nothing
        End If
        If PictureBox4.Image IsNot Nothing Then
            PictureBox4.Image.Dispose() : PictureBox4.Image = Nothing
        End If

        Dim i As Integer = 0
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub

    ''' <summary>
    ''' Called on every DragEnter of cells 1 to 4, including moves between cells. intDrag is set to
    ''' 1 first, so only a failed download leaves it at 0.
    ''' </summary>
    Public Sub GetimgFileName()
        intDrag = 1
        ' "png_files/" is appended directly, so the setting needs a trailing separator; only
        ' WebException is caught below, so text that makes no valid absolute URI throws out of the
        ' Uri constructor at the next line instead.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" + My.Computer.Clipboard.GetText()
        strFilePic = strPath0 + "pic.png"

        Dim wc As Net.WebClient = Nothing
        Dim uri As New Uri(wvFaleName)
        wc = New Net.WebClient()
        ' Returns after the download completes; pic.png is read only later, when the drop
        ' happens. If the download fails, intDrag is cleared so no drop reads pic.png.
        Try
            wc.DownloadFile(uri, strFilePic)
        Catch ex As Net.WebException
            intDrag = 0
            Console.WriteLine(ex.Message)
        End Try

        'ダウンロードしたオブジェクトを破棄する
        wc.Dispose()

    End Sub

    ''' <summary>
    ''' Puts the form in place, enables drops on the four image cells, resets all four colors, and
    ''' writes a blank title as both image and RTF. It then copies those baseline files over the
    ''' working title files.
    ''' </summary>
    Public Sub Start()

        Me.Left = 600
        Me.Top = 10

        ' Every temporary and title path below derives from this root folder.
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain + "cbpic\temporary\"
        ' PictureBox0 stays undroppable; a click on it opens FormBc02 instead.
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True
        PictureBox4.AllowDrop = True

        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210
        strRGB(3) = 210 & "," & 210 & "," & 210
        strRGB(4) = 210 & "," & 210 & "," & 210

        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))

        FormBc02.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))

        PictureBox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        PictureBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        PictureBox13.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        PictureBox14.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))

        Form2.strKubun = "new"

        ' The size and alignment are set before the control is captured and saved at the next
        ' lines, so both outputs reflect them.
        FormBc02.RichTextBox1.Width = 804 : FormBc02.RichTextBox1.Height = 92
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\p12\TextTitle0.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p12\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        ' Overwrite is True, so each Start resets the working title to the blank baseline; the
        ' copies throw if the source files weren't written.
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p12\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\p12\TextTitle.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p12\TextTitle0.png", "c:\weldatec-mimenix\cbpic\p12\TextTitle.png", True)

    End Sub

    ''' <summary>
    ''' Finds a cell whose slot still holds a name while its PictureBox is empty, which is the
    ''' source of a finished move. It moves that name into slot 0 and blanks the source slot. If
    ''' several cells match, the highest index wins. Trace: moving a.png from cell 1 to cell 3
    ''' empties PictureBox1, so slot 0 becomes "a.png", slot 1 becomes "", and cell 3's drop copies
    ''' slot 0 into slot 3.
    ''' </summary>
    Sub CheckPic()
        ' Cleared on every call, so a name from an earlier move is never handed on again.
        ImageFileName(0) = ""
        If ImageFileName(1) <> "" And PictureBox1.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(1)
            ImageFileName(1) = ""
        End If
        If ImageFileName(2) <> "" And PictureBox2.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(2)
            ImageFileName(2) = ""
        End If
        If ImageFileName(3) <> "" And PictureBox3.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(3)
            ImageFileName(3) = ""
        End If
        If ImageFileName(4) <> "" And PictureBox4.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(4)
            ImageFileName(4) = ""
        End If

    End Sub

    ''' <summary>
    ''' Passing no image clears the box and frees its old image. The swap happens before the
    ''' dispose, so the box never shows a disposed image.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
        With myPictureBox
            Dim oldImage As Image = .Image
            If oldImage IsNot Nothing Then
                .Image = newImage   'イベントトリガーのためにImageを入れ替える
                oldImage.Dispose()  '古い方は解放しないとメモリーリークが起きる
                oldImage = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub

    ''' <summary>
    ''' Prints one page with a 2×2 grid of 124×124 cells at x 130/310 and y 55/195. Each cell is
    ''' filled with its strRGB color, the cell's image is drawn inset by 5, and the credit line goes
    ''' underneath.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim img1 As Image
        Dim img2 As Image
        Dim img3 As Image
        Dim img4 As Image

        Dim dx As Single
        Dim dy As Single
        Dim dx0 As Single
        Dim dy0 As Single
        Dim h09 As Single
        Dim w09 As Single

        Dim w1 As Integer = 124
        Dim h1 As Integer = 124
        Dim W2 As Single
        Dim H2 As Single

        Dim R As Integer
        Dim G As Integer
        Dim B As Integer
        Dim I1 As Integer
        Dim I2 As Integer
        Dim I3 As Integer
        Dim I4 As Integer
        Dim RGB(2) As Integer

        If Form2.TextBox_PDF.Text = "1" Then
            dx0 = 15
        Else
            dx0 = 0
        End If
        dx = 0 + dx0
        dy = 0
        h09 = 1.2
        w09 = 1.2

        ' All four images use the size of PictureBox11 scaled by 1.2, whatever size their own cell
        ' has.
        W2 = PictureBox11.Width * w09
        H2 = PictureBox11.Height * h09

        ' Clears a 600×400 area to white before the cells are drawn.
        e.Graphics.FillRectangle(Brushes.White, 0, 0, 600, 400)

        ' Mid is 1-based and IndexOf is 0-based, hence the +2. Trace for "0,128,255": the commas
        ' sit at 1 and 5 and the length is 9, so R = Mid(s,1,1) = 0, G = Mid(s,3,3) = 128, B =
        ' Mid(s,7,3) = 255. A string without a comma gives a negative length and Mid throws.
        RGB(1) = strRGB(1).IndexOf(",")
        RGB(2) = strRGB(1).LastIndexOf(",")
        I4 = strRGB(1).Length
        R = Mid(strRGB(1), 1, RGB(1))
        G = Mid(strRGB(1), RGB(1) + 2, RGB(2) - RGB(1) - 1)
        B = Mid(strRGB(1), RGB(2) + 2, I4 - RGB(2) - 1)
        Using br As New SolidBrush(Color.FromArgb(R, G, B))
            e.Graphics.FillRectangle(br, dx + 130, dy + 55, w1, h1)
        End Using
        img1 = PictureBox1.Image
        If img1 IsNot Nothing Then
            e.Graphics.DrawImage(img1, dx + 135, dy + 60, W2, H2)
        Else
            ' Painting white over the color square means an empty cell prints blank, so a cell's
            ' color shows only when it holds an image.
            e.Graphics.FillRectangle(Brushes.White, dx + 130, dy + 55, w1, h1)
        End If

        RGB(1) = strRGB(2).IndexOf(",")
        RGB(2) = strRGB(2).LastIndexOf(",")
        I4 = strRGB(2).Length
        R = Mid(strRGB(2), 1, RGB(1))
        G = Mid(strRGB(2), RGB(1) + 2, RGB(2) - RGB(1) - 1)
        B = Mid(strRGB(2), RGB(2) + 2, I4 - RGB(2) - 1)
        Using br As New SolidBrush(Color.FromArgb(R, G, B))
            e.Graphics.FillRectangle(br, dx + 310, dy + 55, w1, h1)
        End Using
        img2 = PictureBox2.Image
        If img2 IsNot Nothing Then
            e.Graphics.DrawImage(img2, dx + 315, dy + 60, W2, H2)
        Else
            e.Graphics.FillRectangle(Brushes.White, dx + 310, dy + 55, w1, h1)
        End If

        RGB(1) = strRGB(3).IndexOf(",")
        RGB(2) = strRGB(3).LastIndexOf(",")
        I4 = strRGB(3).Length
        R = Mid(strRGB(3), 1, RGB(1))
        G = Mid(strRGB(3), RGB(1) + 2, RGB(2) - RGB(1) - 1)
        B = Mid(strRGB(3), RGB(2) + 2, I4 - RGB(2) - 1)
        Using br As New SolidBrush(Color.FromArgb(R, G, B))
            e.Graphics.FillRectangle(br, dx + 130, dy + 195, w1, h1)
        End Using
        img3 = PictureBox3.Image
        If img3 IsNot Nothing Then
            e.Graphics.DrawImage(img3, dx + 135, dy + 200, W2, H2)
        Else
            e.Graphics.FillRectangle(Brushes.White, dx + 130, dy + 195, w1, h1)
        End If

        RGB(1) = strRGB(4).IndexOf(",")
        RGB(2) = strRGB(4).LastIndexOf(",")
        I4 = strRGB(4).Length
        R = Mid(strRGB(4), 1, RGB(1))
        G = Mid(strRGB(4), RGB(1) + 2, RGB(2) - RGB(1) - 1)
        B = Mid(strRGB(4), RGB(2) + 2, I4 - RGB(2) - 1)
        Using br As New SolidBrush(Color.FromArgb(R, G, B))
            e.Graphics.FillRectangle(br, dx + 310, dy + 195, w1, h1)
        End Using
        img4 = PictureBox4.Image
        If img4 IsNot Nothing Then
            e.Graphics.DrawImage(img4, dx + 315, dy + 200, W2, H2)
        Else
            e.Graphics.FillRectangle(Brushes.White, dx + 310, dy + 195, w1, h1)
        End If

        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187 + dx0, 345)
        ' The whole sheet fits on one page.
        e.HasMorePages = False

        Exit Sub

    End Sub

    ''' <summary>
    ''' Any error jumps to L0, so the zoom setting and the temporary-file cleanup at the end still
    ''' run and the exception goes no further.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        On Error GoTo L0
        Dim fileNames As String() = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox1
            ' A move between cells: the bitmap comes from the drag data, and CheckPic supplies the
            ' name from the emptied source cell.
            If intMove = 1 Then
                SChangeImage(PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                ' Slot 0 is empty when no source cell was emptied, and then slot 1 keeps its
                ' current name.
                If ImageFileName(0) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
                GoTo 1000
            End If
            If intMove = 0 Then
                ' GetimgFileName sets intDrag to 1 on each DragEnter whose download succeeds; it is
                ' cleared after one load from pic.png.
                If intDrag = 1 Then
                    ' Image.FromFile keeps pic.png open until that image is disposed. The image is
                    ' therefore saved to Image01.png, disposed, and reloaded through CreateImage,
                    ' which frees pic.png for the next download.
                    SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0

                    PictureBox1.Image.Save(strPath0 + "Image01.png")
                    PictureBox1.Image.Dispose() : PictureBox1.Image = Nothing
                    PictureBox1.Image = CreateImage(strPath0 + "Image01.png")

                    ' The name is the clipboard text at drop time, the same text GetimgFileName
                    ' used for the URI unless the clipboard changed in between.
                    ImageFileName(1) = My.Computer.Clipboard.GetText()
                    GoTo 1000
                End If
            End If
        End With
' The error path and both normal paths meet here.
L0:
1000:
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 + "image01.png"
        ' The save used "Image01.png" and this check uses "image01.png"; on Windows's
        ' case-insensitive file system these are the same file, and CreateImage has already
        ' released it.
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Chooses the drop effect. Outside drags get Copy when they carry files or when the download
    ''' at the start succeeded, and None only when they carry no files and the download failed.
    ''' Moves between cells get Move only when the drag carries a bitmap.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter

        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        ' The default stays Copy for an outside drag without files unless the download failed.
        e.Effect = DragDropEffects.Copy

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

    ''' <summary>
    ''' Raised on the source cell during its own drag; at the drop of a move it empties the source,
    ''' and that empty box is what CheckPic detects.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag1(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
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

    ''' <summary>
    ''' DoDragDrop blocks until the drag ends. CheckPic then runs once more from the source side,
    ''' and the flags are reset whether or not a drag took place.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Same flow as cell 1's drop, using slot 2 and Image02.png.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox2.DragDrop
        On Error GoTo L0
        Dim fileNames As String() = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox2
            If intMove = 1 Then
                SChangeImage(PictureBox2, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(2) = ImageFileName(0)
                End If
                GoTo 1000
            End If

            If intMove = 0 Then
                If intDrag = 1 Then
                    SChangeImage(PictureBox2, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0

                    PictureBox2.Image.Save(strPath0 + "Image02.png")
                    PictureBox2.Image.Dispose() : PictureBox2.Image = Nothing
                    PictureBox2.Image = CreateImage(strPath0 + "Image02.png")

                    ImageFileName(2) = My.Computer.Clipboard.GetText()
                    GoTo 1000
                End If

            End If
        End With
L0:
1000:
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 + "image02.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Same effect rules as cell 1; here too each entry triggers a new download.
    ''' </summary>
    Private Sub PictureBox2_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox2.DragEnter

        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy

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

    ''' <summary>
    ''' Empties cell 2 when its own move is dropped, so CheckPic can find it.
    ''' </summary>
    Private Sub PictureBox2_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox2.Image = Nothing
            End If
        End If

    End Sub

    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown
        If PictureBox2.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub

    ''' <summary>
    ''' Same single-drag cycle as cell 1, started from cell 2.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            PictureBox2.DoDragDrop(PictureBox2.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' OK updates both the swatch and strRGB(1), in the comma format PrintPage parses; Cancel
    ''' leaves the cell's color unchanged.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click
        Dim result As DialogResult = Me.ColorDialog1.ShowDialog()
        If result = DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
        End If
        If result = DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
            Dim R As Byte, G As Byte, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(1) = CStr(R) & "," & CStr(G) & "," & CStr(B)
        End If

    End Sub

    ''' <summary>
    ''' Sets cell 2's color the same way, stored in strRGB(2).
    ''' </summary>
    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click
        Dim result As DialogResult = Me.ColorDialog1.ShowDialog()
        If result = DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
        End If
        If result = DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
            Dim R As Byte, G As Byte, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(2) = CStr(R) & "," & CStr(G) & "," & CStr(B)
        End If

    End Sub

    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.Show()
    End Sub

    ''' <summary>
    ''' Same flow as cell 1's drop, using slot 3 and Image03.png.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox3.DragDrop
        On Error GoTo L0
        Dim fileNames As String() = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox3
            If intMove = 1 Then
                SChangeImage(PictureBox3, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(3) = ImageFileName(0)
                End If
                GoTo 1000
            End If

            If intMove = 0 Then
                If intDrag = 1 Then
                    SChangeImage(PictureBox3, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0

                    PictureBox3.Image.Save(strPath0 + "Image03.png")
                    PictureBox3.Image.Dispose() : PictureBox3.Image = Nothing
                    PictureBox3.Image = CreateImage(strPath0 + "Image03.png")

                    ImageFileName(3) = My.Computer.Clipboard.GetText()
                    GoTo 1000
                End If

            End If
        End With
L0:
1000:
        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom

        strPath00 = strPath0 + "image03.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Same effect rules as cell 1.
    ''' </summary>
    Private Sub PictureBox3_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox3.DragEnter

        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy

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

    ''' <summary>
    ''' Empties cell 3 when its own move is dropped.
    ''' </summary>
    Private Sub PictureBox3_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox3.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox3.Image = Nothing
            End If
        End If

    End Sub

    Private Sub PictureBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseDown
        If PictureBox3.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub

    ''' <summary>
    ''' Same single-drag cycle, started from cell 3.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            PictureBox3.DoDragDrop(PictureBox3.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Sets cell 3's color, stored in strRGB(3).
    ''' </summary>
    Private Sub PictureBox13_Click(sender As Object, e As EventArgs) Handles PictureBox13.Click
        Dim result As DialogResult = Me.ColorDialog1.ShowDialog()
        If result = DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color
        End If
        If result = DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color
            Dim R As Byte, G As Byte, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(3) = CStr(R) & "," & CStr(G) & "," & CStr(B)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as cell 1's drop, using slot 4 and Image04.png.
    ''' </summary>
    Private Sub PictureBox4_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox4.DragDrop
        On Error GoTo L0
        Dim fileNames As String() = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox4
            If intMove = 1 Then
                SChangeImage(PictureBox4, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(4) = ImageFileName(0)
                End If
                GoTo 1000
            End If

            If intMove = 0 Then
                If intDrag = 1 Then
                    SChangeImage(PictureBox4, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0

                    PictureBox4.Image.Save(strPath0 + "Image04.png")
                    PictureBox4.Image.Dispose() : PictureBox4.Image = Nothing
                    PictureBox4.Image = CreateImage(strPath0 + "Image04.png")

                    ImageFileName(4) = My.Computer.Clipboard.GetText()
                    GoTo 1000
                End If

            End If
        End With
L0:
1000:
        PictureBox4.SizeMode = PictureBoxSizeMode.Zoom

        strPath00 = strPath0 + "image04.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Same effect rules as cell 1.
    ''' </summary>
    Private Sub PictureBox4_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox4.DragEnter

        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy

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

    ''' <summary>
    ''' Empties cell 4 when its own move is dropped.
    ''' </summary>
    Private Sub PictureBox4_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox4.Image = Nothing
            End If
        End If

    End Sub

    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        If PictureBox4.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub

    ''' <summary>
    ''' Same single-drag cycle, started from cell 4.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseMove

        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            PictureBox4.DoDragDrop(PictureBox4.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Sets cell 4's color, stored in strRGB(4).
    ''' </summary>
    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click
        Dim result As DialogResult = Me.ColorDialog1.ShowDialog()
        If result = DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color
        End If
        If result = DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color
            Dim R As Byte, G As Byte, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(4) = CStr(R) & "," & CStr(G) & "," & CStr(B)
        End If

    End Sub

    Private Sub FormP12_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 600
        Me.Top = 10
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))

        ' The title text is cleared before Start captures it, so the saved baseline title is
        ' empty.
        FormBc02.RichTextBox1.Text = "" : FormBc02.RichTextBox1.Text = Nothing

        ' Start runs first so strPath0 exists before any drag; ImageDelete then clears the boxes
        ' and leaves intDrag at 1.
        Start()
        Call ImageDelete()  ''必要
    End Sub
End Class
