''' <summary>
''' A selection window with 27 buttons, B01–B11 and P01–P16. Each button writes its own code into
''' the PaperType control on the default Form3 instance, opens the default Form2 instance and closes
''' this window. Every handler runs the same steps in the same order, so the code is already stored
''' before Form2 appears. The form keeps no state of its own, and the chosen value lives only in
''' Form3.PaperType.Text. The separate close button leaves that text as it was and opens nothing.
''' </summary>
Public Class Form8
    ''' <summary>
    ''' Wired to MouseDown rather than Click, so it fires as soon as any mouse button (left, right
    ''' or middle) is pressed over ButtonB01, before release. Activating the button from the
    ''' keyboard with Enter or Space raises Click, not MouseDown, so it makes no selection.
    ''' </summary>
    Private Sub ButtonB01_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB01.MouseDown
        ' Naming Form3 by its class uses the Visual Basic default instance, which is created on
        ' first access if needed, so the code is stored even if Form3 has never been shown.
        Form3.PaperType.Text = "B01"
        ' Show is modeless and returns at once, so the Close below runs while Form2 stays open.
        Form2.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Same steps as ButtonB01, with "B02". Each later handler differs only in its string literal,
    ''' which must match its button for the right code to reach Form3.
    ''' </summary>
    Private Sub ButtonB02_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB02.MouseDown
        Form3.PaperType.Text = "B02"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonB03_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB03.MouseDown
        Form3.PaperType.Text = "B03"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonB04_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB04.MouseDown
        Form3.PaperType.Text = "B04"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonB05_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB05.MouseDown
        Form3.PaperType.Text = "B05"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonB06_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB06.MouseDown
        Form3.PaperType.Text = "B06"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonB07_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB07.MouseDown
        Form3.PaperType.Text = "B07"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonB08_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB08.MouseDown
        Form3.PaperType.Text = "B08"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonB09_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB09.MouseDown
        Form3.PaperType.Text = "B09"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonB10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB10.MouseDown
        Form3.PaperType.Text = "B10"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonB11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonB11.MouseDown
        Form3.PaperType.Text = "B11"
        Form2.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' The P-series handlers follow the same set, show, close order. To add a code you need a new
    ''' button and its own handler with a Handles clause, because no shared table maps buttons to
    ''' codes.
    ''' </summary>
    Private Sub ButtonP01_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP01.MouseDown
        Form3.PaperType.Text = "P01"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP02_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP02.MouseDown
        Form3.PaperType.Text = "P02"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP03_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP03.MouseDown
        Form3.PaperType.Text = "P03"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP04_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP04.MouseDown
        Form3.PaperType.Text = "P04"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP05_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP05.MouseDown
        Form3.PaperType.Text = "P05"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP06_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP06.MouseDown
        Form3.PaperType.Text = "P06"
        Form2.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' For example, pressing ButtonP07 leaves Form3.PaperType.Text as "P07" and Form2 visible,
    ''' whatever text was there before.
    ''' </summary>
    Private Sub ButtonP07_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP07.MouseDown
        Form3.PaperType.Text = "P07"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP08_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP08.MouseDown
        Form3.PaperType.Text = "P08"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP09_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP09.MouseDown
        Form3.PaperType.Text = "P09"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP10.MouseDown
        Form3.PaperType.Text = "P10"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP11.MouseDown
        Form3.PaperType.Text = "P11"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP12_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP12.MouseDown
        Form3.PaperType.Text = "P12"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP13_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP13.MouseDown
        Form3.PaperType.Text = "P13"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP14_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP14.MouseDown
        Form3.PaperType.Text = "P14"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP15_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP15.MouseDown
        Form3.PaperType.Text = "P15"
        Form2.Show()
        Me.Close()
    End Sub
    Private Sub ButtonP16_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonP16.MouseDown
        Form3.PaperType.Text = "P16"
        Form2.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Uses Click, unlike the selection buttons, so keyboard activation works here too. It closes
    ''' without writing to Form3.PaperType or showing Form2, so any code chosen earlier stays in
    ''' place.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
End Class
