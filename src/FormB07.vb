' Lays out a printable page of eleven image slots, each inside a coloured frame, under a title
' image. Slots 1 to 10 take images by drag and drop: an outside drop loads the catalogue file
' named on the clipboard, which GetimgFileName downloads into a temporary pic.png, while a drag
' between slots moves the image and, through CheckPic, carries its name in ImageFileName along
' with it. Each frame swatch opens a colour dialog and stores the choice as "r,g,b" text in
' strRGB, which PrintPage splits back into brush colours. The flags intMove and intDrag, set by
' MouseDown, MouseMove, GetimgFileName and the drops, tell DragEnter and DragDrop which kind of
' drag is under way. Start must run before any drop or print, because it sets the temporary path
' the drops use and writes the TextTitle.png that PrintPage opens.
Imports System.Net
Imports System.IO
Imports Ionic.Zip
Public Class FormB07
    ''' <summary>
    ''' Colour of each printed area as "r,g,b" text: index 0 is the page background and 1 to 11 are
    ''' the slot frames. PrintPage splits each of these at its commas, so every entry it reads must
    ''' hold three integers from 0 to 255.
    ''' </summary>
    Public strRGB(13) As String
    ''' <summary>
    ''' 1 while an image is being dragged from one slot to another. MouseDown on a filled slot sets
    ''' it, and MouseMove resets it to 0 once the drag ends. DragEnter and DragDrop use it to tell a
    ''' slot-to-slot move (1) from a drop coming from outside (0).
    ''' </summary>
    Dim intMove As Integer
    ''' <summary>
    ''' MouseMove returns early while this is 1; MouseDown, MouseMove and ImageDelete set it to 0.
    ''' </summary>
    Dim intDelete As Integer
    ''' <summary>
    ''' Download URL that GetimgFileName builds from the catalogue folder and the clipboard text; a
    ''' web drop clears it.
    ''' </summary>
    Dim wvFaleName As String
    ''' <summary>
    ''' Set by MouseDown on a slot that shows an image, so that the next MouseMove starts a drag;
    ''' MouseMove clears it afterwards.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' 1 means the next outside drop loads the downloaded pic.png. GetimgFileName sets it on every
    ''' DragEnter, and a completed web drop sets it back to 0.
    ''' </summary>
    Dim intDrag As Integer
    ''' <summary>
    ''' Catalogue file name shown in each slot, indexed like the slots. Index 0 is scratch space
    ''' where CheckPic leaves the name it takes from a slot that has lost its image.
    ''' </summary>
    Public ImageFileName(13) As String
    ''' <summary>
    ''' Full path of the temporary pic.png that GetimgFileName downloads into and that web drops
    ''' load from.
    ''' </summary>
    Dim strFilePic As String
    ''' <summary>
    ''' Temporary folder, with a trailing backslash, set by Start. The per-slot ImageNN.png
    ''' round-trip files are written here.
    ''' </summary>
    Dim strPath0 As String
    ''' <summary>
    ''' Path of the per-slot temporary file that each DragDrop deletes when it finishes.
    ''' </summary>
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Loads an image file and returns an independent Bitmap copy of it. GDI+ needs the stream
    ''' behind Image.FromStream to stay open for the whole life of that image, so the copy is made
    ''' first. Only then are the original image and the stream released, leaving the file free to be
    ''' overwritten or deleted.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
        Dim img As Image = Image.FromStream(fs)
        Dim copy As Image = New Bitmap(img)
        img.Dispose()
        fs.Close()
        Return copy
    End Function
    ''' <summary>
    ''' Resets the board. It disposes the images of slots 1 to 11, clears the file names, and sets
    ''' every colour string to 210,210,210, the frame grey Start paints. The loop covers index 12 as
    ''' well; index 13 is not touched. intDrag = 1 makes the next outside drop a web drop.
    ''' </summary>
    Public Sub ImageDelete()
        ' Each image is disposed before its box is emptied. In PrintPage, an empty Image in slots
        ' 1 to 10 then prints as a plain white square.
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
        If PictureBox4.Image IsNot Nothing Then
            PictureBox4.Image.Dispose()
            PictureBox4.Image = Nothing
        End If
        If PictureBox5.Image IsNot Nothing Then
            PictureBox5.Image.Dispose()
            PictureBox5.Image = Nothing
        End If
        If PictureBox6.Image IsNot Nothing Then
            PictureBox6.Image.Dispose()
            PictureBox6.Image = Nothing
        End If
        If PictureBox7.Image IsNot Nothing Then
            PictureBox7.Image.Dispose()
            PictureBox7.Image = Nothing
        End If
        If PictureBox8.Image IsNot Nothing Then
            PictureBox8.Image.Dispose()
            PictureBox8.Image = Nothing
        End If
        If PictureBox9.Image IsNot Nothing Then
            PictureBox9.Image.Dispose()
            PictureBox9.Image = Nothing
        End If
        If PictureBox10.Image IsNot Nothing Then
            PictureBox10.Image.Dispose()
            PictureBox10.Image = Nothing
        End If
        If PictureBox11.Image IsNot Nothing Then
            PictureBox11.Image.Dispose()
            PictureBox11.Image = Nothing
        End If
        ' Clearing the names keeps CheckPic from treating the emptied slots as drag sources,
        ' because a name with no image is exactly what it looks for.
        For i = 0 To 12
            ImageFileName(i) = ""
            strRGB(i) = "210,210,210"
        Next
        strRGB(0) = "255,255,255"

        ' With intMove at 0, the next drop is handled as one coming from outside the form.
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub
    ''' <summary>
    ''' Downloads the catalogue image whose file name is on the clipboard into strPath0 &amp;
    ''' "pic.png", ready for the next outside drop to load. Every slot's DragEnter calls it,
    ''' including each time an internal drag enters a slot, so a download happens on every entry.
    ''' strPath0 must already have been set by Start. A WebException is swallowed, which leaves any
    ''' earlier pic.png as it was.
    ''' </summary>
    Public Sub GetimgFileName()
        intDrag = 1
        ' CatalogueFolder must end with a slash, because "png_files/" and the clipboard text are
        ' appended to it directly. For example, clipboard text "a.png" gives that folder followed
        ' by "png_files/a.png".
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText()
        strFilePic = strPath0 + "pic.png"
        Dim WC As WebClient = Nothing
        Dim uri As New Uri(wvFaleName)

        WC = New WebClient()
        ' DownloadFile returns after the file is written. DragDrop reads pic.png later, when
        ' the user releases the mouse.
        Try
            WC.DownloadFile(uri, strFilePic)
        Catch ex As WebException
        End Try
        WC.Dispose()
    End Sub
    ''' <summary>
    ''' Sets the paths, enables dropping on slots 1 to 11 and writes the blank title files. The
    ''' c:\weldatec-mimenix\cbpic\b07 folder and the temporary folder must exist, or the saves throw.
    ''' </summary>
    Public Sub Start()
        Me.Left = 600
        Me.Top = 10
        strPathMain = "C:\weldatec-mimenix\"
        ' strPath0 keeps its trailing backslash, so file names such as pic.png and Image01.png can
        ' be appended to it directly.
        strPath0 = strPathMain & "cbpic\temporary\"
        ' Only slots 1 to 11 accept drops. The frame swatches 101 to 111 respond only to clicks.
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True
        PictureBox4.AllowDrop = True
        PictureBox5.AllowDrop = True
        PictureBox6.AllowDrop = True
        PictureBox7.AllowDrop = True
        PictureBox8.AllowDrop = True
        PictureBox9.AllowDrop = True
        PictureBox10.AllowDrop = True
        PictureBox11.AllowDrop = True


        ' Each value is built with &, so it becomes text such as "250,250,250", the
        ' comma-separated form that PrintPage parses.
        strRGB(0) = 250 & "," & 250 & "," & 250
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210
        strRGB(3) = 210 & "," & 210 & "," & 210
        strRGB(4) = 210 & "," & 210 & "," & 210
        strRGB(5) = 210 & "," & 210 & "," & 210
        strRGB(6) = 210 & "," & 210 & "," & 210
        strRGB(7) = 210 & "," & 210 & "," & 210
        strRGB(8) = 210 & "," & 210 & "," & 210
        strRGB(9) = 210 & "," & 210 & "," & 210
        strRGB(10) = 210 & "," & 210 & "," & 210
        strRGB(11) = 210 & "," & 210 & "," & 210

        ' Both the page background and the title editor's background start out white.
        BackColor = Color.FromArgb((255), (255), (255))
        FormBc02.RichTextBox1.BackColor = Color.FromArgb((255), (255), (255))
        ' The swatches start at 210 grey, the same value held in strRGB(1) to (11). What the form
        ' shows therefore matches what prints until a colour is chosen.
        PictureBox101.BackColor = Color.FromArgb((210), (210), (210))
        PictureBox102.BackColor = Color.FromArgb((210), (210), (210))
        PictureBox103.BackColor = Color.FromArgb((210), (210), (210))
        PictureBox104.BackColor = Color.FromArgb((210), (210), (210))
        PictureBox105.BackColor = Color.FromArgb((210), (210), (210))
        PictureBox106.BackColor = Color.FromArgb((210), (210), (210))
        PictureBox107.BackColor = Color.FromArgb((210), (210), (210))
        PictureBox108.BackColor = Color.FromArgb((210), (210), (210))
        PictureBox109.BackColor = Color.FromArgb((210), (210), (210))
        PictureBox110.BackColor = Color.FromArgb((210), (210), (210))
        PictureBox111.BackColor = Color.FromArgb((210), (210), (210))
        Form2.strKubun = "new"
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        ' The "0" title files are written first and then copied over TextTitle.rtf and
        ' TextTitle.png with overwrite on, so each Start resets the working title files. PrintPage
        ' opens TextTitle.png and fails if it is missing.
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\b07\TextTitle0.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b07\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        File.Copy("c:\weldatec-mimenix\cbpic\b07\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\b07\TextTitle.rtf", True)
        File.Copy("c:\weldatec-mimenix\cbpic\b07\TextTitle0.png", "c:\weldatec-mimenix\cbpic\b07\TextTitle.png", True)

    End Sub
    ''' <summary>
    ''' Finds a slot that still has a file name but no image. That is the state a drag source is
    ''' left in once its QueryContinueDrag handler has cleared the picture. The name moves into
    ''' ImageFileName(0) for the drop target to take, and the source's entry is emptied so that the
    ''' CheckPic run by MouseMove after DoDragDrop does not find it again.
    ''' </summary>
    Sub CheckPic()
        ' Cleared first, so that when no slot qualifies the result is empty and the drop target
        ' keeps its own name.
        ImageFileName(0) = ""
        ' If several slots qualify, every one of them is cleared and index 0 ends up with the name
        ' from the highest-numbered one. For example, if slots 2 and 7 both qualify, both are
        ' emptied and index 0 holds the name from slot 7.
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
        If ImageFileName(5) <> "" And PictureBox5.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(5)
            ImageFileName(5) = ""
        End If
        If ImageFileName(6) <> "" And PictureBox6.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(6)
            ImageFileName(6) = ""
        End If
        If ImageFileName(7) <> "" And PictureBox7.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(7)
            ImageFileName(7) = ""
        End If
        If ImageFileName(8) <> "" And PictureBox8.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(8)
            ImageFileName(8) = ""
        End If
        If ImageFileName(9) <> "" And PictureBox9.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(9)
            ImageFileName(9) = ""
        End If
        If ImageFileName(10) <> "" And PictureBox10.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(10)
            ImageFileName(10) = ""
        End If
        If ImageFileName(11) <> "" And PictureBox11.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(11)
            ImageFileName(11) = ""
        End If

    End Sub

    ''' <summary>
    ''' Puts newImage into the box and disposes the image it replaces; calling it with no image
    ''' simply empties the box. The new image is assigned before the old one is disposed, so the box
    ''' never holds a disposed image. Any other reference to the replaced image becomes unusable
    ''' after this call.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
        With myPictureBox
            Dim oldImage As Image = .Image
            If Not oldImage Is Nothing Then 'このifブロックは不要かも  
                .Image = newImage
                oldImage.Dispose()
                oldImage = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub

    Private Sub FormB07_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Emptying the title text before Start means the title image and RTF that Start writes
        ' show an empty box.
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing

        ' ImageDelete runs after Start. Its strRGB values, index 0 white and frames 210,210,210,
        ' are the ones printed until a colour is picked.
        Start()
        ImageDelete()
    End Sub

    ''' <summary>
    ''' Draws the single printed page in this order: a full-page background in strRGB(0), the title
    ''' image, then eleven frames in a three-column, four-row grid. Each frame is filled with its
    ''' strRGB colour and then overlaid by its slot's image or, for an empty slot among 1 to 10, by
    ''' a white square. Every strRGB entry from 0 to 11 must hold three comma-separated integers
    ''' from 0 to 255, otherwise the conversion or Color.FromArgb throws and the page stops drawing
    ''' there.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Side length of every square frame, in page units.
        Dim yj As Integer = 206
        Dim im As Integer = 206
        Dim WidthR As Single
        Dim HeightR As Single
        Dim ColorF0, ColorF1, ColorF2 As Integer
        Dim RGB(2) As Integer
        Dim RGBLen As Integer
        Dim ColorBrush As SolidBrush

        Dim Base1 As Single

        ' A TextBox_PDF value of "1" shifts every column 15 units to the right; for example,
        ' Column1 becomes 72 instead of 57.
        If Form2.TextBox_PDF.Text = "1" Then
            Base1 = 15
        Else
            Base1 = 0
        End If

        Dim Column1, Column2, Column3 As Single
        ' Columns are 247 apart. Frames start 10 units left of their column, at x 47, 294 and 541
        ' when there is no shift.
        Column1 = 57 + Base1
        Column2 = 304 + Base1
        Column3 = 551 + Base1
        Dim Row1, Row2, Row3, Row4 As Single
        ' Frames start 180 below each row value, at y 180, 415, 645 and 875, which leaves room for
        ' the title above the first row.
        Row1 = 0
        Row2 = 235
        Row3 = 465
        Row4 = 695

        ' The draw size for every slot comes from PictureBox1's size times 2.07. A 94-pixel width,
        ' for instance, gives 194.58, which fits a 206 frame with the image set 6 units in from
        ' its left edge.
        WidthR = 2.07 '2.07  224.5/108
        HeightR = 2.07  '2.07 224.5/108
        WidthR = PictureBox1.Width * WidthR
        HeightR = PictureBox1.Height * HeightR

        ' Splits "r,g,b" with Mid, which counts from 1. For "210,5,30" the commas sit at indexes 3
        ' and 5 and the length is 8, so the parts are Mid(s,1,3)="210", Mid(s,5,1)="5" and
        ' Mid(s,7,2)="30", each converted to Integer implicitly.
        RGB(1) = strRGB(0).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(0).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(0).Length
        ColorF0 = Mid(strRGB(0), 1, RGB(1))
        ColorF1 = Mid(strRGB(0), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(0), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Fills 1500 by 2150 units from the origin with the page colour, underneath everything
        ' drawn afterwards.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=0, Y:=0, Width:=1500, Height:=2150)
        ColorBrush.Dispose()

        ' FromFile keeps TextTitle.png open until FC1 is disposed after the last slot is drawn. If
        ' the file is missing this call throws and nothing more is drawn.
        Dim FC1 = Image.FromFile("c:\weldatec-mimenix\cbpic\b07\TextTitle.png")
        ' The title spans x 47 to 771 and y 30 to 170, ending just above the first frame row at
        ' 180.
        e.Graphics.DrawImage(FC1, Column1 - 10, Row1 + 30, 724, 140)

        RGB(1) = strRGB(1).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(1).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(1).Length
        ColorF0 = Mid(strRGB(1), 1, RGB(1))
        ColorF1 = Mid(strRGB(1), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(1), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Frame for slot 1, at the left of the top row.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column1 - 10, Y:=Row1 + 180, Width:=yj, Height:=im)
        ColorBrush.Dispose()

        Dim Ime As Image = PictureBox1.Image
        ' An empty slot is painted white over exactly the same rectangle, hiding its frame colour,
        ' so it prints as a plain white square.
        If Ime Is Nothing Then
            Dim ColorBrush4 As Brush = Brushes.White
            e.Graphics.FillRectangle(Brush:=ColorBrush4, X:=Column1 - 10, Y:=Row1 + 180, Width:=yj, Height:=im)
        Else
            ' The image is placed 6 units in from the frame's top-left corner, at (Column - 4, Row
            ' + 186).
            e.Graphics.DrawImage(Ime, Column1 - 4, Row1 + 186, WidthR, HeightR)
        End If

        RGB(1) = strRGB(2).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(2).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(2).Length
        ColorF0 = Mid(strRGB(2), 1, RGB(1))
        ColorF1 = Mid(strRGB(2), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(2), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Slot 2 sits in the middle column of the top row, with its frame at x 294 and y 180.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column2 - 10, Y:=Row1 + 180, Width:=yj, Height:=im)
        ColorBrush.Dispose()
        Dim Ime2 As Image = PictureBox2.Image
        If Ime2 Is Nothing Then
            Dim ColorBrush4 As Brush = Brushes.White
            e.Graphics.FillRectangle(Brush:=ColorBrush4, X:=Column2 - 10, Y:=Row1 + 180, Width:=yj, Height:=im)
        Else
            e.Graphics.DrawImage(Ime2, Column2 - 4, Row1 + 186, WidthR, HeightR)
        End If

        RGB(1) = strRGB(3).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(3).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(3).Length
        ColorF0 = Mid(strRGB(3), 1, RGB(1))
        ColorF1 = Mid(strRGB(3), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(3), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Slot 3 sits in the right column of the top row, with its frame at x 541 and y 180.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column3 - 10, Y:=Row1 + 180, Width:=yj, Height:=im)
        ColorBrush.Dispose()
        Dim Ime3 As Image = PictureBox3.Image
        If Ime3 Is Nothing Then
            Dim ColorBrush4 As Brush = Brushes.White
            e.Graphics.FillRectangle(Brush:=ColorBrush4, X:=Column3 - 10, Y:=Row1 + 180, Width:=yj, Height:=im)
        Else
            e.Graphics.DrawImage(Ime3, Column3 - 4, Row1 + 186, WidthR, HeightR)
        End If

        RGB(1) = strRGB(4).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(4).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(4).Length
        ColorF0 = Mid(strRGB(4), 1, RGB(1))
        ColorF1 = Mid(strRGB(4), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(4), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Slot 4 starts the second row, with its frame at x 47 and y 415.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column1 - 10, Y:=Row2 + 180, Width:=yj, Height:=im)
        ColorBrush.Dispose()
        Dim Ime4 As Image = PictureBox4.Image
        If Ime4 Is Nothing Then
            Dim ColorBrush4 As Brush = Brushes.White
            e.Graphics.FillRectangle(Brush:=ColorBrush4, X:=Column1 - 10, Y:=Row2 + 180, Width:=yj, Height:=im)
        Else
            e.Graphics.DrawImage(Ime4, Column1 - 4, Row2 + 186, WidthR, HeightR)
        End If

        RGB(1) = strRGB(5).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(5).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(5).Length
        ColorF0 = Mid(strRGB(5), 1, RGB(1))
        ColorF1 = Mid(strRGB(5), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(5), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Slot 5 is in the middle of the second row.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column2 - 10, Y:=Row2 + 180, Width:=yj, Height:=im)
        ColorBrush.Dispose()
        Dim Ime5 As Image = PictureBox5.Image
        If Ime5 Is Nothing Then
            Dim ColorBrush4 As Brush = Brushes.White
            e.Graphics.FillRectangle(Brush:=ColorBrush4, X:=Column2 - 10, Y:=Row2 + 180, Width:=yj, Height:=im)
        Else
            e.Graphics.DrawImage(Ime5, Column2 - 4, Row2 + 186, WidthR, HeightR)
        End If

        RGB(1) = strRGB(6).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(6).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(6).Length
        ColorF0 = Mid(strRGB(6), 1, RGB(1))
        ColorF1 = Mid(strRGB(6), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(6), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Slot 6 is on the right of the second row.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column3 - 10, Y:=Row2 + 180, Width:=yj, Height:=im)
        ColorBrush.Dispose()
        Dim Ime6 As Image = PictureBox6.Image
        If Ime6 Is Nothing Then
            Dim ColorBrush4 As Brush = Brushes.White
            e.Graphics.FillRectangle(Brush:=ColorBrush4, X:=Column3 - 10, Y:=Row2 + 180, Width:=yj, Height:=im)
        Else
            e.Graphics.DrawImage(Ime6, Column3 - 4, Row2 + 186, WidthR, HeightR)
        End If

        RGB(1) = strRGB(7).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(7).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(7).Length
        ColorF0 = Mid(strRGB(7), 1, RGB(1))
        ColorF1 = Mid(strRGB(7), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(7), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Slot 7 starts the third row, at y 645.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column1 - 10, Y:=Row3 + 180, Width:=yj, Height:=im)
        ColorBrush.Dispose()
        Dim Ime7 As Image = PictureBox7.Image
        If Ime7 Is Nothing Then
            Dim ColorBrush4 As Brush = Brushes.White
            e.Graphics.FillRectangle(Brush:=ColorBrush4, X:=Column1 - 10, Y:=Row3 + 180, Width:=yj, Height:=im)
        Else
            e.Graphics.DrawImage(Ime7, Column1 - 4, Row3 + 186, WidthR, HeightR)
        End If

        RGB(1) = strRGB(8).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(8).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(8).Length
        ColorF0 = Mid(strRGB(8), 1, RGB(1))
        ColorF1 = Mid(strRGB(8), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(8), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Slot 8 is in the middle of the third row.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column2 - 10, Y:=Row3 + 180, Width:=yj, Height:=im)
        ColorBrush.Dispose()
        Dim Ime8 As Image = PictureBox8.Image
        If Ime8 Is Nothing Then
            Dim ColorBrush4 As Brush = Brushes.White
            e.Graphics.FillRectangle(Brush:=ColorBrush4, X:=Column2 - 10, Y:=Row3 + 180, Width:=yj, Height:=im)
        Else
            e.Graphics.DrawImage(Ime8, Column2 - 4, Row3 + 186, WidthR, HeightR)
        End If

        RGB(1) = strRGB(9).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(9).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(9).Length
        ColorF0 = Mid(strRGB(9), 1, RGB(1))
        ColorF1 = Mid(strRGB(9), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(9), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Slot 9 is on the right of the third row.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column3 - 10, Y:=Row3 + 180, Width:=yj, Height:=im)
        ColorBrush.Dispose()
        Dim Ime9 As Image = PictureBox9.Image
        If Ime9 Is Nothing Then
            Dim ColorBrush4 As Brush = Brushes.White
            e.Graphics.FillRectangle(Brush:=ColorBrush4, X:=Column3 - 10, Y:=Row3 + 180, Width:=yj, Height:=im)
        Else
            e.Graphics.DrawImage(Ime9, Column3 - 4, Row3 + 186, WidthR, HeightR)
        End If

        RGB(1) = strRGB(10).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(10).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(10).Length
        ColorF0 = Mid(strRGB(10), 1, RGB(1))
        ColorF1 = Mid(strRGB(10), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(10), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Slot 10 is the only single-width frame in the bottom row, at x 47 and y 875.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column1 - 10, Y:=Row4 + 180, Width:=yj, Height:=im)
        ColorBrush.Dispose()
        Dim Ime10 As Image = PictureBox10.Image
        If Ime10 Is Nothing Then
            Dim ColorBrush4 As Brush = Brushes.White
            e.Graphics.FillRectangle(Brush:=ColorBrush4, X:=Column1 - 10, Y:=Row4 + 180, Width:=yj, Height:=im)
        Else
            e.Graphics.DrawImage(Ime10, Column1 - 4, Row4 + 186, WidthR, HeightR)
        End If

        RGB(1) = strRGB(11).IndexOf(",")         'RGBの1個目のコンマの数値番号を求め
        RGB(2) = strRGB(11).LastIndexOf(",")         'RGBの2個目のコンマの数値番号を求め
        RGBLen = strRGB(11).Length
        ColorF0 = Mid(strRGB(11), 1, RGB(1))
        ColorF1 = Mid(strRGB(11), RGB(1) + 2, (RGB(2) - RGB(1) - 1))
        ColorF2 = Mid(strRGB(11), RGB(2) + 2, (RGBLen - RGB(2) - 1))
        ColorBrush = New SolidBrush(Color.FromArgb(ColorF0, ColorF1, ColorF2))
        ' Slot 11's frame is 381 + 72 = 453 units wide, running from x 294 to 747. That is the
        ' right edge of the third column's frame (541 + 206), so it covers both the middle and
        ' right columns of the bottom row.
        e.Graphics.FillRectangle(Brush:=ColorBrush, X:=Column2 - 10, Y:=Row4 + 180, Width:=381 + 72, Height:=im)
        ColorBrush.Dispose()
        ' Slot 11 prints its BackgroundImage, not its Image. It gets no white fill when that is
        ' empty, so the frame colour then covers the whole area.
        Dim Ime11 As Image = PictureBox11.BackgroundImage
        If Ime11 IsNot Nothing Then
            ' A fixed width of 442 starting at x 298 ends at 740, 7 units inside the frame's right
            ' edge; the height still follows HeightR.
            e.Graphics.DrawImage(Ime11, Column2 - 4, Row4 + 186, 442, HeightR)
        End If

        ' Releases the hold on TextTitle.png that FromFile took.
        FC1.Dispose()

        ' The credit text sits at y 1100, below the bottom frame row, which ends at 875 + 206 =
        ' 1081.
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 395 + Base1, 1100)

        '印刷が終わったことを伝える
        e.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Shows FormBc02, whose RichTextBox1 is the control Start rendered into the title files that
    ''' PrintPage draws.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.Show()
    End Sub

    ''' <summary>
    ''' Handles a drop on slot 1 in one of two ways, chosen by intMove. In a slot-to-slot move (1),
    ''' it takes the dragged bitmap, disposing whatever slot 1 showed, and takes over the source's
    ''' file name through CheckPic. From outside (0, with intDrag 1), it loads the downloaded
    ''' pic.png and records the clipboard text as the slot's name. Any error jumps to L0, skipping
    ''' the rest of the load, but the clean-up after L0 still runs.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        On Error GoTo L0
        Dim img() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox1
            If intMove = 1 Then
                ' The source slot's QueryContinueDrag has already emptied it on Drop, so CheckPic
                ' finds it as the slot with a name and no image. Dropping a slot onto itself goes
                ' the same way: the image is put back, CheckPic finds nothing, and the name stays.
                SChangeImage(PictureBox1, CType(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                ' When no name is found, slot 1 keeps its previous name even though its image has
                ' changed. For example, dragging in an image from a slot whose name was empty
                ' leaves slot 1's old name in place.
                If ImageFileName(0) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then 'ファイルエクスプローラーあるいはwebからのドロップの場合
                    ' DragEnter has always just run GetimgFileName, so intDrag is 1 at every
                    ' outside drop. Any outside drag, whether it carries a file list or not,
                    ' therefore takes this branch and loads pic.png.
                    If intDrag = 1 Then 'webからのドロップの場合
                        ' If pic.png is missing or unreadable, FromFile throws before SChangeImage
                        ' runs, so the jump to L0 leaves slot 1 unchanged.
                        SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' Saving to Image01.png and reloading through CreateImage lets the
                        ' FromFile image be disposed. That releases pic.png for the next download,
                        ' while the slot keeps a copy that holds no file open.
                        PictureBox1.Image.Save(strPath0 + "Image01.png")
                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing
                        PictureBox1.Image = CreateImage(strPath0 + "Image01.png")
                        ' The clipboard text becomes the slot's name, which CheckPic carries along
                        ' when the image is later moved to another slot.
                        ImageFileName(1) = My.Computer.Clipboard.GetText()
                    Else 'ファイルエクスプローラーからのドロップの場合 
                    End If
                End If
            End If
        End With
L0:
1000:

        ' Runs after every drop, including drops whose load failed and jumped to L0.
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

        ' The file can be deleted because CreateImage has already closed its stream; the
        ' lower-case name matches Image01.png because Windows paths ignore case. After a
        ' slot-to-slot move no such file exists, so nothing is deleted.
        strPath00 = strPath0 & "image01.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub


    ''' <summary>
    ''' Sets the drag effect for slot 1, but first downloads pic.png through GetimgFileName, even
    ''' for slot-to-slot drags. A move (intMove 1) is accepted as Move only when Bitmap data is
    ''' present. An outside drag is accepted as Copy.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                ' GetimgFileName has just set intDrag to 1, so this test does not reject the drag,
                ' and a non-file outside drag keeps the Copy effect.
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
    ''' Runs on the source slot while its drag is in progress, and logs each action to the console.
    ''' Releasing the button reports Drop: for a slot-to-slot drag the picture is then cleared
    ''' without being disposed, which is what lets CheckPic find this slot. Escape reports Cancel
    ''' and leaves the picture in place.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox1.Image = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' A drag can only start from a slot that shows an image. intMove 1 then marks the drag as
    ''' slot-to-slot for DragEnter and DragDrop.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If PictureBox1.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    ''' <summary>
    ''' The first move after MouseDown starts the drag, with the slot's image as the data.
    ''' DoDragDrop returns only when the drag ends, after any target's DragDrop has run. CheckPic
    ''' then clears the name of any slot left with a name but no image, and the flags are reset so
    ''' the next drop from outside is treated as one.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Slot 2's drop follows the same rules as slot 1's: a move takes the bitmap and puts the
    ''' source's name in ImageFileName(2), and an outside drop loads pic.png through an Image02.png
    ''' round trip and names the slot from the clipboard.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox2.DragDrop
        On Error GoTo L0
        Dim img() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox2
            If intMove = 1 Then
                SChangeImage(PictureBox2, CType(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(2) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then 'webからのドロップの場合
                        ' A missing pic.png throws here and jumps to L0, leaving slot 2 as it was.
                        SChangeImage(PictureBox2, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' The round trip lets the FromFile image be disposed, so pic.png is free
                        ' for the next DragEnter's download.
                        PictureBox2.Image.Save(strPath0 + "Image02.png")
                        PictureBox2.Image.Dispose()
                        PictureBox2.Image = Nothing
                        PictureBox2.Image = CreateImage(strPath0 + "Image02.png")
                        ImageFileName(2) = My.Computer.Clipboard.GetText()
                    Else 'ファイルエクスプローラーからのドロップの場合 
                    End If
                End If
            End If
        End With
L0:
1000:
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        ' This deletes the Image02.png written above; CreateImage has already closed it.
        strPath00 = strPath0 & "image02.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Downloads pic.png on every entry into slot 2, then accepts Bitmap data as Move during a
    ''' slot-to-slot drag and anything else from outside as Copy.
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
    ''' On Drop during a slot-to-slot drag, slot 2 is emptied without disposal so that CheckPic
    ''' picks up its name; on Cancel the slot is left unchanged.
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
    ''' Only a slot that shows an image can start a drag.
    ''' </summary>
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
            ' Blocks until the drop or cancel, then reconciles the names through CheckPic before
            ' the flags are reset.
            PictureBox2.DoDragDrop(PictureBox2.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Slot 3's drop works like slot 1's, with index 3 and the temporary file Image03.png; Zoom is
    ''' set both before the load and after L0.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox3.DragDrop
        On Error GoTo L0
        Dim img() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox3
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox3, CType(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(3) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then 'webからのドロップの場合
                        ' If pic.png cannot be read, the error jumps to L0 and slot 3 keeps its
                        ' old image.
                        SChangeImage(PictureBox3, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' The save, dispose and reload sequence releases the hold on pic.png, and
                        ' the slot keeps an unlocked copy.
                        PictureBox3.Image.Save(strPath0 + "Image03.png")
                        PictureBox3.Image.Dispose()
                        PictureBox3.Image = Nothing
                        PictureBox3.Image = CreateImage(strPath0 + "Image03.png")
                        ' The clipboard text is stored as slot 3's name for later moves to carry
                        ' along.
                        ImageFileName(3) = My.Computer.Clipboard.GetText()
                    Else 'ファイルエクスプローラーからのドロップの場合
                    End If
                End If
            End If
        End With
L0:
1000:
        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image03.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' The first step downloads pic.png, even when the drag comes from another slot.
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
    ''' A Drop during a slot-to-slot drag empties slot 3 without disposing its image, so CheckPic
    ''' recognises it as the source.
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
    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            ' After DoDragDrop returns, CheckPic clears the name of any slot that lost its image.
            PictureBox3.DoDragDrop(PictureBox3.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Slot 4's drop takes the source's name into ImageFileName(4) on a move, or loads pic.png
    ''' through Image04.png on an outside drop.
    ''' </summary>
    Private Sub PictureBox4_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox4.DragDrop
        On Error GoTo L0
        Dim img() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox4
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox4, CType(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(4) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then 'webからのドロップの場合
                        ' Any error in the load jumps to L0; the temporary file is still deleted
                        ' there if it exists.
                        SChangeImage(PictureBox4, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox4.Image.Save(strPath0 + "Image04.png")
                        PictureBox4.Image.Dispose()
                        PictureBox4.Image = Nothing
                        PictureBox4.Image = CreateImage(strPath0 + "Image04.png")
                        ImageFileName(4) = My.Computer.Clipboard.GetText()
                    Else 'ファイルエクスプローラーからのドロップの場合
                    End If
                End If
            End If
        End With
L0:
1000:
        PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
        ' Deleting Image04.png is possible because CreateImage copied it and closed the file.
        strPath00 = strPath0 & "image04.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Because GetimgFileName runs first, every drag entering slot 4 triggers a download.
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
    ''' On Drop, slot 4 is emptied without disposal so that CheckPic can move its name to the
    ''' target.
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
    Private Sub PictureBox4_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            ' The drag carries slot 4's image as Bitmap data, which is what DragEnter checks for
            ' when intMove is 1.
            PictureBox4.DoDragDrop(PictureBox4.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Slot 5's drop follows slot 1's rules, using index 5 and Image05.png.
    ''' </summary>
    Private Sub PictureBox5_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox5.DragDrop
        On Error GoTo L0
        Dim img() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox5
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox5, CType(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(5) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then 'webからのドロップの場合
                        SChangeImage(PictureBox5, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' The round trip through Image05.png releases pic.png for the next
                        ' download.
                        PictureBox5.Image.Save(strPath0 + "Image05.png")
                        PictureBox5.Image.Dispose()
                        PictureBox5.Image = Nothing
                        PictureBox5.Image = CreateImage(strPath0 + "Image05.png")
                        ' Slot 5's name comes from the clipboard text.
                        ImageFileName(5) = My.Computer.Clipboard.GetText()
                    Else 'ファイルエクスプローラーからのドロップの場合 
                    End If
                End If
            End If
        End With
L0:
1000:
        PictureBox5.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image05.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' A slot-to-slot drag is accepted as Move only when it carries a bitmap.
    ''' </summary>
    Private Sub PictureBox5_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox5.DragEnter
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
    ''' On Drop, slot 5's picture is cleared without being disposed, marking it as the drag source
    ''' for CheckPic.
    ''' </summary>
    Private Sub PictureBox5_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox5.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox5.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox5_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseDown
        If PictureBox5.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    Private Sub PictureBox5_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            ' Blocks for the length of the drag; CheckPic then clears the name of any emptied
            ' slot.
            PictureBox5.DoDragDrop(PictureBox5.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Slot 6's drop follows slot 1's rules, using index 6 and Image06.png.
    ''' </summary>
    Private Sub PictureBox6_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox6.DragDrop
        On Error GoTo L0
        Dim img() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox6
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox6, CType(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(6) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then 'webからのドロップの場合
                        ' If pic.png is missing, the error jump leaves slot 6 unchanged.
                        SChangeImage(PictureBox6, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' Saving and reloading through CreateImage frees pic.png for the next
                        ' download.
                        PictureBox6.Image.Save(strPath0 + "Image06.png")
                        PictureBox6.Image.Dispose()
                        PictureBox6.Image = Nothing
                        PictureBox6.Image = CreateImage(strPath0 + "Image06.png")
                        ImageFileName(6) = My.Computer.Clipboard.GetText()
                    Else 'ファイルエクスプローラーからのドロップの場合 
                    End If
                End If
            End If
        End With
L0:
1000:
        PictureBox6.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image06.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Downloads pic.png, then chooses Move for a bitmap dragged from another slot or Copy for a
    ''' drag from outside.
    ''' </summary>
    Private Sub PictureBox6_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox6.DragEnter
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
    ''' On Drop, slot 6 is emptied without disposal so CheckPic can find it as the source.
    ''' </summary>
    Private Sub PictureBox6_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox6.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox6.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox6_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseDown
        If PictureBox6.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    Private Sub PictureBox6_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            ' CheckPic after the drag clears the name of any slot left without an image.
            PictureBox6.DoDragDrop(PictureBox6.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
    End Sub
    ''' <summary>
    ''' Slot 7's drop follows slot 1's rules, using index 7 and Image07.png.
    ''' </summary>
    Private Sub PictureBox7_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox7.DragDrop
        On Error GoTo L0
        Dim img() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox7
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                ' Any image slot 7 already showed is disposed here, and its name is replaced only
                ' if CheckPic finds a source name.
                SChangeImage(PictureBox7, CType(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(7) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then 'webからのドロップの場合
                        SChangeImage(PictureBox7, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' This save and reload is what releases the lock on pic.png.
                        PictureBox7.Image.Save(strPath0 + "Image07.png")
                        PictureBox7.Image.Dispose()
                        PictureBox7.Image = Nothing
                        PictureBox7.Image = CreateImage(strPath0 + "Image07.png")
                        ImageFileName(7) = My.Computer.Clipboard.GetText()
                    Else 'ファイルエクスプローラーからのドロップの場合 
                    End If
                End If
            End If
        End With
L0:
1000:
        PictureBox7.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image07.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Every entry into slot 7 starts a new download of pic.png.
    ''' </summary>
    Private Sub PictureBox7_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox7.DragEnter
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
    ''' On Drop, slot 7 is emptied without disposing its image; Escape (Cancel) leaves it in place.
    ''' </summary>
    Private Sub PictureBox7_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox7.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox7.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox7_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseDown
        If PictureBox7.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    Private Sub PictureBox7_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            ' When the drag ends, CheckPic clears the name of any emptied slot.
            PictureBox7.DoDragDrop(PictureBox7.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Slot 8's drop follows slot 1's rules, using index 8 and Image08.png.
    ''' </summary>
    Private Sub PictureBox8_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox8.DragDrop
        On Error GoTo L0
        Dim img() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox8
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox8, CType(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(8) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then 'webからのドロップの場合
                        ' A failed read of pic.png jumps to L0 before SChangeImage runs, so slot 8
                        ' keeps its old image.
                        SChangeImage(PictureBox8, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox8.Image.Save(strPath0 + "Image08.png")
                        PictureBox8.Image.Dispose()
                        PictureBox8.Image = Nothing
                        PictureBox8.Image = CreateImage(strPath0 + "Image08.png")
                        ' Slot 8's name comes from the clipboard text.
                        ImageFileName(8) = My.Computer.Clipboard.GetText()
                    Else 'ファイルエクスプローラーからのドロップの場合 
                    End If
                End If
            End If
        End With
L0:
1000:
        PictureBox8.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image08.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' A slot-to-slot drag is accepted as Move only when Bitmap data is present.
    ''' </summary>
    Private Sub PictureBox8_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox8.DragEnter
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
    ''' On Drop, slot 8 is emptied so CheckPic can identify it as the drag source.
    ''' </summary>
    Private Sub PictureBox8_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox8.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox8.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox8_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseDown
        If PictureBox8.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    Private Sub PictureBox8_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            ' CheckPic runs once the drag has finished.
            PictureBox8.DoDragDrop(PictureBox8.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Slot 9's drop follows slot 1's rules, using index 9 and Image09.png.
    ''' </summary>
    Private Sub PictureBox9_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox9.DragDrop
        On Error GoTo L0
        Dim img() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox9
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox9, CType(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(9) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then 'webからのドロップの場合
                        SChangeImage(PictureBox9, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' The round trip through Image09.png frees pic.png for the next download.
                        PictureBox9.Image.Save(strPath0 + "Image09.png")
                        PictureBox9.Image.Dispose()
                        PictureBox9.Image = Nothing
                        PictureBox9.Image = CreateImage(strPath0 + "Image09.png")
                        ImageFileName(9) = My.Computer.Clipboard.GetText()
                    Else 'ファイルエクスプローラーからのドロップの場合 
                    End If
                End If
            End If
        End With
L0:
1000:
        PictureBox9.SizeMode = PictureBoxSizeMode.Zoom
        ' Image09.png is deleted after every drop if it exists.
        strPath00 = strPath0 & "image09.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Downloads pic.png first, then picks the drag effect.
    ''' </summary>
    Private Sub PictureBox9_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox9.DragEnter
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
    ''' On Drop, slot 9 is emptied without disposal to mark it as the source.
    ''' </summary>
    Private Sub PictureBox9_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox9.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox9.Image = Nothing
            End If
        End If
    End Sub
    Private Sub PictureBox9_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseDown
        If PictureBox9.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    Private Sub PictureBox9_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            ' Once the drag completes, CheckPic clears the name of any slot left without an image.
            PictureBox9.DoDragDrop(PictureBox9.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Slot 10's drop follows slot 1's rules, using index 10 and Image10.png; it is the last slot
    ''' that takes drops here.
    ''' </summary>
    Private Sub PictureBox10_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox10.DragDrop
        On Error GoTo L0
        Dim img() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox10
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox10, CType(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(10) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then 'webからのドロップの場合
                        ' If pic.png cannot be loaded, slot 10 stays as it was.
                        SChangeImage(PictureBox10, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox10.Image.Save(strPath0 + "Image10.png")
                        PictureBox10.Image.Dispose()
                        PictureBox10.Image = Nothing
                        ' The reloaded copy holds neither pic.png nor Image10.png open, so both
                        ' can be replaced or deleted.
                        PictureBox10.Image = CreateImage(strPath0 + "Image10.png")
                        ImageFileName(10) = My.Computer.Clipboard.GetText()
                    Else 'ファイルエクスプローラーからのドロップの場合
                    End If
                End If
            End If
        End With
L0:
1000:
        PictureBox10.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image10.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Each entry into slot 10 downloads pic.png before the effect is chosen.
    ''' </summary>
    Private Sub PictureBox10_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox10.DragEnter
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
    ''' On Drop, slot 10 is emptied without disposing its image so that CheckPic can find it.
    ''' </summary>
    Private Sub PictureBox10_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox10.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox10.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox10_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseDown
        If PictureBox10.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    Private Sub PictureBox10_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            ' CheckPic runs when the drag has finished, and the flags are then reset.
            PictureBox10.DoDragDrop(PictureBox10.Image, DragDropEffects.Move Or DragDropEffects.Copy)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Picks the frame colour for slot 1. Cancel leaves both the swatch and strRGB(1) unchanged. OK
    ''' stores the components as decimal text, so R=12, G=0, B=255 becomes "12,0,255", which
    ''' PrintPage splits at the commas.
    ''' </summary>
    Private Sub PictureBox101_Click(sender As Object, e As EventArgs) Handles PictureBox101.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox101.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox101.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(1) = r & "," & g & "," & b
        End If
    End Sub
    ''' <summary>
    ''' Frame colour for slot 2, in the middle of the top row.
    ''' </summary>
    Private Sub PictureBox102_Click(sender As Object, e As EventArgs) Handles PictureBox102.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox102.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox102.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(2) = r & "," & g & "," & b
        End If
    End Sub
    ''' <summary>
    ''' Frame colour for slot 3, on the right of the top row.
    ''' </summary>
    Private Sub PictureBox103_Click(sender As Object, e As EventArgs) Handles PictureBox103.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox103.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox103.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(3) = r & "," & g & "," & b
        End If
    End Sub
    ''' <summary>
    ''' Frame colour for slot 4, stored in strRGB(4).
    ''' </summary>
    Private Sub PictureBox104_Click(sender As Object, e As EventArgs) Handles PictureBox104.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox104.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox104.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(4) = r & "," & g & "," & b
        End If
    End Sub
    ''' <summary>
    ''' Frame colour for slot 5, stored in strRGB(5).
    ''' </summary>
    Private Sub PictureBox105_Click(sender As Object, e As EventArgs) Handles PictureBox105.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox105.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox105.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(5) = r & "," & g & "," & b
        End If
    End Sub
    ''' <summary>
    ''' Frame colour for slot 6, stored in strRGB(6).
    ''' </summary>
    Private Sub PictureBox106_Click(sender As Object, e As EventArgs) Handles PictureBox106.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox106.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox106.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(6) = r & "," & g & "," & b
        End If
    End Sub
    ''' <summary>
    ''' Frame colour for slot 7, stored in strRGB(7).
    ''' </summary>
    Private Sub PictureBox107_Click(sender As Object, e As EventArgs) Handles PictureBox107.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox107.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox107.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(7) = r & "," & g & "," & b
        End If
    End Sub
    ''' <summary>
    ''' Frame colour for slot 8, stored in strRGB(8).
    ''' </summary>
    Private Sub PictureBox108_Click(sender As Object, e As EventArgs) Handles PictureBox108.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox108.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox108.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(8) = r & "," & g & "," & b
        End If
    End Sub
    ''' <summary>
    ''' Frame colour for slot 9, stored in strRGB(9).
    ''' </summary>
    Private Sub PictureBox109_Click(sender As Object, e As EventArgs) Handles PictureBox109.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox109.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox109.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(9) = r & "," & g & "," & b
        End If
    End Sub
    ''' <summary>
    ''' Frame colour for slot 10, at the left of the bottom row.
    ''' </summary>
    Private Sub PictureBox110_Click(sender As Object, e As EventArgs) Handles PictureBox110.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox110.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox110.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(10) = r & "," & g & "," & b
        End If
    End Sub
    ''' <summary>
    ''' Frame colour for slot 11, which fills the whole wide frame in PrintPage whenever slot 11 has
    ''' no BackgroundImage.
    ''' </summary>
    Private Sub PictureBox111_Click(sender As Object, e As EventArgs) Handles PictureBox111.Click
        Dim btn As DialogResult = ColorDialog1.ShowDialog()
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox111.BackColor = ColorDialog1.Color
        End If
        If btn = System.Windows.Forms.DialogResult.OK Then
            PictureBox111.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(11) = r & "," & g & "," & b
        End If
    End Sub

End Class
