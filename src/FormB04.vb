' Runs one seven-cell board and prints it as a single page. Cells PictureBox1 to PictureBox7 take
' pictures by drag and drop, PictureBox8 holds a fixed picture, PictureBox11 to PictureBox18 pick
' frame colours, and PictureBox0 opens the title editor. An external drag goes DragEnter, then
' GetimgFileName downloads pic.png, then DragDrop loads it through CreateImage and stores the
' clipboard name in ImageFileName. A move between cells goes MouseDown, then MouseMove and
' DoDragDrop, then the source's QueryContinueDrag empties the source, then the target's DragDrop
' and CheckPic carry the name along. The shared flags intMove and intDrag choose each drop's
' branch, so that event order matters.
Imports System.IO
Imports System.IO.Compression
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

''' <summary>
''' Form2's Open reaches this form late-bound, through strRGB, ImageFileName, CreateImage and cells
''' found by the name "PictureBox" plus a number, so those names and their public access are part of
''' how saved boards come back.
''' </summary>
Public Class FormB04
    ''' <summary>
    ''' Is 1 from a MouseDown on a filled cell until that cell's MouseMove returns from DoDragDrop.
    ''' While it is 1, DragEnter accepts only Bitmap data as Move and DragDrop takes the move branch
    ''' instead of loading pic.png.
    ''' </summary>
    Private intMove As Integer
    ''' <summary>
    ''' MouseDown, MouseMove and ImageDelete set this to 0; while it is 1, MouseMove returns before
    ''' starting any drag or clearing the other flags.
    ''' </summary>
    Private intDelete As Integer
    ''' <summary>
    ''' The download address GetimgFileName builds from the catalogue folder setting and the
    ''' clipboard text; a drop that loads the picture sets it back to Nothing.
    ''' </summary>
    Private wvFaleName As String
    ''' <summary>
    ''' Set by MouseDown only on a cell that shows a picture, so the first MouseMove after it starts
    ''' the drag; every MouseMove that gets past the intDelete check clears it.
    ''' </summary>
    Private MouseIsDown As Boolean = False
    ''' <summary>
    ''' A value of 1 lets the next external drop load pic.png. GetimgFileName and ImageDelete set
    ''' it, and the drop that loads clears it, so one DragEnter feeds at most one load.
    ''' </summary>
    Dim intDrag As Integer
    ''' <summary>
    ''' The pic.png path in strPath0: GetimgFileName downloads into it and every cell's external
    ''' drop reads it.
    ''' </summary>
    Dim strFilePic As String
    ''' <summary>
    ''' The working folder for pic.png and each cell's short-lived ImageNN.png copy; Start sets it,
    ''' so Start has to run before any drag reaches a cell.
    ''' </summary>
    Dim strPath0 As String
    ''' <summary>
    ''' The temporary copy that a drop handler deletes at its L0 label, rebuilt by each handler from
    ''' its own cell number.
    ''' </summary>
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Eleven colour strings in the form "R,G,B", index 0 to 10. Index 0 is the page colour, and
    ''' index k from 1 to 8 is set by the Click of PictureBox(10 + k) and painted by PrintPage
    ''' behind cell k (k = 8: behind PictureBox8).
    ''' </summary>
    Public strRGB(10) As String
    ''' <summary>
    ''' Index 1 to 7 holds the name of the picture in that cell, taken from the clipboard on an
    ''' external drop and carried along on a move. Index 0 is CheckPic's scratch slot for the name
    ''' of a cell that has just been emptied.
    ''' </summary>
    Public ImageFileName(10) As String

    'ファイルイメージをイメージオブジェクトに変換する関数
    Public Shared Function CreateImage(ByVal filename As String) As Image
        ' The file is read into memory and closed before returning, so the image does not keep
        ' the file open; the memory stream stays with the image for its life. The
        ' drop handlers delete that same file right after loading it.
        Dim fs As New MemoryStream(File.ReadAllBytes(filename))
        ' A missing file makes ReadAllBytes throw, and bytes that are not an image make FromStream
        ' throw; in the drop handlers either error jumps to L0 and the cell keeps what
        ' SChangeImage put there.
        Dim img As Image = Image.FromStream(fs)

        Return img
    End Function
    ''' <summary>
    ''' Resets the board. Disposes the pictures in cells 1 to 7, clears the file names, sets the
    ''' colour strings to "210,210,210" with the page colour white, and sets intDrag so the next
    ''' drop loads a new picture. The fixed picture in PictureBox8 and the frame colours on screen
    ''' are left unchanged.
    ''' </summary>
    Public Sub ImageDelete()
        ' Each picture is disposed before its reference is cleared, so its bitmap is released now
        ' rather than when the garbage collector runs; PictureBox8 and its background picture are
        ' not touched.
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
        ' Only indices 0 to 9 are reset, so index 10 of both arrays keeps whatever it held, and
        ' strRGB(9) gets the grey as well.
        For i As Integer = 0 To 9
            ImageFileName(i) = ""
            strRGB(i) = "210,210,210"
        Next
        ' FormB04_Load runs this after Start, so this white replaces the "250,250,250" that Start
        ' wrote and matches the white BackColor that Start set.
        strRGB(0) = "255,255,255"
        ' Clearing intMove and intDelete means the next drop after a reset takes the new-picture
        ' branch, and intDrag 1 lets that drop load pic.png without waiting for a fresh DragEnter.
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub
    ''' <summary>
    ''' Every cell's DragEnter calls this, including drags between cells, so each drag entering a
    ''' cell downloads pic.png again and sets intDrag to 1 before the drop effect is chosen.
    ''' </summary>
    Public Sub GetimgFileName()
        intDrag = 1
        Dim myWebClient As System.Net.WebClient = Nothing
        ' The clipboard text is used as the picture's file name. For example, a clipboard holding
        ' a.png gives the catalogue folder setting followed by png_files/a.png. The drop handler
        ' later stores the same text in ImageFileName.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText
        strFilePic = strPath0 & "pic.png"
        ' New Uri needs an absolute address, so the catalogue folder setting together with the
        ' clipboard text has to form one before any download is tried.
        Dim myUri As System.Uri = New System.Uri(wvFaleName)
        myWebClient = New System.Net.WebClient()
        ' DownloadFile returns only after the file is written, to the same
        ' pic.png path the drop handler reads.
        Try
            ' A WebException is swallowed. The drop that follows then reads whatever pic.png holds
            ' at that moment, and a missing or unreadable pic.png sends that drop to its L0 label.
            myWebClient.DownloadFile(myUri, strFilePic)
        Catch ex As System.Net.WebException
        End Try
        ' Reached after a successful download and after a caught WebException alike, since the
        ' Catch does not rethrow.
        myWebClient.Dispose()
    End Sub
    ''' <summary>
    ''' Sets the form's fixed state: window position, paths, drop targets, default colours and a
    ''' blank title file. FormB04_Load calls it before ImageDelete.
    ''' </summary>
    Public Sub Start()
        ' Fixed screen position in pixels: left edge at 600, top at 10.
        Me.Left = 600
        Me.Top = 10

        ' This form's own strPathMain field; strPath0, derived from it, is the temporary folder
        ' used by GetimgFileName and the drop handlers.
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\"
        ' Only cells 1 to 7 accept drops; PictureBox8 keeps its fixed picture, and the colour
        ' boxes only react to clicks.
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True
        PictureBox4.AllowDrop = True
        PictureBox5.AllowDrop = True
        PictureBox6.AllowDrop = True
        PictureBox7.AllowDrop = True
        ' Numbers joined with commas give the "R,G,B" form that the colour clicks write and
        ' PrintPage parses, here "250,250,250" for the page and "210,210,210" for frames 1 to 8.
        strRGB(0) = 250 & "," & 250 & "," & 250
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210
        strRGB(3) = 210 & "," & 210 & "," & 210
        strRGB(4) = 210 & "," & 210 & "," & 210
        strRGB(5) = 210 & "," & 210 & "," & 210
        strRGB(6) = 210 & "," & 210 & "," & 210
        strRGB(7) = 210 & "," & 210 & "," & 210
        strRGB(8) = 210 & "," & 210 & "," & 210

        ' The screen colours match the strings: a white page, and 210 grey in boxes 11 to 18,
        ' which stand for strRGB(1) to strRGB(8).
        Me.BackColor = Color.FromArgb(255, 255, 255)
        FormBc01.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)
        PictureBox11.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox12.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox13.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox14.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox15.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox16.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox17.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox18.BackColor = Color.FromArgb(210, 210, 210)
        ' Marks the title as new for the title editor; Form2's Open sets strKubun to "" after it
        ' has restored a saved title.
        Form2.strKubun = "new"

        'テキストボックスの設定
        FormBc01.RichTextBox1.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        FormBc01.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        ' A blank title is written as TextTitle0.png and .rtf in the b04 picture folder and then
        ' copied over TextTitle.png and .rtf. Those are the files PrintPage draws and Form2's Open
        ' restores into, so a fresh board prints an empty title instead of one left from before.
        FormBc01.SaveControlImage(FormBc01.RichTextBox1, "c:\weldatec-mimenix\cbpic\b04\TextTitle0.png")
        FormBc01.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b04\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        File.Copy("c:\weldatec-mimenix\cbpic\b04\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\b04\TextTitle.rtf", True)
        File.Copy("c:\weldatec-mimenix\cbpic\b04\TextTitle0.png", "c:\weldatec-mimenix\cbpic\b04\TextTitle.png", True)
    End Sub
    Private Sub FormB04_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The title box is emptied before Start, so the title files that Start writes come from an
        ' empty box.
        FormBc01.RichTextBox1.Text = ""
        FormBc01.RichTextBox1.Text = Nothing
        ' Start sets paths and colours first; ImageDelete then empties the cells and sets intDrag
        ' to 1, leaving strRGB(0) white.
        Start()
        ImageDelete()
    End Sub
    ''' <summary>
    ''' Finds the cell whose picture was just taken away: one with a name in ImageFileName but no
    ''' Image. That name goes to ImageFileName(0) and the cell's entry is cleared. With no such
    ''' cell, index 0 stays empty; with several, every one is cleared and the highest cell's name is
    ''' kept. Example: when cell 2 holding "a.png" is moved to cell 5, QueryContinueDrag has set
    ''' PictureBox2.Image to Nothing, so "a.png" goes to index 0 and cell 5's DragDrop copies it to
    ''' ImageFileName(5).
    ''' </summary>
    Public Sub CheckPic()
        ' Index 0 is cleared first, so a name left from an earlier call is not copied into the
        ' target cell.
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
    End Sub
    ''' <summary>
    ''' Puts newImage, possibly Nothing, into the box and disposes the old image only after the box
    ''' has stopped showing it, so the box does not paint a disposed image. In a move, the dropped
    ''' image is the source cell's own object, and the source was emptied without Dispose, so the
    ''' moving picture is not disposed here.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
        With myPictureBox
            Dim oldImage As Image = .Image
            If Not oldImage Is Nothing Then
                .Image = newImage
                oldImage.Dispose()
                oldImage = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub
    ''' <summary>
    ''' Handles both kinds of drop on cell 1. With intMove 1, the drag came from a cell of this form
    ''' and the Bitmap is taken from the drag data. With intMove 0 and intDrag 1, the drag is
    ''' external and pic.png is loaded. In every case the code at L0 runs last.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop
        'nullエラー処理
        Dim strFile As String()

        'ファイル選択時
        On Error GoTo L0
        ' Any error from here on, such as a missing pic.png or a Bitmap that is not there, jumps
        ' to L0 instead of leaving the handler.
        strFile = e.Data.GetData(DataFormats.FileDrop, False)
        Dim myPictureBox As PictureBox = PictureBox1

        If intMove = 1 Then
            ' Dropping cell 1 onto itself puts the same image back: QueryContinueDrag emptied the
            ' cell, SChangeImage refills it, and CheckPic then finds no empty named cell, so
            ' ImageFileName(1) keeps its name.
            SChangeImage(PictureBox1, CType(e.Data.GetData(DataFormats.Bitmap), Image))
            CheckPic()
            ' ImageFileName(0) is empty when the source cell had no name, and cell 1's own entry
            ' is then left as it was.
            If ImageFileName(0) <> "" Then
                ImageFileName(1) = ImageFileName(0)
            End If
        Else
            If intMove = 0 Then
                ' intDrag is 1 only between the download made by DragEnter and the first drop that
                ' loads, so a second drop without a new DragEnter falls into the empty Else.
                If intDrag = 1 Then
                    'ドラッグアンドドロップの時
                    SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0

                    ' Image.FromFile keeps pic.png locked for as long as its image lives, which
                    ' would stop the next download from overwriting it. Saving a copy, disposing
                    ' the loaded image and reloading the copy through CreateImage frees pic.png;
                    ' the copy is deleted at L0.
                    PictureBox1.Image.Save(strPath0 & "Image01.png")
                    PictureBox1.Image.Dispose()
                    PictureBox1.Image = Nothing
                    PictureBox1.Image = CreateImage(strPath0 & "Image01.png")

                    ' This is the same clipboard text GetimgFileName used for the download, so
                    ' ImageFileName(1) names the picture now shown; it is set only if the load
                    ' above succeeded.
                    ImageFileName(1) = My.Computer.Clipboard.GetText
                Else
                    'ドラッグアンドドロップしている時
                End If
            End If
        End If
        myPictureBox = Nothing
' Reached both after normal completion and, through On Error, after any failure, so Zoom and the
' clean-up of the temporary copy happen either way.
L0:
1000:
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        ' The lowercase image01.png names the same file as the Image01.png saved above, since
        ' Windows paths ignore case; after a move nothing was saved, and the Exists check skips
        ' the delete.
        strPath00 = strPath0 & "image01.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Runs for every drag entering cell 1. GetimgFileName downloads and sets intDrag to 1 before
    ''' the effect is chosen, which can hold up the drag cursor because DownloadFile blocks.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        ' Copy is the default. Because GetimgFileName has just set intDrag to 1, an external drag
        ' keeps Copy whatever data it carries.
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグアンドドロップの時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.None
                End If
            End If
        Else
            ' During a move, only data holding a Bitmap, which DoDragDrop of a cell's Image
            ' supplies, may drop, and the effect is Move; anything else gets None.
            If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a cell that shows a picture arms a drag. Pressing on an empty cell leaves intMove at 0,
    ''' so drops stay external.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        If PictureBox1.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' The first move after MouseDown calls DoDragDrop, which returns only when the drag ends, so
    ''' CheckPic runs after the target's DragDrop. Every call that gets past the intDelete check
    ''' clears MouseIsDown and intMove, ending move mode.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown = True Then
            PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            ' When the button is released away from every cell, QueryContinueDrag has already
            ' emptied cell 1 and no DragDrop ran, so this call moves its name to ImageFileName(0)
            ' and clears ImageFileName(1).
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Raised on the source cell while its drag runs. On release the action is Drop, and the cell
    ''' is emptied here before the target's DragDrop. The image is not disposed, because the target
    ''' receives that same object.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox1.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cell 2 follows cell 1's drag pattern: the same flags, and its own index 2 in ImageFileName.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        If PictureBox2.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' DoDragDrop offers both Copy and Move; during a move the target's DragEnter picks Move, and
    ''' that is the Bitmap branch its DragDrop then takes.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown = True Then
            PictureBox2.DoDragDrop(PictureBox2.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' The same two drop branches as cell 1. Here the picture lands in PictureBox2, its name in
    ''' ImageFileName(2), and its temporary copy is Image02.png.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox2.DragDrop
        'nullエラー処理
        Dim strFile As String()

        'ファイル選択時
        On Error GoTo L0
        strFile = e.Data.GetData(DataFormats.FileDrop, False)
        Dim myPictureBox As PictureBox = PictureBox2

        If intMove = 1 Then
            SChangeImage(PictureBox2, CType(e.Data.GetData(DataFormats.Bitmap), Image))
            CheckPic()
            ' Example: dragging cell 5, which holds "b.png", onto this cell gives ImageFileName(0)
            ' "b.png", so ImageFileName(2) becomes "b.png" and ImageFileName(5) becomes empty.
            If ImageFileName(0) <> "" Then
                ImageFileName(2) = ImageFileName(0)
            End If
        Else
            If intMove = 0 Then
                If intDrag = 1 Then
                    'ドラッグアンドドロップの時
                    SChangeImage(PictureBox2, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0

                    ' Each cell saves under its own number, so an error in one cell's drop cannot
                    ' leave a file that another cell's handler deletes.
                    PictureBox2.Image.Save(strPath0 & "Image02.png")
                    PictureBox2.Image.Dispose()
                    PictureBox2.Image = Nothing
                    PictureBox2.Image = CreateImage(strPath0 & "Image02.png")

                    ImageFileName(2) = My.Computer.Clipboard.GetText
                Else
                    'ドラッグアンドドロップしている時
                End If
            End If
        End If
        myPictureBox = Nothing
L0:
1000:
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image02.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Like the others, this cell's DragEnter downloads before setting the effect, so a drag that
    ''' only passes over several cells downloads once per cell entered.
    ''' </summary>
    Private Sub PictureBox2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox2.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグアンドドロップの時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.None
                End If
            End If
        Else
            If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        End If
    End Sub

    Private Sub PictureBox2_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox2.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        If PictureBox3.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown = True Then
            PictureBox3.DoDragDrop(PictureBox3.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 3 is the first cell that also sets Zoom before the branches; its picture goes to
    ''' PictureBox3, its name to ImageFileName(3), and its copy to Image03.png.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox3.DragDrop
        'nullエラー処理
        Dim strFile As String()

        'ファイル選択時
        On Error GoTo L0
        strFile = e.Data.GetData(DataFormats.FileDrop, False)
        Dim myPictureBox As PictureBox = PictureBox3
        ' Cells 3 to 7 stay in Zoom during the drop, so they keep their layout size; L0 always
        ' sets Zoom again, including after an error.
        myPictureBox.SizeMode = PictureBoxSizeMode.Zoom
        If intMove = 1 Then
            ' An image dropped back onto cell 3 from its own drag returns unchanged, as traced for
            ' cell 1, and its name stays.
            SChangeImage(PictureBox3, CType(e.Data.GetData(DataFormats.Bitmap), Image))
            CheckPic()
            If ImageFileName(0) <> "" Then
                ImageFileName(3) = ImageFileName(0)
            End If
        Else
            If intMove = 0 Then
                If intDrag = 1 Then
                    'ドラッグアンドドロップの時
                    SChangeImage(PictureBox3, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0

                    PictureBox3.Image.Save(strPath0 & "Image03.png")
                    PictureBox3.Image.Dispose()
                    PictureBox3.Image = Nothing
                    PictureBox3.Image = CreateImage(strPath0 & "Image03.png")

                    ImageFileName(3) = My.Computer.Clipboard.GetText
                Else
                    'ドラッグアンドドロップしている時
                End If
            End If
        End If
        myPictureBox = Nothing
L0:
1000:
        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image03.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    Private Sub PictureBox3_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox3.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグアンドドロップの時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.None
                End If
            End If
        Else
            If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        End If
    End Sub

    Private Sub PictureBox3_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox3.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox3.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        If PictureBox4.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown = True Then
            PictureBox4.DoDragDrop(PictureBox4.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 4's drop: PictureBox4, ImageFileName(4), Image04.png; PrintPage places it at the start
    ''' of row two.
    ''' </summary>
    Private Sub PictureBox4_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox4.DragDrop
        'nullエラー処理
        Dim strFile As String()

        'ファイル選択時
        On Error GoTo L0
        strFile = e.Data.GetData(DataFormats.FileDrop, False)
        Dim myPictureBox As PictureBox = PictureBox4
        myPictureBox.SizeMode = PictureBoxSizeMode.Zoom
        If intMove = 1 Then
            SChangeImage(PictureBox4, CType(e.Data.GetData(DataFormats.Bitmap), Image))
            CheckPic()
            If ImageFileName(0) <> "" Then
                ImageFileName(4) = ImageFileName(0)
            End If
        Else
            If intMove = 0 Then
                If intDrag = 1 Then
                    'ドラッグアンドドロップの時
                    SChangeImage(PictureBox4, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0

                    PictureBox4.Image.Save(strPath0 & "Image04.png")
                    PictureBox4.Image.Dispose()
                    PictureBox4.Image = Nothing
                    ' CreateImage copies Image04.png into memory, so the delete at L0 can remove
                    ' that file while PictureBox4 still shows the picture.
                    PictureBox4.Image = CreateImage(strPath0 & "Image04.png")

                    ImageFileName(4) = My.Computer.Clipboard.GetText
                Else
                    'ドラッグアンドドロップしている時
                End If
            End If
        End If
        myPictureBox = Nothing
L0:
1000:
        PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image04.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    Private Sub PictureBox4_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox4.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグアンドドロップの時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.None
                End If
            End If
        Else
            If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        End If
    End Sub

    Private Sub PictureBox4_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox4.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        If PictureBox5.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown = True Then
            PictureBox5.DoDragDrop(PictureBox5.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 5's drop: PictureBox5, ImageFileName(5), Image05.png, printed in the middle of row two.
    ''' </summary>
    Private Sub PictureBox5_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox5.DragDrop
        'nullエラー処理
        Dim strFile As String()

        'ファイル選択時
        On Error GoTo L0
        strFile = e.Data.GetData(DataFormats.FileDrop, False)
        Dim myPictureBox As PictureBox = PictureBox5
        myPictureBox.SizeMode = PictureBoxSizeMode.Zoom
        If intMove = 1 Then
            SChangeImage(PictureBox5, CType(e.Data.GetData(DataFormats.Bitmap), Image))
            CheckPic()
            If ImageFileName(0) <> "" Then
                ImageFileName(5) = ImageFileName(0)
            End If
        Else
            If intMove = 0 Then
                If intDrag = 1 Then
                    'ドラッグアンドドロップの時
                    SChangeImage(PictureBox5, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0

                    PictureBox5.Image.Save(strPath0 & "Image05.png")
                    PictureBox5.Image.Dispose()
                    PictureBox5.Image = Nothing
                    PictureBox5.Image = CreateImage(strPath0 & "Image05.png")
                    ' Set only after the load, save and reload have succeeded; an error before
                    ' this leaves ImageFileName(5) as it was.
                    ImageFileName(5) = My.Computer.Clipboard.GetText
                Else
                    'ドラッグアンドドロップしている時
                End If
            End If
        End If
        myPictureBox = Nothing
L0:
1000:
        PictureBox5.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image05.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    Private Sub PictureBox5_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox5.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグアンドドロップの時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.None
                End If
            End If
        Else
            If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        End If
    End Sub

    Private Sub PictureBox5_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox5.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox5.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown
        If PictureBox6.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown = True Then
            PictureBox6.DoDragDrop(PictureBox6.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 6's drop: PictureBox6, ImageFileName(6), Image06.png, printed at the end of row two.
    ''' </summary>
    Private Sub PictureBox6_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox6.DragDrop
        'nullエラー処理
        Dim strFile As String()

        'ファイル選択時
        On Error GoTo L0
        strFile = e.Data.GetData(DataFormats.FileDrop, False)
        Dim myPictureBox As PictureBox = PictureBox6
        myPictureBox.SizeMode = PictureBoxSizeMode.Zoom
        If intMove = 1 Then
            SChangeImage(PictureBox6, CType(e.Data.GetData(DataFormats.Bitmap), Image))
            CheckPic()
            If ImageFileName(0) <> "" Then
                ImageFileName(6) = ImageFileName(0)
            End If
        Else
            If intMove = 0 Then
                If intDrag = 1 Then
                    'ドラッグアンドドロップの時
                    SChangeImage(PictureBox6, Image.FromFile(strFilePic))
                    ' wvFaleName is cleared after each loaded picture, and GetimgFileName sets it
                    ' again on the next DragEnter.
                    wvFaleName = Nothing
                    intDrag = 0

                    PictureBox6.Image.Save(strPath0 & "Image06.png")
                    PictureBox6.Image.Dispose()
                    PictureBox6.Image = Nothing
                    PictureBox6.Image = CreateImage(strPath0 & "Image06.png")
                    ImageFileName(6) = My.Computer.Clipboard.GetText
                Else
                    'ドラッグアンドドロップしている時
                End If
            End If
        End If
        myPictureBox = Nothing
L0:
1000:
        PictureBox6.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image06.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    Private Sub PictureBox6_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox6.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグアンドドロップの時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.None
                End If
            End If
        Else
            If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        End If
    End Sub

    Private Sub PictureBox6_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox6.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox6.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseDown
        If PictureBox7.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown = True Then
            PictureBox7.DoDragDrop(PictureBox7.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 7's drop: PictureBox7, ImageFileName(7), Image07.png. PrintPage places this cell alone
    ''' in row three, column one.
    ''' </summary>
    Private Sub PictureBox7_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox7.DragDrop
        'nullエラー処理
        Dim strFile As String()

        'ファイル選択時
        On Error GoTo L0
        strFile = e.Data.GetData(DataFormats.FileDrop, False)
        Dim myPictureBox As PictureBox = PictureBox7
        myPictureBox.SizeMode = PictureBoxSizeMode.Zoom
        If intMove = 1 Then
            SChangeImage(PictureBox7, CType(e.Data.GetData(DataFormats.Bitmap), Image))
            CheckPic()
            If ImageFileName(0) <> "" Then
                ' When cell 7 receives a moved picture, CheckPic has already cleared the source's
                ' entry, so the name ends up in index 7 and only there.
                ImageFileName(7) = ImageFileName(0)
            End If
        Else
            If intMove = 0 Then
                If intDrag = 1 Then
                    'ドラッグアンドドロップの時
                    SChangeImage(PictureBox7, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0

                    PictureBox7.Image.Save(strPath0 & "Image07.png")
                    PictureBox7.Image.Dispose()
                    PictureBox7.Image = Nothing
                    PictureBox7.Image = CreateImage(strPath0 & "Image07.png")
                    ImageFileName(7) = My.Computer.Clipboard.GetText
                Else
                    'ドラッグアンドドロップしている時
                End If
            End If
        End If
        myPictureBox = Nothing
L0:
1000:
        PictureBox7.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image07.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    Private Sub PictureBox7_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox7.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグアンドドロップの時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.None
                End If
            End If
        Else
            If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                    'ドラッグアンドドロップしている時
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        End If
    End Sub

    Private Sub PictureBox7_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox7.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox7.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens ColorDialog1; on OK the box shows the colour and strRGB(1) stores it as "R,G,B", the
    ''' frame PrintPage paints behind cell 1. Cancel changes neither.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click
        ' ColorDialog1 is shared by all eight colour boxes and keeps its last Color, so it opens
        ' on the colour most recently picked in any box.
        Dim DialogResult As DialogResult = ColorDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
        End If

        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color

            Dim MyColor As Byte
            Dim MyColor2 As Byte
            Dim MyColor3 As Byte
            With ColorDialog1
                MyColor = .Color.R
                MyColor2 = .Color.G
                MyColor3 = .Color.B
            End With
            ' Bytes joined with commas, for example R 255, G 128 and B 0, give "255,128,0", which
            ' PrintPage splits at the first and last comma.
            strRGB(1) = MyColor & "," & MyColor2 & "," & MyColor3
        End If
    End Sub
    ''' <summary>
    ''' Box 12 stores strRGB(2), the frame behind cell 2 in row one, column two.
    ''' </summary>
    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click
        Dim DialogResult As DialogResult = ColorDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
        End If

        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color

            Dim MyColor As Byte
            Dim MyColor2 As Byte
            Dim MyColor3 As Byte
            With ColorDialog1
                MyColor = .Color.R
                MyColor2 = .Color.G
                MyColor3 = .Color.B
            End With
            strRGB(2) = MyColor & "," & MyColor2 & "," & MyColor3
        End If
    End Sub

    ''' <summary>
    ''' Box 13 stores strRGB(3), the frame behind cell 3 in row one, column three.
    ''' </summary>
    Private Sub PictureBox13_Click(sender As Object, e As EventArgs) Handles PictureBox13.Click
        Dim DialogResult As DialogResult = ColorDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color
        End If

        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color

            Dim MyColor As Byte
            Dim MyColor2 As Byte
            Dim MyColor3 As Byte
            With ColorDialog1
                MyColor = .Color.R
                MyColor2 = .Color.G
                MyColor3 = .Color.B
            End With
            strRGB(3) = MyColor & "," & MyColor2 & "," & MyColor3
        End If
    End Sub

    ''' <summary>
    ''' Box 14 stores strRGB(4), the frame behind cell 4 at the start of row two.
    ''' </summary>
    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click
        Dim DialogResult As DialogResult = ColorDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color
        End If

        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color

            Dim MyColor As Byte
            Dim MyColor2 As Byte
            Dim MyColor3 As Byte
            With ColorDialog1
                MyColor = .Color.R
                MyColor2 = .Color.G
                MyColor3 = .Color.B
            End With
            strRGB(4) = MyColor & "," & MyColor2 & "," & MyColor3
        End If
    End Sub

    ''' <summary>
    ''' Box 15 stores strRGB(5), the frame behind cell 5.
    ''' </summary>
    Private Sub PictureBox15_Click(sender As Object, e As EventArgs) Handles PictureBox15.Click
        Dim DialogResult As DialogResult = ColorDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox15.BackColor = ColorDialog1.Color
        End If

        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox15.BackColor = ColorDialog1.Color

            Dim MyColor As Byte
            Dim MyColor2 As Byte
            Dim MyColor3 As Byte
            With ColorDialog1
                MyColor = .Color.R
                MyColor2 = .Color.G
                MyColor3 = .Color.B
            End With
            strRGB(5) = MyColor & "," & MyColor2 & "," & MyColor3
        End If
    End Sub

    ''' <summary>
    ''' Box 16 stores strRGB(6), the frame behind cell 6.
    ''' </summary>
    Private Sub PictureBox16_Click(sender As Object, e As EventArgs) Handles PictureBox16.Click
        Dim DialogResult As DialogResult = ColorDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox16.BackColor = ColorDialog1.Color
        End If

        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox16.BackColor = ColorDialog1.Color

            Dim MyColor As Byte
            Dim MyColor2 As Byte
            Dim MyColor3 As Byte
            With ColorDialog1
                MyColor = .Color.R
                MyColor2 = .Color.G
                MyColor3 = .Color.B
            End With
            strRGB(6) = MyColor & "," & MyColor2 & "," & MyColor3
        End If
    End Sub

    ''' <summary>
    ''' Box 17 stores strRGB(7), the frame behind cell 7 in row three.
    ''' </summary>
    Private Sub PictureBox17_Click(sender As Object, e As EventArgs) Handles PictureBox17.Click
        Dim DialogResult As DialogResult = ColorDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox17.BackColor = ColorDialog1.Color
        End If

        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox17.BackColor = ColorDialog1.Color

            Dim MyColor As Byte
            Dim MyColor2 As Byte
            Dim MyColor3 As Byte
            With ColorDialog1
                MyColor = .Color.R
                MyColor2 = .Color.G
                MyColor3 = .Color.B
            End With
            strRGB(7) = MyColor & "," & MyColor2 & "," & MyColor3
        End If
    End Sub

    ''' <summary>
    ''' Box 18 stores strRGB(8), the wide frame behind PictureBox8's fixed picture in row three.
    ''' </summary>
    Private Sub PictureBox18_Click(sender As Object, e As EventArgs) Handles PictureBox18.Click
        Dim DialogResult As DialogResult = ColorDialog1.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox18.BackColor = ColorDialog1.Color
        End If

        If DialogResult = Windows.Forms.DialogResult.OK Then
            PictureBox18.BackColor = ColorDialog1.Color

            Dim MyColor As Byte
            Dim MyColor2 As Byte
            Dim MyColor3 As Byte
            With ColorDialog1
                MyColor = .Color.R
                MyColor2 = .Color.G
                MyColor3 = .Color.B
            End With
            strRGB(8) = MyColor & "," & MyColor2 & "," & MyColor3
        End If
    End Sub

    Private Sub FormB04_Click(sender As Object, e As EventArgs) Handles Me.Click

    End Sub

    ''' <summary>
    ''' Draws the board on one page from form state: the strRGB(0) page colour, the title from
    ''' TextTitle.png, and cells 1 to 7 on frames of strRGB(1) to strRGB(7) in a three-column grid.
    ''' Row three holds cell 7, followed by strRGB(8) behind PictureBox8's background image across
    ''' columns two and three, and the credit line comes last.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim myPic1 As Image
        Dim myPic2 As Image
        Dim myPic3 As Image
        Dim myPic4 As Image
        Dim myPic5 As Image
        Dim myPic6 As Image
        Dim myPic7 As Image
        Dim myPic8 As Image

        ' Each frame is a 228 by 228 square, and column and row starts lie 250 apart, leaving a 22
        ' gap between frames.
        Dim intHeight As Integer = 228
        Dim intWidth As Integer = 228
        Dim intWidthA As Single
        Dim intHeightA As Single
        Dim intRed As Integer
        Dim intGreen As Integer
        Dim intBlue As Integer
        Dim intRGB(2) As Integer

        Dim intMarginLeft As Single
        ' A TextBox_PDF value of "1" shifts the whole page, title and credit included, 15 to the
        ' right.
        If Form2.TextBox_PDF.Text = "1" Then
            intMarginLeft = 15
        Else
            intMarginLeft = 0
        End If
        ' Column starts with no shift are 43, 293 and 543. Frames begin 10 left of these, at 33,
        ' 283 and 533, and pictures 5 left, at 38, 288 and 538.
        Dim intMargin1 As Single = 43 + intMarginLeft
        Dim intMargin2 As Single = 293 + intMarginLeft
        Dim intMargin3 As Single = 543 + intMarginLeft
        ' Row starts, 250 apart; frames begin 10 above them, at 340, 590 and 840.
        Dim intMarginH1 As Single = 350
        Dim intMarginH2 As Single = 600
        Dim intMarginH3 As Single = 850
        ' Screen-to-page scale for the pictures: a cell 100 pixels wide prints 210 wide.
        Dim Xdpi As Single = 2.1
        Dim Ydpi As Single = 2.1

        ' All seven cell pictures are sized from PictureBox1, so another cell's own size on screen
        ' does not change its printed size.
        intWidthA = PictureBox1.Width * Xdpi
        intHeightA = PictureBox1.Height * Ydpi
        'タイトル
        intRGB(1) = strRGB(0).IndexOf(",")
        intRGB(2) = strRGB(0).LastIndexOf(",")
        Dim OS As Integer = strRGB(0).Length
        ' "R,G,B" is split by position. With s = "210,120,5", IndexOf gives 3, LastIndexOf 7 and
        ' the length is 9; Mid(s, 1, 3) is "210", Mid(s, 5, 3) is "120" and Mid(s, 9, 1) is "5",
        ' each converted to Integer on assignment. A string without two commas, or with a part
        ' outside 0 to 255, makes this or FromArgb throw.
        intRed = Mid(strRGB(0), 1, intRGB(1))
        intGreen = Mid(strRGB(0), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        intBlue = Mid(strRGB(0), intRGB(2) + 2, OS - intRGB(2) - 1)
        Dim sb1 As New SolidBrush(Color.FromArgb(intRed, intGreen, intBlue))
        ' The page colour fills 1500 by 2150 from the origin before anything else, so everything
        ' drawn later lies on top of it.
        e.Graphics.FillRectangle(sb1, 0, 0, 1500, 2150)

        Dim myPicTitle As Image
        ' FromFile keeps TextTitle.png locked until myPicTitle.Dispose near the end. Start writes
        ' this file, so printing needs Start to have run.
        myPicTitle = Image.FromFile("c:\weldatec-mimenix\cbpic\b04\TextTitle.png")
        ' The title covers 724 by 250, starting 10 left of column one at y 50, which is above the
        ' first row of frames.
        e.Graphics.DrawImage(myPicTitle, intMargin1 - 10, intMarginH1 - 300, 724, 250)

        '背景色
        intRGB(1) = strRGB(1).IndexOf(",")
        intRGB(2) = strRGB(1).LastIndexOf(",")
        OS = strRGB(1).Length
        intRed = Mid(strRGB(1), 1, intRGB(1))
        intGreen = Mid(strRGB(1), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        intBlue = Mid(strRGB(1), intRGB(2) + 2, OS - intRGB(2) - 1)
        Dim sb2 As New SolidBrush(Color.FromArgb(intRed, intGreen, intBlue))
        ' The frame is painted first and the picture 5 inside it; how much frame shows depends on
        ' the picture's 2.1-scaled size.
        e.Graphics.FillRectangle(sb2, intMargin1 - 10, intMarginH1 - 10, intWidth, intHeight)
        '１番目
        myPic1 = PictureBox1.Image
        If myPic1 IsNot Nothing Then e.Graphics.DrawImage(myPic1, intMargin1 - 5, intMarginH1 - 5, intWidthA, intHeightA)
        ' An empty cell is painted white over the same 228 square, so its frame colour does not
        ' show on paper.
        If myPic1 Is Nothing Then
            Dim sb As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(sb, intMargin1 - 10, intMarginH1 - 10, intWidth, intHeight)
            sb.Dispose()
        End If
        '背景色
        intRGB(1) = strRGB(2).IndexOf(",")
        intRGB(2) = strRGB(2).LastIndexOf(",")
        OS = strRGB(2).Length
        intRed = Mid(strRGB(2), 1, intRGB(1))
        intGreen = Mid(strRGB(2), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        intBlue = Mid(strRGB(2), intRGB(2) + 2, OS - intRGB(2) - 1)
        Dim sb22 As New SolidBrush(Color.FromArgb(intRed, intGreen, intBlue))
        e.Graphics.FillRectangle(sb22, intMargin2 - 10, intMarginH1 - 10, intWidth, intHeight)
        '１番目
        myPic2 = PictureBox2.Image
        If myPic2 IsNot Nothing Then e.Graphics.DrawImage(myPic2, intMargin2 - 5, intMarginH1 - 5, intWidthA, intHeightA)
        If myPic2 Is Nothing Then
            Dim sb As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(sb, intMargin2 - 10, intMarginH1 - 10, intWidth, intHeight)
            sb.Dispose()
        End If

        '背景色
        intRGB(1) = strRGB(3).IndexOf(",")
        intRGB(2) = strRGB(3).LastIndexOf(",")
        OS = strRGB(3).Length
        intRed = Mid(strRGB(3), 1, intRGB(1))
        intGreen = Mid(strRGB(3), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        intBlue = Mid(strRGB(3), intRGB(2) + 2, OS - intRGB(2) - 1)
        Dim sb202 As New SolidBrush(Color.FromArgb(intRed, intGreen, intBlue))
        ' Row one, column three: cell 3 and its strRGB(3) frame.
        e.Graphics.FillRectangle(sb202, intMargin3 - 10, intMarginH1 - 10, intWidth, intHeight)
        '１番目
        myPic3 = PictureBox3.Image
        If myPic3 IsNot Nothing Then e.Graphics.DrawImage(myPic3, intMargin3 - 5, intMarginH1 - 5, intWidthA, intHeightA)
        If myPic3 Is Nothing Then
            Dim sb As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(sb, intMargin3 - 10, intMarginH1 - 10, intWidth, intHeight)
            sb.Dispose()
        End If

        '背景色
        intRGB(1) = strRGB(4).IndexOf(",")
        intRGB(2) = strRGB(4).LastIndexOf(",")
        OS = strRGB(4).Length
        intRed = Mid(strRGB(4), 1, intRGB(1))
        intGreen = Mid(strRGB(4), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        intBlue = Mid(strRGB(4), intRGB(2) + 2, OS - intRGB(2) - 1)
        Dim sb10 As New SolidBrush(Color.FromArgb(intRed, intGreen, intBlue))
        ' Row two restarts at column one with cell 4 and strRGB(4).
        e.Graphics.FillRectangle(sb10, intMargin1 - 10, intMarginH2 - 10, intWidth, intHeight)
        '２番目
        myPic4 = PictureBox4.Image
        If myPic4 IsNot Nothing Then e.Graphics.DrawImage(myPic4, intMargin1 - 5, intMarginH2 - 5, intWidthA, intHeightA)
        If myPic4 Is Nothing Then
            Dim sb As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(sb, intMargin1 - 10, intMarginH2 - 10, intWidth, intHeight)
            sb.Dispose()
        End If

        '背景色
        intRGB(1) = strRGB(5).IndexOf(",")
        intRGB(2) = strRGB(5).LastIndexOf(",")
        OS = strRGB(5).Length
        intRed = Mid(strRGB(5), 1, intRGB(1))
        intGreen = Mid(strRGB(5), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        intBlue = Mid(strRGB(5), intRGB(2) + 2, OS - intRGB(2) - 1)
        Dim sb20 As New SolidBrush(Color.FromArgb(intRed, intGreen, intBlue))
        e.Graphics.FillRectangle(sb20, intMargin2 - 10, intMarginH2 - 10, intWidth, intHeight)
        '２番目
        myPic5 = PictureBox5.Image
        If myPic5 IsNot Nothing Then e.Graphics.DrawImage(myPic5, intMargin2 - 5, intMarginH2 - 5, intWidthA, intHeightA)
        If myPic5 Is Nothing Then
            Dim sb As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(sb, intMargin2 - 10, intMarginH2 - 10, intWidth, intHeight)
            sb.Dispose()
        End If

        '背景色
        intRGB(1) = strRGB(6).IndexOf(",")
        intRGB(2) = strRGB(6).LastIndexOf(",")
        OS = strRGB(6).Length
        intRed = Mid(strRGB(6), 1, intRGB(1))
        intGreen = Mid(strRGB(6), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        intBlue = Mid(strRGB(6), intRGB(2) + 2, OS - intRGB(2) - 1)
        Dim sb21 As New SolidBrush(Color.FromArgb(intRed, intGreen, intBlue))
        e.Graphics.FillRectangle(sb21, intMargin3 - 10, intMarginH2 - 10, intWidth, intHeight)
        '２番目
        myPic6 = PictureBox6.Image
        If myPic6 IsNot Nothing Then e.Graphics.DrawImage(myPic6, intMargin3 - 5, intMarginH2 - 5, intWidthA, intHeightA)
        If myPic6 Is Nothing Then
            Dim sb As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(sb, intMargin3 - 10, intMarginH2 - 10, intWidth, intHeight)
            sb.Dispose()
        End If

        '３段目
        '背景色
        intRGB(1) = strRGB(7).IndexOf(",")
        intRGB(2) = strRGB(7).LastIndexOf(",")
        OS = strRGB(7).Length
        intRed = Mid(strRGB(7), 1, intRGB(1))
        intGreen = Mid(strRGB(7), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        intBlue = Mid(strRGB(7), intRGB(2) + 2, OS - intRGB(2) - 1)
        Dim sb22g As New SolidBrush(Color.FromArgb(intRed, intGreen, intBlue))
        ' Row three holds cell 7 at column one; columns two and three belong to the fixed picture.
        e.Graphics.FillRectangle(sb22g, intMargin1 - 10, intMarginH3 - 10, intWidth, intHeight)
        '１番目
        myPic7 = PictureBox7.Image
        If myPic7 IsNot Nothing Then e.Graphics.DrawImage(myPic7, intMargin1 - 5, intMarginH3 - 5, intWidthA, intHeightA)
        If myPic7 Is Nothing Then
            Dim sb As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(sb, intMargin1 - 10, intMarginH3 - 10, intWidth, intHeight)
            sb.Dispose()
        End If

        '背景色
        intRGB(1) = strRGB(8).IndexOf(",")
        intRGB(2) = strRGB(8).LastIndexOf(",")
        OS = strRGB(8).Length
        intRed = Mid(strRGB(8), 1, intRGB(1))
        intGreen = Mid(strRGB(8), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        intBlue = Mid(strRGB(8), intRGB(2) + 2, OS - intRGB(2) - 1)
        Dim sb222g As New SolidBrush(Color.FromArgb(intRed, intGreen, intBlue))
        ' This frame is 478 wide, from column two's frame edge at 283 to the right edge of column
        ' three's frame at 761, which is 250 plus 228.
        e.Graphics.FillRectangle(sb222g, intMargin2 - 10, intMarginH3 - 10, 478, 228)
        '画像
        myPic8 = PictureBox8.BackgroundImage
        ' PictureBox8 prints its BackgroundImage rather than Image, scaled by its own size at 2.1
        ' and 25 narrower; nothing is drawn when it has none.
        If myPic8 IsNot Nothing Then e.Graphics.DrawImage(myPic8, intMargin2 - 5, intMarginH3 - 5, PictureBox8.Width * Xdpi - 25, PictureBox8.Height * Ydpi)

        ' Disposing myPicTitle releases the lock on TextTitle.png, so Start's File.Copy or Form2's
        ' Open can overwrite the file afterwards.
        myPicTitle.Dispose()
        sb1.Dispose()
        sb2.Dispose()
        sb22.Dispose()
        sb202.Dispose()
        sb10.Dispose()
        sb20.Dispose()
        sb21.Dispose()
        sb22g.Dispose()
        sb222g.Dispose()

        'クレジットを挿入する
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 405 + intMarginLeft, 1100)

        '１ページで終了
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Opens FormBc01, whose RichTextBox1 holds the title text that Start saves as the blank title
    ''' files.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc01.Show()
    End Sub

End Class
