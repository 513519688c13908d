' Sends one layout form's print document to a printer the user picks, chosen by the paper code in
' Form3.PaperType. The click handler resets TextBox_PDF and maps the code to that form's
' PrintDocument1. It also points the form's preview dialog at the same object, and for P codes
' applies a 4 by 6 inch landscape page. It then shows a print dialog and prints on OK.
Imports System.Drawing.Printing
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything runs on the UI thread. The select step only rebinds references and page settings,
    ''' and Print is reached at most once per click, only after the dialog returns OK.
    ''' </summary>
    Private Sub Print_Button_Click(sender As Object, e As EventArgs) Handles Print_Button.Click
        ' This runs before the paper code is read, so the box is reset on every click, even when
        ' no case below matches.
        TextBox_PDF.Text = "0"

        ' If Form3.PaperType.Text matches none of the codes below, pd stays this new document. It
        ' gets no page handler in this method, yet it is still passed to the dialog and printed on
        ' OK.
        Dim pd As New PrintDocument()

        ' Matching is on the exact code text. Each case takes the layout form's document as it is;
        ' that form's Handles clause already wires its page handler to it.
        Select Case Form3.PaperType.Text
            ' B01 to B11 set no paper size or orientation here, so those come from the form's own
            ' document setup or the printer defaults.
            Case "B01"
                ' FormB01 refers to the form's default instance, so pd becomes that instance's
                ' PrintDocument1 object itself. Assigning the same object to the form's preview
                ' dialog means preview and print share one set of page and printer settings.
                pd = FormB01.PrintDocument1

                FormB01.PrintPreviewDialog1.Document = FormB01.PrintDocument1
            Case "B02"
                pd = FormB02.PrintDocument1

                FormB02.PrintPreviewDialog1.Document = FormB02.PrintDocument1
            Case "B03"
                pd = FormB03.PrintDocument1

                FormB03.PrintPreviewDialog1.Document = FormB03.PrintDocument1
            Case "B04"
                pd = FormB04.PrintDocument1

                FormB04.PrintPreviewDialog1.Document = FormB04.PrintDocument1
            Case "B05"
                pd = FormB05.PrintDocument1

                FormB05.PrintPreviewDialog1.Document = FormB05.PrintDocument1
            Case "B06"
                pd = FormB06.PrintDocument1

                FormB06.PrintPreviewDialog1.Document = FormB06.PrintDocument1
            Case "B07"
                pd = FormB07.PrintDocument1

                FormB07.PrintPreviewDialog1.Document = FormB07.PrintDocument1
            Case "B08"
                pd = FormB08.PrintDocument1

                FormB08.PrintPreviewDialog1.Document = FormB08.PrintDocument1
            Case "B09"
                pd = FormB09.PrintDocument1

                FormB09.PrintPreviewDialog1.Document = FormB09.PrintDocument1
            Case "B10"
                pd = FormB10.PrintDocument1

                FormB10.PrintPreviewDialog1.Document = FormB10.PrintDocument1
            Case "B11"
                pd = FormB11.PrintDocument1

                FormB11.PrintPreviewDialog1.Document = FormB11.PrintDocument1
            ' P01 to P16 also force a postcard page. PaperSize takes hundredths of an inch, so 400
            ' by 600 is 4 by 6 inches. With Landscape set, the page is laid out 6 inches wide and
            ' 4 tall.
            Case "P01"
                pd = FormP01.PrintDocument1

                FormP01.PrintPreviewDialog1.Document = FormP01.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                ' The size goes on DefaultPageSettings of this form's own document. It persists
                ' after the click and also applies to that form's preview. It never reaches the B
                ' forms' documents, which are separate objects.
                pd.DefaultPageSettings.PaperSize = customPaperSize
                ' Landscape is set after the size, and both are reapplied on every click. Any
                ' orientation change made elsewhere on this document is overwritten before
                ' printing.
                pd.DefaultPageSettings.Landscape = True
            Case "P02"
                pd = FormP02.PrintDocument1

                FormP02.PrintPreviewDialog1.Document = FormP02.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P03"
                pd = FormP03.PrintDocument1

                FormP03.PrintPreviewDialog1.Document = FormP03.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P04"
                pd = FormP04.PrintDocument1

                FormP04.PrintPreviewDialog1.Document = FormP04.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P05"
                pd = FormP05.PrintDocument1

                FormP05.PrintPreviewDialog1.Document = FormP05.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P06"
                pd = FormP06.PrintDocument1

                FormP06.PrintPreviewDialog1.Document = FormP06.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P07"
                pd = FormP07.PrintDocument1

                FormP07.PrintPreviewDialog1.Document = FormP07.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P08"
                pd = FormP08.PrintDocument1

                FormP08.PrintPreviewDialog1.Document = FormP08.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P09"
                pd = FormP09.PrintDocument1

                FormP09.PrintPreviewDialog1.Document = FormP09.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P10"
                pd = FormP10.PrintDocument1

                FormP10.PrintPreviewDialog1.Document = FormP10.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P11"
                pd = FormP11.PrintDocument1

                FormP11.PrintPreviewDialog1.Document = FormP11.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P12"
                pd = FormP12.PrintDocument1

                FormP12.PrintPreviewDialog1.Document = FormP12.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P13"
                pd = FormP13.PrintDocument1

                FormP13.PrintPreviewDialog1.Document = FormP13.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P14"
                pd = FormP14.PrintDocument1

                FormP14.PrintPreviewDialog1.Document = FormP14.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P15"
                pd = FormP15.PrintDocument1

                FormP15.PrintPreviewDialog1.Document = FormP15.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P16"
                pd = FormP16.PrintDocument1

                FormP16.PrintPreviewDialog1.Document = FormP16.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
        End Select

        ' The dialog is bound to pd, so the printer the user picks is written into the chosen
        ' layout's document. A PDF export leaves PrintToFile on in that document, so it is cleared
        ' here and the page goes to the printer.
        pd.PrinterSettings.PrintToFile = False
        ' A new dialog is created per click and holds only a reference to pd. The printer choices
        ' it writes back stay on the layout form's document and are still there on later clicks
        ' and previews.
        Dim pdiag As New PrintDialog With {.Document = pd}

        ' Printing happens only on OK. On cancel, the page settings and counter reset from above
        ' remain in place.
        If pdiag.ShowDialog() = DialogResult.OK Then
            ' Print runs synchronously. It raises the layout form's PrintPage handler once per
            ' page until that handler leaves HasMorePages False. No exception is caught here, so a
            ' printer or handler failure propagates out of this click handler.
            pd.Print()
        End If

    End Sub
End Class
