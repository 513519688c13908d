' Resets the editing screen for a new document when the New button is clicked, choosing what to
' reset from the paper type code shown in Form3.PaperType. For each recognised code, the handler
' empties the rich text boxes on the matching text form (FormBc01, FormBc02, FormBc03 or
' FormPc01). It then disposes and detaches the background images of the matching layout form's
' picture boxes and calls that layout form's Start, plus ImageDelete for every code except B09.
' Last, it sets the shared strKubun to "new". Codes P02, P15 and P16 have empty branches, and
' codes not listed match no branch, so for those nothing is reset and strKubun keeps its earlier
' value.
Imports Microsoft.Web.WebView2.WinForms
Imports Microsoft.Web.WebView2.Core
Imports System.Reflection.Emit
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on New_Button.Click. The paper type text must equal one of the Case strings exactly; a
    ''' code with extra spaces or other text falls through every Case and the click does nothing.
    ''' </summary>
    Private Sub New_Button_Click(sender As Object, e As EventArgs) Handles New_Button.Click

        ' Text form per code: B01–B04 and B10 use FormBc01; B05–B08, B11 and P03–P14 use FormBc02;
        ' B09 uses FormBc03 and FormBc02; P01 uses FormPc01. Keep this pairing in mind when adding
        ' a code, since several codes clear the same text form.
        Select Case Form3.PaperType.Text
            Case "B01"
                ' The text form is cleared before the images are reset. The same assignment is
                ' repeated after Start and ImageDelete, so the box is empty once those calls have
                ' run.
                FormBc01.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB01.PictureBox0.BackgroundImage IsNot Nothing Then
                    ' Dispose runs while the reference is still held. After the property is set to
                    ' Nothing, this handler can no longer dispose the image, and the PictureBox no
                    ' longer holds an image that has already been disposed.
                    FormB01.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB01.PictureBox0.BackgroundImage = Nothing
                End If
                ' Start and ImageDelete are members of the layout form. Every branch that calls
                ' both runs Start first.
                FormB01.Start()
                FormB01.ImageDelete()
                FormBc01.RichTextBox1.Text = Nothing
                ' strKubun is set only after all the resets succeed. If Start or ImageDelete
                ' throws, this line is skipped and strKubun keeps its previous value.
                strKubun = "new"

            ' B02 to B04 repeat the B01 steps exactly, changing only the layout form, and all of
            ' them clear FormBc01.
            Case "B02"
                FormBc01.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB02.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormB02.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB02.PictureBox0.BackgroundImage = Nothing
                End If
                FormB02.Start()
                FormB02.ImageDelete()
                FormBc01.RichTextBox1.Text = Nothing
                strKubun = "new"
            Case "B03"
                FormBc01.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB03.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormB03.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB03.PictureBox0.BackgroundImage = Nothing
                End If
                FormB03.Start()
                FormB03.ImageDelete()
                FormBc01.RichTextBox1.Text = Nothing
                strKubun = "new"
            Case "B04"
                FormBc01.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB04.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormB04.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB04.PictureBox0.BackgroundImage = Nothing
                End If
                FormB04.Start()
                FormB04.ImageDelete()
                FormBc01.RichTextBox1.Text = Nothing
                strKubun = "new"
            ' From B05 on, the text form switches to FormBc02, while the layout form still follows
            ' the code.
            Case "B05"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB05.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormB05.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB05.PictureBox0.BackgroundImage = Nothing
                End If
                FormB05.Start()
                FormB05.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            Case "B06"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB06.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormB06.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB06.PictureBox0.BackgroundImage = Nothing
                End If
                FormB06.Start()
                FormB06.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            Case "B07"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB07.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormB07.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB07.PictureBox0.BackgroundImage = Nothing
                End If
                FormB07.Start()
                FormB07.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            Case "B08"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB08.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormB08.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB08.PictureBox0.BackgroundImage = Nothing
                End If
                FormB08.Start()
                FormB08.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            ' B09 resets five picture boxes (PictureBox2 to PictureBox5, then PictureBox0) and
            ' text across FormBc03 boxes 1 to 4 plus FormBc02 box 1. Unlike the other non-empty
            ' branches, it does not call ImageDelete.
            Case "B09"
                FormBc03.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB09.PictureBox2.BackgroundImage IsNot Nothing Then
                    ' Each picture box has its own If guard, so boxes without an image are skipped
                    ' and a partly filled B09 screen resets only the boxes that hold an image.
                    FormB09.PictureBox2.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB09.PictureBox2.BackgroundImage = Nothing
                End If

                ' These text clears are interleaved with the image resets. The same four FormBc03
                ' boxes are cleared again after Start.
                FormBc03.RichTextBox2.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB09.PictureBox3.BackgroundImage IsNot Nothing Then
                    FormB09.PictureBox3.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB09.PictureBox3.BackgroundImage = Nothing
                End If

                FormBc03.RichTextBox3.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB09.PictureBox4.BackgroundImage IsNot Nothing Then
                    FormB09.PictureBox4.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB09.PictureBox4.BackgroundImage = Nothing
                End If

                FormBc03.RichTextBox4.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB09.PictureBox5.BackgroundImage IsNot Nothing Then
                    FormB09.PictureBox5.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB09.PictureBox5.BackgroundImage = Nothing
                End If


                ' B09 also empties FormBc02's box, the same text form that B05–B08, B11 and
                ' P03–P14 use.
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB09.PictureBox0.BackgroundImage IsNot Nothing Then
                    ' PictureBox0 is reset last, after the four numbered boxes, and before Start
                    ' runs.
                    FormB09.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB09.PictureBox0.BackgroundImage = Nothing
                End If

                ' Start runs only after all five images are detached. No ImageDelete call follows
                ' in this branch.
                FormB09.Start()


                ' The clears are repeated after Start, so all four FormBc03 boxes end empty
                ' whatever state Start leaves them in.
                FormBc03.RichTextBox1.Text = Nothing
                FormBc03.RichTextBox2.Text = Nothing
                FormBc03.RichTextBox3.Text = Nothing
                FormBc03.RichTextBox4.Text = Nothing

                ' This second clear of FormBc02 mirrors the pattern of the single-box branches.
                FormBc02.RichTextBox1.Text = Nothing

                ' As in the other branches, the marker is set only once every reset above has
                ' completed.
                strKubun = "new"

            ' B10 follows the B01 pattern and uses FormBc01 as its text form, even though it is
            ' listed after B09.
            Case "B10"
                FormBc01.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB10.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormB10.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB10.PictureBox0.BackgroundImage = Nothing
                End If
                FormB10.Start()
                FormB10.ImageDelete()
                FormBc01.RichTextBox1.Text = Nothing
                strKubun = "new"
            ' B11 uses FormBc02, like B05 to B08.
            Case "B11"

                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormB11.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormB11.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormB11.PictureBox0.BackgroundImage = Nothing
                End If
                FormB11.Start()
                FormB11.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            ' P01 resets PictureBox2 and PictureBox3 and two FormPc01 text boxes. PictureBox0,
            ' which most other branches reset, is not touched here.
            Case "P01"
                FormPc01.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP01.PictureBox2.BackgroundImage IsNot Nothing Then
                    FormP01.PictureBox2.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP01.PictureBox2.BackgroundImage = Nothing
                End If
                ' RichTextBox2 is cleared between the two image resets and cleared again after
                ' ImageDelete, together with RichTextBox1.
                FormPc01.RichTextBox2.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP01.PictureBox3.BackgroundImage IsNot Nothing Then
                    FormP01.PictureBox3.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP01.PictureBox3.BackgroundImage = Nothing
                End If

                ' Start and ImageDelete run only after both picture boxes have had their images
                ' disposed and detached.
                FormP01.Start()
                FormP01.ImageDelete()
                FormPc01.RichTextBox1.Text = Nothing
                FormPc01.RichTextBox2.Text = Nothing
                strKubun = "new"
            ' P02 has no statements: clicking New leaves every form and strKubun unchanged for
            ' this code.
            Case "P02"

            ' P03 to P14 all follow the single-box pattern with FormBc02. Only the layout form
            ' changes from one case to the next.
            Case "P03"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP03.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP03.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP03.PictureBox0.BackgroundImage = Nothing
                End If
                FormP03.Start()
                FormP03.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            ' Same steps as P03, with FormP04 as the layout form.
            Case "P04"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP04.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP04.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP04.PictureBox0.BackgroundImage = Nothing
                End If
                FormP04.Start()
                FormP04.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            Case "P05"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP05.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP05.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP05.PictureBox0.BackgroundImage = Nothing
                End If
                FormP05.Start()
                FormP05.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            ' Same steps as P03, with FormP06 as the layout form; FormBc02 is cleared before and
            ' after the layout form calls.
            Case "P06"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP06.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP06.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP06.PictureBox0.BackgroundImage = Nothing
                End If
                FormP06.Start()
                FormP06.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"

            Case "P07"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP07.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP07.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP07.PictureBox0.BackgroundImage = Nothing
                End If
                FormP07.Start()
                FormP07.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"

            ' Same steps as P03, with FormP08 as the layout form.
            Case "P08"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP08.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP08.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP08.PictureBox0.BackgroundImage = Nothing
                End If
                FormP08.Start()
                FormP08.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            Case "P09"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP09.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP09.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP09.PictureBox0.BackgroundImage = Nothing
                End If
                FormP09.Start()
                FormP09.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            ' Same steps as P03, with FormP10 as the layout form.
            Case "P10"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP10.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP10.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP10.PictureBox0.BackgroundImage = Nothing
                End If
                FormP10.Start()
                FormP10.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            Case "P11"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP11.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP11.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP11.PictureBox0.BackgroundImage = Nothing
                End If
                FormP11.Start()
                FormP11.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            ' Same steps as P03, with FormP12 as the layout form.
            Case "P12"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP12.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP12.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP12.PictureBox0.BackgroundImage = Nothing
                End If
                FormP12.Start()
                FormP12.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            Case "P13"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP13.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP13.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP13.PictureBox0.BackgroundImage = Nothing
                End If
                FormP13.Start()
                FormP13.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            ' P14 is the last code with a reset; the codes after it have empty branches.
            Case "P14"
                FormBc02.RichTextBox1.Text = Nothing

                'クリアを追加すればいちいち❌押さなくてすむ
                If FormP14.PictureBox0.BackgroundImage IsNot Nothing Then
                    FormP14.PictureBox0.BackgroundImage.Dispose() '.net用 別名で保存する場合の一時ファイル消去の方法
                    FormP14.PictureBox0.BackgroundImage = Nothing
                End If
                FormP14.Start()
                FormP14.ImageDelete()
                FormBc02.RichTextBox1.Text = Nothing
                strKubun = "new"
            ' P15, like P02, matches but does nothing, so strKubun is not set to "new" for this
            ' code.
            Case "P15"

            ' P16 is also empty. Because the Select has no Case Else, this behaves the same as an
            ' unknown code.
            Case "P16"



        End Select
    End Sub

End Class
