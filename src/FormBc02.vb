''' <summary>
''' Edits one rich-text title for a page of the current paper type and turns it into a PNG that the
''' page's form shows as a preview. FormBc02_Load picks the saved RTF file and the box size from
''' Form3.PaperType.Text, and for B09 and P01 also from FormB09.intB09kubun or FormP01.intP01kubun.
''' The edit buttons restyle the selected text. OKButton_MouseDown writes the RTF back to the same
''' path, calls SaveControlImage to draw the box to a PNG, and passes that PNG to the page form's
''' CreateImage. The box size set at load becomes the PNG's pixel size, so load and save must use
''' the same slot. Form2.strKubun and the FormB09 strB09txt fields are shared state that decide
''' whether a later load reads a saved file.
''' </summary>
Public Class FormBc02

    Private Sub FormBc02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The four buttons lose their border here at run time, so their look does not depend on
        ' the designer's border width.
        OKButton.FlatAppearance.BorderSize = 0
        Button1.FlatAppearance.BorderSize = 0
        EditButton.FlatAppearance.BorderSize = 0
        EditColorButton.FlatAppearance.BorderSize = 0

        ' Gives the text box focus, so typing can start as soon as the form opens.
        RichTextBox1.Select()
        ' SaveControlImage draws the box as it appears, so this white background becomes the
        ' background of every PNG made from it.
        RichTextBox1.BackColor = Color.White
        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts 'RichTextBox直接入力のバグ対策


        ' "new" means no saved title is loaded and the box starts empty with its designer size.
        ' OKButton_MouseDown sets strKubun back to empty, so the next time the form opens after a
        ' save it takes the Else branch and reloads the RTF.
        If (Form2.strKubun = "new") Then
            '中央寄せのページはタイトル入力も中央寄せにする　230127
            If FormB09.intB09kubun = 1 Or FormB09.intB09kubun = 2 Or FormB09.intB09kubun = 3 Or FormB09.intB09kubun = 4 Or (FormP01.intP01kubun = 2) Then
                RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
            Else
                RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
            End If
        Else
            ' Each paper code has its own folder under cbpic. The file read here is the one
            ' OKButton_MouseDown writes for the same code and slot. A code with no Case loads
            ' nothing and keeps the designer size.
            Select Case Form3.PaperType.Text
                Case "B05"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b05\TextTitle.rtf", RichTextBoxStreamType.RichText)
                Case "B06"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b06\TextTitle.rtf", RichTextBoxStreamType.RichText)
                Case "B07"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b07\TextTitle.rtf", RichTextBoxStreamType.RichText)
                Case "B08"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b08\TextTitle.rtf", RichTextBoxStreamType.RichText)
                Case "B09"
                    ' Slots 1 to 4 load their RTF only while the matching strB09txt field is
                    ' empty, which OKButton_MouseDown leaves after a save with text. A value of
                    ' "new" leaves the box empty at its designer size, so the width and height
                    ' below are not applied in that case.
                    Select Case FormB09.intB09kubun
                        Case 1
                            If FormB09.strB09txt1 = "" Then
                                RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b09\TextTitle1.rtf", RichTextBoxStreamType.RichText)
                                ' These sizes are the PNG sizes later used for the slot. For
                                ' example, slot 1 renders a 495×90 image.
                                RichTextBox1.Width = 495
                                RichTextBox1.Height = 90
                                RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
                            End If
                        Case 2
                            If FormB09.strB09txt2 = "" Then
                                RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b09\TextTitle2.rtf", RichTextBoxStreamType.RichText)
                                RichTextBox1.Width = 651
                                RichTextBox1.Height = 99
                                RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
                            End If
                        Case 3
                            If FormB09.strB09txt3 = "" Then
                                RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b09\TextTitle3.rtf", RichTextBoxStreamType.RichText)
                                RichTextBox1.Width = 423
                                RichTextBox1.Height = 90
                                RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
                            End If
                        Case 4
                            If FormB09.strB09txt4 = "" Then
                                RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b09\TextTitle4.rtf", RichTextBoxStreamType.RichText)
                                RichTextBox1.Width = 495
                                RichTextBox1.Height = 90
                                RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
                            End If
                        ' Slot 0 always reloads its file and keeps the designer size; it has no
                        ' flag test.
                        Case 0
                            RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b09\TextTitle.rtf", RichTextBoxStreamType.RichText)
                    End Select

                Case "B11"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b11\TextTitle.rtf", RichTextBoxStreamType.RichText)

                Case "P01"
                    ' P01 has two slots, each with its own file and size. Any other intP01kubun
                    ' value loads nothing.
                    Select Case FormP01.intP01kubun
                        Case 1
                            RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\p01\TextTitle1.rtf", RichTextBoxStreamType.RichText)
                            '横浜サイズ 230125
                            RichTextBox1.Width = 527
                            RichTextBox1.Height = 128
                            RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
                        Case 2
                            RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\p01\TextTitle2.rtf", RichTextBoxStreamType.RichText)
                            '横浜サイズ 230125
                            RichTextBox1.Width = 296
                            RichTextBox1.Height = 149
                            RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
                    End Select
                Case "P03"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\p03\TextTitle.rtf", RichTextBoxStreamType.RichText)
                    ' The single-title P pages share a width of 804; only the height differs per
                    ' code, for example 103 for P03 and 138 for P04. These values set the rendered
                    ' PNG size.
                    RichTextBox1.Width = 804
                    RichTextBox1.Height = 103
                Case "P04"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\p04\TextTitle.rtf", RichTextBoxStreamType.RichText)
                    RichTextBox1.Width = 804
                    RichTextBox1.Height = 138
                Case "P05"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\p05\TextTitle.rtf", RichTextBoxStreamType.RichText)
                    RichTextBox1.Width = 804
                    RichTextBox1.Height = 92
                Case "P06"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\p06\TextTitle.rtf", RichTextBoxStreamType.RichText)
                    RichTextBox1.Width = 804
                    RichTextBox1.Height = 92
                Case "P07"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\p07\TextTitle.rtf", RichTextBoxStreamType.RichText)
                    RichTextBox1.Width = 804
                    RichTextBox1.Height = 92
                Case "P08"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\p08\TextTitle.rtf", RichTextBoxStreamType.RichText)
                    RichTextBox1.Width = 804
                    RichTextBox1.Height = 138
                Case "P09"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\p09\TextTitle.rtf", RichTextBoxStreamType.RichText)
                    RichTextBox1.Width = 804
                    RichTextBox1.Height = 103
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Draws control c at its current size into a PNG at file. Empty input is handled first. A B09
    ''' address of only "〒" writes an empty PNG, so no address shows or prints. Empty text clears the
    ''' matching preview but still writes a blank PNG.
    ''' </summary>
    Public Sub SaveControlImage(ByVal c As Control, ByVal file As String)

        ' A lone "〒" in B09's address slot counts as no entry. The address preview PictureBox3 is
        ' cleared, strB09txt2 is set to "new", and the PNG at file is replaced by an empty one of the
        ' same size, which the OK button shows and PrintPage prints.
        If (RichTextBox1.Text = "〒") And (Form3.PaperType.Text = "B09") And (FormB09.intB09kubun = 2) Then
            ' PictureBox3 belongs to B09 slot 2. Clearing it here, while the other slots are
            ' cleared further down, keeps the "〒" rule in one place. The early Exit Sub skips both
            ' the empty-text handling and the drawing below.
            FormB09.PictureBox3.BackgroundImage = Nothing
            FormB09.strB09txt2 = "new"
            ' A new Bitmap of this size is fully transparent, so the saved PNG keeps the slot's
            ' size but shows nothing.
            Using bmp As New Bitmap(c.Size.Width, c.Size.Height)
                bmp.Save(file, Drawing.Imaging.ImageFormat.Png)
            End Using
            Exit Sub
        End If

        ' Text that is truly empty only clears the page's preview. For B09 slots 1, 3 and 4 it
        ' also sets the flag to "new", so FormBc02_Load will not reload that slot's RTF. Either
        ' way, execution falls through and a blank rendering is still saved.
        If (RichTextBox1.Text = vbNullString) Then
            Select Case Form3.PaperType.Text
                Case "B05"
                    FormB05.PictureBox0.BackgroundImage = Nothing
                Case "B06"
                    FormB06.PictureBox0.BackgroundImage = Nothing
                Case "B07"
                    FormB07.PictureBox0.BackgroundImage = Nothing
                Case "B08"
                    FormB08.PictureBox0.BackgroundImage = Nothing
                Case "B09"
                    Select Case FormB09.intB09kubun
                        Case 0
                            FormB09.PictureBox0.BackgroundImage = Nothing
                        Case 1
                            FormB09.PictureBox2.BackgroundImage = Nothing
                            FormB09.strB09txt1 = "new"
                        Case 3
                            FormB09.PictureBox4.BackgroundImage = Nothing
                            FormB09.strB09txt3 = "new"
                        Case 4
                            FormB09.PictureBox5.BackgroundImage = Nothing
                            FormB09.strB09txt4 = "new"
                    End Select
                Case "B11"
                    FormB11.PictureBox0.BackgroundImage = Nothing

                Case "P01"
                    Select Case FormP01.intP01kubun
                        Case 1
                            FormP01.PictureBox2.BackgroundImage = Nothing
                        Case 2
                            FormP01.PictureBox3.BackgroundImage = Nothing
                    End Select
                Case "P03"
                    FormP03.PictureBox0.BackgroundImage = Nothing
                Case "P04"
                    FormP04.PictureBox0.BackgroundImage = Nothing
                Case "P05"
                    FormP05.PictureBox0.BackgroundImage = Nothing
                Case "P06"
                    FormP06.PictureBox0.BackgroundImage = Nothing
                Case "P07"
                    FormP07.PictureBox0.BackgroundImage = Nothing
                Case "P08"
                    FormP08.PictureBox0.BackgroundImage = Nothing
                Case "P09"
                    FormP09.PictureBox0.BackgroundImage = Nothing
            End Select
        End If

        ' The control's current size is used as it stands, so the width and height set in
        ' FormBc02_Load decide the image size. For example, P05 at 804×92 gives an 804×92 PNG.
        Dim w = c.Size.Width
        Dim h = c.Size.Height

        Using bmp As New Bitmap(w, h)
            ' DrawToBitmap paints the control as it appears on screen, including its white
            ' background and the formatting of each character.
            c.DrawToBitmap(bmp, New Rectangle(0, 0, w, h))
            ' The PNG replaces any earlier file at this path, which is the file the caller then
            ' reads back through CreateImage.
            bmp.Save(file, Drawing.Imaging.ImageFormat.Png)
            bmp.Dispose()
        End Using

    End Sub

    ''' <summary>
    ''' Closes without saving. Form2.strKubun, the RTF and the PNG all stay unchanged.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs on a press of any mouse button, but not on keyboard activation of the button.
    ''' Nothing happens until some text is selected.
    ''' </summary>
    Private Sub EditButton_MouseDown(sender As Object, e As MouseEventArgs) Handles EditButton.MouseDown
        If RichTextBox1.SelectedText = "" Then
            Beep()
            Dim MsgAns As Integer
            MsgAns = MsgBox("編集する文字を範囲選択してください。")
            Exit Sub
        End If
        FontDialog1.ShowColor = False '色とスタイルは出さない
        ' The dialog opens showing the selection's current font.
        FontDialog1.Font = RichTextBox1.SelectionFont 'RichTextBoxのフォントを初期値にセットする
        FontDialog1.Color = RichTextBox1.SelectionColor 'RichTextBoxのフォントの色を初期値にセットする
        ' ShowColor is off, so the dialog's Color stays at the value set just above.
        Dim dr As DialogResult = FontDialog1.ShowDialog() 'ダイアログボックスを表示する
        If dr = DialogResult.OK Then 'OKボタンを押されたとき
            RichTextBox1.SelectionFont = FontDialog1.Font 'フォントを変える
            ' SelectionColor is Color.Empty when the selection mixes several colors. In that case
            ' the color is left alone, so only the font changes and each part keeps its own color.
            If Not RichTextBox1.SelectionColor.IsEmpty Then RichTextBox1.SelectionColor = FontDialog1.Color 'フォントの色を変える
        End If
    End Sub

    ''' <summary>
    ''' Like the font button, this acts on a mouse press and needs a selection. Only the color of
    ''' the selected text changes.
    ''' </summary>
    Private Sub EditColorButton_MouseDown(sender As Object, e As MouseEventArgs) Handles EditColorButton.MouseDown
        If RichTextBox1.SelectedText = "" Then
            Beep()
            Dim MsgAns As Integer
            MsgAns = MsgBox("編集する文字を範囲選択してください。")
            Exit Sub
        End If
        Dim dr As DialogResult = ColorDialog1.ShowDialog()
        If dr = DialogResult.OK Then
            If RichTextBox1.SelectionLength > 0 Then
                RichTextBox1.SelectionColor = ColorDialog1.Color
            End If
        End If
    End Sub

    Private Sub OKButton_MouseDown(sender As Object, e As MouseEventArgs) Handles OKButton.MouseDown
        ' Clearing the "new" marker makes the next FormBc02_Load read the files saved below
        ' instead of starting blank.
        Form2.strKubun = ""
        ' Each branch follows the same order: save the RTF, render the PNG, then have the page
        ' form build its preview from that PNG. The preview must come last because CreateImage
        ' reads the file SaveControlImage has just written.
        Select Case Form3.PaperType.Text
            Case "B05"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                ' The RTF path matches the one FormBc02_Load reads for this code, so the title
                ' keeps its fonts and colors across edits.
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b05\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b05\TextTitle.png")
                FormB05.PictureBox0.BackgroundImage = FormB05.CreateImage("c:\weldatec-mimenix\cbpic\b05\TextTitle.png")
            Case "B06"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b06\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b06\TextTitle.png")
                FormB06.PictureBox0.BackgroundImage = FormB06.CreateImage("c:\weldatec-mimenix\cbpic\b06\TextTitle.png")
            Case "B07"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b07\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b07\TextTitle.png")
                FormB07.PictureBox0.BackgroundImage = FormB07.CreateImage("c:\weldatec-mimenix\cbpic\b07\TextTitle.png")
            Case "B08"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b08\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b08\TextTitle.png")
                FormB08.PictureBox0.BackgroundImage = FormB08.CreateImage("c:\weldatec-mimenix\cbpic\b08\TextTitle.png")
            Case "B09"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                ' B09 has five slots, each with its own RTF, PNG and PictureBox. The strB09txt
                ' flags set here control whether FormBc02_Load reloads the slot next time.
                Select Case FormB09.intB09kubun
                    Case 1
                        RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle1.rtf", RichTextBoxStreamType.RichText)
                        SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle1.png")
                        FormB09.PictureBox2.BackgroundImage = FormB09.CreateImage("c:\weldatec-mimenix\cbpic\b09\TextTitle1.png")
                        ' Empty text marks slot 1 as "new", so the next load starts blank. Any
                        ' text clears the flag, so the saved RTF is loaded next time.
                        If RichTextBox1.Text <> vbNullString Then
                            FormB09.strB09txt1 = ""
                        Else
                            FormB09.strB09txt1 = "new"
                        End If
                    Case 2
                        RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle2.rtf", RichTextBoxStreamType.RichText)
                        ' With the text "〒", SaveControlImage writes a transparent PNG, and
                        ' CreateImage on the next line turns that into the preview.
                        SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle2.png")
                        FormB09.PictureBox3.BackgroundImage = FormB09.CreateImage("c:\weldatec-mimenix\cbpic\b09\TextTitle2.png")
                        ' Slot 2 tests for a lone "〒" instead of empty text. For example, "〒"
                        ' gives "new", while "" gives an empty flag, so that file would be
                        ' reloaded next time.
                        If RichTextBox1.Text = "〒" Then
                            FormB09.strB09txt2 = "new"
                        Else
                            FormB09.strB09txt2 = ""
                        End If
                    Case 3
                        RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle3.rtf", RichTextBoxStreamType.RichText)
                        SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle3.png")
                        FormB09.PictureBox4.BackgroundImage = FormB09.CreateImage("c:\weldatec-mimenix\cbpic\b09\TextTitle3.png")
                        If RichTextBox1.Text <> vbNullString Then
                            FormB09.strB09txt3 = ""
                        Else
                            FormB09.strB09txt3 = "new"
                        End If
                    Case 4
                        RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle4.rtf", RichTextBoxStreamType.RichText)
                        SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle4.png")
                        FormB09.PictureBox5.BackgroundImage = FormB09.CreateImage("c:\weldatec-mimenix\cbpic\b09\TextTitle4.png")
                        If RichTextBox1.Text <> vbNullString Then
                            FormB09.strB09txt4 = ""
                        Else
                            FormB09.strB09txt4 = "new"
                        End If
                    ' Slot 0 sets no flag, which matches FormBc02_Load reloading it
                    ' unconditionally.
                    Case 0
                        RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle.rtf", RichTextBoxStreamType.RichText)
                        SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle.png")
                        FormB09.PictureBox0.BackgroundImage = FormB09.CreateImage("c:\weldatec-mimenix\cbpic\b09\TextTitle.png")
                End Select

            Case "B11"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b11\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b11\TextTitle.png")
                FormB11.PictureBox0.BackgroundImage = FormB11.CreateImage("c:\weldatec-mimenix\cbpic\b11\TextTitle.png")

            Case "P01"
                ' Only P01 slots 1 and 2 are saved. Any other intP01kubun value writes nothing,
                ' but the form still closes.
                Select Case FormP01.intP01kubun
                    Case 1
                        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                        RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p01\TextTitle1.rtf", RichTextBoxStreamType.RichText)
                        SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\p01\TextTitle1.png")
                        FormP01.PictureBox2.BackgroundImage = FormP01.CreateImage("c:\weldatec-mimenix\cbpic\p01\TextTitle1.png")
                    Case 2
                        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                        RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p01\TextTitle2.rtf", RichTextBoxStreamType.RichText)
                        SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\p01\TextTitle2.png")
                        FormP01.PictureBox3.BackgroundImage = FormP01.CreateImage("c:\weldatec-mimenix\cbpic\p01\TextTitle2.png")
                End Select
            Case "P03"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p03\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\p03\TextTitle.png")
                FormP03.PictureBox0.BackgroundImage = FormP03.CreateImage("c:\weldatec-mimenix\cbpic\p03\TextTitle.png")
            Case "P04"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p04\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\p04\TextTitle.png")
                FormP04.PictureBox0.BackgroundImage = FormP04.CreateImage("c:\weldatec-mimenix\cbpic\p04\TextTitle.png")
            Case "P05"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p05\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\p05\TextTitle.png")
                FormP05.PictureBox0.BackgroundImage = FormP05.CreateImage("c:\weldatec-mimenix\cbpic\p05\TextTitle.png")
            Case "P06"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p06\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\p06\TextTitle.png")
                FormP06.PictureBox0.BackgroundImage = FormP06.CreateImage("c:\weldatec-mimenix\cbpic\p06\TextTitle.png")
            Case "P07"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p07\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\p07\TextTitle.png")
                FormP07.PictureBox0.BackgroundImage = FormP07.CreateImage("c:\weldatec-mimenix\cbpic\p07\TextTitle.png")
            Case "P08"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p08\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\p08\TextTitle.png")
                FormP08.PictureBox0.BackgroundImage = FormP08.CreateImage("c:\weldatec-mimenix\cbpic\p08\TextTitle.png")
            Case "P09"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p09\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\p09\TextTitle.png")
                FormP09.PictureBox0.BackgroundImage = FormP09.CreateImage("c:\weldatec-mimenix\cbpic\p09\TextTitle.png")

        End Select

        ' The form closes after every OK, including for a paper code that matches no Case and so
        ' saved nothing.
        Me.Close()

    End Sub

End Class
