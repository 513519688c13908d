''' <summary>
''' Lays out five picture slots, each with a chosen background color, under a rendered title, fills
''' the slots by drag and drop, and prints the result as one page. A drop from outside downloads a
''' PNG named by the clipboard text into a temporary pic.png, loads it into the slot and records the
''' clipboard text in ImageFileName. Dragging a filled slot onto another moves the bitmap and its
''' recorded name instead. The shared fields intMove and intDrag choose between these two drop
''' modes; the mouse, drag-enter, query-continue and drop handlers set and clear them in turn. Load
''' runs Start and then ImageDelete, which set the folders, default colors and title files, and
''' leave every slot empty and ready for a drop.
''' </summary>
Public Class FormP06

	'-----------------------------------
	Dim intMove As Integer
	Dim intDelete As Integer
	'--------------------
	Dim wvFaleName As String '追加
	'----------------------------------------------------------------------------------
	Dim MouseIsDown As Boolean = False
	''' <summary>
	''' 1 means the next drop from outside loads pic.png into the target slot. GetimgFileName and
	''' ImageDelete set it to 1, and a drop that has loaded the file sets it back to 0.
	''' </summary>
	Dim intDrag As Integer
    ''' <summary>
    ''' Full path of the downloaded picture, strPath0 plus "pic.png". Each drop from outside reads
    ''' the same file, so every drop shows the most recently downloaded image.
    ''' </summary>
    Dim strFilePic As String


    ''' <summary>
    ''' Slot colors as "R,G,B" text, one entry per slot 1 to 5. Start and the PictureBox11 to
    ''' PictureBox15 click handlers write them, and PrintPage parses them back into integers.
    ''' </summary>
    Public strRGB(5) As String
    ''' <summary>
    ''' Recorded name for each slot 1 to 5, which is the clipboard text at drop time. Index 0 is a
    ''' scratch cell that CheckPic fills with the name of a slot that has just lost its image.
    ''' </summary>
    Public ImageFileName(5) As String


	''' <summary>
	''' Copies the file's image into a new Bitmap, then disposes the source image and closes the
	''' stream. The returned image does not depend on the file, so the file can be deleted or
	''' overwritten afterwards. An image read straight from a stream needs that stream to stay open
	''' while the image is in use, and that is why the copy is made.
	''' </summary>
	Public Shared Function CreateImage(ByVal filename As String) As Image
		Dim fs As New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
		Dim src As System.Drawing.Image = System.Drawing.Image.FromStream(fs)
		Dim tmp As System.Drawing.Image = New System.Drawing.Bitmap(src)
		src.Dispose()
		fs.Close()
		Return tmp
	End Function

    ''' <summary>
    ''' Temporary folder under the main folder, set in Start. pic.png and the ImageNN.png round-trip
    ''' files live here.
    ''' </summary>
    Dim strPath0 As String
    ''' <summary>
    ''' Scratch path reused by every DragDrop handler for the file it deletes at the end.
    ''' </summary>
    Dim strPath00 As String
    Dim boolFile_Exists As Boolean
    Dim strPathMain As String


    ''' <summary>
    ''' Disposes and clears the images in the title box and the five slots, then resets the drag
    ''' state. With intMove at 0 and intDrag at 1, the next drop from outside loads a downloaded
    ''' picture.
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

		If PictureBox4.Image IsNot Nothing Then
			PictureBox4.Image.Dispose()
			PictureBox4.Image = Nothing
		End If

		If PictureBox5.Image IsNot Nothing Then
			PictureBox5.Image.Dispose()
			PictureBox5.Image = Nothing
		End If


		Dim file_count As Integer = 0
		'---------------------------------------

		intMove = 0
		intDelete = 0
		'-------------------
		intDrag = 1

	End Sub

	''' <summary>
	''' Runs on every DragEnter of the five slots, including drags between slots. It sets intDrag to
	''' 1 and downloads a file to pic.png. The URL is My.Settings.CatalogueFolder, then
	''' "png_files/", then the current clipboard text. For example, clipboard text "a12.png" makes
	''' the URL end in "png_files/a12.png".
	''' </summary>
	Public Sub GetimgFileName()

		intDrag = 1
		wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText

        ' strPath0 is set only in Start, so Start must run before this for the path to point at
        ' the temporary folder.
        strFilePic = strPath0 & "pic.png"

		Dim fClient As Net.WebClient = Nothing
		' The Uri constructor throws on text that does not form an absolute URI. Only WebException
		' is caught below, so that exception reaches the calling DragEnter handler.
		Dim u As New Uri(wvFaleName)
		fClient = New Net.WebClient()
		' This returns after the download completes. The drop handlers read the same pic.png
		' path.
		Try
			fClient.DownloadFile(u, strFilePic)
		Catch ex As Net.WebException
		End Try

		' Releases the WebClient whether or not the download raised a WebException, because that
		' exception is caught above.
		fClient.Dispose()
	End Sub

    ''' <summary>
    ''' Sets the form position, the folder paths, drop permission, default colors and the title
    ''' files that PrintPage draws. Load calls it before ImageDelete.
    ''' </summary>
    Public Sub Start()

        Me.Left = 600 '画面で停止 
        Me.Top = 10
        '-------------------------------------------------
        strPathMain = "C:\weldatec-mimenix\"
        ' All temporary files sit in this folder: pic.png from downloads and the ImageNN.png files
        ' that the drop handlers save and then delete.
        strPath0 = strPathMain & "cbpic\temporary\"


        ' Only the five slots accept drops. PictureBox0 is the title area and opens the title
        ' editor when clicked.
        PictureBox1.AllowDrop = True
		PictureBox2.AllowDrop = True
		PictureBox3.AllowDrop = True
		PictureBox4.AllowDrop = True
		PictureBox5.AllowDrop = True
		'-------------------------------
		strRGB(1) = 210 & "," & 210 & "," & 210
		strRGB(2) = 210 & "," & 210 & "," & 210
		strRGB(3) = 210 & "," & 210 & "," & 210
		strRGB(4) = 210 & "," & 210 & "," & 210
		strRGB(5) = 210 & "," & 210 & "," & 210


		Me.BackColor = Color.FromArgb(255, 255, 255)

		FormBc02.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)

		PictureBox11.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
		PictureBox12.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
		PictureBox13.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
		PictureBox14.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
		PictureBox15.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)

		Form2.strKubun = "new"


		' 268 times 3 gives a title box 804 wide and 92 high. PictureBox0_Click sets the same size
		' before showing the editor.
		FormBc02.RichTextBox1.Width = (268 * 3)
		FormBc02.RichTextBox1.Height = 92
		FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
		FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
		' Renders the title box to TextTitle0.png and saves its text as rich text. The two copies
		' below overwrite TextTitle.rtf and TextTitle.png, and PrintPage loads TextTitle.png.
		FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\p06\TextTitle0.png")

		FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p06\TextTitle0.rtf", RichTextBoxStreamType.RichText)
		IO.File.Copy("c:\weldatec-mimenix\cbpic\p06\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\p06\TextTitle.rtf", True)
		IO.File.Copy("c:\weldatec-mimenix\cbpic\p06\TextTitle0.png", "c:\weldatec-mimenix\cbpic\p06\TextTitle.png", True)

	End Sub

	''' <summary>
	''' Finds a slot whose name is recorded but whose box no longer holds an image, which is the
	''' source of a finished move. It moves that name into ImageFileName(0) and blanks it in the
	''' slot. Slots are checked from 1 to 5, so if several match, the last one wins. For example,
	''' names "a" in slot 1 and "b" in slot 4 with box 4 empty leave ImageFileName(0) as "b" and
	''' slot 4 blank.
	''' </summary>
	Public Sub CheckPic()
		' Clears the scratch cell first, so an empty result means no slot lost its image since the
		' last check.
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

	End Sub

	''' <summary>
	''' Swaps a box's image and then disposes the image it held, if there was one. Passing Nothing
	''' just empties the box.
	''' </summary>
	Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
		With myPictureBox
			Dim oldImage As Image = .Image
			If oldImage IsNot Nothing Then
				' The new image is assigned before the old one is disposed, so the box never holds
				' a disposed image while it repaints.
				.Image = newImage
				oldImage.Dispose()
				oldImage = Nothing
			Else

				.Image = newImage
			End If
		End With
	End Sub

	''' <summary>
	''' Draws one page on a 600 by 400 white area. The title band is at the top. Each slot is a 124
	''' square filled with its color, with the slot's picture inset by 5. Three slots form the top
	''' row at y 75 and two form the lower row at y 210.
	''' </summary>
	Public Sub PrintDocument1_PrintPage(ByVal sender As Object, _
   ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
   Handles PrintDocument1.PrintPage


		Dim img01 As Image
		Dim img02 As Image
		Dim img03 As Image
		Dim img04 As Image
		Dim img05 As Image

        ' Size of each colored slot cell on the page. The x offsets below (50, 217, 390 on top;
        ' 130, 305 below) leave a 43 or 51 gap between cells.
        Dim pw As Integer = 124
        Dim ph As Integer = 124

        Dim picWidth As Single '追加
        Dim picHeight As Single '追加
        Dim intR As Integer
		Dim intG As Integer
		Dim intB As Integer

		Dim intP(2) As Integer
		Dim intLT As Integer

        Dim adjustX As Single '変更
        ' The Form2 flag "1" moves the whole layout 15 to the right. That shift applies to the
        ' title, the slots and the credit line alike.
        If Form2.TextBox_PDF.Text = "1" Then
            adjustX = 15
        Else
            adjustX = 0
        End If
        Dim adjusted As Single '追加
		adjusted = 0.0F + adjustX

        Dim adjustY As Single = 0.0F
		Dim multipX As Single = 1.2F
		Dim multipY As Single = 1.2F

		' Pictures are drawn at 1.2 times the PictureBox11 swatch size. A swatch 95 wide would
		' give 114, filling the 124 cell except for the 5 inset on each side.
		picWidth = PictureBox11.Width * multipX
		picHeight = PictureBox11.Height * multipY
		Dim br01 As New SolidBrush(Color.FromArgb(255, 255, 255))
		' Paints the page white first, so areas not covered by a slot or the title print as white.
		e.Graphics.FillRectangle(br01, 0, 0, 600, 400)
		br01.Dispose()

		Dim imgTitle As Image
		' Loads the title image copied in Start. FromFile keeps the file open until this image is
		' disposed near the end of the method.
		imgTitle = Image.FromFile("c:\weldatec-mimenix\cbpic\p06\TextTitle.png")
		' The title band (y 13 to 70) ends above the top row at y 75.
		e.Graphics.DrawImage(imgTitle, adjusted + 30, adjustY + 13, 500, 57)

		' Splits the color text at its first and last comma. For "210,128,5", IndexOf gives 3 and
		' LastIndexOf gives 7. Mid(s,1,3) is "210". Mid(s,5,3) is "128". Mid(s,9,11-7-1=3) is "5".
		' The same steps repeat for slots 2 to 5.
		intP(1) = strRGB(1).IndexOf(",")
		intP(2) = strRGB(1).LastIndexOf(",")
		intLT = strRGB(1).Length
		intR = Mid(strRGB(1), 1, intP(1))
		intG = Mid(strRGB(1), intP(1) + 2, intP(2) - intP(1) - 1)
		intB = Mid(strRGB(1), intP(2) + 2, intLT - intP(2) - 1)
		Dim br As New SolidBrush(Color.FromArgb(intR, intG, intB))
		' The cell is filled with the slot's color first. The picture, if any, is drawn on top of
		' it.
		e.Graphics.FillRectangle(br, adjusted + 50, adjustY + 75, pw, ph)
		br.Dispose()
		'------------------------------------------------------

		img01 = PictureBox1.Image
		If img01 IsNot Nothing Then
            e.Graphics.DrawImage(img01, adjusted + 50 + 5, adjustY + 75 + 5, picWidth, picHeight)
        Else
			' With no picture, the cell just filled with color is painted over in white, so a
			' slot's color only shows around a picture.
			Dim br11 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(br11, adjusted + 50, adjustY + 75, pw, ph)
            br11.Dispose()
        End If


        '------------------------------------------------------

        intP(1) = strRGB(2).IndexOf(",")
		intP(2) = strRGB(2).LastIndexOf(",")
		intLT = strRGB(2).Length
		intR = Mid(strRGB(2), 1, intP(1))
		intG = Mid(strRGB(2), intP(1) + 2, intP(2) - intP(1) - 1)
		intB = Mid(strRGB(2), intP(2) + 2, intLT - intP(2) - 1)
		Dim br2 As New SolidBrush(Color.FromArgb(intR, intG, intB))
		' Slot 2 cell at x 50+167, which is 217 from the left margin. The picture below is drawn
		' at 217+5.
		e.Graphics.FillRectangle(br2, adjusted + 50 + 167, adjustY + 75, pw, ph)
		br2.Dispose()
		img02 = PictureBox2.Image
		If img02 IsNot Nothing Then
            e.Graphics.DrawImage(img02, adjusted + 217 + 5, adjustY + 75 + 5, picWidth, picHeight)
        Else
			Dim br22 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(br22, adjusted + 50 + 167, adjustY + 75, pw, ph)
            br22.Dispose()
        End If


        '------------------------------------------------------

        intP(1) = strRGB(3).IndexOf(",")
		intP(2) = strRGB(3).LastIndexOf(",")
		intLT = strRGB(3).Length
		intR = Mid(strRGB(3), 1, intP(1))
		intG = Mid(strRGB(3), intP(1) + 2, intP(2) - intP(1) - 1)
		intB = Mid(strRGB(3), intP(2) + 2, intLT - intP(2) - 1)
		Dim br3 As New SolidBrush(Color.FromArgb(intR, intG, intB))
		' Slot 3 cell at x 50+340, which is 390. This is the last cell of the top row.
		e.Graphics.FillRectangle(br3, adjusted + 50 + 340, adjustY + 75, pw, ph)
		br3.Dispose()

		img03 = PictureBox3.Image
		If img03 IsNot Nothing Then
            e.Graphics.DrawImage(img03, adjusted + 390 + 5, adjustY + 75 + 5, picWidth, picHeight)
        Else
			Dim br33 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(br33, adjusted + 50 + 340, adjustY + 75, pw, ph)
            br33.Dispose()
        End If

        '-------------------------------------------------------------------------------------
        intP(1) = strRGB(4).IndexOf(",")
		intP(2) = strRGB(4).LastIndexOf(",")
		intLT = strRGB(4).Length
		intR = Mid(strRGB(4), 1, intP(1))
		intG = Mid(strRGB(4), intP(1) + 2, intP(2) - intP(1) - 1)
		intB = Mid(strRGB(4), intP(2) + 2, intLT - intP(2) - 1)
		Dim br4 As New SolidBrush(Color.FromArgb(intR, intG, intB))
		' Slot 4 starts the lower row at x 130 and y 210, which is 135 below the top row.
		e.Graphics.FillRectangle(br4, adjusted + 50 + 80, adjustY + 210, pw, ph)
		br4.Dispose()

		img04 = PictureBox4.Image
		If img04 IsNot Nothing Then
            e.Graphics.DrawImage(img04, adjusted + 130 + 5, adjustY + 210 + 5, picWidth, picHeight)
        Else
			Dim br44 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(br44, adjusted + 50 + 80, adjustY + 210, pw, ph)
            br44.Dispose()
        End If


        '-------------------------------------------------------------------------------------

        intP(1) = strRGB(5).IndexOf(",")
		intP(2) = strRGB(5).LastIndexOf(",")
		intLT = strRGB(5).Length
		intR = Mid(strRGB(5), 1, intP(1))
		intG = Mid(strRGB(5), intP(1) + 2, intP(2) - intP(1) - 1)
		intB = Mid(strRGB(5), intP(2) + 2, intLT - intP(2) - 1)
		Dim br5 As New SolidBrush(Color.FromArgb(intR, intG, intB))
		' Slot 5 sits at x 305 on the lower row.
		e.Graphics.FillRectangle(br5, adjusted + 50 + 255, adjustY + 210, pw, ph)
		br5.Dispose()

		img05 = PictureBox5.Image
		If img05 IsNot Nothing Then
            e.Graphics.DrawImage(img05, adjusted + 305 + 5, adjustY + 210 + 5, picWidth, picHeight)
        Else
			Dim br55 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(br55, adjusted + 50 + 255, adjustY + 210, pw, ph)
            br55.Dispose()
        End If


        ' Releases the title image and its lock on TextTitle.png, so Start can overwrite that file
        ' the next time it runs.
        imgTitle.Dispose()

        ' The credit text sits below the lower row, which ends at 210+124=334. It shifts by the
        ' same PDF offset as the rest of the page.
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187 + adjustX, 345)

        ' Ends the job after this single page.
        e.HasMorePages = False

    End Sub 'PrintDocument1_PrintPage



	'-------------------------------------------------------------------	

	Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop


		' Any error in the handler jumps to L0, which falls through to 1000. The temporary-file
		' cleanup at 1000 therefore runs on both success and failure.
		On Error GoTo L0

		Dim fileName1() As String
		fileName1 = DirectCast( _
			e.Data.GetData(DataFormats.FileDrop, False),  _
			String())

		With PictureBox1

            ' An intMove value of 1 means the drag started from another slot's MouseDown, so the
            ' dragged bitmap is taken from the data object instead of from a file.
            If intMove = 1 Then

                ' Puts the dragged bitmap into this slot and disposes whatever image the slot held
                ' before.
                SChangeImage(PictureBox1, DirectCast( _
                e.Data.GetData(DataFormats.Bitmap), _
                Image))

                ' By this point the source box has been emptied by its QueryContinueDrag handler.
                ' CheckPic therefore moves the source's recorded name into ImageFileName(0).
                CheckPic()


				' Hands the moved name to this slot. If no source slot lost its image, this slot
				' keeps its own name.
				If ImageFileName(0) <> "" Then
					ImageFileName(1) = ImageFileName(0)
				End If

			Else
				If intMove = 0 Then
                    If intDrag = 1 Then

                        ' A drop from outside loads the pic.png that DragEnter just downloaded.
                        ' intDrag is cleared after the load.
                        SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' Round-trips the image through Image01.png. Disposing the FromFile image
                        ' releases pic.png, and CreateImage gives a copy that does not depend on
                        ' any file, so the next download and the delete at 1000 can both proceed.
                        PictureBox1.Image.Save(strPath0 & "Image01.png")
                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing
                        PictureBox1.Image = (CreateImage(strPath0 & "Image01.png"))
                        ' Records the clipboard text used for the download as this slot's name, so
                        ' later moves and CheckPic carry it along.
                        ImageFileName(1) = My.Computer.Clipboard.GetText

                    Else

					End If


				End If


            End If

        End With

		'----------
L0:
		' Both the normal path and the error path reach 1000.
		GoTo 1000
		'----------------------------------------


1000:
		' The name differs only in letter case from the file saved above. On the usual
		' case-insensitive Windows file system, it deletes that same round-trip file once the box
		' holds its own copy.
		PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image01.png"
		boolFile_Exists = System.IO.File.Exists(strPath00)
        If (boolFile_Exists) Then '存在する
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub


	''' <summary>
	''' Downloads the picture named by the clipboard before a drop can happen, then picks the drag
	''' effect. A file drop or any outside drag shows Copy. A move between slots shows Move only
	''' when the data carries a bitmap, and None otherwise.
	''' </summary>
	Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter


        GetimgFileName() '追加

        e.Data.GetDataPresent(DataFormats.FileDrop)
		' Copy is the default, and it stands whenever none of the branches below changes it.
		e.Effect = DragDropEffects.Copy
		'-------------------------------------------------------------
		If intMove = 0 Then
			If e.Data.GetDataPresent(DataFormats.FileDrop) Then
				e.Effect = DragDropEffects.Copy
			Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
		Else
			If intMove = 1 Then
                ' During a move between slots, the data object carries the slot's image, which
                ' DoDragDrop supplied in MouseMove.
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
					e.Effect = DragDropEffects.Move
				Else
					e.Effect = DragDropEffects.None
				End If


			End If
		End If

		'-------------------------------------------------------------------
	End Sub 'PictureBox1_DragEnter

	''' <summary>
	''' On the source slot, when the user releases over a target during a move, this empties the
	''' source box without disposing its image. The target's DragDrop then sees the source as
	''' emptied, and CheckPic can find it.
	''' </summary>
	Private Sub PictureBox1_QueryContinueDrag1(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
		Console.WriteLine(e.Action.ToString)

		If e.Action = DragAction.Drop Then
			If intMove = 1 Then
				PictureBox1.Image = Nothing
			End If
		End If
	End Sub

	''' <summary>
	''' Arms a move only when this slot holds an image. An empty slot never starts a drag.
	''' </summary>
	Private Sub PictureBox1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown


		If PictureBox1.Image IsNot Nothing Then

			MouseIsDown = True

			intMove = 1
			intDelete = 0


		End If

	End Sub

	''' <summary>
	''' The first move after a press on a filled slot starts the drag. DoDragDrop does not return
	''' until the drop or cancel, and CheckPic then runs again on the result.
	''' </summary>
	Private Sub PictureBox1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
			' The slot's own image is the drag data. It offers Copy or Move, and DragEnter picks
			' Move for moves between slots.
			PictureBox1.DoDragDrop(Me.PictureBox1.Image, DragDropEffects.Copy Or DragDropEffects.Move)

			CheckPic()
		End If


		' The flags are cleared on every mouse move. A later drop from outside therefore sees
		' intMove 0 and loads pic.png, and a move starts only from a fresh press.
		MouseIsDown = False

		intMove = 0
		intDelete = 0
	End Sub

	''' <summary>
	''' Same two drop modes as PictureBox1_DragDrop, for slot 2. It uses ImageFileName(2) and the
	''' round-trip file Image02.png.
	''' </summary>
	Private Sub PictureBox2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox2.DragDrop

        '----------------
        On Error GoTo L0

        Dim fileName1() As String
		fileName1 = DirectCast( _
			e.Data.GetData(DataFormats.FileDrop, False),  _
			String())

        With PictureBox2

			If intMove = 1 Then
                ' Moves the dragged bitmap in from the source slot. CheckPic then passes the
                ' source's name to slot 2.
                SChangeImage(PictureBox2, DirectCast( _
                e.Data.GetData(DataFormats.Bitmap), _
                Image))
                CheckPic()

				If ImageFileName(0) <> "" Then
					ImageFileName(2) = ImageFileName(0)
				End If

			Else
				If intMove = 0 Then
                    If intDrag = 1 Then

                        ' A drop from outside loads pic.png into slot 2, round-trips it through
                        ' Image02.png, then stores the clipboard text as the slot's name.
                        SChangeImage(PictureBox2, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox2.Image.Save(strPath0 & "Image02.png")
                        PictureBox2.Image.Dispose()
                        PictureBox2.Image = Nothing
                        PictureBox2.Image = (CreateImage(strPath0 & "Image02.png"))
                        ImageFileName(2) = My.Computer.Clipboard.GetText

                    Else

					End If


				End If

            End If

        End With

		'----------

L0:
		' Both paths end at the cleanup that deletes Image02.png.
		GoTo 1000
        '----------------------------------------

1000:
		PictureBox2.SizeMode = PictureBoxSizeMode.Zoom

        strPath00 = strPath0 & "image02.png"
		boolFile_Exists = System.IO.File.Exists(strPath00)
		If (boolFile_Exists) Then '存在する
			My.Computer.FileSystem.DeleteFile(strPath00)
		End If

        '----------------------------------------

    End Sub 'PictureBox2_DragDrop


	''' <summary>
	''' Downloads before the drop and picks the effect, exactly as PictureBox1_DragEnter does.
	''' </summary>
	Private Sub PictureBox2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox2.DragEnter


        GetimgFileName() '追加

        e.Data.GetDataPresent(DataFormats.FileDrop)
		e.Effect = DragDropEffects.Copy
		'-------------------------------------------------------------
		If intMove = 0 Then
			If e.Data.GetDataPresent(DataFormats.FileDrop) Then
				e.Effect = DragDropEffects.Copy
			Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
		Else
			If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
					e.Effect = DragDropEffects.Move
				Else
					e.Effect = DragDropEffects.None
				End If


			End If
		End If

		'-------------------------------------------------------------------
    End Sub

	''' <summary>
	''' Empties slot 2 when a move that started here is dropped, so the target's CheckPic finds it.
	''' </summary>
	Private Sub PictureBox2_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag
		Console.WriteLine(e.Action.ToString)

		If e.Action = DragAction.Drop Then
			If intMove = 1 Then
				PictureBox2.Image = Nothing
			End If
		End If
    End Sub

    ''' <summary>
    ''' Arms a move from slot 2 only when it holds an image.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown

		If PictureBox2.Image IsNot Nothing Then

			MouseIsDown = True

			intMove = 1

			intDelete = 0
		End If

    End Sub
	''' <summary>
	''' Starts the move from slot 2 on the first move after a press, then clears the flags once
	''' DoDragDrop returns.
	''' </summary>
	Private Sub PictureBox2_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
			PictureBox2.DoDragDrop(Me.PictureBox2.Image, DragDropEffects.Copy Or DragDropEffects.Move)
			CheckPic()
		End If

		MouseIsDown = False
		intMove = 0
		intDelete = 0
    End Sub

	''' <summary>
	''' Lets the user pick slot 1's color. The swatch takes the color, and strRGB(1) gets it as text
	''' for PrintPage. Cancel leaves both unchanged.
	''' </summary>
	Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

		Dim drErr1 As DialogResult = ColorDialog1.ShowDialog()

		If drErr1 = Windows.Forms.DialogResult.OK Then
			PictureBox11.BackColor = ColorDialog1.Color
		End If

		If drErr1 = Windows.Forms.DialogResult.OK Then
			PictureBox11.BackColor = ColorDialog1.Color

			With ColorDialog1
				Dim r, g, b As Byte
				r = .Color.R
				g = .Color.G
				b = .Color.B

				' The Byte values join into text, so 255, 128 and 0 become "255,128,0". That is
				' the exact form PrintPage splits at its commas.
				strRGB(1) = r & "," & g & "," & b

			End With

		End If

	End Sub 'PictureBox11_Click
	'---------------------

	Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

		Dim drErr1 As DialogResult = ColorDialog1.ShowDialog()

		If drErr1 = Windows.Forms.DialogResult.OK Then
			PictureBox12.BackColor = ColorDialog1.Color
		End If


		If drErr1 = Windows.Forms.DialogResult.OK Then
			PictureBox12.BackColor = ColorDialog1.Color
			'--------------------------------

			With ColorDialog1
				Dim r, g, b As Byte
				r = .Color.R
				g = .Color.G
				b = .Color.B

				' The stored text has the "R,G,B" shape that PrintPage parses for slot 2.
				strRGB(2) = r & "," & g & "," & b

			End With
			'---------------------
		End If
	End Sub 'PictureBox12_Click

	''' <summary>
	''' Gives the title editor the same 804 by 92 size that Start uses when it renders the title
	''' image, then opens it.
	''' </summary>
	Private Sub PictureBox0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox0.Click
		FormBc02.RichTextBox1.Width = (268 * 3)
		FormBc02.RichTextBox1.Height = 92
		FormBc02.Show()
	End Sub

	''' <summary>
	''' Same two drop modes for slot 3, using ImageFileName(3) and Image03.png.
	''' </summary>
	Private Sub PictureBox3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox3.DragDrop

        '----------------
        On Error GoTo L0

        Dim fileName1() As String
		fileName1 = DirectCast( _
			e.Data.GetData(DataFormats.FileDrop, False),  _
			String())

        With PictureBox3

			If intMove = 1 Then
                SChangeImage(PictureBox3, DirectCast( _
                e.Data.GetData(DataFormats.Bitmap), _
                Image))
                CheckPic()

				If ImageFileName(0) <> "" Then
					ImageFileName(3) = ImageFileName(0)
				End If

			Else
				If intMove = 0 Then
                    If intDrag = 1 Then

                        ' A drop from outside loads pic.png, round-trips it through Image03.png,
                        ' then records the clipboard text as slot 3's name.
                        SChangeImage(PictureBox3, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox3.Image.Save(strPath0 & "Image03.png")
                        PictureBox3.Image.Dispose()
                        PictureBox3.Image = Nothing
                        PictureBox3.Image = (CreateImage(strPath0 & "Image03.png"))
                        ImageFileName(3) = My.Computer.Clipboard.GetText

                    Else

					End If


				End If

            End If

        End With

		'----------

L0:
		GoTo 1000
        '----------------------------------------

1000:
		PictureBox3.SizeMode = PictureBoxSizeMode.Zoom

		strPath00 = strPath0 & "image03.png"
		boolFile_Exists = System.IO.File.Exists(strPath00)
		If (boolFile_Exists) Then '存在する
			My.Computer.FileSystem.DeleteFile(strPath00)
		End If

    End Sub

	''' <summary>
	''' Downloads and picks the effect for slot 3, as the other DragEnter handlers do.
	''' </summary>
	Private Sub PictureBox3_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox3.DragEnter

		GetimgFileName() '追加

		e.Data.GetDataPresent(DataFormats.FileDrop)
		e.Effect = DragDropEffects.Copy
		'-------------------------------------------------------------
		If intMove = 0 Then
			If e.Data.GetDataPresent(DataFormats.FileDrop) Then
				e.Effect = DragDropEffects.Copy
			Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
		Else
			If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
					e.Effect = DragDropEffects.Move
				Else
					e.Effect = DragDropEffects.None
				End If


			End If
		End If

		'-------------------------------------------------------------------

	End Sub

	''' <summary>
	''' Empties slot 3 when a move that started here is dropped.
	''' </summary>
	Private Sub PictureBox3_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox3.QueryContinueDrag
		Console.WriteLine(e.Action.ToString)

		If e.Action = DragAction.Drop Then
			If intMove = 1 Then
				PictureBox3.Image = Nothing
			End If
		End If
	End Sub

	Private Sub PictureBox3_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown

		If PictureBox3.Image IsNot Nothing Then

			MouseIsDown = True

			intMove = 1

			intDelete = 0
		End If

	End Sub

	''' <summary>
	''' Starts and then clears a move from slot 3.
	''' </summary>
	Private Sub PictureBox3_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
			PictureBox3.DoDragDrop(Me.PictureBox3.Image, DragDropEffects.Copy Or DragDropEffects.Move)
			CheckPic()
		End If

		MouseIsDown = False
		intMove = 0
		intDelete = 0
	End Sub

	''' <summary>
	''' Picks slot 3's color into the swatch and into strRGB(3).
	''' </summary>
	Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
		Dim drErr1 As DialogResult = ColorDialog1.ShowDialog()

		If drErr1 = Windows.Forms.DialogResult.OK Then
			PictureBox13.BackColor = ColorDialog1.Color
		End If


		If drErr1 = Windows.Forms.DialogResult.OK Then
			PictureBox13.BackColor = ColorDialog1.Color
			'--------------------------------

			With ColorDialog1
				Dim r, g, b As Byte
				r = .Color.R
				g = .Color.G
				b = .Color.B

				strRGB(3) = r & "," & g & "," & b

			End With

		End If
	End Sub

	''' <summary>
	''' Same two drop modes for slot 4, using ImageFileName(4) and Image04.png.
	''' </summary>
	Private Sub PictureBox4_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox4.DragDrop

        '----------------
        On Error GoTo L0

        Dim fileName1() As String
		fileName1 = DirectCast( _
			e.Data.GetData(DataFormats.FileDrop, False),  _
			String())

        With PictureBox4

			If intMove = 1 Then
                SChangeImage(PictureBox4, DirectCast( _
                e.Data.GetData(DataFormats.Bitmap), _
                Image))
                CheckPic()

				If ImageFileName(0) <> "" Then
					ImageFileName(4) = ImageFileName(0)
				End If


			Else
				If intMove = 0 Then
                    If intDrag = 1 Then

                        ' A drop from outside loads pic.png, round-trips it through Image04.png,
                        ' then records the clipboard text as slot 4's name.
                        SChangeImage(PictureBox4, Image.FromFile(strFilePic))

                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox4.Image.Save(strPath0 & "Image04.png")
                        PictureBox4.Image.Dispose()
                        PictureBox4.Image = Nothing
                        PictureBox4.Image = (CreateImage(strPath0 & "Image04.png"))

                        ImageFileName(4) = My.Computer.Clipboard.GetText

                    Else

					End If

				End If
            End If

        End With

		'-------------------------
L0:
		GoTo 1000
        '----------------------------------------

1000:
		PictureBox4.SizeMode = PictureBoxSizeMode.Zoom


        strPath00 = strPath0 & "image04.png"
		boolFile_Exists = System.IO.File.Exists(strPath00)
		If (boolFile_Exists) Then '存在する
			My.Computer.FileSystem.DeleteFile(strPath00)
		End If
    End Sub

	''' <summary>
	''' Downloads and picks the effect for slot 4.
	''' </summary>
	Private Sub PictureBox4_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox4.DragEnter

		GetimgFileName() '追加

		e.Data.GetDataPresent(DataFormats.FileDrop)
		e.Effect = DragDropEffects.Copy
		'-------------------------------------------------------------
		If intMove = 0 Then
			If e.Data.GetDataPresent(DataFormats.FileDrop) Then
				e.Effect = DragDropEffects.Copy
			Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
		Else
			If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
					e.Effect = DragDropEffects.Move
				Else
					e.Effect = DragDropEffects.None
				End If


			End If
		End If

		'-------------------------------------------------------------------
	End Sub

	''' <summary>
	''' Empties slot 4 when a move that started here is dropped.
	''' </summary>
	Private Sub PictureBox4_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
		Console.WriteLine(e.Action.ToString)

		If e.Action = DragAction.Drop Then
			If intMove = 1 Then
				PictureBox4.Image = Nothing
			End If
		End If
	End Sub

	Private Sub PictureBox4_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown


		If PictureBox4.Image IsNot Nothing Then

			MouseIsDown = True

			intMove = 1

			intDelete = 0
		End If

	End Sub

	''' <summary>
	''' Starts and then clears a move from slot 4.
	''' </summary>
	Private Sub PictureBox4_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
		If intDelete = 1 Then
			Exit Sub
		End If
		If MouseIsDown Then
			PictureBox4.DoDragDrop(Me.PictureBox4.Image, DragDropEffects.Copy Or DragDropEffects.Move)

			CheckPic()
		End If

		MouseIsDown = False
		intMove = 0
		intDelete = 0
	End Sub

	''' <summary>
	''' Picks slot 4's color into the swatch and into strRGB(4).
	''' </summary>
	Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click

		Dim drErr1 As DialogResult = ColorDialog1.ShowDialog()

		If drErr1 = Windows.Forms.DialogResult.OK Then
			PictureBox14.BackColor = ColorDialog1.Color
		End If


		If drErr1 = Windows.Forms.DialogResult.OK Then
			PictureBox14.BackColor = ColorDialog1.Color
			'--------------------------------

			With ColorDialog1
				Dim r, g, b As Byte
				r = .Color.R
				g = .Color.G
				b = .Color.B

				strRGB(4) = r & "," & g & "," & b

			End With

		End If

	End Sub

	''' <summary>
	''' Same two drop modes for slot 5, using ImageFileName(5) and Image05.png.
	''' </summary>
	Private Sub PictureBox5_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox5.DragDrop

        '----------------
        On Error GoTo L0

        Dim fileName1() As String
		fileName1 = DirectCast( _
			e.Data.GetData(DataFormats.FileDrop, False),  _
			String())

        With PictureBox5

			If intMove = 1 Then
                SChangeImage(PictureBox5, DirectCast( _
                e.Data.GetData(DataFormats.Bitmap), _
                Image))
                CheckPic()

				If ImageFileName(0) <> "" Then
					ImageFileName(5) = ImageFileName(0)
				End If

            Else
				If intMove = 0 Then
                    If intDrag = 1 Then

                        ' A drop from outside loads pic.png, round-trips it through Image05.png,
                        ' then records the clipboard text as slot 5's name.
                        SChangeImage(PictureBox5, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox5.Image.Save(strPath0 & "Image05.png")
                        PictureBox5.Image.Dispose()
                        PictureBox5.Image = Nothing
                        PictureBox5.Image = (CreateImage(strPath0 & "Image05.png"))

                        ImageFileName(5) = My.Computer.Clipboard.GetText

                    Else

					End If


				End If

            End If

        End With

		'-------------------------
L0:
		GoTo 1000
        '----------------------------------------


1000:
		' Cleanup for slot 5: zoom display, then delete the round-trip file.
		PictureBox5.SizeMode = PictureBoxSizeMode.Zoom


        strPath00 = strPath0 & "image05.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If (boolFile_Exists) Then '存在する
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

	''' <summary>
	''' Downloads and picks the effect for slot 5.
	''' </summary>
	Private Sub PictureBox5_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox5.DragEnter

		GetimgFileName() '追加

		e.Data.GetDataPresent(DataFormats.FileDrop)
		e.Effect = DragDropEffects.Copy
		'-------------------------------------------------------------
		If intMove = 0 Then
			If e.Data.GetDataPresent(DataFormats.FileDrop) Then
				e.Effect = DragDropEffects.Copy
			Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
		Else
			If intMove = 1 Then
                If e.Data.GetDataPresent(DataFormats.Bitmap) Then
					e.Effect = DragDropEffects.Move
				Else
					e.Effect = DragDropEffects.None
				End If


			End If
		End If

		'-------------------------------------------------------------------
	End Sub
	''' <summary>
	''' Empties slot 5 when a move that started here is dropped.
	''' </summary>
	Private Sub PictureBox5_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox5.QueryContinueDrag
		Console.WriteLine(e.Action.ToString)

		If e.Action = DragAction.Drop Then
			If intMove = 1 Then
				PictureBox5.Image = Nothing
			End If
		End If
	End Sub

	Private Sub PictureBox5_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown


		If PictureBox5.Image IsNot Nothing Then

			MouseIsDown = True

			intMove = 1
			intDelete = 0


		End If

	End Sub

	''' <summary>
	''' Starts and then clears a move from slot 5.
	''' </summary>
	Private Sub PictureBox5_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
		If intDelete = 1 Then
			Exit Sub
		End If

		If MouseIsDown Then
			PictureBox5.DoDragDrop(Me.PictureBox5.Image, DragDropEffects.Copy Or DragDropEffects.Move)

			CheckPic()
		End If


		MouseIsDown = False

		intMove = 0
		intDelete = 0
	End Sub

	''' <summary>
	''' Picks slot 5's color into the swatch and into strRGB(5).
	''' </summary>
	Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click

		Dim drErr1 As DialogResult = ColorDialog1.ShowDialog()

		If drErr1 = Windows.Forms.DialogResult.OK Then
			PictureBox15.BackColor = ColorDialog1.Color
		End If


		If drErr1 = Windows.Forms.DialogResult.OK Then
			PictureBox15.BackColor = ColorDialog1.Color
			'--------------------------------

			With ColorDialog1
				Dim r, g, b As Byte
				r = .Color.R
				g = .Color.G
				b = .Color.B

				strRGB(5) = r & "," & g & "," & b

			End With

		End If

	End Sub

	''' <summary>
	''' Clears the title text before Start renders it, so the first title image and rich-text file
	''' are blank. ImageDelete then empties the slots and sets intDrag to 1, ready for the first
	''' drop.
	''' </summary>
	Private Sub FormP06_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Left = 600 '画面で停止 
        Me.Top = 10
        '-------------------------------------------------

        Me.BackColor = Color.FromArgb(255, 255, 255)

        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing
        Start()
        ImageDelete()


    End Sub


End Class
