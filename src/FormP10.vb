' Lets the user place two images, left and right, pick a background colour for each, and print
' them side by side above a credit line. When a drag enters a box from outside, a PNG named by the
' clipboard text is downloaded from the catalogue folder into a temporary pic.png, and the drop
' loads that file into the box and records the name in ImageFileName. When the user drags an image
' from one box to the other, intMove is 1 for the drag, the target takes the bitmap, the source is
' cleared and CheckPic moves the recorded name. Colours are kept as "R,G,B" text in strRGB and
' parsed again in PrintPage.
Imports System.IO
Imports System.Drawing.Printing
Public Class FormP10
    ''' <summary>
    ''' Set to 1 by MouseDown while a drag starts from one of the boxes, and reset to 0 at the end
    ''' of MouseMove; 0 means a drop comes from outside the form.
    ''' </summary>
    Dim intMove As Integer
    Dim intDelete As Integer
    Dim wvFaleName As String
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' Set to 1 by GetimgFileName and ImageDelete, meaning pic.png may be loaded on the next
    ''' outside drop; a successful outside drop sets it to 0.
    ''' </summary>
    Dim intDrag As Integer
    Dim strFilePic As String
    Dim strPath0 As String
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean

    ''' <summary>
    ''' Slots 1 and 2 belong to the left and right box; ImageFileName(0) is only scratch space used
    ''' by CheckPic to hand a name to the drop handler.
    ''' </summary>
    Public strRGB(2), ImageFileName(2) As String
    ''' <summary>
    ''' Copies the decoded image into a new Bitmap so that the stream and the first image can be
    ''' closed; the returned image keeps no hold on the file, which lets the drop handlers delete it
    ''' right after.
    ''' </summary>
    Public Shared Function CreateImage(filename As String) As Image
        Dim stream As FileStream = New FileStream(filename, FileMode.Open, FileAccess.Read)
        Dim streamImage As Image = Drawing.Image.FromStream(stream)
        Dim image As Image = New Bitmap(streamImage)
        streamImage.Dispose()
        stream.Close()
        Return image
    End Function

    ''' <summary>
    ''' Disposes every box's image before dropping the reference, then resets the flags so the next
    ''' outside drop loads pic.png.
    ''' </summary>
    Public Sub ImageDelete()
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If

        If PictureBox2.Image IsNot Nothing Then
            PictureBox2.Image.Dispose()
            PictureBox2.Image = Nothing
        End If
        If PictureBox0.Image IsNot Nothing Then
            PictureBox0.Image.Dispose()
            PictureBox0.Image = Nothing
        End If

        Dim idx As Integer = 0

        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub

    Public Sub GetimgFileName()
        intDrag = 1
        ' The clipboard text is appended as a file name, so clipboard text "a.png" gives a URL
        ' ending in "png_files/a.png".
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText
        ' strPath0 is set by Start, which Load runs before any drag can happen.
        strFilePic = strPath0 & "pic.png"
        Dim wc As System.Net.WebClient = Nothing
        Dim u As System.Uri = New System.Uri(wvFaleName)
        wc = New System.Net.WebClient
        ' The download finishes before DragEnter returns, so pic.png is complete when the drop
        ' reads it. A failed download is ignored here, and the drop's load then decides.
        Try
            wc.DownloadFile(u, strFilePic)
        Catch ex As System.Net.WebException
        End Try
        wc.Dispose()
    End Sub
    ''' <summary>
    ''' Start places the form, sets the temp folder and turns on dropping for both boxes. It then
    ''' saves the cleared title box as TextTitle0 image and rtf files and copies them over
    ''' TextTitle.*, with overwrite on.
    ''' </summary>
    Sub Start()
        Me.Left = 600
        Me.Top = 10
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\"
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True

        ' "210,210,210" matches the swatch colours set just below, so the printed backgrounds
        ' match the swatches until a colour is picked.
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210

        BackColor = Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)
        PictureBox11.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox12.BackColor = Color.FromArgb(210, 210, 210)
        Form2.strKubun = "new"
        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 103
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\p10\TextTitle0.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p10\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        File.Copy("c:\weldatec-mimenix\cbpic\p10\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\p10\TextTitle.rtf", True)
        File.Copy("c:\weldatec-mimenix\cbpic\p10\TextTitle0.png", "c:\weldatec-mimenix\cbpic\p10\TextTitle.png", True)
    End Sub

    ''' <summary>
    ''' Because "And" evaluates both sides, both checks always run. If the left and right box were
    ''' both emptied while holding names, slot 2's name is the one left in slot 0.
    ''' </summary>
    Public Sub CheckPic()
        ImageFileName(0) = ""
        ' A box that has lost its image but still has a name is the source of a move: its name
        ' goes to slot 0 and its own slot is cleared, so the drop handler can copy slot 0 into the
        ' target's slot.
        If ImageFileName(1) <> "" And PictureBox1.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(1)
            ImageFileName(1) = ""
        End If
        If ImageFileName(2) <> "" And PictureBox2.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(2)
            ImageFileName(2) = ""
        End If

    End Sub


    ''' <summary>
    ''' The new image is assigned before the old one is disposed, so the box never points at a
    ''' disposed image; leaving newImage out clears the box.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
        With myPictureBox
            Dim img As Image = .Image
            If img IsNot Nothing Then
                .Image = newImage
                img.Dispose()
                img = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub


    ''' <summary>
    ''' The title text is cleared before Start so that Start saves a blank title image and rtf;
    ''' ImageDelete then empties all three boxes.
    ''' </summary>
    Private Sub FormP10_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 600
        Me.Top = 10
        BackColor = Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing
        Start()
        ImageDelete()
    End Sub

    Public Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim imgA, imgB As Image
        Dim strB, X, Y, scaleX, scaleY As Single
        Dim wakuA As Integer = 212
        Dim wakuB As Integer = 212
        Dim imgW, imgH As Single
        Dim newA, newB, newC As Integer
        Dim strB1(2) As Integer

        ' When Form2's TextBox_PDF holds "1", everything printed is shifted 15 units right.
        If Form2.TextBox_PDF.Text = "1" Then
            strB = 15
        Else
            strB = 0
        End If

        X = 0.0F + strB      'X軸の開始位置
        Y = 0.0F             'Y軸に開始位置
        scaleX = 1.3F
        scaleY = 1.3F
        ' Both images are drawn at 1.3 times PictureBox11's size, inside frames of 212 by 212 and
        ' offset 5 units from each frame's corner.
        imgW = PictureBox11.Width * scaleX
        imgH = PictureBox11.Height * scaleY
        Dim strBcc As Integer

        Dim kpa As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
        ' Clears a 600 by 400 area to white first.
        e.Graphics.FillRectangle(kpa, 0, 0, 600, 400)
        kpa.Dispose()
        '左背景
        strB1(1) = strRGB(1).IndexOf(",")   '先頭から","の位置
        strB1(2) = strRGB(1).LastIndexOf(",")   '末尾から","の位置
        strBcc = strRGB(1).Length
        newA = CInt(Mid(strRGB(1), 1, strB1(1)))
        newB = CInt(Mid(strRGB(1), strB1(1) + 2, strB1(2) - strB1(1) - 1))
        newC = CInt(Mid(strRGB(1), strB1(2) + 2, strBcc - strB1(2) - 1))
        Dim hW As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(newA, newB, newC))

        ' The left frame starts at 40 across and 80 down, plus the shift.
        e.Graphics.FillRectangle(hW, X + 40, Y + 80, wakuA, wakuB)
        hW.Dispose()

        imgA = PictureBox1.Image
        If imgA IsNot Nothing Then
            e.Graphics.DrawImage(imgA, X + 45.0F, Y + 85, imgW, imgH)
        Else

            Dim k1 As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))

            e.Graphics.FillRectangle(k1, X + 40, Y + 80, wakuA, wakuB)
            k1.Dispose()
        End If

        '右背景
        strB1(1) = strRGB(2).IndexOf(",")   '先頭から","の位置
        strB1(2) = strRGB(2).LastIndexOf(",")   '末尾から","の位置
        strBcc = strRGB(2).Length
        newA = CInt(Mid(strRGB(2), 1, strB1(1)))
        newB = CInt(Mid(strRGB(2), strB1(1) + 2, strB1(2) - strB1(1) - 1))
        newC = CInt(Mid(strRGB(2), strB1(2) + 2, strBcc - strB1(2) - 1))
        Dim hY As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(newA, newB, newC))
        ' The right frame starts at 305 across, 265 units right of the left one.
        e.Graphics.FillRectangle(hY, X + 305, Y + 80, wakuA, wakuB)
        hY.Dispose()

        imgB = PictureBox2.Image
        If imgB IsNot Nothing Then
            e.Graphics.DrawImage(imgB, X + 310.0F, Y + 85, imgW, imgH)
        Else
            Dim k2 As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(k2, X + 305, Y + 80, wakuA, wakuB)
            k2.Dispose()
        End If
        ' The credit goes at 345 down, below both frames, which end at 80 + 212 = 292.
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187.0F + strB, 345)

        ' Everything fits on one page.
        e.HasMorePages = False
    End Sub


    ''' <summary>
    ''' On a move (intMove 1) the box takes the dragged bitmap and the name from CheckPic. On an
    ''' outside drop it loads pic.png, but only while intDrag is 1. Any other case goes straight to
    ''' the shared cleanup.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        ' L0 and 1000 mark the same spot, so an error anywhere ends in the same cleanup as a
        ' normal drop: Zoom mode and deletion of the temp copy.
        On Error GoTo L0
        Dim fileName() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox1

            If intMove = 1 Then
                SChangeImage(PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If (ImageFileName(0)) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Image.FromFile keeps pic.png open until the image is disposed. Saving a
                        ' copy, disposing the image and reloading through CreateImage frees both
                        ' pic.png, for the next download, and Image01.png, for the delete below.
                        SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox1.Image.Save(strPath0 & "Image01.png")
                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing
                        PictureBox1.Image = CreateImage(strPath0 & "Image01.png")
                        ' The clipboard still holds the same text that GetimgFileName used on
                        ' DragEnter, so this records the name of the file just shown.
                        ImageFileName(1) = My.Computer.Clipboard.GetText
                        GoTo 1000
                    Else
                        GoTo 1000
                    End If
                Else
                    GoTo 1000
                End If
            End If
        End With
        GoTo 1000
L0:
1000:
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image01.png"
        boolFile_Exists = IO.File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Each enter downloads pic.png again before the effect is set. Because GetimgFileName has just
    ''' set intDrag to 1, a drag from outside gets Copy whether or not it carries files. A move gets
    ''' Move only when a bitmap is offered, and None otherwise.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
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
    ''' Runs on the box a drag started from. On a move, the box only lets go of its image without
    ''' disposing it, because that same Image object is the drag data the target box takes.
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
    ''' Only a box that holds an image starts a move; an empty box leaves the flags unchanged.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseDown
        If PictureBox1.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub

    ''' <summary>
    ''' DoDragDrop blocks until the drag ends, so CheckPic runs after the drop. The flags are then
    ''' reset on every move, so only the first move after MouseDown starts a drag.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown Then
            Dim data As Object
            data = PictureBox1.Image

            PictureBox1.DoDragDrop(data, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Same steps as the left box's drop, but with Image02.png and ImageFileName(2).
    ''' </summary>
    Private Sub PictureBox2_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox2.DragDrop
        On Error GoTo L0
        Dim fileName() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        With PictureBox2

            If intMove = 1 Then
                SChangeImage(PictureBox2, e.Data.GetData(DataFormats.Bitmap))

                CheckPic()
                If (ImageFileName(0)) <> "" Then
                    ImageFileName(2) = ImageFileName(0)
                End If

            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        SChangeImage(PictureBox2, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox2.Image.Save(strPath0 & "Image02.png")
                        PictureBox2.Image.Dispose()
                        PictureBox2.Image = Nothing
                        PictureBox2.Image = CreateImage(strPath0 & "Image02.png")
                        ImageFileName(2) = My.Computer.Clipboard.GetText
                        GoTo 1000
                    Else
                        GoTo 1000
                    End If
                Else
                    GoTo 1000
                End If
            End If
        End With
        GoTo 1000
L0:
1000:
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image02.png"
        boolFile_Exists = IO.File.Exists(strPath00)

        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the left box's DragEnter, including the download on each enter.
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
    ''' On a move from the right box, lets go of the image without disposing it, since the target
    ''' now shows that object.
    ''' </summary>
    Private Sub PictureBox2_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox2.Image = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' Arms a move from the right box only when it holds an image.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox2.MouseDown
        If PictureBox2.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub

    ''' <summary>
    ''' Same as the left box: one drag per press, then CheckPic and a reset of the flags.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown Then
            Dim data As Object

            data = PictureBox2.Image

            PictureBox2.DoDragDrop(data, DragDropEffects.Copy Or DragDropEffects.Move)

            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Stores the colour as decimal "R,G,B" text, the exact form PrintPage parses; Cancel leaves
    ''' both the swatch and strRGB(1) unchanged.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click
        Dim dr As DialogResult = ColorDialog1.ShowDialog()

        If dr = System.Windows.Forms.DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
        End If

        If dr = System.Windows.Forms.DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
            Dim dC As ColorDialog = ColorDialog1
            Dim R1 As Byte = dC.Color.R
            Dim G1 As Byte = dC.Color.G
            Dim B1 As Byte = dC.Color.B
            dC = Nothing
            strRGB(1) = R1 & "," & G1 & "," & B1

        End If

    End Sub

    ''' <summary>
    ''' Sets the right background the same way, into strRGB(2).
    ''' </summary>
    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click
        Dim dr As DialogResult = ColorDialog1.ShowDialog()

        If dr = System.Windows.Forms.DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
        End If

        If dr = System.Windows.Forms.DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
            Dim dC As ColorDialog = ColorDialog1
            Dim R1 As Byte = dC.Color.R
            Dim G1 As Byte = dC.Color.G
            Dim B1 As Byte = dC.Color.B
            dC = Nothing
            strRGB(2) = R1 & "," & G1 & "," & B1

        End If

    End Sub

    ''' <summary>
    ''' Shows FormBc02, whose RichTextBox1 Start set to 804 by 103 with centred text.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.Show()
    End Sub

End Class
