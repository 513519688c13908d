' Turns the selected layout into a PDF file by printing that layout form's document to the
' Microsoft Print to PDF printer. The button handler first asks for a target file with a save
' dialog. It then reads Form3.PaperType.Text to pick one of the FormB01–FormB11 or FormP01–FormP16
' default instances and drives that form's PrintDocument1. Each branch checks that the PDF printer
' is installed, points the document at the chosen file, prints, and clears the printer name; the P
' branches also force a landscape postcard page first. Any runtime error in the handler goes to
' one shared message. Settings written to a form's PrintDocument1 stay on that object after the
' handler returns, so later prints or previews from that form see them.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each click of the PDF button. The save dialog is shown before the paper type is
    ''' examined, so the user is asked for a file even when Form3.PaperType.Text matches none of the
    ''' eleven B or sixteen P cases; in that case the handler ends after End Select with no PDF and
    ''' no message.
    ''' </summary>
    Private Sub PDF_Button_Click(sender As Object, e As EventArgs) Handles PDF_Button.Click
        ' Stays Nothing if the dialog is not confirmed. The later filePath = "" tests rely on VB
        ' string comparison treating Nothing as equal to an empty string.
        Dim filePath As String
        ' Used only as the first argument of Path.Combine. It has no effect on the result there,
        ' because the name it is combined with is already a full path.
        Dim folderPath As String
        ' From here on, any runtime error jumps to label 100, whether it comes from the dialog, a
        ' form, the printer list or Print. The handler never resumes, so the lines after the
        ' failing one, such as the printer-name reset, do not run.
        On Error GoTo 100
        ' Set before the dialog opens and not changed again in this handler, so it holds "1" alike
        ' after a cancel, an unmatched paper type or an error.
        TextBox_PDF.Text = "1"
        ' End Using disposes the dialog; only the two strings copied out of it below are used
        ' after that.
        Using dialog As New SaveFileDialog()
            With dialog
                'タイトル
                .Title = "名前を付けてＰＤＦファイルを保存"

                'デフォルトディレクトリ
                .InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

                'フィルタ
                .Filter = "ＰＤＦファイル|*.pdf"
            End With

            'ダイアログを表示する
            If dialog.ShowDialog() = DialogResult.OK Then
                ' FileName is the full path the user picked, for example D:\Out\board.pdf, not a
                ' bare file name.
                filePath = dialog.FileName
                ' InitialDirectory reads back the Personal folder assigned above, not the folder
                ' the user browsed to, so it does not tell where the file will be written.
                folderPath = dialog.InitialDirectory
            End If
        End Using

        ' The PaperType text on Form3 chooses which form's document is printed. B01 to B11 print
        ' with the document's existing page setup, while P01 to P16 first force a landscape
        ' postcard page. The whole string is compared, so an empty box or any other value runs no
        ' case.
        Select Case Form3.PaperType.Text
            ' Each Case block is its own scope, which is why every case can declare doc, installed
            ' and prnName again under the same names.
            Case "B01"
                ' Each case has the same shape: find the PDF printer, point the form's document at
                ' the chosen file, print, then clear the printer name.
                ' doc refers to FormB01's own PrintDocument1, so every setting below stays on that
                ' form's document after this sub ends.
                Dim doc As System.Drawing.Printing.PrintDocument = FormB01.PrintDocument1
                ' Reset to False on every click; only a matching name in the loop below turns it
                ' True.
                Dim installed As Boolean = False

                ' Pointing the preview dialog at the document does not open a preview. It is done
                ' before the printer check, so the binding stays in place even when no PDF is
                ' made.
                FormB01.PrintPreviewDialog1.Document = FormB01.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                              System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    ' InstalledPrinters yields each printer name as a string, compared with =
                    ' against the full name, so a PDF printer listed under any other name counts
                    ' as missing. Exit For stops at the first match.
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                ' The printer check comes before the file check, so on a machine without the PDF
                ' printer a cancelled dialog still ends in the cannot-create message.
                If installed Then
                    ' Catches a cancelled dialog, where filePath is Nothing and compares equal to
                    ' "", before any printer setting on doc is changed.
                    If filePath = "" Then
                        ' Leaving here is silent and touches nothing on doc, so the document keeps
                        ' whatever settings an earlier click gave it.
                        Exit Sub
                    End If
                    ' The printer is selected first. The file redirection set on the next lines
                    ' belongs to the same PrinterSettings object and takes effect when Print runs.
                    doc.PrinterSettings.PrinterName = prnName
                    ' With PrintToFile on, the job is written to PrintFileName instead of going to
                    ' a device, which is what places the PDF at the chosen path.
                    doc.PrinterSettings.PrintToFile = True
                    ' Path.Combine returns its second argument unchanged when that argument is
                    ' rooted. Combining C:\Docs with D:\Out\board.pdf gives D:\Out\board.pdf, so
                    ' the file lands exactly where the dialog pointed.
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    ' Print raises the document's BeginPrint, PrintPage and EndPrint events before
                    ' returning. If it throws, control jumps to label 100 and the success message
                    ' below is skipped.
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    ' Reached only when Print returns without an error.
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    ' Shown when no installed printer carries the PDF printer's name. Exit Sub
                    ' follows, leaving doc's printer settings as they were.
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                ' Runs only on the success path, so every earlier Exit Sub and any error from
                ' Print skip it. PrintToFile and PrintFileName are not cleared and remain set on
                ' FormB01's document.
                doc.PrinterSettings.PrinterName = ""
            ' Same sequence as B01, applied to FormB02's document. Every case holds its own copy
            ' of these steps, so a change to the sequence has to be repeated in each Case.
            Case "B02"
                Dim doc As System.Drawing.Printing.PrintDocument = FormB02.PrintDocument1
                Dim installed As Boolean = False

                ' FormB02's preview dialog is bound to its document even if the PDF step fails
                ' further down.
                FormB02.PrintPreviewDialog1.Document = FormB02.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                              System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    ' With the PDF printer present, a cancelled dialog ends a B02 request here
                    ' without any message.
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    doc.PrinterSettings.PrintToFile = True
                    ' As in every case, the combined path equals the chosen file name; folderPath
                    ' never contributes because that name is rooted.
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                ' Only the printer name is reset; the file settings written above stay on
                ' FormB02's document.
                doc.PrinterSettings.PrinterName = ""
            ' Like every B case, this one leaves DefaultPageSettings alone, so FormB03 prints with
            ' the paper size and orientation its document already carries.
            Case "B03"
                Dim doc As System.Drawing.Printing.PrintDocument = FormB03.PrintDocument1
                Dim installed As Boolean = False

                FormB03.PrintPreviewDialog1.Document = FormB03.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                              System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    ' The printer list is read again on every click, so a PDF printer added while
                    ' the program runs is found on the next attempt.
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    ' Print raises PrintPage on FormB03.PrintDocument1, so the page content comes
                    ' from whatever handles that event; this sub only chooses the printer and the
                    ' file.
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' Handles FormB04 with the B01 steps unchanged.
            Case "B04"
                Dim doc As System.Drawing.Printing.PrintDocument = FormB04.PrintDocument1
                Dim installed As Boolean = False

                FormB04.PrintPreviewDialog1.Document = FormB04.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                        System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                ' installed is still False here when the loop finished without a match, which
                ' sends control to the Else branch.
                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    doc.PrinterSettings.PrintToFile = True
                    ' The output path is the same whichever layout is printed; only the document
                    ' object differs between cases.
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                ' Runs after the success message box is closed, since MessageBox.Show waits for
                ' the user before returning.
                doc.PrinterSettings.PrinterName = ""
            ' B05 repeats the steps against FormB05's document.
            Case "B05"
                Dim doc As System.Drawing.Printing.PrintDocument = FormB05.PrintDocument1
                Dim installed As Boolean = False

                FormB05.PrintPreviewDialog1.Document = FormB05.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                        System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                ' This branch shows one message box on success and one on a missing printer; a
                ' cancelled dialog with the printer present shows none.
                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                ' After this reset, FormB05's document no longer names the PDF printer, but it
                ' still has PrintToFile set.
                doc.PrinterSettings.PrinterName = ""
            ' FormB06's document is configured the same way; nothing set here reaches the
            ' documents of the other forms.
            Case "B06"
                Dim doc As System.Drawing.Printing.PrintDocument = FormB06.PrintDocument1
                Dim installed As Boolean = False

                FormB06.PrintPreviewDialog1.Document = FormB06.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                ' The decision rests solely on the printer list; whether the chosen folder is
                ' writable is only discovered when Print runs.
                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    ' Print completes before the next line, so the success message appears only
                    ' after the job has been produced.
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' B07 uses FormB07's document with the shared steps.
            Case "B07"
                Dim doc As System.Drawing.Printing.PrintDocument = FormB07.PrintDocument1
                Dim installed As Boolean = False

                FormB07.PrintPreviewDialog1.Document = FormB07.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    ' Same empty-name guard as the other cases; it must stay before the printer
                    ' settings so a cancel leaves doc untouched.
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    ' A failure while writing the file surfaces as an error here and is reported
                    ' by the shared handler at label 100.
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' B08 uses FormB08's document with the shared steps.
            Case "B08"
                Dim doc As System.Drawing.Printing.PrintDocument = FormB08.PrintDocument1
                Dim installed As Boolean = False

                FormB08.PrintPreviewDialog1.Document = FormB08.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    ' The printer name is set on the document's PrinterSettings, not on a copy, so
                    ' it persists on FormB08 until the reset below.
                    doc.PrinterSettings.PrinterName = prnName
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' B09 uses FormB09's document with the shared steps.
            Case "B09"
                Dim doc As System.Drawing.Printing.PrintDocument = FormB09.PrintDocument1
                Dim installed As Boolean = False

                FormB09.PrintPreviewDialog1.Document = FormB09.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    doc.PrinterSettings.PrintToFile = True
                    ' Print file name for FormB09 comes from the same dialog result as in every
                    ' case.
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' B10 uses FormB10's document with the shared steps.
            Case "B10"
                Dim doc As System.Drawing.Printing.PrintDocument = FormB10.PrintDocument1
                Dim installed As Boolean = False

                FormB10.PrintPreviewDialog1.Document = FormB10.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                ' Missing printer or not, nothing has been written to FormB10's PrinterSettings
                ' before this test.
                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' Last of the B cases; like the others, it sets no paper size or orientation.
            Case "B11"
                Dim doc As System.Drawing.Printing.PrintDocument = FormB11.PrintDocument1
                Dim installed As Boolean = False

                FormB11.PrintPreviewDialog1.Document = FormB11.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                ' Reset skipped on any exit other than success, as in the earlier cases.
                doc.PrinterSettings.PrinterName = ""
            ' P01 adds paper and orientation setup between choosing the printer and printing;
            ' otherwise the steps match the B cases.
            Case "P01"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP01.PrintDocument1
                Dim installed As Boolean = False

                FormP01.PrintPreviewDialog1.Document = FormP01.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    ' PaperSize dimensions are in hundredths of an inch, so 400 by 600 is a 4 by 6
                    ' inch sheet. A size built this way has Kind Custom, and "Postcard" is only
                    ' its display name.
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    ' Replaces the document's default paper size, which each printed page starts
                    ' from.
                    doc.DefaultPageSettings.PaperSize = ps
                    ' Landscape turns the 4 by 6 inch portrait sheet on its side, giving page
                    ' bounds of 600 wide by 400 high in hundredths of an inch.
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                ' The postcard size and landscape flag also remain on FormP01's document after
                ' this reset, so a later print from that form keeps the postcard page.
                doc.PrinterSettings.PrinterName = ""
            ' Same postcard sequence, applied to FormP02's document.
            Case "P02"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP02.PrintDocument1
                Dim installed As Boolean = False

                FormP02.PrintPreviewDialog1.Document = FormP02.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    ' A fresh PaperSize object is built on each click; assigning it replaces
                    ' whatever size FormP02's document had before.
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P03 follows the postcard sequence on FormP03's document.
            Case "P03"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP03.PrintDocument1
                Dim installed As Boolean = False

                FormP03.PrintPreviewDialog1.Document = FormP03.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    ' Orientation is stored with the page settings, so it is applied together with
                    ' the custom size when the document prints.
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P04 follows the postcard sequence on FormP04's document.
            Case "P04"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP04.PrintDocument1
                Dim installed As Boolean = False

                FormP04.PrintPreviewDialog1.Document = FormP04.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    ' A cancel exits before the postcard size is applied, so FormP04's page setup
                    ' changes only when a PDF is actually attempted.
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P05 follows the postcard sequence on FormP05's document.
            Case "P05"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP05.PrintDocument1
                Dim installed As Boolean = False

                ' Because the preview dialog holds this same document, a later preview from
                ' FormP05 also uses the postcard page set below.
                FormP05.PrintPreviewDialog1.Document = FormP05.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P06 follows the postcard sequence on FormP06's document.
            Case "P06"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP06.PrintDocument1
                Dim installed As Boolean = False

                FormP06.PrintPreviewDialog1.Document = FormP06.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    ' The width and height are given in portrait order; the Landscape line that
                    ' follows is what makes the page wider than tall.
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P07 follows the postcard sequence on FormP07's document.
            Case "P07"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP07.PrintDocument1
                Dim installed As Boolean = False

                FormP07.PrintPreviewDialog1.Document = FormP07.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    ' If Print fails here, the postcard settings already applied stay on FormP07's
                    ' document even though no PDF was made.
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P08 follows the postcard sequence on FormP08's document.
            Case "P08"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP08.PrintDocument1
                Dim installed As Boolean = False

                FormP08.PrintPreviewDialog1.Document = FormP08.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P09 follows the postcard sequence on FormP09's document.
            Case "P09"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP09.PrintDocument1
                Dim installed As Boolean = False

                FormP09.PrintPreviewDialog1.Document = FormP09.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P10 follows the postcard sequence on FormP10's document.
            Case "P10"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP10.PrintDocument1
                Dim installed As Boolean = False

                FormP10.PrintPreviewDialog1.Document = FormP10.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P11 follows the postcard sequence on FormP11's document.
            Case "P11"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP11.PrintDocument1
                Dim installed As Boolean = False

                FormP11.PrintPreviewDialog1.Document = FormP11.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    ' As in the other cases, leaving here means the printer name was never set in
                    ' this call, so there is nothing to reset.
                    Exit Sub

                End If
                doc.PrinterSettings.PrinterName = ""
            ' P12 follows the postcard sequence on FormP12's document.
            Case "P12"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP12.PrintDocument1
                Dim installed As Boolean = False

                FormP12.PrintPreviewDialog1.Document = FormP12.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P13 follows the postcard sequence on FormP13's document.
            Case "P13"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP13.PrintDocument1
                Dim installed As Boolean = False

                FormP13.PrintPreviewDialog1.Document = FormP13.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P14 follows the postcard sequence on FormP14's document.
            Case "P14"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP14.PrintDocument1
                Dim installed As Boolean = False

                FormP14.PrintPreviewDialog1.Document = FormP14.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' P15 follows the postcard sequence on FormP15's document.
            Case "P15"
                Dim doc As System.Drawing.Printing.PrintDocument = FormP15.PrintDocument1
                Dim installed As Boolean = False

                FormP15.PrintPreviewDialog1.Document = FormP15.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    doc.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc.DefaultPageSettings.PaperSize = ps
                    doc.DefaultPageSettings.Landscape = True
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                doc.PrinterSettings.PrinterName = ""
            ' Last case. Its document variable is named doc1, which changes nothing, because each
            ' Case has its own scope.
            Case "P16"
                Dim doc1 As System.Drawing.Printing.PrintDocument = FormP16.PrintDocument1
                Dim installed As Boolean = False

                FormP16.PrintPreviewDialog1.Document = FormP16.PrintDocument1
                '印刷を行いたいプリンタ名称を入力
                Dim prnName As String = "Microsoft Print to PDF"
                'プリンタリストを取得
                For Each nInstalledPrinters In
                                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If nInstalledPrinters = prnName Then
                        installed = True
                        Exit For
                    End If
                Next

                If installed Then
                    If filePath = "" Then
                        Exit Sub
                    End If
                    ' doc1 refers to FormP16.PrintDocument1, so these settings land on that form's
                    ' document just as doc does in the other cases.
                    doc1.PrinterSettings.PrinterName = prnName
                    Dim ps As New System.Drawing.Printing.PaperSize("Postcard", 400, 600)
                    doc1.DefaultPageSettings.PaperSize = ps
                    doc1.DefaultPageSettings.Landscape = True
                    doc1.PrinterSettings.PrintToFile = True
                    doc1.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderPath, filePath)
                    doc1.Print() 'Printメソッドを呼ぶと印刷が開始される
                    MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションボード")
                Else
                    MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションボード")
                    Exit Sub
                End If
                ' Resets the printer name on FormP16's document; the postcard size, landscape flag
                ' and file settings stay.
                doc1.PrinterSettings.PrinterName = ""
        End Select
        ' Ends the normal path so execution does not fall into the error handler at label 100.
        Exit Sub
100:    Beep()
        ' Reached from any runtime error in the handler. The message always asks the user to close
        ' an open PDF file and try again, whatever the actual cause was.
        MsgBox("開いているＰＤＦファイルを閉じてから作成してください。")
        ' The error is neither rethrown nor recorded; the click simply ends after the message.
        Exit Sub
200:
    End Sub

End Class
