' Sets up Form2 when it loads, using the paper-type code in Form3's PaperType box to choose what
' to prepare. It first makes sure a fixed folder tree under C:\weldatec-mimenix\ exists, adding a
' cb and a cbpic subfolder named after the code in lowercase, and it hides file buttons for some P
' codes. It then calls InitializeAsync and opens the form that matches the code as an MDI child of
' Form2. Last, it overwrites title RTF files in the cbpic folder with empty rich text, which
' relies on that folder having been created first. strPathMain and strPath0 are set here and are
' fields shared with the rest of the class.
Imports System.IO
Imports Microsoft.Web.WebView2.Core

Imports System.Data.SqlClient
Imports System.Data.SqlClient.SqlException
Imports System.Drawing.Drawing2D

Imports System.Printing
Imports System.Drawing.Printing

Imports ZXing
Imports ZXing.Common

Partial Public Class Form2
    Inherits Form

    ''' <summary>
    ''' Runs once when Form2 first loads, before it is displayed, in a fixed order: folders, button
    ''' visibility, InitializeAsync, the child form, then the title files. Nothing in the method
    ''' catches exceptions. If a folder cannot be created or a file cannot be written, for example
    ''' because the account may not write under the C: drive root, the exception leaves Load at that
    ''' point and every later step is skipped.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Resets TextBox_PDF to the string "0" on every load, before any folder or form work, so
        ' the value is in place even if a later step throws.
        TextBox_PDF.Text = "0"

        ' The root is an absolute path on drive C and ends in a backslash, so later parts are
        ' appended without a separator. For example, strPathMain + "cb\b01\" gives
        ' "C:\weldatec-mimenix\cb\b01\".
        strPathMain = "C:\weldatec-mimenix\"
        ' strPath0 becomes "C:\weldatec-mimenix\cbpic\temporary\". The fourth existence check
        ' below creates that same folder, so after Load finishes normally the path held in this
        ' field exists on disk.
        strPath0 = strPathMain + "cbpic\temporary\"

        ' Directory.CreateDirectory also creates any missing parent folders and does nothing when
        ' the folder already exists, so each Exists test only decides whether the call is made.
        ' The root, cb, cbpic and cbpic\temporary folders are ensured for every paper type,
        ' including a code that matches no case below.
        If Not Directory.Exists(strPathMain) Then
            Directory.CreateDirectory(strPathMain)
        End If

        If Not Directory.Exists(strPathMain + "cb\") Then
            Directory.CreateDirectory(strPathMain + "cb\")
        End If

        If Not Directory.Exists(strPathMain + "cbpic\") Then
            Directory.CreateDirectory(strPathMain + "cbpic\")
        End If
        If Not Directory.Exists(strPathMain + "cbpic\temporary\") Then
            Directory.CreateDirectory(strPathMain + "cbpic\temporary\")
        End If
        ' Form3 is reached through its default instance, and its PaperType text picks the per-type
        ' folders and the hidden buttons. Under the default Option Compare Binary the match is
        ' exact and case-sensitive. A value such as "b01" or "B01 " matches no case, so only the
        ' four common folders are made and every button keeps its visibility.
        Select Case Form3.PaperType.Text
            ' Each B case does the same thing with its own code. It makes cb\ and cbpic\
            ' subfolders named by the code in lowercase, so "B07" gives
            ' C:\weldatec-mimenix\cb\b07\ and C:\weldatec-mimenix\cbpic\b07\. It leaves the Open,
            ' Save, New and Upload buttons as they are.
            Case "B01"
                If Not Directory.Exists(strPathMain + "cb\b01\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b01\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b01\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b01\")
                End If
            Case "B02"
                If Not Directory.Exists(strPathMain + "cb\b02\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b02\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b02\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b02\")
                End If
            Case "B03"
                If Not Directory.Exists(strPathMain + "cb\b03\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b03\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b03\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b03\")
                End If
            Case "B04"
                If Not Directory.Exists(strPathMain + "cb\b04\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b04\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b04\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b04\")
                End If
            Case "B05"
                If Not Directory.Exists(strPathMain + "cb\b05\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b05\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b05\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b05\")
                End If
            Case "B06"
                If Not Directory.Exists(strPathMain + "cb\b06\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b06\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b06\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b06\")
                End If
            Case "B07"
                If Not Directory.Exists(strPathMain + "cb\b07\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b07\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b07\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b07\")
                End If
            Case "B08"
                If Not Directory.Exists(strPathMain + "cb\b08\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b08\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b08\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b08\")
                End If
            Case "B09"
                If Not Directory.Exists(strPathMain + "cb\b09\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b09\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b09\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b09\")
                End If
            Case "B10"
                If Not Directory.Exists(strPathMain + "cb\b10\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b10\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b10\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b10\")
                End If
            Case "B11"
                If Not Directory.Exists(strPathMain + "cb\b11\") Then
                    Directory.CreateDirectory(strPathMain + "cb\b11\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\b11\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\b11\")
                End If

            ' P01 and each of P03 to P14 create their lowercase folders and hide only
            ' Upload_Button; for example, "P09" gives cb\p09\ and cbpic\p09\. Open, Save and New
            ' stay as they were.
            Case "P01"
                If Not Directory.Exists(strPathMain + "cb\p01\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p01\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p01\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p01\")
                End If
                Upload_Button.Visible = False


            ' P02, P15 and P16 create their folders and then hide a larger set of four buttons:
            ' Open_Button, Save_Button, New_Button and Upload_Button.
            Case "P02"
                If Not Directory.Exists(strPathMain + "cb\p02\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p02\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p02\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p02\")
                End If
                Open_Button.Visible = False
                Save_Button.Visible = False
                New_Button.Visible = False
                Upload_Button.Visible = False

            Case "P03"
                If Not Directory.Exists(strPathMain + "cb\p03\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p03\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p03\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p03\")
                End If
                Upload_Button.Visible = False

            Case "P04"
                If Not Directory.Exists(strPathMain + "cb\p04\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p04\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p04\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p04\")
                End If
                Upload_Button.Visible = False

            Case "P05"
                If Not Directory.Exists(strPathMain + "cb\p05\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p05\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p05\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p05\")
                End If
                Upload_Button.Visible = False

            Case "P06"
                If Not Directory.Exists(strPathMain + "cb\p06\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p06\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p06\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p06\")
                End If
                Upload_Button.Visible = False

            Case "P07"
                If Not Directory.Exists(strPathMain + "cb\p07\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p07\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p07\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p07\")
                End If
                Upload_Button.Visible = False

            Case "P08"
                If Not Directory.Exists(strPathMain + "cb\p08\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p08\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p08\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p08\")
                End If
                Upload_Button.Visible = False

            Case "P09"
                If Not Directory.Exists(strPathMain + "cb\p09\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p09\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p09\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p09\")
                End If
                Upload_Button.Visible = False

            Case "P10"
                If Not Directory.Exists(strPathMain + "cb\p10\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p10\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p10\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p10\")
                End If
                Upload_Button.Visible = False

            Case "P11"
                If Not Directory.Exists(strPathMain + "cb\p11\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p11\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p11\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p11\")
                End If
                Upload_Button.Visible = False

            Case "P12"
                If Not Directory.Exists(strPathMain + "cb\p12\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p12\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p12\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p12\")
                End If
                Upload_Button.Visible = False

            Case "P13"
                If Not Directory.Exists(strPathMain + "cb\p13\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p13\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p13\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p13\")
                End If
                Upload_Button.Visible = False

            Case "P14"
                If Not Directory.Exists(strPathMain + "cb\p14\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p14\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p14\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p14\")
                End If
                Upload_Button.Visible = False

            Case "P15"
                If Not Directory.Exists(strPathMain + "cb\p15\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p15\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p15\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p15\")
                End If
                ' The same four buttons as for P02 are hidden here and in P16.
                Upload_Button.Visible = False
                Open_Button.Visible = False
                Save_Button.Visible = False
                New_Button.Visible = False
                Upload_Button.Visible = False

            Case "P16"
                If Not Directory.Exists(strPathMain + "cb\p16\") Then
                    Directory.CreateDirectory(strPathMain + "cb\p16\")
                End If
                If Not Directory.Exists(strPathMain + "cbpic\p16\") Then
                    Directory.CreateDirectory(strPathMain + "cbpic\p16\")
                End If
                Upload_Button.Visible = False
                Open_Button.Visible = False
                Save_Button.Visible = False
                New_Button.Visible = False
                Upload_Button.Visible = False

        End Select

        ' Called once the folder tree exists and before the child form is opened. Its result is
        ' not awaited, so if it is an asynchronous method, Load goes on with the steps below as
        ' soon as it first yields rather than after it completes.
        InitializeAsync()

        ' The same PaperType text is read a second time to choose which child window to open, and
        ' an unmatched code opens none. Each case takes the form's default instance through its
        ' class name, sets Me as its MdiParent and then shows it, so the child opens inside
        ' Form2's client area. Setting MdiParent requires Form2 to be an MDI container; if
        ' IsMdiContainer is False, the assignment throws ArgumentException.
        Select Case Form3.PaperType.Text
            Case "B01"
                Dim form As New FormB01()
                FormB01.MdiParent = Me
                FormB01.Show()
            Case "B02"
                Dim form As New FormB02()
                FormB02.MdiParent = Me
                FormB02.Show()
            Case "B03"
                Dim form As New FormB03()
                FormB03.MdiParent = Me
                FormB03.Show()
            Case "B04"
                Dim form As New FormB04()
                FormB04.MdiParent = Me
                FormB04.Show()
            Case "B05"
                Dim form As New FormB05()
                FormB05.MdiParent = Me
                FormB05.Show()
            Case "B06"
                Dim form As New FormB06()
                FormB06.MdiParent = Me
                FormB06.Show()
            Case "B07"
                Dim form As New FormB07()
                FormB07.MdiParent = Me
                FormB07.Show()
            Case "B08"
                Dim form As New FormB08()
                FormB08.MdiParent = Me
                FormB08.Show()
            Case "B09"
                Dim form As New FormB09()
                FormB09.MdiParent = Me
                FormB09.Show()
            Case "B10"
                Dim form As New FormB10()
                FormB10.MdiParent = Me
                FormB10.Show()
            Case "B11"
                Dim form As New FormB11()
                FormB11.MdiParent = Me
                FormB11.Show()

            Case "P01"
                Dim form As New FormP01()
                FormP01.MdiParent = Me

                FormP01.Show()
                ' Only P01 does this. FormPc01 is used through its default instance, which is
                ' created on first access but not shown. Each of its two boxes is emptied and
                ' saved as rich text, replacing TextTitle1.rtf and TextTitle2.rtf with empty RTF
                ' documents. The literal "c:\weldatec-mimenix\" differs from strPathMain only in
                ' letter case, which Windows paths ignore. The cbpic folder it writes to was
                ' ensured at the start of Load, so SaveFile does not fail for a missing folder.
                FormPc01.RichTextBox1.Text = ""
                FormPc01.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\TextTitle1.rtf", RichTextBoxStreamType.RichText)
                FormPc01.RichTextBox2.Text = ""
                FormPc01.RichTextBox2.SaveFile("c:\weldatec-mimenix\cbpic\TextTitle2.rtf", RichTextBoxStreamType.RichText)

            Case "P02"
                Dim form As New FormP02()
                FormP02.MdiParent = Me
                FormP02.Show()

            Case "P03"
                Dim form As New FormP03()
                FormP03.MdiParent = Me
                FormP03.Show()

            Case "P04"
                Dim form As New FormP04()
                FormP04.MdiParent = Me
                FormP04.Show()

            Case "P05"
                Dim form As New FormP05()
                FormP05.MdiParent = Me
                FormP05.Show()

            Case "P06"
                Dim form As New FormP06()
                FormP06.MdiParent = Me
                FormP06.Show()

            Case "P07"
                Dim form As New FormP07()
                FormP07.MdiParent = Me
                FormP07.Show()

            Case "P08"
                Dim form As New FormP08()
                FormP08.MdiParent = Me
                FormP08.Show()

            Case "P09"
                Dim form As New FormP09()
                FormP09.MdiParent = Me
                FormP09.Show()

            Case "P10"
                Dim form As New FormP10()
                FormP10.MdiParent = Me
                FormP10.Show()

            Case "P11"
                Dim form As New FormP11()
                FormP11.MdiParent = Me
                FormP11.Show()

            Case "P12"
                Dim form As New FormP12()
                FormP12.MdiParent = Me
                FormP12.Show()

            Case "P13"
                Dim form As New FormP13()
                FormP13.MdiParent = Me
                FormP13.Show()

            Case "P14"
                Dim form As New FormP14()
                FormP14.MdiParent = Me
                FormP14.Show()

            Case "P15"
                Dim form As New FormP15()
                FormP15.MdiParent = Me
                FormP15.Show()

            Case "P16"
                Dim form As New FormP16()
                FormP16.MdiParent = Me
                FormP16.Show()

        End Select

        ' Runs for every paper code, including one that matched no case. FormBc01 and FormBc02
        ' each empty their RichTextBox1 and save it to the same TextTitle.rtf, so the second
        ' SaveFile overwrites the first. Both boxes were just cleared, so the file ends as an
        ' empty RTF document either way. Reaching either default instance creates that form if it
        ' does not exist yet.
        FormBc01.RichTextBox1.Text = ""
        FormBc01.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\TextTitle.rtf", RichTextBoxStreamType.RichText)
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\TextTitle.rtf", RichTextBoxStreamType.RichText)

    End Sub

End Class
