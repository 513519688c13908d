' Builds a printable page with a title image, two coloured square panels that each hold a picture,
' and a credit line. On drag enter, a file named by the clipboard text is downloaded from the
' catalogue folder setting into a temporary pic.png. A drop into PictureBox1 or PictureBox2 then
' loads that file and records the clipboard text in ImageFileName. Dragging a picture from one box
' to the other moves the bitmap, and CheckPic moves its recorded name to match. Panel colours are
' kept as "R,G,B" text in strRGB and parsed back when printing, and Start must run first because
' it sets the temporary folder.
Imports System.Drawing.Drawing2D
Imports System.IO

Public Class FormP03

    ''' <summary>
    ''' Set to 1 by MouseDown on a box that holds an image, so DragEnter and DragDrop treat the drag
    ''' as a move between boxes; every MouseMove puts it back to 0.
    ''' </summary>
    Dim intMove As Integer
    ''' <summary>
    ''' When 1, MouseMove exits at once; the shown code only ever assigns 0.
    ''' </summary>
    Dim intDelete As Integer
    Dim wvFaleName As String
    Dim MouseIsDown As Boolean = False  'ドラッグ中かどうかを判定する
    ''' <summary>
    ''' 1 means a freshly downloaded pic.png may be placed by the next outside drop; a drop sets it
    ''' to 0, and every DragEnter sets it back to 1 through GetimgFileName.
    ''' </summary>
    Dim intDrag As Integer
    Dim strFilePic As String
    ''' <summary>
    ''' Temporary folder ending in a backslash, set in Start; the download target and the
    ''' Image0x.png round-trip files live here.
    ''' </summary>
    Dim strPath0 As String
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean

    ''' <summary>
    ''' Index 1 is the left panel and index 2 the right; each holds decimal bytes joined by commas,
    ''' such as "210,210,210". Index 0 is not used here.
    ''' </summary>
    Public strRGB(2) As String
    ''' <summary>
    ''' Indexes 1 and 2 name the images in PictureBox1 and PictureBox2; index 0 is scratch that
    ''' CheckPic uses to carry a name out of a box that was just emptied.
    ''' </summary>
    Public ImageFileName(2) As String


    ''' <summary>
    ''' Copies the decoded image into a new Bitmap before closing the stream. An image from
    ''' FromStream needs its stream kept open, so the copy is what lets the file be closed and later
    ''' deleted.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
        Dim src As Image = Image.FromStream(fs)
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        fs.Close()
        Return img
    End Function

    ''' <summary>
    ''' Disposes all three box images and resets the drag flags, with intDrag set to 1 so the next
    ''' outside drop is accepted.
    ''' </summary>
    Public Sub ImageDelete()
        If Not PictureBox1.Image Is Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
        If Not PictureBox2.Image Is Nothing Then
            PictureBox2.Image.Dispose()
            PictureBox2.Image = Nothing
        End If
        If Not PictureBox0.Image Is Nothing Then
            PictureBox0.Image.Dispose()
            PictureBox0.Image = Nothing
        End If

        intMove = 0
        intDelete = 0
        intDrag = 1

    End Sub
    ''' <summary>
    ''' Builds the source from the catalogue setting, the "png_files/" segment and the clipboard
    ''' text, then downloads it over pic.png. The Uri constructor needs the combined string to be an
    ''' absolute URI or path. A WebException is swallowed, so DragEnter carries on.
    ''' </summary>
    Public Sub GetimgFileName()
        intDrag = 1
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText()

        strFilePic = strPath0 & "pic.png"
        Dim wc As Net.WebClient = Nothing
        Dim req As New Uri(wvFaleName)
        wc = New Net.WebClient()
        Try
            wc.DownloadFile(req, strFilePic)
        Catch ex As Net.WebException
        End Try
        wc.Dispose()

    End Sub
    ''' <summary>
    ''' Places the form, sets the folders and the default grey panel colours, and renders the title
    ''' editor to TextTitle0.png and .rtf. It then copies them over TextTitle.*, which the print
    ''' handler reads.
    ''' </summary>
    Public Sub Start()
        Me.Left = 600
        Me.Top = 10

        strPathMain = "C:\weldatec-mimenix\"

        strPath0 = strPathMain & "cbpic\temporary\"

        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True

        ' Gives "210,210,210", which matches the swatch colours set below, so the stored text and
        ' the visible swatches agree.
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210

        BackColor = Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)

        PictureBox11.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox12.BackColor = Color.FromArgb(210, 210, 210)


        Form2.strKubun = "new"  'RichtextBox編集

        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 103
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center

        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts


        'render_font_TextBox1
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\p03\TextTitle0.png")

        ' Writes the title as RTF; the copies below overwrite any earlier TextTitle files because
        ' their last argument is True.
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p03\TextTitle0.rtf", RichTextBoxStreamType.RichText) 'ファイルに保存する
        File.Copy("c:\weldatec-mimenix\cbpic\p03\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\p03\TextTitle.rtf", True)
        File.Copy("c:\weldatec-mimenix\cbpic\p03\TextTitle0.png", "c:\weldatec-mimenix\cbpic\p03\TextTitle.png", True)

    End Sub

    ''' <summary>
    ''' When a box now lacks an image but still has a name, the name moves into index 0 and the
    ''' box's slot is cleared. For example, after moving box 1 onto box 2 with names "a" and "b",
    ''' box 1 is empty, so index 0 becomes "a" and index 1 becomes "". The drop handler then writes
    ''' "a" into index 2. If both boxes are empty, the second test overwrites index 0.
    ''' </summary>
    Public Sub CheckPic()

        ImageFileName(0) = ""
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
    ''' Assigns the new image before disposing the old one, so the box never shows a disposed image;
    ''' passing no image just empties the box.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional newImage As Image = Nothing)
        With myPictureBox
            Dim bmp As Image = .Image
            If bmp IsNot Nothing Then
                .Image = newImage
                bmp.Dispose()
                bmp = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub


    ''' <summary>
    ''' Runs Start before ImageDelete, so the folders exist in fields before the flags are reset for
    ''' the first drop.
    ''' </summary>
    Private Sub FormP03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 600
        Me.Top = 10

        BackColor = Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing

        Start()
        ImageDelete()

    End Sub

    ''' <summary>
    ''' Lays out one page in the printer's default units, which are hundredths of an inch. The title
    ''' sits at 30,20 and is 500 by 64. Two 212-square panels sit at x 40 and 305, y 100. Each
    ''' picture is inset by 5 and drawn at the swatch PictureBox11's size times 1.3. Everything
    ''' shifts right by 15 when Form2's PDF box holds "1".
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim img1, img2 As System.Drawing.Image
        Dim strxStart As Single
        Dim strx As Single
        Dim stry As Single
        Dim stwx As Single
        Dim stwy As Single
        Dim intW As Integer = 212   '耐水紙サイズゲットし次第意味あり
        Dim intH As Integer = 212
        Dim intW1, intH1 As Single
        Dim intR, intG, intB As Integer
        Dim intLa() As Integer
        ReDim intLa(2)
        Dim strLength As Integer

        If Form2.TextBox_PDF.Text = "1" Then
            strxStart = 15
        Else
            strxStart = 0
        End If

        strx = 0 + strxStart
        stry = 0
        stwx = 1.3

        stwy = 1.3

        intW1 = PictureBox11.Width * stwx
        intH1 = PictureBox11.Height * stwy    'image1高さ

        '用紙全体背景白で塗りつぶし
        Dim MyBrushW As New SolidBrush(Color.FromArgb(255, 255, 255))
        e.Graphics.FillRectangle(MyBrushW, 0, 0, 600, 400)
        MyBrushW.Dispose()

        ' FromFile keeps TextTitle.png open until img6 is disposed after both panels are drawn.
        Dim img6 As System.Drawing.Image = System.Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\p03\TextTitle.png")
        e.Graphics.DrawImage(img6, strx + 30, stry + 20, 500, 64)

        ' Splits "R,G,B" with Mid, which counts from 1. For "210,30,5", the first comma is at 3,
        ' the last comma at 6 and the length is 8. That gives R = Mid(s,1,3) = "210", G =
        ' Mid(s,5,2) = "30" and B = Mid(s,8,1) = "5".
        intLa(1) = strRGB(1).IndexOf(",")
        intLa(2) = strRGB(1).LastIndexOf(",")
        strLength = strRGB(1).Length
        intR = CInt(Mid(strRGB(1), 1, intLa(1)))
        intG = CInt(Mid(strRGB(1), intLa(1) + 2, intLa(2) - intLa(1) - 1))
        intB = CInt(Mid(strRGB(1), intLa(2) + 2, strLength - intLa(2) - 1))

        Dim MyBrushb As New SolidBrush(Color.FromArgb(intR, intG, intB))
        e.Graphics.FillRectangle(MyBrushb, strx + 40, stry + 100, intW, intH)
        MyBrushb.Dispose()

        img1 = PictureBox1.Image
        If Not img1 Is Nothing Then
            e.Graphics.DrawImage(img1, strx + 45, stry + 105, intW1, intH1)
        Else
            Dim MyBrushW1 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(MyBrushW1, strx + 40, stry + 100, intW, intH)
            MyBrushW1.Dispose()
        End If

        'image2のデータ
        intLa(1) = strRGB(2).IndexOf(",")
        intLa(2) = strRGB(2).LastIndexOf(",")
        strLength = strRGB(2).Length
        intR = CInt(Mid(strRGB(2), 1, intLa(1)))
        intG = CInt(Mid(strRGB(2), intLa(1) + 2, intLa(2) - intLa(1) - 1))
        intB = CInt(Mid(strRGB(2), intLa(2) + 2, strLength - intLa(2) - 1))

        Dim MyBrushc As New SolidBrush(Color.FromArgb(intR, intG, intB))
        e.Graphics.FillRectangle(MyBrushc, strx + 305, stry + 100, intW, intH)
        MyBrushc.Dispose()
        img2 = PictureBox2.Image
        If Not img2 Is Nothing Then
            e.Graphics.DrawImage(img2, strx + 310, stry + 105, intW1, intH1)
        Else
            Dim MyBrushW2 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(MyBrushW2, strx + 305, stry + 100, intW, intH)
            MyBrushW2.Dispose()
        End If

        img6.Dispose()

        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187 + strxStart, 345)

        ' The whole layout fits on one page.
        e.HasMorePages = False

    End Sub

    Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop

        ' Any error jumps to L0, so the zoom mode and temporary-file cleanup below still run.
        On Error GoTo L0

        'ドロップされたすべてのファイル名を取得する
        Dim fileName As String() = CType(e.Data.GetData(DataFormats.FileDrop, False),  _
            String())
        With DirectCast(sender, PictureBox)
            'PictureBoxに表示されている画像を取得する
            If intMove = 1 Then
                SChangeImage(PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                'SChangeImageを使用して上書き
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                ' This is an outside drop: it loads pic.png, and disposing that image releases the
                ' file so the next download can overwrite it. The Image01.png round trip leaves
                ' the box holding an image tied to no open file.
                If intDrag = 1 Then
                    SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                    'SChangeImageを使用して上書き
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox1.Image.Save(strPath0 & "Image01.png")
                    PictureBox1.Image.Dispose()
                    PictureBox1.Image = Nothing
                    PictureBox1.Image = Me.CreateImage(strPath0 & "Image01.png")  'コピータグで入る
                    ' The clipboard text that named the download becomes this box's recorded name.
                    ImageFileName(1) = My.Computer.Clipboard.GetText()
                End If
            End If
        End With

' Reached both by falling through and from On Error.
L0:
1000:
        '写真を張り付けた後のみ作動
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom


        ' Removes the round-trip copy; on the usual case-insensitive Windows file system,
        ' "image01.png" names the same file as "Image01.png".
        strPath00 = strPath0 & "image01.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Every enter fetches pic.png again and sets intDrag to 1. The effect is Copy for outside
    ''' drops, and Move only when an internal drag carries Bitmap data.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter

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
    ''' Raised on the source box; on release during an internal move, the box is emptied before the
    ''' target's DragDrop, so CheckPic finds it empty.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag1(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag

        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox1.Image = Nothing ' ドロップされたとき消す

        End If

    End Sub

    ''' <summary>
    ''' Only a box that holds an image can start a move.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseDown

        If Not PictureBox1.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1     'ドラッグmove
            intDelete = 0
        End If

    End Sub

    ''' <summary>
    ''' DoDragDrop blocks until the drop or cancel. The flags are then reset, and any later move
    ''' without a press resets them too.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            'ドラッグする
            Call PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()

        End If
        MouseIsDown = False     'ドラッグしてない
        intMove = 0
        intDelete = 0

    End Sub


    ''' <summary>
    ''' Mirrors PictureBox1_DragDrop for the right box, recording into ImageFileName(2) and using
    ''' Image02.png.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox2.DragDrop
        On Error GoTo L0
        'ドロップされたすべてのファイル名を取得する
        Dim fileName As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), _
            String())
        With DirectCast(sender, PictureBox)
            'PictureBoxに表示されている画像を取得する
            If intMove = 1 Then
                SChangeImage(PictureBox2, e.Data.GetData(DataFormats.Bitmap))
                'SChangeImageを使用して上書き
                CheckPic()

                If ImageFileName(0) <> "" Then
                    ImageFileName(2) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    SChangeImage(PictureBox2, Image.FromFile(strFilePic))
                    'SChangeImageを使用して上書き
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox2.Image.Save(strPath0 & "Image02.png")
                    PictureBox2.Image.Dispose()
                    PictureBox2.Image = Nothing
                    PictureBox2.Image = Me.CreateImage(strPath0 & "Image02.png")  'コピータグで入る
                    ImageFileName(2) = My.Computer.Clipboard.GetText()
                End If
            End If
        End With

L0:
1000:
        '写真を張り付けた後のみ作動
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom

        strPath00 = strPath0 & "image02.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors PictureBox1_DragEnter for the right box.
    ''' </summary>
    Private Sub PictureBox2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox2.DragEnter

        Call GetimgFileName()

        'ファイルがドロップされたとき、
        'Copyエフェクトを表示する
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
                'ファイル以外なのでNoneエフェクトを表示する
                e.Effect = DragDropEffects.None
            End If
        End If

    End Sub

    ''' <summary>
    ''' Empties the right box when an internal move drops, before the target handles it.
    ''' </summary>
    Private Sub PictureBox2_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag


        'PictureBox1やboxは ドロップされるオブジェクト対象のイベント
        'PictureBox1_DragDrop と対でドロップを許可する _DragEnterが必要　

        Console.WriteLine(e.Action.ToString)

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox2.Image = Nothing ' ドロップされたとき消す

        End If

    End Sub

    ''' <summary>
    ''' Starts a move only when the right box holds an image.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox2.MouseDown

        If Not PictureBox2.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1     'ドラッグmove
            intDelete = 0
        End If

    End Sub

    ''' <summary>
    ''' Mirrors PictureBox1_MouseMove for the right box.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            'ドラッグする
            PictureBox2.DoDragDrop(PictureBox2.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False     'ドラッグしてない
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' On OK, colours the left swatch and stores its bytes as text in strRGB(1); choosing pure
    ''' pink, for example, stores "255,0,128". Cancel leaves both unchanged.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click

        Dim MyD As DialogResult

        'ダイアログを表示する
        MyD = ColorDialog1.ShowDialog

        'OK（OKボタンがクリックされたか）調べる
        If MyD = System.Windows.Forms.DialogResult.OK Then
            'ダイアログで選択された色を設定する
            PictureBox11.BackColor = ColorDialog1.Color
        End If

        'OK（OKボタンがクリックされたか）調べる
        If MyD = System.Windows.Forms.DialogResult.OK Then
            'ダイアログで選択された色を設定する 
            PictureBox11.BackColor = ColorDialog1.Color

            ' Byte values joined with & become decimal text, the form the print parser expects.
            Dim strR, strG, strB As Byte
            With ColorDialog1
                strR = .Color.R
                strG = .Color.G
                strB = .Color.B
            End With
            strRGB(1) = strR & "," & strG & "," & strB

        End If

    End Sub

    ''' <summary>
    ''' Same as the left swatch, but stores into strRGB(2) for the right panel.
    ''' </summary>
    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click

        Dim MyD As DialogResult

        'ダイアログを表示する
        MyD = ColorDialog1.ShowDialog

        'OK（OKボタンがクリックされたか）調べる
        If MyD = System.Windows.Forms.DialogResult.OK Then
            'ダイアログで選択された色を設定する
            PictureBox12.BackColor = ColorDialog1.Color
        End If

        'OK（OKボタンがクリックされたか）調べる
        If MyD = System.Windows.Forms.DialogResult.OK Then
            'ダイアログで選択された色を設定する 
            PictureBox12.BackColor = ColorDialog1.Color

            Dim strR2, strG2, strB2 As Byte
            With ColorDialog1
                strR2 = .Color.R
                strG2 = .Color.G
                strB2 = .Color.B

            End With
            strRGB(2) = strR2 & "," & strG2 & "," & strB2

        End If


    End Sub

    ''' <summary>
    ''' Restores the title editor to the 804 by 103 size Start uses, then shows its form.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 103
        FormBc02.Show()
    End Sub

End Class
