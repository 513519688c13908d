''' <summary>
''' A dialog for editing a rich-text title, one per paper type selected in Form3.PaperType (B01,
''' B02, B03, B04 or B10). On load it either starts blank and centred (when Form2.strKubun is "new")
''' or reloads that type's saved TextTitle.rtf. The two edit buttons restyle only the selected text.
''' OK saves the RTF, renders the text box to TextTitle.png, and sets that PNG as the background of
''' PictureBox0 on the matching form. It then clears Form2.strKubun so that the next opening reloads
''' the saved file.
''' </summary>
Public Class FormBc01

    '**** 指定されたコントロールが表示している内容の画像を作成する ****
    Public Sub SaveControlImage(c As Control, file As String)
        'Imageオブジェクトを作成する
        '作成するImageオブジェクトのサイズはコントロールと同じにする
        Dim wid As Integer = c.Size.Width
        Dim hgt As Integer = c.Size.Height

        ' This tests the form's own RichTextBox1, not the parameter c. In VB, comparing a String
        ' to Nothing is also true for an empty string, so an empty title clears the matching
        ' form's background image. A PaperType outside the five cases leaves every form unchanged.
        If RichTextBox1.Text = Nothing Then

            Select Case Form3.PaperType.Text
                Case "B01"
                    FormB01.PictureBox0.BackgroundImage = Nothing
                Case "B02"
                    FormB02.PictureBox0.BackgroundImage = Nothing
                Case "B03"
                    FormB03.PictureBox0.BackgroundImage = Nothing
                Case "B04"
                    FormB04.PictureBox0.BackgroundImage = Nothing
                Case "B10"
                    FormB10.PictureBox0.BackgroundImage = Nothing
            End Select

        End If


        ' The bitmap matches the control's current size, for example a 300 by 80 box gives a 300
        ' by 80 PNG. DrawToBitmap paints the control as it appears on screen, so the PNG shows
        ' whatever is visible in the box at the moment of saving.
        Using bmp As New Bitmap(wid, hgt)
            'コントロールを描画する
            c.DrawToBitmap(bmp, New Rectangle(0, 0, wid, hgt))
            'ファイルに保存する
            bmp.Save(file, System.Drawing.Imaging.ImageFormat.Png)
            bmp.Dispose()
        End Using

    End Sub


    Private Sub FormBc01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'ボタンの外枠を非表示に設定
        OKButton.FlatAppearance.BorderSize = 0
        Button1.FlatAppearance.BorderSize = 0
        EditButton.FlatAppearance.BorderSize = 0
        EditColorButton.FlatAppearance.BorderSize = 0

        'カーソルの設定
        RichTextBox1.Select()
        RichTextBox1.BackColor = Color.White

        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        ' The "new" flag is set outside this form and cleared by OKButton_MouseDown. Any other
        ' value makes the form reload the title last saved for the current paper type.
        If Form2.strKubun = "new" Then
            RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        Else

            ' Each paper type keeps its own RTF under its own folder. An unmatched type loads
            ' nothing and leaves the box empty.
            Select Case Form3.PaperType.Text
                Case "B01"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b01\TextTitle.rtf", RichTextBoxStreamType.RichText)
                Case "B02"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b02\TextTitle.rtf", RichTextBoxStreamType.RichText)
                Case "B03"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b03\TextTitle.rtf", RichTextBoxStreamType.RichText)
                Case "B04"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b04\TextTitle.rtf", RichTextBoxStreamType.RichText)
                Case "B10"
                    RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b10\TextTitle.rtf", RichTextBoxStreamType.RichText)
            End Select

        End If


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Me.Close()

    End Sub


    ''' <summary>
    ''' This is wired to MouseDown rather than Click, so it runs as soon as any mouse button is
    ''' pressed on the button.
    ''' </summary>
    Private Sub EditButton_MouseDown(sender As Object, e As MouseEventArgs) Handles EditButton.MouseDown

        Dim sel As String = RichTextBox1.SelectedText

        If sel = "" Then
            ' 文字列が選択されていない場合 

            ' ビープ音を鳴らし、「範囲選択してください」を表示する 
            Beep()
            MsgBox("編集する文字を範囲選択してください。")
        Else

            'フォント設定ダイアログにリッチテキストボックスの現在のフォントを反映する 
            FontDialog1.ShowColor = False
            FontDialog1.Font = RichTextBox1.SelectionFont
            ' With ShowColor off the dialog cannot change the colour, so confirming writes back
            ' the colour read here. A selection of several colours reads as empty and keeps them.
            FontDialog1.Color = RichTextBox1.SelectionColor

            '選択文字列が選択されているとき 
            'フォント設定ダイアログを表示する 
            Dim dr As DialogResult = FontDialog1.ShowDialog()

            ' 戻り値が「OK」であれば、フォント設定ダイアログで選択されたフォントを反映する 
            If dr = Windows.Forms.DialogResult.OK Then
                RichTextBox1.SelectionFont = FontDialog1.Font
                If Not RichTextBox1.SelectionColor.IsEmpty Then RichTextBox1.SelectionColor = FontDialog1.Color
            End If
        End If

    End Sub

    ''' <summary>
    ''' The colour chosen in the dialog is applied only to the selected text. Unselected text keeps
    ''' its colour.
    ''' </summary>
    Private Sub EditColorButton_MouseDown(sender As Object, e As MouseEventArgs) Handles EditColorButton.MouseDown

        Dim sel As String = RichTextBox1.SelectedText

        If sel = "" Then
            ' 文字列が選択されていない場合

            ' ビープ音を鳴らし「範囲選択してください」を表示する 
            Beep()
            MsgBox("編集する文字を範囲選択してください。")
        Else
            '色設定ダイアログを表示する 
            Dim dr As DialogResult = ColorDialog1.ShowDialog()

            ' 戻り値が「OK」であれば、選択されたカラーフォントを反映する 
            If dr = System.Windows.Forms.DialogResult.OK Then
                If RichTextBox1.SelectionLength > 0 Then
                    RichTextBox1.SelectionColor = ColorDialog1.Color
                End If
            End If
        End If

    End Sub


    Private Sub OKButton_MouseDown(sender As Object, e As MouseEventArgs) Handles OKButton.MouseDown

        ' Clearing the flag makes the next Load take the reload branch, so the file saved below is
        ' shown again.
        Form2.strKubun = ""

        ' The steps must run in this order: the RTF is saved for later editing, then the text box
        ' is rendered to PNG, then CreateImage reads that same PNG back for the target form. An
        ' unmatched PaperType saves nothing, but the form still closes.
        Select Case Form3.PaperType.Text
            Case "B01"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b01\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b01\TextTitle.png")
                FormB01.PictureBox0.BackgroundImage = FormB01.CreateImage("c:\weldatec-mimenix\cbpic\b01\TextTitle.png")
            Case "B02"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b02\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b02\TextTitle.png")
                FormB02.PictureBox0.BackgroundImage = FormB02.CreateImage("c:\weldatec-mimenix\cbpic\b02\TextTitle.png")
            Case "B03"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b03\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b03\TextTitle.png")
                FormB03.PictureBox0.BackgroundImage = FormB03.CreateImage("c:\weldatec-mimenix\cbpic\b03\TextTitle.png")
            Case "B04"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b04\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b04\TextTitle.png")
                FormB04.PictureBox0.BackgroundImage = FormB04.CreateImage("c:\weldatec-mimenix\cbpic\b04\TextTitle.png")
            Case "B10"
                RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
                RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b10\TextTitle.rtf", RichTextBoxStreamType.RichText)
                SaveControlImage(RichTextBox1, "c:\weldatec-mimenix\cbpic\b10\TextTitle.png")
                FormB10.PictureBox0.BackgroundImage = FormB10.CreateImage("c:\weldatec-mimenix\cbpic\b10\TextTitle.png")
        End Select

        ' This closes for every paper type, matched or not. Button1 closes without saving, and
        ' strKubun then keeps its previous value.
        Me.Close()

    End Sub

End Class
