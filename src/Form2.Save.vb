Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the board shown in the layout named by Form3.PaperType.Text. Each branch asks for
    ''' a .ccb name and recreates the folder cbpic\&lt;layout&gt;\&lt;name&gt;\ under
    ''' strPathMain, then fills it with title files, slot images and, for most layouts,
    ''' framecolor.txt and a name list. Last, it writes the .ccb that points to that folder.
    ''' Only Cancel in the dialog, or a layout with no save branch, leaves before any file is
    ''' touched.
    ''' </summary>
    Private Sub Save_Button_Click(sender As Object, e As EventArgs) Handles Save_Button.Click

        ' One dialog object serves whichever branch runs. Each branch sets all of the dialog's
        ' properties itself, so nothing depends on values from another layout.
        Dim data As SaveFileDialog = New SaveFileDialog
        ' The caption is assigned before the layout code is matched. Every layout that reaches a
        ' save dialog therefore shows the same title, while each branch below sets the starting
        ' folder, name, filter and prompt on its own.
        data.Title = "コミュニケーションボードの保存"
        ' Each Case label selects its own pair of lower-case folders, such as cb\b01 for board
        ' files and cbpic\b01 for picture folders, and reads from the layout form with the
        ' matching name.
        Select Case Form3.PaperType.Text
            ' B01 writes images for slots 1 to 9. It also writes one title image, one title
            ' .rtf, framecolor.txt with 11 lines and a name list with 10 lines.
            Case "B01"
                ' InitialDirectory only chooses where the dialog opens. The user may still
                ' save the .ccb anywhere, while the picture folder is always built under
                ' strPathMain.
                data.InitialDirectory = strPathMain & "cb\b01\"
                ' The dialog object is created new on each click, so its name box starts empty in
                ' any case. The board name used below comes only from what the user types or picks
                ' in the dialog.
                data.FileName = ""
                ' The filter string holds one description and pattern pair, so only .ccb files are
                ' listed while browsing. A picked name such as abc.ccb is stripped to abc below
                ' and written back as abc.ccb when the board file is created.
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                ' RestoreDirectory puts the process's current directory back once the dialog
                ' closes. Every path in this method is absolute, so the save does not depend
                ' on where the user browsed.
                data.RestoreDirectory = True
                ' The prompt only asks about the .ccb the user picked. The picture folder is
                ' emptied below whether or not a board file of that name already existed, for
                ' example when a board of the same name was saved to another folder.
                data.OverwritePrompt = True
                ' Only Cancel leaves here. Any other result carries on into the save, and
                ' nothing has been written to disk before this point.
                If data.ShowDialog() = DialogResult.Cancel Then
                    ' Leaving here also skips the success message after End Select, so a cancelled
                    ' save ends with no message at all.
                    Exit Sub
                End If
                data.Dispose()
                ' The extension is removed here and added back when the board file is written.
                ' That leaves savefilename as the full path without ".ccb", and filename below
                ' as its last part only.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' LastIndexOf counts from 0 and Mid counts from 1, so adding 2 lands on the
                ' first character after the last backslash. For "C:\cb\b01\abc" the last
                ' backslash is at index 9, l is 11, and Mid returns "abc". If the path has no
                ' backslash at all, -1 + 2 gives 1 and the whole string is kept as the name.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)

                ' The picture folder depends only on the layout and the bare board name, not
                ' on the folder the .ccb was saved in. Two board files with the same name
                ' under one layout therefore share this folder, and saving either one empties
                ' it. strPathMain has to end with a backslash for this concatenation to form a
                ' valid path.
                Dim filepath As String = strPathMain & "cbpic\b01\" & filename & "\"

                ' ret serves every existence check in this branch. Each check assigns it just
                ' before testing it, so no result carries over from one check to the next.
                Dim ret As Boolean
                ' CreateDirectory does nothing if the folder already exists and creates any
                ' missing parent folders. A first save under a new name and a re-save both
                ' reach the clearing step with a folder in place.
                IO.Directory.CreateDirectory(filepath)
                ' OverwritePrompt was set to True a few lines up, so this block always runs.
                ' It removes every file left in the board's folder by an earlier save, so a
                ' slot that is empty now cannot keep an old ImageNN.png. GetFiles lists only
                ' top-level files, so any subfolders are left in place.
                If data.OverwritePrompt Then
                    ' GetFiles returns full paths, so each f goes to Delete unchanged. The whole
                    ' list is taken before the loop starts, so deleting files while looping does
                    ' not disturb the iteration.
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        ' Delete raises an exception for a file that is read-only or held open
                        ' elsewhere. The branch then stops with the folder partly emptied, before
                        ' the title image, the slot images and the .ccb are written.
                        System.IO.File.Delete(f)
                    Next
                End If

                ' When the fixed b01 source folder has no TextTitle.png, TextTitle0.png is
                ' copied in its place under the name TextTitle.png. Either way the board
                ' folder always ends up with a file of that name. Both sources come from a
                ' fixed folder on drive C, not from strPathMain. File.Copy raises an exception
                ' when the chosen source is missing, and then nothing after it in this branch
                ' runs.
                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\b01\TextTitle.png"
                ' strXFileName feeds only this existence check. The copies below spell out the
                ' same source path again rather than reading the variable.
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' The third argument lets Copy replace a file of the same name. After the
                    ' clearing loop none is left, so here the copy simply creates TextTitle.png in
                    ' the board folder.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b01\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    ' The preferred and the fallback source land at the same destination name, so
                    ' the board folder never holds a file called TextTitle0.png.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b01\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                ' Each PictureBoxN is saved as ImageNN.png with a two-digit number, so
                ' PictureBox1 becomes Image01.png. The number in the file name is the slot
                ' number that matches the lines of framecolor.txt and the name list.
                If FormB01.PictureBox1.Image IsNot Nothing Then
                    ' Image.Save with only a path keeps the image's own format when an encoder for
                    ' it exists and uses PNG otherwise, so the .png name by itself does not choose
                    ' how the bytes are encoded.
                    FormB01.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ' The folder was emptied above. An empty picture box therefore leaves no
                    ' ImageNN.png for its slot, and a missing file is how an empty slot shows
                    ' in the saved folder.
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    ' Exists is tested first because My.Computer.FileSystem.DeleteFile raises an
                    ' exception when the path does not exist, and a missing file is the normal
                    ' state right after the clearing loop.
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormB01.PictureBox2.Image IsNot Nothing Then
                    FormB01.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormB01.PictureBox3.Image IsNot Nothing Then
                    FormB01.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                ' The slots are handled one after another with no loop and no error handling. An
                ' exception from Save, such as a destination that cannot be written, stops the
                ' branch before the later slots and before the .ccb is written.
                If FormB01.PictureBox4.Image IsNot Nothing Then
                    FormB01.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormB01.PictureBox5.Image IsNot Nothing Then
                    FormB01.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If
                If FormB01.PictureBox6.Image IsNot Nothing Then
                    FormB01.PictureBox6.Image.Save(filepath & "Image06.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image06.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image06.png")
                    End If
                End If
                If FormB01.PictureBox7.Image IsNot Nothing Then
                    FormB01.PictureBox7.Image.Save(filepath & "Image07.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image07.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image07.png")
                    End If
                End If
                If FormB01.PictureBox8.Image IsNot Nothing Then
                    FormB01.PictureBox8.Image.Save(filepath & "Image08.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image08.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image08.png")
                    End If
                End If
                ' PictureBox9 is the last slot B01 reads. It lines up with strRGB(9), the last
                ' line (11) of framecolor.txt, and with ImageFileName(9), the last line (10) of
                ' the name list.
                If FormB01.PictureBox9.Image IsNot Nothing Then
                    FormB01.PictureBox9.Image.Save(filepath & "Image09.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image09.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image09.png")
                    End If
                End If

                ' The board file holds nothing but the picture folder path, with its trailing
                ' backslash and no line break, written in Shift-JIS. Whatever reads it must
                ' decode it the same way, or Japanese board names in the path will not come
                ' back intact. The board file is written before the .rtf copy and the two text
                ' files. If anything below throws, the .ccb already exists and points at a
                ' folder that lacks framecolor.txt or the name list.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                ' The .rtf has no fallback like the title image above. A missing source raises
                ' an exception after the .ccb has been written but before the frame colours
                ' and the name list are.
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b01\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                ' Arrays declared with (2) hold indices 0 to 2. Only 1 and 2 are used here, as
                ' the two halves of each text file, and index 0 stays empty.
                Dim outstr(2) As String
                Dim outstr2(2) As String
                ' sw and sw2 are declared without New. Each is opened just before its file is
                ' built and closed right after writing, so neither stays open past the branch
                ' unless a step between its open and its Close throws.
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                ' strPicFileName is reused for both text files in this branch. It is assigned
                ' a second time before the name list is opened.
                strPicFileName = strPathMain & "cbpic\b01\" & filename & "\framecolor.txt"
                ' False opens the file for overwriting rather than appending. Together with
                ' the cleared folder, every save writes a fresh framecolor.txt.
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                ' Slot 0 is forced to white before the file is built. The assignment changes
                ' the layout form's own array, so the white value stays in strRGB(0) after the
                ' save.
                FormB01.strRGB(0) = "255,255,255"
                ' outstr(1) holds the first five lines: the fixed b00000 text, white for slot 0,
                ' then the colours of slots 1 to 3. Slot n's colour is therefore on line n+2.
                outstr(1) = "b00000" & vbCrLf & FormB01.strRGB(0) & vbCrLf & FormB01.strRGB(1) & vbCrLf & FormB01.strRGB(2) & vbCrLf & FormB01.strRGB(3)
                outstr(2) = FormB01.strRGB(4) & vbCrLf & FormB01.strRGB(5) & vbCrLf & FormB01.strRGB(6) & vbCrLf & FormB01.strRGB(7) & vbCrLf & FormB01.strRGB(8) & vbCrLf & FormB01.strRGB(9)
                ' The CRLF between the halves is the only separator added here, so strRGB(9) ends
                ' the file with no line break after it. A Nothing element concatenates as an empty
                ' string, giving an empty line rather than an exception.
                sw.Write(outstr(1) & vbCrLf & outstr(2))
                ' Close flushes the buffered text and releases framecolor.txt. The name list
                ' writer is opened only after this.
                sw.Close()

                ' The name list is named after the board itself and placed inside the board's
                ' folder. For a board saved as "abc" under B01 the path is
                ' cbpic\b01\abc\abc.txt.
                strPicFileName = strPathMain & "cbpic\b01\" & filename & "\" & filename & ".txt"
                ' Opening with False truncates the file. Together with the clearing loop, the name
                ' list never keeps names from an earlier save under the same board name.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                ' ImageFileName is read only after this call, so whatever it sets on the
                ' layout form is what gets written. sw2 has already been opened, which means
                ' the name list file already exists, empty, while this call runs.
                PictureNameCheck()
                ' The name list starts with the fixed b00000.png and then the names for slots 1 to
                ' 4. It has one fixed line fewer than framecolor.txt, so slot n is on line n+1
                ' here and on line n+2 there.
                outstr2(1) = "b00000.png" & vbCrLf & FormB01.ImageFileName(1) & vbCrLf & FormB01.ImageFileName(2) & vbCrLf & FormB01.ImageFileName(3) & vbCrLf & FormB01.ImageFileName(4)
                outstr2(2) = FormB01.ImageFileName(5) & vbCrLf & FormB01.ImageFileName(6) & vbCrLf & FormB01.ImageFileName(7) & vbCrLf & FormB01.ImageFileName(8) & vbCrLf & FormB01.ImageFileName(9)
                ' As in framecolor.txt, no line break follows the last name, ImageFileName(9).
                sw2.Write(outstr2(1) & vbCrLf & outstr2(2))
                ' Closing sw2 is the last step for B01. Control then passes to the success message
                ' after End Select.
                sw2.Close()

            ' B02 writes images for slots 1 to 4 and 7 to 9. PictureBox5 and PictureBox6 are
            ' not read in this branch, so after the folder is cleared Image05.png and
            ' Image06.png are never present. The colour and name files still run through slot
            ' 9.
            Case "B02"

                ' The starting folder cb\b02 and the picture root cbpic\b02 differ only in their
                ' first folder. A board saved where the dialog opens therefore sits in a tree
                ' parallel to its pictures under strPathMain.
                data.InitialDirectory = strPathMain & "cb\b02\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                ' Cancel is the only result that stops here. The branch then returns without
                ' creating or clearing anything under cbpic\b02.
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of D:\boards\menu.ccb gives savefilename D:\boards\menu, and the board
                ' file written later is D:\boards\menu.ccb again.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' For D:\boards\menu the last backslash is at index 9, so l is 11 and Mid returns
                ' menu.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' For that pick filepath is strPathMain followed by cbpic\b02\menu\, whatever
                ' drive or folder the .ccb was saved to.
                Dim filepath As String = strPathMain & "cbpic\b02\" & filename & "\"
                Dim ret As Boolean

                ' A first save of menu creates cbpic\b02\menu, together with cbpic and cbpic\b02
                ' if either is missing.
                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\b02\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' The fallback is read only from the fixed b02 source folder on drive C, never
                    ' from a board folder. Every B02 board therefore gets the same TextTitle0.png
                    ' content whenever TextTitle.png is absent there.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b02\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b02\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormB02.PictureBox1.Image IsNot Nothing Then
                    ' Slots 1 to 4 map to Image01.png to Image04.png exactly as in B01.
                    FormB02.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormB02.PictureBox2.Image IsNot Nothing Then
                    FormB02.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormB02.PictureBox3.Image IsNot Nothing Then
                    FormB02.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormB02.PictureBox4.Image IsNot Nothing Then
                    FormB02.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                ' The step from PictureBox4 to PictureBox7 is where slots 5 and 6 are passed
                ' over in this layout.
                If FormB02.PictureBox7.Image IsNot Nothing Then
                    FormB02.PictureBox7.Image.Save(filepath & "Image07.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image07.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image07.png")
                    End If
                End If
                If FormB02.PictureBox8.Image IsNot Nothing Then
                    FormB02.PictureBox8.Image.Save(filepath & "Image08.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image08.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image08.png")
                    End If
                End If
                If FormB02.PictureBox9.Image IsNot Nothing Then
                    ' Image09.png is the highest image B02 writes. It matches strRGB(9) and
                    ' ImageFileName(9) as the last lines of the two text files.
                    FormB02.PictureBox9.Image.Save(filepath & "Image09.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image09.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image09.png")
                    End If
                End If

                ' For the menu example this writes D:\boards\menu.ccb, whose only content is the
                ' filepath text ending in cbpic\b02\menu\.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                ' The title .rtf has a single source and no fallback, unlike TextTitle.png above.
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b02\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\b02\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                ' The white value is stored on FormB02 itself and remains in its strRGB(0) after
                ' this save.
                FormB02.strRGB(0) = "255,255,255"
                ' framecolor.txt for B02 has the same 11-line shape as B01: "b00000", white,
                ' then strRGB(1) to strRGB(9).
                outstr(1) = "b00000" & vbCrLf & FormB02.strRGB(0) & vbCrLf & FormB02.strRGB(1) & vbCrLf & FormB02.strRGB(2) & vbCrLf & FormB02.strRGB(3)
                outstr(2) = FormB02.strRGB(4) & vbCrLf & FormB02.strRGB(5) & vbCrLf & FormB02.strRGB(6) & vbCrLf & FormB02.strRGB(7) & vbCrLf & FormB02.strRGB(8) & vbCrLf & FormB02.strRGB(9)
                sw.Write(outstr(1) & vbCrLf & outstr(2))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\b02\" & filename & "\" & filename & ".txt"
                ' For the menu example the name list is strPathMain & cbpic\b02\menu\menu.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The B02 name list has 10 lines and still includes ImageFileName(5) and
                ' ImageFileName(6), even though no image files are written for those slots.
                outstr2(1) = "b00000.png" & vbCrLf & FormB02.ImageFileName(1) & vbCrLf & FormB02.ImageFileName(2) & vbCrLf & FormB02.ImageFileName(3) & vbCrLf & FormB02.ImageFileName(4)
                outstr2(2) = FormB02.ImageFileName(5) & vbCrLf & FormB02.ImageFileName(6) & vbCrLf & FormB02.ImageFileName(7) & vbCrLf & FormB02.ImageFileName(8) & vbCrLf & FormB02.ImageFileName(9)
                sw2.Write(outstr2(1) & vbCrLf & outstr2(2))
                ' Closing sw2 ends the B02 branch, and the success message follows.
                sw2.Close()

            ' B03 writes images for slots 1 to 7, plus one title image and one title .rtf.
            Case "B03"

                ' For B03 the dialog opens in cb\b03. The same code also names the picture root
                ' cbpic\b03 used below.
                data.InitialDirectory = strPathMain & "cb\b03\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of C:\b\x.ccb gives C:\b\x. The last backslash is at index 4, so l below
                ' is 6 and filename is x.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' That pick gives the picture folder strPathMain & cbpic\b03\x\.
                Dim filepath As String = strPathMain & "cbpic\b03\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        ' The clearing also removes the name list from an earlier save, since
                        ' x.txt sits in this same folder.
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\b03\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' If neither title source exists in the fixed b03 folder, the branch stops
                    ' here with the folder already emptied and no slot image saved.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b03\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b03\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormB03.PictureBox1.Image IsNot Nothing Then
                    ' B03 saves seven slots, PictureBox1 to PictureBox7, with no gap in the
                    ' numbering.
                    FormB03.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormB03.PictureBox2.Image IsNot Nothing Then
                    FormB03.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormB03.PictureBox3.Image IsNot Nothing Then
                    FormB03.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormB03.PictureBox4.Image IsNot Nothing Then
                    FormB03.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormB03.PictureBox5.Image IsNot Nothing Then
                    FormB03.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If
                If FormB03.PictureBox6.Image IsNot Nothing Then
                    FormB03.PictureBox6.Image.Save(filepath & "Image06.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image06.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image06.png")
                    End If
                End If
                If FormB03.PictureBox7.Image IsNot Nothing Then
                    ' Image07.png is the last image, while framecolor.txt below runs one slot
                    ' further, to strRGB(8).
                    FormB03.PictureBox7.Image.Save(filepath & "Image07.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image07.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image07.png")
                    End If
                End If

                ' The .ccb is written only after all seven slots have been saved. A failing image
                ' save therefore stops the branch before this click writes any board file.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b03\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\b03\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormB03.strRGB(0) = "255,255,255"
                ' framecolor.txt for B03 has 10 lines: "b00000", white, then strRGB(1) to
                ' strRGB(8).
                outstr(1) = "b00000" & vbCrLf & FormB03.strRGB(0) & vbCrLf & FormB03.strRGB(1) & vbCrLf & FormB03.strRGB(2) & vbCrLf & FormB03.strRGB(3)
                outstr(2) = FormB03.strRGB(4) & vbCrLf & FormB03.strRGB(5) & vbCrLf & FormB03.strRGB(6) & vbCrLf & FormB03.strRGB(7) & vbCrLf & FormB03.strRGB(8)
                sw.Write(outstr(1) & vbCrLf & outstr(2))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\b03\" & filename & "\" & filename & ".txt"
                ' For the x example this opens cbpic\b03\x\x.txt under strPathMain.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The B03 name list has 8 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(7).
                outstr2(1) = "b00000.png" & vbCrLf & FormB03.ImageFileName(1) & vbCrLf & FormB03.ImageFileName(2) & vbCrLf & FormB03.ImageFileName(3) & vbCrLf & FormB03.ImageFileName(4)
                outstr2(2) = FormB03.ImageFileName(5) & vbCrLf & FormB03.ImageFileName(6) & vbCrLf & FormB03.ImageFileName(7)
                sw2.Write(outstr2(1) & vbCrLf & outstr2(2))
                ' Closing sw2 ends the B03 branch.
                sw2.Close()

            ' B04 writes images for slots 1 to 7, plus one title image and one title .rtf,
            ' with the same file shapes as B03.
            Case "B04"
                data.InitialDirectory = strPathMain & "cb\b04\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' In that path the last backslash is at index 18, so l is 20 and filename is
                ' board1.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' board1 names the folder cbpic\b04\board1\ under strPathMain and, later, the name
                ' list board1.txt inside it.
                Dim filepath As String = strPathMain & "cbpic\b04\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\b04\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' If neither TextTitle.png nor TextTitle0.png is in the fixed b04 folder, the
                    ' branch stops here. The board folder has been emptied by then, but no slot
                    ' image has been saved.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b04\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b04\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormB04.PictureBox1.Image IsNot Nothing Then
                    ' B04 reads PictureBox1 to PictureBox7, and each is written only when its
                    ' picture box holds an image.
                    FormB04.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormB04.PictureBox2.Image IsNot Nothing Then
                    FormB04.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormB04.PictureBox3.Image IsNot Nothing Then
                    FormB04.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormB04.PictureBox4.Image IsNot Nothing Then
                    FormB04.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormB04.PictureBox5.Image IsNot Nothing Then
                    FormB04.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If
                If FormB04.PictureBox6.Image IsNot Nothing Then
                    FormB04.PictureBox6.Image.Save(filepath & "Image06.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image06.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image06.png")
                    End If
                End If
                If FormB04.PictureBox7.Image IsNot Nothing Then
                    FormB04.PictureBox7.Image.Save(filepath & "Image07.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image07.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image07.png")
                    End If
                End If

                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b04\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\b04\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormB04.strRGB(0) = "255,255,255"
                ' framecolor.txt for B04 has 10 lines: "b00000", white, then strRGB(1) to
                ' strRGB(8).
                outstr(1) = "b00000" & vbCrLf & FormB04.strRGB(0) & vbCrLf & FormB04.strRGB(1) & vbCrLf & FormB04.strRGB(2) & vbCrLf & FormB04.strRGB(3)
                outstr(2) = FormB04.strRGB(4) & vbCrLf & FormB04.strRGB(5) & vbCrLf & FormB04.strRGB(6) & vbCrLf & FormB04.strRGB(7) & vbCrLf & FormB04.strRGB(8)
                sw.Write(outstr(1) & vbCrLf & outstr(2))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\b04\" & filename & "\" & filename & ".txt"
                ' For board1 this opens cbpic\b04\board1\board1.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The B04 name list has 8 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(7).
                outstr2(1) = "b00000.png" & vbCrLf & FormB04.ImageFileName(1) & vbCrLf & FormB04.ImageFileName(2) & vbCrLf & FormB04.ImageFileName(3) & vbCrLf & FormB04.ImageFileName(4)
                outstr2(2) = FormB04.ImageFileName(5) & vbCrLf & FormB04.ImageFileName(6) & vbCrLf & FormB04.ImageFileName(7)
                sw2.Write(outstr2(1) & vbCrLf & outstr2(2))
                ' Closing sw2 ends the B04 branch, and the success message follows.
                sw2.Close()

            ' B05 writes images for slots 1 to 12. It is one of the largest layouts, with
            ' two-digit image names running up to Image12.png.
            Case "B05"

                data.InitialDirectory = strPathMain & "cb\b05\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of E:\x\y\z\mix.ccb gives E:\x\y\z\mix.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' Its last backslash is at index 8, so l is 10 and filename is mix. The three
                ' folder levels above it play no part in the picture folder.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The mix example gives strPathMain & cbpic\b05\mix\.
                Dim filepath As String = strPathMain & "cbpic\b05\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\b05\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' TextTitle0.png stands in only for the title image. No slot image has a
                    ' fallback source.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b05\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b05\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormB05.PictureBox1.Image IsNot Nothing Then
                    ' B05 reads twelve picture boxes in order. An empty picture box in slot 3 does
                    ' not stop slots 4 to 12 from being saved.
                    FormB05.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormB05.PictureBox2.Image IsNot Nothing Then
                    FormB05.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormB05.PictureBox3.Image IsNot Nothing Then
                    FormB05.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormB05.PictureBox4.Image IsNot Nothing Then
                    FormB05.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormB05.PictureBox5.Image IsNot Nothing Then
                    FormB05.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If
                If FormB05.PictureBox6.Image IsNot Nothing Then
                    FormB05.PictureBox6.Image.Save(filepath & "Image06.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image06.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image06.png")
                    End If
                End If
                If FormB05.PictureBox7.Image IsNot Nothing Then
                    FormB05.PictureBox7.Image.Save(filepath & "Image07.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image07.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image07.png")
                    End If
                End If
                If FormB05.PictureBox8.Image IsNot Nothing Then
                    FormB05.PictureBox8.Image.Save(filepath & "Image08.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image08.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image08.png")
                    End If
                End If
                If FormB05.PictureBox9.Image IsNot Nothing Then
                    FormB05.PictureBox9.Image.Save(filepath & "Image09.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image09.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image09.png")
                    End If
                End If
                ' From slot 10 on, the two-digit number needs no leading zero, so PictureBox10
                ' maps to Image10.png.
                If FormB05.PictureBox10.Image IsNot Nothing Then
                    FormB05.PictureBox10.Image.Save(filepath & "Image10.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image10.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image10.png")
                    End If
                End If
                If FormB05.PictureBox11.Image IsNot Nothing Then
                    FormB05.PictureBox11.Image.Save(filepath & "Image11.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image11.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image11.png")
                    End If
                End If
                If FormB05.PictureBox12.Image IsNot Nothing Then
                    FormB05.PictureBox12.Image.Save(filepath & "Image12.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image12.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image12.png")
                    End If
                End If

                ' For the mix example this writes E:\x\y\z\mix.ccb pointing at cbpic\b05\mix\.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b05\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\b05\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormB05.strRGB(0) = "255,255,255"
                ' framecolor.txt for B05 has 14 lines: "b00000", white, then strRGB(1) to
                ' strRGB(12).
                outstr(1) = "b00000" & vbCrLf & FormB05.strRGB(0) & vbCrLf & FormB05.strRGB(1) & vbCrLf & FormB05.strRGB(2) & vbCrLf & FormB05.strRGB(3)
                ' outstr(2) runs from strRGB(4) to strRGB(12), nine lines after the five of
                ' outstr(1).
                outstr(2) = FormB05.strRGB(4) & vbCrLf & FormB05.strRGB(5) & vbCrLf & FormB05.strRGB(6) & vbCrLf & FormB05.strRGB(7) & vbCrLf & FormB05.strRGB(8) & vbCrLf & FormB05.strRGB(9) & vbCrLf & FormB05.strRGB(10) & vbCrLf & FormB05.strRGB(11) & vbCrLf & FormB05.strRGB(12)
                sw.Write(outstr(1) & vbCrLf & outstr(2))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\b05\" & filename & "\" & filename & ".txt"
                ' For mix this opens cbpic\b05\mix\mix.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The B05 name list has 13 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(12).
                outstr2(1) = "b00000.png" & vbCrLf & FormB05.ImageFileName(1) & vbCrLf & FormB05.ImageFileName(2) & vbCrLf & FormB05.ImageFileName(3) & vbCrLf & FormB05.ImageFileName(4)
                ' outstr2(2) covers ImageFileName(5) to ImageFileName(12), eight lines after the
                ' first five.
                outstr2(2) = FormB05.ImageFileName(5) & vbCrLf & FormB05.ImageFileName(6) & vbCrLf & FormB05.ImageFileName(7) & vbCrLf & FormB05.ImageFileName(8) & vbCrLf & FormB05.ImageFileName(9) & vbCrLf & FormB05.ImageFileName(10) & vbCrLf & FormB05.ImageFileName(11) & vbCrLf & FormB05.ImageFileName(12)
                sw2.Write(outstr2(1) & vbCrLf & outstr2(2))
                ' Closing sw2 ends the B05 branch.
                sw2.Close()

            ' B06 writes images for slots 1 to 4 and 7 to 12. As in B02, PictureBox5 and
            ' PictureBox6 are not read, while the text files still cover every slot up to 12.
            Case "B06"

                data.InitialDirectory = strPathMain & "cb\b06\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of C:\my boards\cafe menu.ccb gives C:\my boards\cafe menu, with the
                ' spaces kept.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 12, so l is 14 and filename is cafe menu.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The picture folder is then strPathMain & cbpic\b06\cafe menu\, with the space
                ' carried into the folder name.
                Dim filepath As String = strPathMain & "cbpic\b06\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\b06\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' If both title sources are missing from the fixed b06 folder, the branch
                    ' stops here with the folder already emptied.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b06\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b06\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormB06.PictureBox1.Image IsNot Nothing Then
                    ' B06 saves slots 1 to 4 and then slots 7 to 12, ten images at most.
                    FormB06.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormB06.PictureBox2.Image IsNot Nothing Then
                    FormB06.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormB06.PictureBox3.Image IsNot Nothing Then
                    FormB06.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormB06.PictureBox4.Image IsNot Nothing Then
                    FormB06.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                ' The step from PictureBox4 to PictureBox7 is where slots 5 and 6 are passed
                ' over in this layout.
                If FormB06.PictureBox7.Image IsNot Nothing Then
                    ' Image07.png follows Image04.png directly, so the folder holds no Image05.png
                    ' or Image06.png from this layout.
                    FormB06.PictureBox7.Image.Save(filepath & "Image07.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image07.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image07.png")
                    End If
                End If
                If FormB06.PictureBox8.Image IsNot Nothing Then
                    FormB06.PictureBox8.Image.Save(filepath & "Image08.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image08.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image08.png")
                    End If
                End If
                If FormB06.PictureBox9.Image IsNot Nothing Then
                    FormB06.PictureBox9.Image.Save(filepath & "Image09.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image09.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image09.png")
                    End If
                End If
                If FormB06.PictureBox10.Image IsNot Nothing Then
                    FormB06.PictureBox10.Image.Save(filepath & "Image10.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image10.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image10.png")
                    End If
                End If
                If FormB06.PictureBox11.Image IsNot Nothing Then
                    FormB06.PictureBox11.Image.Save(filepath & "Image11.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image11.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image11.png")
                    End If
                End If
                If FormB06.PictureBox12.Image IsNot Nothing Then
                    ' Image12.png is the last image, so up to ten files cover the twelve slot
                    ' numbers used by the text files.
                    FormB06.PictureBox12.Image.Save(filepath & "Image12.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image12.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image12.png")
                    End If
                End If

                ' For the cafe menu example the .ccb text ends in cbpic\b06\cafe menu\, with the
                ' space written as is.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b06\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\b06\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormB06.strRGB(0) = "255,255,255"
                ' framecolor.txt for B06 has 14 lines: "b00000", white, then strRGB(1) to
                ' strRGB(12).
                outstr(1) = "b00000" & vbCrLf & FormB06.strRGB(0) & vbCrLf & FormB06.strRGB(1) & vbCrLf & FormB06.strRGB(2) & vbCrLf & FormB06.strRGB(3)
                outstr(2) = FormB06.strRGB(4) & vbCrLf & FormB06.strRGB(5) & vbCrLf & FormB06.strRGB(6) & vbCrLf & FormB06.strRGB(7) & vbCrLf & FormB06.strRGB(8) & vbCrLf & FormB06.strRGB(9) & vbCrLf & FormB06.strRGB(10) & vbCrLf & FormB06.strRGB(11) & vbCrLf & FormB06.strRGB(12)
                sw.Write(outstr(1) & vbCrLf & outstr(2))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\b06\" & filename & "\" & filename & ".txt"
                ' For the example the name list is cafe menu.txt inside the cafe menu folder.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The B06 name list has 13 lines and includes ImageFileName(5) and
                ' ImageFileName(6), even though no image files are written for those slots.
                outstr2(1) = "b00000.png" & vbCrLf & FormB06.ImageFileName(1) & vbCrLf & FormB06.ImageFileName(2) & vbCrLf & FormB06.ImageFileName(3) & vbCrLf & FormB06.ImageFileName(4)
                ' outstr2(2) runs from ImageFileName(5) to ImageFileName(12), eight lines, giving
                ' 13 with the five of outstr2(1).
                outstr2(2) = FormB06.ImageFileName(5) & vbCrLf & FormB06.ImageFileName(6) & vbCrLf & FormB06.ImageFileName(7) & vbCrLf & FormB06.ImageFileName(8) & vbCrLf & FormB06.ImageFileName(9) & vbCrLf & FormB06.ImageFileName(10) & vbCrLf & FormB06.ImageFileName(11) & vbCrLf & FormB06.ImageFileName(12)
                sw2.Write(outstr2(1) & vbCrLf & outstr2(2))
                ' Closing sw2 ends the B06 branch.
                sw2.Close()

            ' B07 writes images for slots 1 to 11, plus one title image and one title .rtf.
            Case "B07"

                data.InitialDirectory = strPathMain & "cb\b07\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of F:\games.ccb, at the root of a drive, gives F:\games.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The only backslash is at index 2, so l is 4 and filename is games.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' Saving at a drive root does not change where the pictures go: the folder is
                ' strPathMain & cbpic\b07\games\.
                Dim filepath As String = strPathMain & "cbpic\b07\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\b07\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b07\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b07\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormB07.PictureBox1.Image IsNot Nothing Then
                    ' B07 reads PictureBox1 to PictureBox11 with no gap.
                    FormB07.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormB07.PictureBox2.Image IsNot Nothing Then
                    FormB07.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormB07.PictureBox3.Image IsNot Nothing Then
                    FormB07.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormB07.PictureBox4.Image IsNot Nothing Then
                    FormB07.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormB07.PictureBox5.Image IsNot Nothing Then
                    FormB07.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If
                If FormB07.PictureBox6.Image IsNot Nothing Then
                    FormB07.PictureBox6.Image.Save(filepath & "Image06.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image06.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image06.png")
                    End If
                End If
                If FormB07.PictureBox7.Image IsNot Nothing Then
                    FormB07.PictureBox7.Image.Save(filepath & "Image07.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image07.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image07.png")
                    End If
                End If
                If FormB07.PictureBox8.Image IsNot Nothing Then
                    FormB07.PictureBox8.Image.Save(filepath & "Image08.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image08.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image08.png")
                    End If
                End If
                If FormB07.PictureBox9.Image IsNot Nothing Then
                    FormB07.PictureBox9.Image.Save(filepath & "Image09.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image09.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image09.png")
                    End If
                End If
                If FormB07.PictureBox10.Image IsNot Nothing Then
                    FormB07.PictureBox10.Image.Save(filepath & "Image10.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image10.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image10.png")
                    End If
                End If
                If FormB07.PictureBox11.Image IsNot Nothing Then
                    FormB07.PictureBox11.Image.Save(filepath & "Image11.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image11.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image11.png")
                    End If
                End If

                ' In the example the board file is F:\games.ccb, holding only the picture folder
                ' path.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b07\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\b07\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormB07.strRGB(0) = "255,255,255"
                ' framecolor.txt for B07 has 13 lines: "b00000", white, then strRGB(1) to
                ' strRGB(11).
                outstr(1) = "b00000" & vbCrLf & FormB07.strRGB(0) & vbCrLf & FormB07.strRGB(1) & vbCrLf & FormB07.strRGB(2) & vbCrLf & FormB07.strRGB(3)
                ' outstr(2) runs from strRGB(4) to strRGB(11), eight lines, for 13 in all.
                outstr(2) = FormB07.strRGB(4) & vbCrLf & FormB07.strRGB(5) & vbCrLf & FormB07.strRGB(6) & vbCrLf & FormB07.strRGB(7) & vbCrLf & FormB07.strRGB(8) & vbCrLf & FormB07.strRGB(9) & vbCrLf & FormB07.strRGB(10) & vbCrLf & FormB07.strRGB(11)
                sw.Write(outstr(1) & vbCrLf & outstr(2))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\b07\" & filename & "\" & filename & ".txt"
                ' For games the name list is cbpic\b07\games\games.txt under strPathMain.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The B07 name list has 12 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(11).
                outstr2(1) = "b00000.png" & vbCrLf & FormB07.ImageFileName(1) & vbCrLf & FormB07.ImageFileName(2) & vbCrLf & FormB07.ImageFileName(3) & vbCrLf & FormB07.ImageFileName(4)
                ' outstr2(2) names slots 5 to 11, seven lines after the first five, for 12 in all.
                outstr2(2) = FormB07.ImageFileName(5) & vbCrLf & FormB07.ImageFileName(6) & vbCrLf & FormB07.ImageFileName(7) & vbCrLf & FormB07.ImageFileName(8) & vbCrLf & FormB07.ImageFileName(9) & vbCrLf & FormB07.ImageFileName(10) & vbCrLf & FormB07.ImageFileName(11)
                sw2.Write(outstr2(1) & vbCrLf & outstr2(2))
                ' Closing sw2 ends the B07 branch.
                sw2.Close()

            ' B08 writes images for slots 1 to 11, with the same file shapes as B07.
            Case "B08"

                data.InitialDirectory = strPathMain & "cb\b08\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of G:\w\week1.ccb gives G:\w\week1.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is week1.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' week1 gives strPathMain & cbpic\b08\week1\. A B07 board also named week1 uses
                ' cbpic\b07\week1\, so the layout folder keeps same-named boards of different
                ' layouts apart.
                Dim filepath As String = strPathMain & "cbpic\b08\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\b08\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' The fallback copy is saved under TextTitle.png, the name the board folder
                    ' always gets.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b08\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b08\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormB08.PictureBox1.Image IsNot Nothing Then
                    ' B08 reads the same eleven slots as B07.
                    FormB08.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormB08.PictureBox2.Image IsNot Nothing Then
                    FormB08.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormB08.PictureBox3.Image IsNot Nothing Then
                    FormB08.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormB08.PictureBox4.Image IsNot Nothing Then
                    FormB08.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormB08.PictureBox5.Image IsNot Nothing Then
                    FormB08.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If
                If FormB08.PictureBox6.Image IsNot Nothing Then
                    FormB08.PictureBox6.Image.Save(filepath & "Image06.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image06.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image06.png")
                    End If
                End If
                If FormB08.PictureBox7.Image IsNot Nothing Then
                    FormB08.PictureBox7.Image.Save(filepath & "Image07.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image07.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image07.png")
                    End If
                End If
                If FormB08.PictureBox8.Image IsNot Nothing Then
                    FormB08.PictureBox8.Image.Save(filepath & "Image08.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image08.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image08.png")
                    End If
                End If
                If FormB08.PictureBox9.Image IsNot Nothing Then
                    FormB08.PictureBox9.Image.Save(filepath & "Image09.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image09.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image09.png")
                    End If
                End If
                If FormB08.PictureBox10.Image IsNot Nothing Then
                    FormB08.PictureBox10.Image.Save(filepath & "Image10.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image10.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image10.png")
                    End If
                End If
                If FormB08.PictureBox11.Image IsNot Nothing Then
                    ' PictureBox11 is the last slot read, so Image11.png is the highest image
                    ' file.
                    FormB08.PictureBox11.Image.Save(filepath & "Image11.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image11.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image11.png")
                    End If
                End If

                ' In the example this writes G:\w\week1.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b08\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\b08\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormB08.strRGB(0) = "255,255,255"
                ' framecolor.txt for B08 has 13 lines: "b00000", white, then strRGB(1) to
                ' strRGB(11).
                outstr(1) = "b00000" & vbCrLf & FormB08.strRGB(0) & vbCrLf & FormB08.strRGB(1) & vbCrLf & FormB08.strRGB(2) & vbCrLf & FormB08.strRGB(3)
                ' This is the same 13-line shape as B07, with strRGB(11) last.
                outstr(2) = FormB08.strRGB(4) & vbCrLf & FormB08.strRGB(5) & vbCrLf & FormB08.strRGB(6) & vbCrLf & FormB08.strRGB(7) & vbCrLf & FormB08.strRGB(8) & vbCrLf & FormB08.strRGB(9) & vbCrLf & FormB08.strRGB(10) & vbCrLf & FormB08.strRGB(11)
                sw.Write(outstr(1) & vbCrLf & outstr(2))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\b08\" & filename & "\" & filename & ".txt"
                ' For week1 this opens cbpic\b08\week1\week1.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The B08 name list has 12 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(11).
                outstr2(1) = "b00000.png" & vbCrLf & FormB08.ImageFileName(1) & vbCrLf & FormB08.ImageFileName(2) & vbCrLf & FormB08.ImageFileName(3) & vbCrLf & FormB08.ImageFileName(4)
                outstr2(2) = FormB08.ImageFileName(5) & vbCrLf & FormB08.ImageFileName(6) & vbCrLf & FormB08.ImageFileName(7) & vbCrLf & FormB08.ImageFileName(8) & vbCrLf & FormB08.ImageFileName(9) & vbCrLf & FormB08.ImageFileName(10) & vbCrLf & FormB08.ImageFileName(11)
                sw2.Write(outstr2(1) & vbCrLf & outstr2(2))
                ' Closing sw2 ends the B08 branch.
                sw2.Close()

            ' B09 reads no picture boxes and writes no framecolor.txt or name list. Its folder
            ' holds five title images, five title .rtf files and nothing else.
            Case "B09"

                data.InitialDirectory = strPathMain & "cb\b09\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of C:\t\plan.ccb gives C:\t\plan. The last backslash is at index 4, so l
                ' is 6 and filename is plan.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\b09\plan\. For this layout it ends up holding
                ' title files only.
                Dim filepath As String = strPathMain & "cbpic\b09\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)

                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        ' With no slot images in this layout, the clearing step leaves the folder
                        ' after a save with exactly the five title images and five .rtf files.
                        System.IO.File.Delete(f)
                    Next
                End If

                ' Same fallback as the other layouts: TextTitle0.png stands in when
                ' TextTitle.png is missing from the fixed b09 source folder.
                Dim strfile As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle.png"
                ' Only existence is tested. ret False selects TextTitle0.png, the same pattern as
                ' the other layouts.
                ret = System.IO.File.Exists(strfile)

                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                ' Each of TextTitle1.png to TextTitle4.png has its own fallback,
                ' TextTitle01.png to TextTitle04.png. The fallback is always saved under the
                ' name without the zero, so the board folder gets TextTitle1.png to
                ' TextTitle4.png whichever source was used.
                Dim strfile2 As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle1.png"
                Dim strfile3 As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle2.png"
                Dim strfile4 As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle3.png"
                ' strfile2 to strfile5 feed only the four existence checks below, and each copy
                ' repeats its own literal path.
                Dim strfile5 As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle4.png"
                ' Each numbered title picks its source on its own, so the folder can mix preferred
                ' and fallback images, for example TextTitle1.png from TextTitle01.png and
                ' TextTitle2.png from TextTitle2.png.
                ret = System.IO.File.Exists(strfile2)
                If ret = False Then
                    ' If TextTitle01.png is also absent, Copy throws, and the remaining titles,
                    ' the .ccb and the .rtf files are not written.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle01.png", filepath & "TextTitle1.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle1.png", filepath & "TextTitle1.png", True)
                End If

                ret = System.IO.File.Exists(strfile3)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle02.png", filepath & "TextTitle2.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle2.png", filepath & "TextTitle2.png", True)
                End If

                ret = System.IO.File.Exists(strfile4)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle03.png", filepath & "TextTitle3.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle3.png", filepath & "TextTitle3.png", True)
                End If

                ret = System.IO.File.Exists(strfile5)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle04.png", filepath & "TextTitle4.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle4.png", filepath & "TextTitle4.png", True)
                End If

                ' The .ccb is written before the five .rtf copies. If one of them is missing,
                ' the exception stops the copies after it, and the board file already points
                ' at the folder.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                ' The unnumbered TextTitle.rtf is copied first. If its source is missing, none of
                ' the four numbered .rtf files are copied.
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle.rtf", filepath & "TextTitle.rtf", True)
                ' The numbered .rtf files have no fallback. Each source must exist in the
                ' fixed b09 folder.
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle1.rtf", filepath & "TextTitle1.rtf", True)
                ' A missing TextTitle2.rtf stops the branch before TextTitle3.rtf and
                ' TextTitle4.rtf are copied.
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle2.rtf", filepath & "TextTitle2.rtf", True)
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle3.rtf", filepath & "TextTitle3.rtf", True)
                ' B09 sets no strRGB value and opens no StreamWriter, so after this copy the
                ' success message follows.
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle4.rtf", filepath & "TextTitle4.rtf", True)

            ' B10 writes images for slots 1 to 9, with the same file shapes as B01.
            Case "B10"

                data.InitialDirectory = strPathMain & "cb\b10\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of H:\b10\k.ccb gives H:\b10\k.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 6, so l is 8 and filename is k.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\b10\k\. The b10 folder in the picked path
                ' plays no part in it.
                Dim filepath As String = strPathMain & "cbpic\b10\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\b10\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b10\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b10\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormB10.PictureBox1.Image IsNot Nothing Then
                    ' B10 reads PictureBox1 to PictureBox9, like B01.
                    FormB10.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormB10.PictureBox2.Image IsNot Nothing Then
                    FormB10.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormB10.PictureBox3.Image IsNot Nothing Then
                    FormB10.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormB10.PictureBox4.Image IsNot Nothing Then
                    FormB10.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormB10.PictureBox5.Image IsNot Nothing Then
                    FormB10.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If
                If FormB10.PictureBox6.Image IsNot Nothing Then
                    FormB10.PictureBox6.Image.Save(filepath & "Image06.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image06.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image06.png")
                    End If
                End If
                If FormB10.PictureBox7.Image IsNot Nothing Then
                    FormB10.PictureBox7.Image.Save(filepath & "Image07.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image07.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image07.png")
                    End If
                End If
                If FormB10.PictureBox8.Image IsNot Nothing Then
                    FormB10.PictureBox8.Image.Save(filepath & "Image08.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image08.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image08.png")
                    End If
                End If
                If FormB10.PictureBox9.Image IsNot Nothing Then
                    FormB10.PictureBox9.Image.Save(filepath & "Image09.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image09.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image09.png")
                    End If
                End If

                ' For the example the board file is H:\b10\k.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b10\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\b10\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormB10.strRGB(0) = "255,255,255"
                ' framecolor.txt for B10 has 11 lines: "b00000", white, then strRGB(1) to
                ' strRGB(9).
                outstr(1) = "b00000" & vbCrLf & FormB10.strRGB(0) & vbCrLf & FormB10.strRGB(1) & vbCrLf & FormB10.strRGB(2) & vbCrLf & FormB10.strRGB(3)
                ' outstr(2) spans strRGB(4) to strRGB(9), six lines, for 11 in all.
                outstr(2) = FormB10.strRGB(4) & vbCrLf & FormB10.strRGB(5) & vbCrLf & FormB10.strRGB(6) & vbCrLf & FormB10.strRGB(7) & vbCrLf & FormB10.strRGB(8) & vbCrLf & FormB10.strRGB(9)
                sw.Write(outstr(1) & vbCrLf & outstr(2))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\b10\" & filename & "\" & filename & ".txt"
                ' For k this opens cbpic\b10\k\k.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The B10 name list has 10 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(9).
                outstr2(1) = "b00000.png" & vbCrLf & FormB10.ImageFileName(1) & vbCrLf & FormB10.ImageFileName(2) & vbCrLf & FormB10.ImageFileName(3) & vbCrLf & FormB10.ImageFileName(4)
                outstr2(2) = FormB10.ImageFileName(5) & vbCrLf & FormB10.ImageFileName(6) & vbCrLf & FormB10.ImageFileName(7) & vbCrLf & FormB10.ImageFileName(8) & vbCrLf & FormB10.ImageFileName(9)
                sw2.Write(outstr2(1) & vbCrLf & outstr2(2))
                ' Closing sw2 ends the B10 branch.
                sw2.Close()

            ' B11 writes images for slots 1 to 12, with the same file shapes as B05.
            Case "B11"

                data.InitialDirectory = strPathMain & "cb\b11\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of C:\x\eleven.ccb gives C:\x\eleven.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is eleven.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\b11\eleven\.
                Dim filepath As String = strPathMain & "cbpic\b11\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\b11\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' If both title sources are missing from the fixed b11 folder, Copy throws
                    ' here, after the folder has been emptied.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b11\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b11\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormB11.PictureBox1.Image IsNot Nothing Then
                    ' B11 reads twelve slots, PictureBox1 to PictureBox12, like B05.
                    FormB11.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormB11.PictureBox2.Image IsNot Nothing Then
                    FormB11.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormB11.PictureBox3.Image IsNot Nothing Then
                    FormB11.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormB11.PictureBox4.Image IsNot Nothing Then
                    FormB11.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormB11.PictureBox5.Image IsNot Nothing Then
                    FormB11.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If
                If FormB11.PictureBox6.Image IsNot Nothing Then
                    FormB11.PictureBox6.Image.Save(filepath & "Image06.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image06.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image06.png")
                    End If
                End If
                If FormB11.PictureBox7.Image IsNot Nothing Then
                    FormB11.PictureBox7.Image.Save(filepath & "Image07.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image07.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image07.png")
                    End If
                End If
                If FormB11.PictureBox8.Image IsNot Nothing Then
                    FormB11.PictureBox8.Image.Save(filepath & "Image08.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image08.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image08.png")
                    End If
                End If
                If FormB11.PictureBox9.Image IsNot Nothing Then
                    FormB11.PictureBox9.Image.Save(filepath & "Image09.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image09.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image09.png")
                    End If
                End If
                If FormB11.PictureBox10.Image IsNot Nothing Then
                    FormB11.PictureBox10.Image.Save(filepath & "Image10.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image10.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image10.png")
                    End If
                End If
                If FormB11.PictureBox11.Image IsNot Nothing Then
                    FormB11.PictureBox11.Image.Save(filepath & "Image11.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image11.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image11.png")
                    End If
                End If
                If FormB11.PictureBox12.Image IsNot Nothing Then
                    FormB11.PictureBox12.Image.Save(filepath & "Image12.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image12.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image12.png")
                    End If
                End If

                ' For the example this writes C:\x\eleven.ccb pointing at cbpic\b11\eleven\.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b11\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\b11\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormB11.strRGB(0) = "255,255,255"
                ' framecolor.txt for B11 has 14 lines: "b00000", white, then strRGB(1) to
                ' strRGB(12).
                outstr(1) = "b00000" & vbCrLf & FormB11.strRGB(0) & vbCrLf & FormB11.strRGB(1) & vbCrLf & FormB11.strRGB(2) & vbCrLf & FormB11.strRGB(3)
                ' outstr(2) spans strRGB(4) to strRGB(12), nine lines, for 14 in all.
                outstr(2) = FormB11.strRGB(4) & vbCrLf & FormB11.strRGB(5) & vbCrLf & FormB11.strRGB(6) & vbCrLf & FormB11.strRGB(7) & vbCrLf & FormB11.strRGB(8) & vbCrLf & FormB11.strRGB(9) & vbCrLf & FormB11.strRGB(10) & vbCrLf & FormB11.strRGB(11) & vbCrLf & FormB11.strRGB(12)
                sw.Write(outstr(1) & vbCrLf & outstr(2))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\b11\" & filename & "\" & filename & ".txt"
                ' For eleven this opens cbpic\b11\eleven\eleven.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The B11 name list has 13 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(12).
                outstr2(1) = "b00000.png" & vbCrLf & FormB11.ImageFileName(1) & vbCrLf & FormB11.ImageFileName(2) & vbCrLf & FormB11.ImageFileName(3) & vbCrLf & FormB11.ImageFileName(4)
                outstr2(2) = FormB11.ImageFileName(5) & vbCrLf & FormB11.ImageFileName(6) & vbCrLf & FormB11.ImageFileName(7) & vbCrLf & FormB11.ImageFileName(8) & vbCrLf & FormB11.ImageFileName(9) & vbCrLf & FormB11.ImageFileName(10) & vbCrLf & FormB11.ImageFileName(11) & vbCrLf & FormB11.ImageFileName(12)
                sw2.Write(outstr2(1) & vbCrLf & outstr2(2))
                ' Closing sw2 ends the B11 branch.
                sw2.Close()

            ' P01 copies no TextTitle.png, only TextTitle1.png and TextTitle2.png with their
            ' .rtf files. It saves a single image and writes no framecolor.txt or name list.
            Case "P01"

                ' P01 is one of the codes Print_Button_Click gives a postcard page. Saving reads
                ' only the picture box and the fixed title files, and stores no page settings.
                data.InitialDirectory = strPathMain & "cb\p01\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of C:\p\card.ccb gives C:\p\card.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is card.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p01\card\.
                Dim filepath As String = strPathMain & "cbpic\p01\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        ' After clearing, a P01 save leaves five files here: TextTitle1.png,
                        ' TextTitle2.png, Image01.png when the box holds an image, and the two
                        ' .rtf files.
                        System.IO.File.Delete(f)
                    Next
                End If
                ' Each numbered title image falls back to the matching zero-prefixed file,
                ' TextTitle01.png or TextTitle02.png, and is saved under the name without the
                ' zero.
                Dim strfile2 As String = "c:\weldatec-mimenix\cbpic\p01\TextTitle1.png"
                ' strfile2 and strfile3 feed only the two existence checks below.
                Dim strfile3 As String = "c:\weldatec-mimenix\cbpic\p01\TextTitle2.png"
                ret = System.IO.File.Exists(strfile2)
                If ret = False Then
                    ' If TextTitle01.png is missing as well, Copy throws, and neither the second
                    ' title, the image nor the .ccb is written.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p01\TextTitle01.png", filepath & "TextTitle1.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p01\TextTitle1.png", filepath & "TextTitle1.png", True)
                End If

                ret = System.IO.File.Exists(strfile3)
                If ret = False Then
                    ' This check is independent of the first, so TextTitle2.png can come from its
                    ' fallback while TextTitle1.png came from the preferred file.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p01\TextTitle02.png", filepath & "TextTitle2.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p01\TextTitle2.png", filepath & "TextTitle2.png", True)
                End If

                ' P01 has one picture slot, saved as Image01.png.
                If FormP01.PictureBox1.Image IsNot Nothing Then
                    ' Image01.png is the only slot image P01 writes.
                    FormP01.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                ' The .ccb is written before the two .rtf copies. A missing .rtf source stops
                ' the branch after the board file already exists.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                ' TextTitle1.rtf is copied before TextTitle2.rtf, so a missing first source leaves
                ' neither .rtf in the folder.
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p01\TextTitle1.rtf", filepath & "TextTitle1.rtf", True)
                ' P01 opens no StreamWriter and sets no strRGB value. After this copy the success
                ' message follows.
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p01\TextTitle2.rtf", filepath & "TextTitle2.rtf", True)

            ' P02 has a print branch in Print_Button_Click but no save branch here.
            Case "P02"
                ' The message appears before any dialog or folder step, so nothing under cbpic\p02
                ' is created or cleared.
                MessageBox.Show("このレイアウトは保存できません", "コミュニケーションボード")
                ' Exit Sub skips the closing success message, so this message is the only
                ' feedback.
                Exit Sub

            ' P03 writes images for slots 1 and 2. It is the first P layout here whose text
            ' files fit in a single string.
            Case "P03"
                ' Saving reads FormP03's picture boxes and colour values only. The postcard size
                ' and landscape setting that Print_Button_Click puts on FormP03's document are not
                ' stored in any file here.
                data.InitialDirectory = strPathMain & "cb\p03\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of C:\p\pair.ccb gives C:\p\pair.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is pair.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p03\pair\.
                Dim filepath As String = strPathMain & "cbpic\p03\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p03\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' If both title sources are missing from the fixed p03 folder, Copy throws
                    ' here with the folder already emptied.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p03\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p03\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormP03.PictureBox1.Image IsNot Nothing Then
                    ' P03 has two slots, saved as Image01.png and Image02.png.
                    FormP03.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormP03.PictureBox2.Image IsNot Nothing Then
                    FormP03.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                ' For the example this writes C:\p\pair.ccb pointing at cbpic\p03\pair\.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p03\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\p03\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormP03.strRGB(0) = "255,255,255"
                ' framecolor.txt for P03 has 4 lines: "b00000", white, strRGB(1) and
                ' strRGB(2). The whole file is built in outstr(1), with no trailing line
                ' break.
                outstr(1) = "b00000" & vbCrLf & FormP03.strRGB(0) & vbCrLf & FormP03.strRGB(1) & vbCrLf & FormP03.strRGB(2)
                ' Only outstr(1) is written. The four-line file holds b00000, white, strRGB(1) and
                ' strRGB(2).
                sw.Write(outstr(1))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\p03\" & filename & "\" & filename & ".txt"
                ' For pair this opens cbpic\p03\pair\pair.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The P03 name list has 3 lines: "b00000.png", ImageFileName(1) and
                ' ImageFileName(2).
                outstr2(1) = "b00000.png" & vbCrLf & FormP03.ImageFileName(1) & vbCrLf & FormP03.ImageFileName(2)
                ' The three-line name list likewise ends without a line break after
                ' ImageFileName(2).
                sw2.Write(outstr2(1))
                ' Closing sw2 ends the P03 branch.
                sw2.Close()

            ' P04 writes images for slots 1 to 3, plus one title image and one title .rtf.
            Case "P04"
                ' P04 follows P03's steps with one more slot, starting the dialog in cb\p04.
                data.InitialDirectory = strPathMain & "cb\p04\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of C:\p\trio.ccb gives C:\p\trio.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is trio.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p04\trio\.
                Dim filepath As String = strPathMain & "cbpic\p04\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p04\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' The fallback is saved as TextTitle.png, so the folder's title image name
                    ' does not depend on the source used.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p04\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p04\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormP04.PictureBox1.Image IsNot Nothing Then
                    ' P04 reads PictureBox1 to PictureBox3.
                    FormP04.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormP04.PictureBox2.Image IsNot Nothing Then
                    FormP04.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormP04.PictureBox3.Image IsNot Nothing Then
                    FormP04.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If

                ' For the example this writes C:\p\trio.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p04\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\p04\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormP04.strRGB(0) = "255,255,255"
                ' framecolor.txt for P04 has 5 lines: "b00000", white, then strRGB(1) to
                ' strRGB(3).
                outstr(1) = "b00000" & vbCrLf & FormP04.strRGB(0) & vbCrLf & FormP04.strRGB(1) & vbCrLf & FormP04.strRGB(2) & vbCrLf & FormP04.strRGB(3)
                ' Only outstr(1) is written: five lines, with strRGB(3) last and no line break
                ' after it.
                sw.Write(outstr(1))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\p04\" & filename & "\" & filename & ".txt"
                ' For trio this opens cbpic\p04\trio\trio.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The P04 name list has 4 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(3).
                outstr2(1) = "b00000.png" & vbCrLf & FormP04.ImageFileName(1) & vbCrLf & FormP04.ImageFileName(2) & vbCrLf & FormP04.ImageFileName(3)
                ' The four-line name list ends with ImageFileName(3).
                sw2.Write(outstr2(1))
                ' Closing sw2 ends the P04 branch.
                sw2.Close()

            ' P05 writes images for slots 1 to 4, plus one title image and one title .rtf.
            Case "P05"
                data.InitialDirectory = strPathMain & "cb\p05\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                data.Dispose()
                ' A pick of C:\p\quad.ccb gives C:\p\quad.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is quad.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p05\quad\.
                Dim filepath As String = strPathMain & "cbpic\p05\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p05\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p05\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p05\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormP05.PictureBox1.Image IsNot Nothing Then
                    ' P05 reads PictureBox1 to PictureBox4.
                    FormP05.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormP05.PictureBox2.Image IsNot Nothing Then
                    FormP05.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormP05.PictureBox3.Image IsNot Nothing Then
                    FormP05.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormP05.PictureBox4.Image IsNot Nothing Then
                    FormP05.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If

                ' For the example this writes C:\p\quad.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p05\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\p05\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormP05.strRGB(0) = "255,255,255"
                ' framecolor.txt for P05 has 6 lines: "b00000", white, then strRGB(1) to
                ' strRGB(4).
                outstr(1) = "b00000" & vbCrLf & FormP05.strRGB(0) & vbCrLf & FormP05.strRGB(1) & vbCrLf & FormP05.strRGB(2) & vbCrLf & FormP05.strRGB(3) & vbCrLf & FormP05.strRGB(4)
                ' Only outstr(1) is written: six lines, ending with strRGB(4).
                sw.Write(outstr(1))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\p05\" & filename & "\" & filename & ".txt"
                ' For quad this opens cbpic\p05\quad\quad.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The P05 name list has 5 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(4).
                outstr2(1) = "b00000.png" & vbCrLf & FormP05.ImageFileName(1) & vbCrLf & FormP05.ImageFileName(2) & vbCrLf & FormP05.ImageFileName(3) & vbCrLf & FormP05.ImageFileName(4)
                ' The five-line name list ends with ImageFileName(4).
                sw2.Write(outstr2(1))
                ' Closing sw2 ends the P05 branch.
                sw2.Close()

            ' P06 writes images for slots 1 to 5, plus one title image and one title .rtf.
            Case "P06"

                data.InitialDirectory = strPathMain & "cb\p06\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                data.Dispose()
                ' A pick of C:\p\five.ccb gives C:\p\five.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is five.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p06\five\.
                Dim filepath As String = strPathMain & "cbpic\p06\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p06\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p06\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p06\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormP06.PictureBox1.Image IsNot Nothing Then
                    ' P06 reads PictureBox1 to PictureBox5.
                    FormP06.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormP06.PictureBox2.Image IsNot Nothing Then
                    FormP06.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormP06.PictureBox3.Image IsNot Nothing Then
                    FormP06.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormP06.PictureBox4.Image IsNot Nothing Then
                    FormP06.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormP06.PictureBox5.Image IsNot Nothing Then
                    FormP06.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If

                ' For the example this writes C:\p\five.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p06\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\p06\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormP06.strRGB(0) = "255,255,255"
                ' framecolor.txt for P06 has 7 lines: "b00000", white, then strRGB(1) to
                ' strRGB(5).
                outstr(1) = "b00000" & vbCrLf & FormP06.strRGB(0) & vbCrLf & FormP06.strRGB(1) & vbCrLf & FormP06.strRGB(2) & vbCrLf & FormP06.strRGB(3) & vbCrLf & FormP06.strRGB(4) & vbCrLf & FormP06.strRGB(5)
                ' Only outstr(1) is written: seven lines, ending with strRGB(5).
                sw.Write(outstr(1))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\p06\" & filename & "\" & filename & ".txt"
                ' For five this opens cbpic\p06\five\five.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The P06 name list has 6 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(5).
                outstr2(1) = "b00000.png" & vbCrLf & FormP06.ImageFileName(1) & vbCrLf & FormP06.ImageFileName(2) & vbCrLf & FormP06.ImageFileName(3) & vbCrLf & FormP06.ImageFileName(4) & vbCrLf & FormP06.ImageFileName(5)
                ' The six-line name list ends with ImageFileName(5).
                sw2.Write(outstr2(1))
                ' Closing sw2 ends the P06 branch.
                sw2.Close()

            ' P07 writes images for slots 1 to 6, plus one title image and one title .rtf.
            Case "P07"

                data.InitialDirectory = strPathMain & "cb\p07\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                data.Dispose()
                ' A pick of C:\p\six.ccb gives C:\p\six.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is six.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p07\six\.
                Dim filepath As String = strPathMain & "cbpic\p07\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p07\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p07\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p07\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormP07.PictureBox1.Image IsNot Nothing Then
                    ' P07 reads PictureBox1 to PictureBox6.
                    FormP07.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormP07.PictureBox2.Image IsNot Nothing Then
                    FormP07.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormP07.PictureBox3.Image IsNot Nothing Then
                    FormP07.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormP07.PictureBox4.Image IsNot Nothing Then
                    FormP07.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormP07.PictureBox5.Image IsNot Nothing Then
                    FormP07.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If
                If FormP07.PictureBox6.Image IsNot Nothing Then
                    FormP07.PictureBox6.Image.Save(filepath & "Image06.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image06.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image06.png")
                    End If
                End If

                ' For the example this writes C:\p\six.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p07\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\p07\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormP07.strRGB(0) = "255,255,255"
                ' framecolor.txt for P07 has 8 lines: "b00000", white, then strRGB(1) to
                ' strRGB(6).
                outstr(1) = "b00000" & vbCrLf & FormP07.strRGB(0) & vbCrLf & FormP07.strRGB(1) & vbCrLf & FormP07.strRGB(2) & vbCrLf & FormP07.strRGB(3) & vbCrLf & FormP07.strRGB(4) & vbCrLf & FormP07.strRGB(5) & vbCrLf & FormP07.strRGB(6)
                ' Only outstr(1) is written: eight lines, ending with strRGB(6).
                sw.Write(outstr(1))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\p07\" & filename & "\" & filename & ".txt"
                ' For six this opens cbpic\p07\six\six.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The P07 name list has 7 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(6).
                outstr2(1) = "b00000.png" & vbCrLf & FormP07.ImageFileName(1) & vbCrLf & FormP07.ImageFileName(2) & vbCrLf & FormP07.ImageFileName(3) & vbCrLf & FormP07.ImageFileName(4) & vbCrLf & FormP07.ImageFileName(5) & vbCrLf & FormP07.ImageFileName(6)
                ' The seven-line name list ends with ImageFileName(6).
                sw2.Write(outstr2(1))
                ' Closing sw2 ends the P07 branch.
                sw2.Close()

            ' P08 writes only the title image, the title .rtf and the .ccb. No picture boxes
            ' are read, and no framecolor.txt or name list is written.
            Case "P08"

                data.InitialDirectory = strPathMain & "cb\p08\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                data.Dispose()
                ' A pick of C:\p\cover.ccb gives C:\p\cover.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is cover.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p08\cover\.
                Dim filepath As String = strPathMain & "cbpic\p08\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        ' After clearing, a P08 save leaves only TextTitle.png and TextTitle.rtf
                        ' in this folder.
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p08\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' If both title sources are missing from the fixed p08 folder, Copy throws
                    ' before the .ccb is written.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p08\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p08\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                ' For P08 the board file is written before the single .rtf copy. A missing
                ' .rtf source still leaves the .ccb in place.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                ' This copy is the last file step of P08.
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p08\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                ' Nothing in this branch writes strRGB to a file, so setting slot 0 to white here
                ' affects only FormP08's array.
                FormP08.strRGB(0) = "255,255,255"

            ' P09 writes only the title image, the title .rtf and the .ccb, the same set as
            ' P08.
            Case "P09"
                data.InitialDirectory = strPathMain & "cb\p09\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                data.Dispose()
                ' A pick of C:\p\back.ccb gives C:\p\back.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is back.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p09\back\.
                Dim filepath As String = strPathMain & "cbpic\p09\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        ' After clearing, a P09 save leaves only TextTitle.png and TextTitle.rtf
                        ' in this folder.
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p09\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' If both title sources are missing from the fixed p09 folder, Copy throws
                    ' before the .ccb is written.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p09\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p09\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                ' For P09 the board file is written before the single .rtf copy. A missing
                ' .rtf source still leaves the .ccb in place.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                ' This copy is the last file step of P09.
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p09\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                ' As in P08, no file here is built from strRGB, so this assignment changes only
                ' FormP09's array.
                FormP09.strRGB(0) = "255,255,255"

            ' P10 writes images for slots 1 and 2, with the same file shapes as P03.
            Case "P10"
                data.InitialDirectory = strPathMain & "cb\p10\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                data.Dispose()
                ' A pick of C:\p\duo.ccb gives C:\p\duo.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is duo.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p10\duo\.
                Dim filepath As String = strPathMain & "cbpic\p10\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p10\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    ' The fallback lands under TextTitle.png, as in every layout with a single
                    ' title image.
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p10\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p10\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormP10.PictureBox1.Image IsNot Nothing Then
                    ' P10 reads PictureBox1 and PictureBox2, as P03 does.
                    FormP10.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormP10.PictureBox2.Image IsNot Nothing Then
                    FormP10.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If

                ' For the example this writes C:\p\duo.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p10\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\p10\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormP10.strRGB(0) = "255,255,255"
                ' framecolor.txt for P10 has 4 lines: "b00000", white, strRGB(1) and
                ' strRGB(2).
                outstr(1) = "b00000" & vbCrLf & FormP10.strRGB(0) & vbCrLf & FormP10.strRGB(1) & vbCrLf & FormP10.strRGB(2)
                ' Only outstr(1) is written: four lines, ending with strRGB(2).
                sw.Write(outstr(1))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\p10\" & filename & "\" & filename & ".txt"
                ' For duo this opens cbpic\p10\duo\duo.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The P10 name list has 3 lines: "b00000.png", ImageFileName(1) and
                ' ImageFileName(2).
                outstr2(1) = "b00000.png" & vbCrLf & FormP10.ImageFileName(1) & vbCrLf & FormP10.ImageFileName(2)
                ' The three-line name list ends with ImageFileName(2).
                sw2.Write(outstr2(1))
                ' Closing sw2 ends the P10 branch.
                sw2.Close()

            ' P11 writes images for slots 1 to 3, with the same file shapes as P04.
            Case "P11"
                data.InitialDirectory = strPathMain & "cb\p11\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                data.Dispose()
                ' A pick of C:\p\tri.ccb gives C:\p\tri.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is tri.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p11\tri\.
                Dim filepath As String = strPathMain & "cbpic\p11\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p11\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p11\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p11\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormP11.PictureBox1.Image IsNot Nothing Then
                    ' P11 reads PictureBox1 to PictureBox3, as P04 does.
                    FormP11.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormP11.PictureBox2.Image IsNot Nothing Then
                    FormP11.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormP11.PictureBox3.Image IsNot Nothing Then
                    FormP11.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If

                ' For the example this writes C:\p\tri.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p11\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\p11\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormP11.strRGB(0) = "255,255,255"
                ' framecolor.txt for P11 has 5 lines: "b00000", white, then strRGB(1) to
                ' strRGB(3).
                outstr(1) = "b00000" & vbCrLf & FormP11.strRGB(0) & vbCrLf & FormP11.strRGB(1) & vbCrLf & FormP11.strRGB(2) & vbCrLf & FormP11.strRGB(3)
                ' Only outstr(1) is written: five lines, ending with strRGB(3).
                sw.Write(outstr(1))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\p11\" & filename & "\" & filename & ".txt"
                ' For tri this opens cbpic\p11\tri\tri.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The P11 name list has 4 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(3).
                outstr2(1) = "b00000.png" & vbCrLf & FormP11.ImageFileName(1) & vbCrLf & FormP11.ImageFileName(2) & vbCrLf & FormP11.ImageFileName(3)
                ' The four-line name list ends with ImageFileName(3).
                sw2.Write(outstr2(1))
                ' Closing sw2 ends the P11 branch.
                sw2.Close()

            ' P12 writes images for slots 1 to 4, with the same file shapes as P05.
            Case "P12"
                data.InitialDirectory = strPathMain & "cb\p12\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                data.Dispose()
                ' A pick of C:\p\four.ccb gives C:\p\four.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is four.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p12\four\.
                Dim filepath As String = strPathMain & "cbpic\p12\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p12\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p12\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p12\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormP12.PictureBox1.Image IsNot Nothing Then
                    ' P12 reads PictureBox1 to PictureBox4, as P05 does.
                    FormP12.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormP12.PictureBox2.Image IsNot Nothing Then
                    FormP12.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormP12.PictureBox3.Image IsNot Nothing Then
                    FormP12.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormP12.PictureBox4.Image IsNot Nothing Then
                    FormP12.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If

                ' For the example this writes C:\p\four.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p12\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\p12\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormP12.strRGB(0) = "255,255,255"
                ' framecolor.txt for P12 has 6 lines: "b00000", white, then strRGB(1) to
                ' strRGB(4).
                outstr(1) = "b00000" & vbCrLf & FormP12.strRGB(0) & vbCrLf & FormP12.strRGB(1) & vbCrLf & FormP12.strRGB(2) & vbCrLf & FormP12.strRGB(3) & vbCrLf & FormP12.strRGB(4)
                ' Only outstr(1) is written: six lines, ending with strRGB(4).
                sw.Write(outstr(1))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\p12\" & filename & "\" & filename & ".txt"
                ' For four this opens cbpic\p12\four\four.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The P12 name list has 5 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(4).
                outstr2(1) = "b00000.png" & vbCrLf & FormP12.ImageFileName(1) & vbCrLf & FormP12.ImageFileName(2) & vbCrLf & FormP12.ImageFileName(3) & vbCrLf & FormP12.ImageFileName(4)
                ' The five-line name list ends with ImageFileName(4).
                sw2.Write(outstr2(1))
                ' Closing sw2 ends the P12 branch.
                sw2.Close()

            ' P13 writes images for slots 1 to 5, with the same file shapes as P06.
            Case "P13"

                data.InitialDirectory = strPathMain & "cb\p13\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                data.Dispose()
                ' A pick of C:\p\pent.ccb gives C:\p\pent.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is pent.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p13\pent\.
                Dim filepath As String = strPathMain & "cbpic\p13\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p13\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p13\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p13\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormP13.PictureBox1.Image IsNot Nothing Then
                    ' P13 reads PictureBox1 to PictureBox5, as P06 does.
                    FormP13.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormP13.PictureBox2.Image IsNot Nothing Then
                    FormP13.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormP13.PictureBox3.Image IsNot Nothing Then
                    FormP13.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormP13.PictureBox4.Image IsNot Nothing Then
                    FormP13.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormP13.PictureBox5.Image IsNot Nothing Then
                    FormP13.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If

                ' For the example this writes C:\p\pent.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p13\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\p13\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormP13.strRGB(0) = "255,255,255"
                ' framecolor.txt for P13 has 7 lines: "b00000", white, then strRGB(1) to
                ' strRGB(5).
                outstr(1) = "b00000" & vbCrLf & FormP13.strRGB(0) & vbCrLf & FormP13.strRGB(1) & vbCrLf & FormP13.strRGB(2) & vbCrLf & FormP13.strRGB(3) & vbCrLf & FormP13.strRGB(4) & vbCrLf & FormP13.strRGB(5)
                ' Only outstr(1) is written: seven lines, ending with strRGB(5).
                sw.Write(outstr(1))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\p13\" & filename & "\" & filename & ".txt"
                ' For pent this opens cbpic\p13\pent\pent.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The P13 name list has 6 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(5).
                outstr2(1) = "b00000.png" & vbCrLf & FormP13.ImageFileName(1) & vbCrLf & FormP13.ImageFileName(2) & vbCrLf & FormP13.ImageFileName(3) & vbCrLf & FormP13.ImageFileName(4) & vbCrLf & FormP13.ImageFileName(5)
                ' The six-line name list ends with ImageFileName(5).
                sw2.Write(outstr2(1))
                ' Closing sw2 ends the P13 branch.
                sw2.Close()

            ' P14 writes images for slots 1 to 6, with the same file shapes as P07.
            Case "P14"

                data.InitialDirectory = strPathMain & "cb\p14\"
                data.FileName = ""
                data.Filter = "ボード ファイル|*.ccb"
                data.FilterIndex = 2
                data.RestoreDirectory = True
                data.OverwritePrompt = True
                If data.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                data.Dispose()
                ' A pick of C:\p\hex.ccb gives C:\p\hex.
                Dim savefilename As String = data.FileName.Replace(".ccb", "")
                Dim filename As String
                ' The last backslash is at index 4, so l is 6 and filename is hex.
                Dim l As Integer = savefilename.LastIndexOf("\") + 2
                filename = Mid(savefilename, l)
                ' The folder is strPathMain & cbpic\p14\hex\.
                Dim filepath As String = strPathMain & "cbpic\p14\" & filename & "\"
                Dim ret As Boolean

                IO.Directory.CreateDirectory(filepath)
                If data.OverwritePrompt Then
                    For Each f As String In System.IO.Directory.GetFiles(filepath)
                        System.IO.File.Delete(f)
                    Next
                End If

                Dim strXFileName As String = "c:\weldatec-mimenix\cbpic\p14\TextTitle.png"
                ret = System.IO.File.Exists(strXFileName)
                If ret = False Then
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p14\TextTitle0.png", filepath & "TextTitle.png", True)
                Else
                    System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p14\TextTitle.png", filepath & "TextTitle.png", True)
                End If

                If FormP14.PictureBox1.Image IsNot Nothing Then
                    ' P14 reads PictureBox1 to PictureBox6, as P07 does.
                    FormP14.PictureBox1.Image.Save(filepath & "Image01.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image01.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image01.png")
                    End If
                End If
                If FormP14.PictureBox2.Image IsNot Nothing Then
                    FormP14.PictureBox2.Image.Save(filepath & "Image02.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image02.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image02.png")
                    End If
                End If
                If FormP14.PictureBox3.Image IsNot Nothing Then
                    FormP14.PictureBox3.Image.Save(filepath & "Image03.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image03.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image03.png")
                    End If
                End If
                If FormP14.PictureBox4.Image IsNot Nothing Then
                    FormP14.PictureBox4.Image.Save(filepath & "Image04.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image04.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image04.png")
                    End If
                End If
                If FormP14.PictureBox5.Image IsNot Nothing Then
                    FormP14.PictureBox5.Image.Save(filepath & "Image05.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image05.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image05.png")
                    End If
                End If
                If FormP14.PictureBox6.Image IsNot Nothing Then
                    FormP14.PictureBox6.Image.Save(filepath & "Image06.png")
                Else
                    ret = System.IO.File.Exists(filepath & "Image06.png")
                    If ret = True Then
                        My.Computer.FileSystem.DeleteFile(filepath & "Image06.png")
                    End If
                End If

                ' For the example this writes C:\p\hex.ccb.
                System.IO.File.WriteAllText(savefilename & ".ccb", filepath, System.Text.Encoding.GetEncoding("Shift-JIS"))
                System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p14\TextTitle.rtf", filepath & "TextTitle.rtf", True)

                Dim outstr(2) As String
                Dim outstr2(2) As String
                Dim sw As System.IO.StreamWriter
                Dim sw2 As System.IO.StreamWriter

                strPicFileName = strPathMain & "cbpic\p14\" & filename & "\framecolor.txt"
                sw = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                FormP14.strRGB(0) = "255,255,255"
                ' framecolor.txt for P14 has 8 lines: "b00000", white, then strRGB(1) to
                ' strRGB(6).
                outstr(1) = "b00000" & vbCrLf & FormP14.strRGB(0) & vbCrLf & FormP14.strRGB(1) & vbCrLf & FormP14.strRGB(2) & vbCrLf & FormP14.strRGB(3) & vbCrLf & FormP14.strRGB(4) & vbCrLf & FormP14.strRGB(5) & vbCrLf & FormP14.strRGB(6)
                ' Only outstr(1) is written: eight lines, ending with strRGB(6).
                sw.Write(outstr(1))
                sw.Close()

                strPicFileName = strPathMain & "cbpic\p14\" & filename & "\" & filename & ".txt"
                ' For hex this opens cbpic\p14\hex\hex.txt.
                sw2 = New System.IO.StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                PictureNameCheck()
                ' The P14 name list has 7 lines: "b00000.png", then ImageFileName(1) to
                ' ImageFileName(6).
                outstr2(1) = "b00000.png" & vbCrLf & FormP14.ImageFileName(1) & vbCrLf & FormP14.ImageFileName(2) & vbCrLf & FormP14.ImageFileName(3) & vbCrLf & FormP14.ImageFileName(4) & vbCrLf & FormP14.ImageFileName(5) & vbCrLf & FormP14.ImageFileName(6)
                ' The seven-line name list ends with ImageFileName(6).
                sw2.Write(outstr2(1))
                ' Closing sw2 ends the P14 branch, the last one that writes files.
                sw2.Close()

            ' Like P02, P15 has a print branch in Print_Button_Click but no save branch here.
            Case "P15"
                ' The message appears before any dialog opens, so nothing under cbpic is created
                ' or cleared for P15.
                MessageBox.Show("このレイアウトは保存できません", "コミュニケーションボード")
                Exit Sub

            ' P16 is handled the same way as P15: printable, but not saved here.
            Case "P16"
                MessageBox.Show("このレイアウトは保存できません", "コミュニケーションボード")
                ' Exit Sub skips the success message, so the refusal is the only message shown.
                Exit Sub

            ' Any code not matched above lands here, including an empty PaperType text or a code
            ' with different letters or spacing.
            Case Else
                MessageBox.Show("このレイアウトは保存できません", "コミュニケーションボード")
                ' Leaving here skips the success message, and no folder or file has been touched.
                Exit Sub

        End Select
        ' Every branch that saves and finishes without an exception reaches this message. Cancel in a
        ' dialog leaves through Exit Sub before it. An exception inside a branch skips the
        ' message, and any files written up to that point stay on disk.
        MessageBox.Show("保存しました", "コミュニケーションボード")
    End Sub
End Class
