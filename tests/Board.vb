Imports System.Drawing.Printing

''' <summary>Opens a board layout as a user does and looks at what it prints.</summary>
Friend Module Board
    Public Const Staged As String = "C:\weldatec-mimenix\cbpic\temporary\pic.png"
    Public ReadOnly Red As Color = Color.FromArgb(220, 40, 40)
    Public ReadOnly Green As Color = Color.FromArgb(40, 170, 60)
    Public ReadOnly Blue As Color = Color.FromArgb(40, 80, 220)

    ''' <summary>Opening menu, paper picker, then the layout button for code; the layout form.</summary>
    Public Function OpenBoard(code As String) As Object
        Forms.Form3.Show()
        Click(Forms.Form3.Button1)
        WaitFor(Function() Forms.Form8.Visible, "the paper picker")
        MouseDown(Forms.Form8.Controls.Find("Button" & code, True)(0))
        WaitFor(Function() Forms.Form2.Visible, "the board editor")
        Return Layout(code)
    End Function

    Public Function Layout(code As String) As Object
        Return CallByName(Forms, "Form" & code, CallType.Get)
    End Function

    Public Sub CloseBoard()
        AssertAnswered()
        For Each f As Form In {Forms.FormBc01, Forms.FormBc02}
            If f.Visible Then f.Close()
        Next
        If Forms.Form2.Visible Then Click(Forms.Form2.Close_Button)
    End Sub

    ''' <summary>Types text into the title editor that is open and presses its OK button.</summary>
    Public Sub WriteTitle(text As String)
        If Forms.FormBc01.Visible Then
            Forms.FormBc01.RichTextBox1.Text = text
            MouseDown(Forms.FormBc01.OKButton)
        Else
            Assert.IsTrue(Forms.FormBc02.Visible, "a title editor is open")
            Forms.FormBc02.RichTextBox1.Text = text
            MouseDown(Forms.FormBc02.OKButton)
        End If
    End Sub

    ''' <summary>The text the open title editor shows; it closes the editor.</summary>
    Public Function TitleText() As String
        Dim editor As Form = If(Forms.FormBc01.Visible, CType(Forms.FormBc01, Form), Forms.FormBc02)
        Dim text As String = editor.Controls.Find("RichTextBox1", True)(0).Text.TrimEnd()
        editor.Close()
        Return text
    End Function

    Public Function Slot(layout As Object, n As Integer) As PictureBox
        Return CType(layout.Controls.Find("PictureBox" & n, True)(0), PictureBox)
    End Function

    ''' <summary>The page that the layout's PrintPage draws, at one pixel a hundredth of an inch.</summary>
    Public Function PrintedPage(layout As Object) As Bitmap
        Dim page As New Bitmap(850, 1170)
        Using g As Graphics = Graphics.FromImage(page)
            g.Clear(Color.Black)
            Dim document As Object = layout.GetType().GetProperty("PrintDocument1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(layout)
            layout.PrintDocument1_PrintPage(document, New PrintPageEventArgs(g, New Rectangle(0, 0, 850, 1170), New Rectangle(0, 0, 850, 1170), New PageSettings()))
        End Using
        Return page
    End Function

    ''' <summary>How many pixels of the page have colour c, within the rectangle if one is given.</summary>
    Public Function Count(page As Bitmap, c As Color, Optional area As Rectangle = Nothing) As Integer
        If area.IsEmpty Then area = New Rectangle(0, 0, page.Width, page.Height)
        Dim n As Integer
        For y As Integer = area.Top To area.Bottom - 1 Step 2
            For x As Integer = area.Left To area.Right - 1 Step 2
                If page.GetPixel(x, y).ToArgb() = c.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>Dark pixels (text) in the area; transparent ones are no ink.</summary>
    Public Function Ink(page As Bitmap, area As Rectangle) As Integer
        Dim n As Integer
        For y As Integer = area.Top To area.Bottom - 1 Step 2
            For x As Integer = area.Left To area.Right - 1 Step 2
                Dim p As Color = page.GetPixel(x, y)
                If p.A > 127 AndAlso p.R < 128 AndAlso p.G < 128 AndAlso p.B < 128 Then n += 1
            Next
        Next
        Return n
    End Function
End Module
