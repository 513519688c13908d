' Runs a form with three picture slots that fill by dragging from outside and can be swapped by
' dragging between slots, plus a colour swatch per slot and a print page that lays them out.
' Dragging onto a slot first calls GetimgFileName, which downloads an image named by the clipboard
' text into a temporary pic.png. The slot's DragDrop then loads that file, or, for a move between
' slots, takes the dragged bitmap. The class fields carry the drag state across the mouse, drag
' and drop handlers. PrintDocument1_PrintPage reads strRGB, the slot images and the title PNG that
' Start writes.
Option Explicit On

Public Class FormP04
    '_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/__move
    Dim intMove As Integer
    ''' <summary>
    ''' Checked at the start of each MouseMove handler, where 1 skips starting a drag; MouseDown,
    ''' MouseMove and ImageDelete all set it to 0.
    ''' </summary>
    Dim intDelete As Integer
    ''' <summary>
    ''' Download URI text built by GetimgFileName from the catalogue folder setting plus the
    ''' clipboard text; set to Nothing once a drop has used the file.
    ''' </summary>
    Dim wvFaleName As String
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' 1 means a freshly downloaded pic.png is ready for the next drop from outside. GetimgFileName
    ''' and ImageDelete set it to 1, and an external drop sets it back to 0 after using the file.
    ''' </summary>
    Dim intDrag As Integer
    ''' <summary>
    ''' Full path of the downloaded pic.png inside strPath0; it is valid only after Start has set
    ''' strPath0.
    ''' </summary>
    Dim strFilePic As String
    Dim strPath0 As String
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Slots 1 to 3 hold each swatch colour as "R,G,B" text, which PrintPage parses back into
    ''' integers; slot 0 is not used here.
    ''' </summary>
    Public strRGB(3) As String
    ''' <summary>
    ''' Slots 1 to 3 hold the clipboard name of each box's image; slot 0 is scratch space used by
    ''' CheckPic to carry a name from the emptied source box to the drop target.
    ''' </summary>
    Public ImageFileName(3) As String
    ''' <summary>
    ''' Copies the decoded image into a new Bitmap, then disposes the source and closes the stream.
    ''' Without the copy, GDI+ would need the stream kept open, and the file could not be deleted
    ''' after loading.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim fs As New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim src As Image = Image.FromStream(fs)
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        fs.Close()
        Return img
    End Function 'CreateImage
    ''' <summary>
    ''' Disposes and clears every box image, then resets the drag state so the next external drop is
    ''' accepted (intDrag = 1) and no move is in progress.
    ''' </summary>
    Public Sub ImageDelete()
        If PictureBox0.Image IsNot Nothing Then
            PictureBox0.Image.Dispose()
            PictureBox0.Image = Nothing
        End If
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
        Dim iCount As Integer = 0
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub
    ''' <summary>
    ''' Called from every DragEnter, before the drop, so pic.png exists by the time DragDrop reads
    ''' strFilePic. intDrag is set to 1 here, so the drop that follows takes the external path
    ''' unless a move is in progress.
    ''' </summary>
    Public Sub GetimgFileName()
        intDrag = 1
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText()
        strFilePic = strPath0 & "pic.png"
        Dim wc As Net.WebClient = Nothing
        ' New Uri throws if the combined text is not a valid absolute URI, and that call is
        ' outside the Try; only a WebException from the download is caught.
        Dim dlUri As System.Uri = New Uri(wvFaleName)
        wc = New Net.WebClient()
        ' DownloadFile returns only once pic.png has been written.
        Try
            ' A swallowed WebException leaves pic.png as it was before, or missing. In that case
            ' the later Image.FromFile in DragDrop fails and jumps to L0.
            wc.DownloadFile(dlUri, strFilePic)
        Catch ex As System.Net.WebException
        End Try
        wc.Dispose()
    End Sub
    ''' <summary>
    ''' One-time setup called from Load: form position, working folders, drop targets, default grey
    ''' 210,210,210 for all three swatches, and a blank title. The title is saved as
    ''' TextTitle0.png/.rtf and copied to TextTitle.png/.rtf, the file PrintPage draws.
    ''' </summary>
    Public Sub Start()
        Me.Left = 600
        Me.Top = 10

        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\"
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True
        ' The stored text must keep this exact "R,G,B" shape, with two commas, because PrintPage
        ' splits it on the first and last comma.
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210
        strRGB(3) = 210 & "," & 210 & "," & 210


        Me.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        PictureBox11.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox12.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox13.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        Form2.strKubun = "new"

        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 138
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\p04\TextTitle0.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p04\TextTitle0.rtf", RichTextBoxStreamType.RichText)

        ' The True argument overwrites any earlier TextTitle files, so each Start resets the
        ' printed title to the blank one just saved.
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p04\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\p04\TextTitle.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p04\TextTitle0.png", "c:\weldatec-mimenix\cbpic\p04\TextTitle.png", True)
    End Sub
    ''' <summary>
    ''' Finds a box that has lost its image but still has a name, moves that name into
    ''' ImageFileName(0) and clears the slot. If several boxes match, the highest index wins,
    ''' because each later check overwrites slot 0.
    ''' </summary>
    Public Sub CheckPic()
        ImageFileName(0) = ""
        ' During a move, the source box was already emptied by its QueryContinueDrag handler, so
        ' this test picks out the source slot.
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
    End Sub
    ''' <summary>
    ''' Swaps in the new image, then disposes the old one, so a caller must not keep using the
    ''' replaced image. Passing no image simply clears and disposes.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
        With myPictureBox
            Dim holdImage As Image = .Image
            If Not holdImage Is Nothing Then
                .Image = newImage
                holdImage.Dispose()
                holdImage = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub
    ''' <summary>
    ''' Draws one page: a white 600x400 background, the title PNG, then three 165x165 colour squares
    ''' at x = 20, 199 and 376, each with its box image inset by 5,6. The page ends with
    ''' Form2.credit and sets HasMorePages to False.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object,
    ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '-----------------------------------------------------------------PDF---------------------------------------------------------------------------
        Dim w, w2, w3 As Integer
        Dim wPDF As Single
        ' When Form2's PDF box reads "1", every element except the background is shifted 15 units
        ' right.
        If Form2.TextBox_PDF.Text = "1" Then
            wPDF = 15.0F
        Else
            wPDF = 0.0F
        End If

        Dim xL0 As Single = 0.0F + wPDF
        Dim yL0 As Single = 0.0F
        Dim sizex As Single = 1.24
        Dim sizey As Single = 1.24
        ' Each image is drawn at 1.24 times PictureBox11's on-screen size; for example, a
        ' 128-pixel-wide swatch gives a width of about 158.7, which fits inside the 165 square
        ' after the 5-unit inset.
        Dim imgWidth As Single = PictureBox11.Width * sizex
        Dim imgHeight As Single = PictureBox11.Height * sizey

        '---------------------------------------------------------------------------------------------------------------------------------------------
        Dim myBrush4 = New SolidBrush(Color.FromArgb(255, 255, 255))
        e.Graphics.FillRectangle(myBrush4, 0, 0, 600, 400)
        '---------------------------------------------------------------------------------------------------------------------------------------------
        Dim Img0 As System.Drawing.Image = System.Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\p04\TextTitle.png")
        e.Graphics.DrawImage(Img0, xL0 + 30, yL0 + 20.0F, 500, 86)
        Dim a1(2) As Integer
        ' IndexOf and LastIndexOf are zero-based, while Mid is one-based, which is why the start
        ' positions below add 2.
        a1(1) = strRGB(1).IndexOf(",")
        a1(2) = strRGB(1).LastIndexOf(",")
        w = strRGB(1).Length
        Dim ColorRed, ColorGreen, ColorBlue As Integer
        ' Worked example with "0,128,255": the commas are at 1 and 5 and the length is 9, so Mid
        ' gives (1,1) "0", (3,3) "128" and (7,3) "255". The text is implicitly converted to
        ' Integer.
        ColorRed = Mid(strRGB(1), 1, a1(1))
        ColorGreen = Mid(strRGB(1), a1(1) + 2, a1(2) - a1(1) - 1)
        ColorBlue = Mid(strRGB(1), a1(2) + 2, w - a1(2) - 1)
        Dim myBrush1 = New SolidBrush(Color.FromArgb(ColorRed, ColorGreen, ColorBlue))
        ' The square is filled in the chosen colour first, so with an image present the colour
        ' only shows as the 5-pixel margin around the inset image.
        e.Graphics.FillRectangle(myBrush1, xL0 + 20, yL0 + 120, 165, 165)
        Dim Img1 As Image = PictureBox1.Image
        If Img1 IsNot Nothing Then
            e.Graphics.DrawImage(Img1, xL0 + 25, yL0 + 126, imgWidth, imgHeight)
        Else
            ' An empty slot is painted over in white, so its chosen colour never prints.
            Dim myBrush1b = New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush1b, xL0 + 20, yL0 + 120, 165, 165)
            myBrush1b.Dispose()
        End If
        Dim a2(2) As Integer
        a2(1) = strRGB(2).IndexOf(",")
        a2(2) = strRGB(2).LastIndexOf(",")
        w2 = strRGB(2).Length
        ColorRed = Mid(strRGB(2), 1, a2(1))
        ColorGreen = Mid(strRGB(2), a2(1) + 2, a2(2) - a2(1) - 1)
        ColorBlue = Mid(strRGB(2), a2(2) + 2, w2 - a2(2) - 1)
        Dim myBrush2 = New SolidBrush(Color.FromArgb(ColorRed, ColorGreen, ColorBlue))
        e.Graphics.FillRectangle(myBrush2, xL0 + 199, yL0 + 120, 165, 165)
        Dim Img2 As Image = PictureBox2.Image
        If Img2 IsNot Nothing Then
            e.Graphics.DrawImage(Img2, xL0 + 204, yL0 + 126, imgWidth, imgHeight)
        Else
            Dim myBrush2b = New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush2b, xL0 + 199, yL0 + 120, 165, 165)
            myBrush2b.Dispose()
        End If
        Dim a3(2) As Integer
        a3(1) = strRGB(3).IndexOf(",")
        a3(2) = strRGB(3).LastIndexOf(",")
        w3 = strRGB(3).Length
        ColorRed = Mid(strRGB(3), 1, a3(1))
        ColorGreen = Mid(strRGB(3), a3(1) + 2, a3(2) - a3(1) - 1)
        ColorBlue = Mid(strRGB(3), a3(2) + 2, w3 - a3(2) - 1)
        Dim myBrush3 = New SolidBrush(Color.FromArgb(ColorRed, ColorGreen, ColorBlue))
        e.Graphics.FillRectangle(myBrush3, xL0 + 376, yL0 + 120, 165, 165)
        Dim Img3 As Image = PictureBox3.Image
        If Img3 IsNot Nothing Then
            e.Graphics.DrawImage(Img3, xL0 + 381, yL0 + 126, imgWidth, imgHeight)
        Else
            Dim myBrush3b = New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush3b, xL0 + 376, yL0 + 120, 165, 165)
            myBrush3b.Dispose()
        End If

        Img0.Dispose()
        myBrush4.Dispose()
        myBrush1.Dispose()
        myBrush2.Dispose()
        myBrush3.Dispose()
        ' The credit text and font come from Form2, and the text is placed at y = 345, below the
        ' row of squares.
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187.0F + wPDF, 345.0F)
        e.HasMorePages = False

    End Sub
    ''' <summary>
    ''' Handles two kinds of drop. With intMove = 1, the dragged bitmap from another box is adopted
    ''' and its name carried across via CheckPic. With intMove = 0 and intDrag = 1, pic.png is
    ''' loaded. In both cases L0 then sets Zoom and deletes the temporary copy.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        ' Any error in the load or save below skips to L0, so the box still gets Zoom and the
        ' temporary file is still cleaned up.
        On Error GoTo L0
        Dim arrayFilePaths() As String = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox1
            ' At this point the source box has already been set to Nothing by QueryContinueDrag,
            ' so CheckPic can find which slot the name came from.
            If intMove = 1 Then
                SChangeImage(Me.PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                Call CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    SChangeImage(Me.PictureBox1, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    ' The image is saved to a per-slot file and then reloaded through CreateImage.
                    ' This leaves the box with an image that holds no open file handle, and
                    ' releases pic.png for the next download.
                    PictureBox1.Image.Save(strPath0 & "Image01.png")
                    PictureBox1.Image.Dispose()
                    PictureBox1.Image = Nothing
                    PictureBox1.Image = CreateImage(strPath0 & "Image01.png")
                    ' The clipboard text that named the download is recorded as this slot's name,
                    ' for CheckPic to move later.
                    ImageFileName(1) = My.Computer.Clipboard.GetText()
                Else
                    arrayFilePaths = Nothing
                End If
            Else
            End If
        End With
' Runs after both success and error; it removes the per-slot temporary PNG once CreateImage has
' detached the box image from it.
L0:
        '1000:
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image01.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub
    ''' <summary>
    ''' Each entry triggers a fresh download. External drags are offered Copy, and a move between
    ''' boxes is offered Move only when the data carries a Bitmap.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            ElseIf intDrag = 0 Then
                e.Effect = DragDropEffects.None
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
    ''' Runs on the source box. When the drop happens during a move, the image is only un-assigned,
    ''' not disposed, because the target box now holds that same object.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag1(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox1.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts a possible move only when the box actually has an image to drag.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If PictureBox1.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    ''' <summary>
    ''' Any mouse move without a pending press falls through and resets the move state, so intMove
    ''' stays 1 only between MouseDown and the end of DoDragDrop.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            Dim effect As DragDropEffects
            ' DoDragDrop blocks until the drop or cancel completes, and the target's DragDrop
            ' handler runs before it returns.
            effect = PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            ' Runs after the drop has finished. It clears slot 0 and re-checks the boxes, which
            ' catches a box emptied by a drop outside the three slots.
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Same flow as PictureBox1_DragDrop, using slot 2 and Image02.png.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox2.DragDrop
        On Error GoTo L0
        Dim arrayFilePaths() As String = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox2
            If intMove = 1 Then
                SChangeImage(Me.PictureBox2, e.Data.GetData(DataFormats.Bitmap))
                Call CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(2) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    SChangeImage(Me.PictureBox2, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox2.Image.Save(strPath0 & "Image02.png")
                    PictureBox2.Image.Dispose()
                    PictureBox2.Image = Nothing
                    PictureBox2.Image = CreateImage(strPath0 & "Image02.png")
                    ImageFileName(2) = My.Computer.Clipboard.GetText()
                Else
                    arrayFilePaths = Nothing
                End If
            Else
            End If
        End With
L0:
        '1000:
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image02.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub
    ''' <summary>
    ''' Same as PictureBox1_DragEnter for slot 2.
    ''' </summary>
    Private Sub PictureBox2_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox2.DragEnter
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            ElseIf intDrag = 0 Then
                e.Effect = DragDropEffects.None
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
    ''' Source side of a move out of slot 2; the image is un-assigned, not disposed, because the
    ''' target now holds it.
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
    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            Dim effect As DragDropEffects
            effect = PictureBox2.DoDragDrop(PictureBox2.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' On OK, the swatch takes the chosen colour and strRGB(1) stores it as "R,G,B". Byte
    ''' components keep each value between 0 and 255, so FromArgb in PrintPage accepts them.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click
        Dim r As DialogResult
        r = ColorDialog1.ShowDialog()

        If r = Windows.Forms.DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color()
        End If
        If r = Windows.Forms.DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color()
            With ColorDialog1
                Dim r1 As Byte = .Color.R
                Dim g1 As Byte = .Color.G
                Dim b1 As Byte = .Color.B
                strRGB(1) = r1 & "," & g1 & "," & b1
            End With
        End If
    End Sub
    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click
        Dim r As DialogResult
        r = ColorDialog1.ShowDialog()

        If r = Windows.Forms.DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color()
        End If
        If r = Windows.Forms.DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color()
            With ColorDialog1
                Dim r1 As Byte = .Color.R
                Dim g1 As Byte = .Color.G
                Dim b1 As Byte = .Color.B
                strRGB(2) = r1 & "," & g1 & "," & b1
            End With
        End If
    End Sub
    ''' <summary>
    ''' Start must run before ImageDelete so that the paths and drop targets are set. ImageDelete
    ''' then leaves every box empty, with intDrag at 1.
    ''' </summary>
    Private Sub FormP04_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 600
        Me.Top = 10
        Me.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing
        Call Start()
        Call ImageDelete()
    End Sub
    ''' <summary>
    ''' Opens FormBc02 with the title text box at the same 804x138 size that Start used when saving
    ''' the title image.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 138
        FormBc02.Show()
    End Sub
    ''' <summary>
    ''' Same flow as PictureBox1_DragDrop, using slot 3 and Image03.png.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox3.DragDrop
        On Error GoTo L0
        Dim arrayFilePaths() As String = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox3
            If intMove = 1 Then
                SChangeImage(Me.PictureBox3, e.Data.GetData(DataFormats.Bitmap))
                Call CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(3) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    SChangeImage(Me.PictureBox3, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox3.Image.Save(strPath0 & "Image03.png")
                    PictureBox3.Image.Dispose()
                    PictureBox3.Image = Nothing
                    PictureBox3.Image = CreateImage(strPath0 & "Image03.png")
                    ImageFileName(3) = My.Computer.Clipboard.GetText()
                Else
                    arrayFilePaths = Nothing
                End If
            Else
            End If
        End With
L0:
        '1000:
        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image03.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub
    ''' <summary>
    ''' Same as PictureBox1_DragEnter for slot 3.
    ''' </summary>
    Private Sub PictureBox3_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox3.DragEnter
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            ElseIf intDrag = 0 Then
                e.Effect = DragDropEffects.None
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
    ''' Source side of a move out of slot 3; the image is un-assigned, not disposed, because the
    ''' target now holds it.
    ''' </summary>
    Private Sub PictureBox3_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox3.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox3.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Arms a move from slot 3 only if it has an image.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseDown
        If PictureBox3.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    ''' <summary>
    ''' Same drag start and reset as PictureBox1_MouseMove, for slot 3.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            Dim effect As DragDropEffects
            effect = PictureBox3.DoDragDrop(PictureBox3.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Stores the third swatch's colour in strRGB(3) for the right-hand printed square.
    ''' </summary>
    Private Sub PictureBox13_Click(sender As Object, e As EventArgs) Handles PictureBox13.Click
        Dim r As DialogResult
        r = ColorDialog1.ShowDialog()

        If r = Windows.Forms.DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color()
        End If
        If r = Windows.Forms.DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color()
            With ColorDialog1
                Dim r1 As Byte = .Color.R
                Dim g1 As Byte = .Color.G
                Dim b1 As Byte = .Color.B
                strRGB(3) = r1 & "," & g1 & "," & b1
            End With
        End If
    End Sub
End Class
