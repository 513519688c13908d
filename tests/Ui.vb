Imports System.Collections.Generic
Imports System.Reflection

''' <summary>
''' Drives the program's real forms from a test: the default instances the program uses, their
''' event handlers raised as a user's action raises them, and the modal dialogs answered as a
''' user answers them.
''' </summary>
Friend Module Ui
    Private ReadOnly Pending As New Queue(Of Action(Of Form))
    Private ReadOnly Unexpected As New List(Of String)
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents DialogTimer As New Timer With {.Interval = 100, .Enabled = True}

    ''' <summary>The program's default form instances (Form3, Form1, FormB01, ...).</summary>
    Public ReadOnly Property Forms As Global.WindowsApplication1.My.MyProject.MyForms
        Get
            Return Global.WindowsApplication1.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>This machine's folder for Windows path p, as the drive stand-in maps it.</summary>
    Public Function Disk(p As String) As String
        Return Path.Combine(Environment.GetEnvironmentVariable("WINDRIVE_ROOT"), "c", p.Substring(3).Replace("\", "/").ToLower())
    End Function

    Public Sub Pump(Optional ms As Integer = 50)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Now < until
    End Sub

    Public Sub WaitFor(condition As Func(Of Boolean), Optional what As String = "condition")
        Dim until As Date = Now.AddSeconds(20)
        While Not condition()
            If Now > until Then Assert.Fail("timed out waiting for " & what)
            Pump(20)
        End While
    End Sub

    ''' <summary>Raises a control's event through its protected On... method.</summary>
    Public Sub Raise(c As Object, method As String, args As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(c, {args})
        Pump()
    End Sub

    Public Sub Click(c As Control)
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub MouseDown(c As Control)
        Raise(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ''' <summary>
    ''' A catalogue picture dragged from the catalogue pane: the catalogue has put its name on the
    ''' clipboard; entering the slot starts the download and the drop places the picture.
    ''' </summary>
    Public Sub DropFromCatalogue(slot As PictureBox, name As String, Optional staged As String = "C:\weldatec-mimenix\cbpic\temporary\pic.png")
        Clipboard.SetText(name)
        If File.Exists(Disk(staged)) Then File.Delete(Disk(staged))
        Dim data As New DataObject(DataFormats.Text, name)
        Raise(slot, "OnDragEnter", New DragEventArgs(data, 0, 5, 5, DragDropEffects.All, DragDropEffects.None))
        WaitFor(Function() File.Exists(Disk(staged)) AndAlso New FileInfo(Disk(staged)).Length > 0, "the download of " & name)
        Pump(200)
        Raise(slot, "OnDragDrop", New DragEventArgs(data, 0, 5, 5, DragDropEffects.All, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' A picture dragged from slot source to slot target, or off the board when target is Nothing.
    ''' The press and the move run the source's own handlers, and the move's DoDragDrop runs Mono's
    ''' drag loop. The first time that loop asks the source whether to go on, the target sees the
    ''' drag enter, the source is told of the release and the target of the drop, as on Windows;
    ''' then Escape ends the loop.
    ''' </summary>
    Public Sub DragPicture(source As PictureBox, target As PictureBox)
        Dim data As New DataObject(DataFormats.Bitmap, source.Image)
        Dim handle As IntPtr = source.Handle
        Dim dropped As Boolean = False
        Dim inDrag As QueryContinueDragEventHandler =
            Sub(s, e)
                If dropped Then Return
                dropped = True
                If target IsNot Nothing Then Raise(target, "OnDragEnter", New DragEventArgs(data, 0, 5, 5, DragDropEffects.All, DragDropEffects.None))
                Raise(source, "OnQueryContinueDrag", New QueryContinueDragEventArgs(0, False, DragAction.Drop))
                If target IsNot Nothing Then Raise(target, "OnDragDrop", New DragEventArgs(data, 0, 5, 5, DragDropEffects.All, DragDropEffects.Move))
                If Not e.EscapePressed Then PostEscape(handle)
            End Sub
        AddHandler source.QueryContinueDrag, inDrag
        MouseDown(source)
        Dim escape As New Threading.Thread(Sub()
                                               Threading.Thread.Sleep(500)
                                               If Not dropped Then PostEscape(handle)
                                           End Sub)
        escape.Start()
        Raise(source, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 20, 20, 0))
        escape.Join()
        RemoveHandler source.QueryContinueDrag, inDrag
        Assert.IsTrue(dropped, "the drag never reached the drop")
    End Sub

    Private Sub PostEscape(handle As IntPtr)
        Dim xplat As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msg As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        xplat.GetMethod("PostMessage", BindingFlags.Static Or BindingFlags.NonPublic, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing).Invoke(Nothing, {handle, [Enum].ToObject(msg, &H100), New IntPtr(&H1B), IntPtr.Zero})
    End Sub

    ''' <summary>
    ''' Queues the answer to the next modal dialog that opens; the answers run in order, each on
    ''' the dialog it meets.
    ''' </summary>
    Public Sub Expect(answer As Action(Of Form))
        Pending.Enqueue(answer)
    End Sub

    Public Sub AssertAnswered()
        Pump(200)
        Dim left As Integer = Pending.Count
        Dim surprises As String = String.Join(" | ", Unexpected)
        Pending.Clear()
        Unexpected.Clear()
        Assert.AreEqual(0, left, "dialogs that never opened")
        Assert.AreEqual("", surprises, "dialogs no test expected")
    End Sub

    Private Sub DialogTimer_Tick(sender As Object, e As EventArgs) Handles DialogTimer.Tick
        ' A dialog object shows the same form each time it opens; it counts as new once hidden.
        Answered.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Modal AndAlso Answered.Add(f) Then
                If Pending.Count > 0 Then
                    Pending.Dequeue()(f)
                Else
                    ' A dialog nobody expected is closed, so the test fails instead of waiting.
                    Dim text As String = f.Text
                    If f.GetType().Name = "MessageBoxForm" Then text = CStr(Field(f, "msgbox_text"))
                    Unexpected.Add(text)
                    f.DialogResult = DialogResult.Cancel
                End If
                Return
            End If
        Next
    End Sub

    Private Function Field(o As Object, name As String) As Object
        Dim t As Type = o.GetType()
        While t IsNot Nothing
            Dim fi As FieldInfo = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        End While
        Throw New MissingFieldException(o.GetType().Name, name)
    End Function

    ''' <summary>Types a file name into an open or save dialog and confirms it.</summary>
    Public Function FileName(name As String) As Action(Of Form)
        Return Sub(f)
                   Dim dlg As Object = Field(f, "owner")
                   Assert.IsInstanceOf(Of FileDialog)(dlg, "expected a file dialog")
                   CType(Field(dlg, "fileNameComboBox"), ComboBox).Text = name
                   Later(f, CType(Field(dlg, "openSaveButton"), Button))
               End Sub
    End Function

    Public Function Cancel() As Action(Of Form)
        Return Sub(f)
                   If f.CancelButton IsNot Nothing Then Later(f, f.CancelButton) Else f.DialogResult = DialogResult.Cancel
               End Sub
    End Function

    ''' <summary>Answers a message box with the button for result, keeping its text.</summary>
    Public Function Message(result As DialogResult, Optional texts As List(Of String) = Nothing) As Action(Of Form)
        Return Sub(f)
                   If texts IsNot Nothing Then texts.Add(CStr(Field(f, "msgbox_text")))
                   For Each b As Button In CType(Field(f, "buttons"), Button())
                       If b IsNot Nothing AndAlso (b.DialogResult = result OrElse String.Equals(b.Text.Replace("&", ""), result.ToString(), StringComparison.OrdinalIgnoreCase)) Then Later(f, b) : Return
                   Next
                   Assert.Fail("no " & result.ToString() & " button in the message box")
               End Sub
    End Function

    ''' <summary>Types a colour into a colour dialog's red, green and blue boxes and confirms it.</summary>
    Public Function ColorChoice(c As Color) As Action(Of Form)
        Return Sub(f)
                   Dim dlg As Object = Field(f, "owner")
                   CType(Field(dlg, "redTextBox"), TextBox).Text = c.R.ToString()
                   CType(Field(dlg, "greenTextBox"), TextBox).Text = c.G.ToString()
                   CType(Field(dlg, "blueTextBox"), TextBox).Text = c.B.ToString()
                   dlg.GetType().GetMethod("UpdateFromRGBTextBoxes", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dlg, Nothing)
                   Later(f, CType(Field(dlg, "okButton"), Button))
               End Sub
    End Function

    ''' <summary>Confirms a dialog with its accept button (print dialog, title editor).</summary>
    Public Function Accept() As Action(Of Form)
        Return Sub(f) Later(f, f.AcceptButton)
    End Function

    ''' <summary>
    ''' Clicks the button once the answer has returned, so a dialog that the click opens in turn
    ''' (an overwrite question) is met by the next answer.
    ''' </summary>
    Private Sub Later(f As Form, b As IButtonControl)
        f.BeginInvoke(New Action(AddressOf b.PerformClick))
    End Sub
End Module
