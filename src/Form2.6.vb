Imports System.Drawing.Printing
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the print document for the current paper code, lets the user choose a printer, and
    ''' prints on OK.
    ''' </summary>
    Private Sub Print_Button_Click(sender As Object, e As EventArgs) Handles Print_Button.Click
        ' This runs before the dialog opens, so the field reads "0" even when the user cancels.
        TextBox_PDF.Text = "0"

        ' This fresh document has no PrintPage handler. It stays in pd only when PaperType.Text
        ' matches none of the codes below, and the dialog then opens on it.
        Dim pd As New PrintDocument()

        ' Matching is on the exact code text. Each case takes the layout form's document as it is
        ' and wires that form's page handler to it.
        Select Case Form3.PaperType.Text
            ' The B codes keep whatever page settings their document already has. Only the P codes
            ' override paper size and orientation.
            Case "B01"
                pd = FormB01.PrintDocument1

                AddHandler FormB01.PrintDocument1.PrintPage, AddressOf FormB01.PrintDocument1_PrintPage
                ' The preview dialog is not shown here. Pointing it at the same document keeps
                ' that form's preview on the settings chosen in this method.
                FormB01.PrintPreviewDialog1.Document = FormB01.PrintDocument1
            Case "B02"
                pd = FormB02.PrintDocument1

                AddHandler FormB02.PrintDocument1.PrintPage, AddressOf FormB02.PrintDocument1_PrintPage
                FormB02.PrintPreviewDialog1.Document = FormB02.PrintDocument1
            Case "B03"
                pd = FormB03.PrintDocument1

                AddHandler FormB03.PrintDocument1.PrintPage, AddressOf FormB03.PrintDocument1_PrintPage
                FormB03.PrintPreviewDialog1.Document = FormB03.PrintDocument1
            Case "B04"
                pd = FormB04.PrintDocument1

                AddHandler FormB04.PrintDocument1.PrintPage, AddressOf FormB04.PrintDocument1_PrintPage
                FormB04.PrintPreviewDialog1.Document = FormB04.PrintDocument1
            Case "B05"
                pd = FormB05.PrintDocument1

                AddHandler FormB05.PrintDocument1.PrintPage, AddressOf FormB05.PrintDocument1_PrintPage
                FormB05.PrintPreviewDialog1.Document = FormB05.PrintDocument1
            Case "B06"
                pd = FormB06.PrintDocument1

                AddHandler FormB06.PrintDocument1.PrintPage, AddressOf FormB06.PrintDocument1_PrintPage
                FormB06.PrintPreviewDialog1.Document = FormB06.PrintDocument1
            Case "B07"
                pd = FormB07.PrintDocument1

                AddHandler FormB07.PrintDocument1.PrintPage, AddressOf FormB07.PrintDocument1_PrintPage
                FormB07.PrintPreviewDialog1.Document = FormB07.PrintDocument1
            Case "B08"
                pd = FormB08.PrintDocument1

                AddHandler FormB08.PrintDocument1.PrintPage, AddressOf FormB08.PrintDocument1_PrintPage
                FormB08.PrintPreviewDialog1.Document = FormB08.PrintDocument1
            Case "B09"
                pd = FormB09.PrintDocument1

                AddHandler FormB09.PrintDocument1.PrintPage, AddressOf FormB09.PrintDocument1_PrintPage
                FormB09.PrintPreviewDialog1.Document = FormB09.PrintDocument1
            Case "B10"
                pd = FormB10.PrintDocument1

                AddHandler FormB10.PrintDocument1.PrintPage, AddressOf FormB10.PrintDocument1_PrintPage
                FormB10.PrintPreviewDialog1.Document = FormB10.PrintDocument1
            Case "B11"
                pd = FormB11.PrintDocument1

                AddHandler FormB11.PrintDocument1.PrintPage, AddressOf FormB11.PrintDocument1_PrintPage
                FormB11.PrintPreviewDialog1.Document = FormB11.PrintDocument1
            ' Every P code applies the same postcard size and landscape orientation after taking
            ' its document.
            Case "P01"
                pd = FormP01.PrintDocument1

                AddHandler FormP01.PrintDocument1.PrintPage, AddressOf FormP01.PrintDocument1_PrintPage
                FormP01.PrintPreviewDialog1.Document = FormP01.PrintDocument1

                ' PaperSize takes hundredths of an inch, so 400 by 600 is a 4 by 6 inch card. With
                ' Landscape set, the page prints 6 inches wide by 4 inches tall.
                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                ' pd is the layout form's own PrintDocument1, not a copy, so this size and
                ' orientation stay on that document for later prints and previews too.
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P02"
                pd = FormP02.PrintDocument1

                AddHandler FormP02.PrintDocument1.PrintPage, AddressOf FormP02.PrintDocument1_PrintPage
                FormP02.PrintPreviewDialog1.Document = FormP02.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P03"
                pd = FormP03.PrintDocument1

                AddHandler FormP03.PrintDocument1.PrintPage, AddressOf FormP03.PrintDocument1_PrintPage
                FormP03.PrintPreviewDialog1.Document = FormP03.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P04"
                pd = FormP04.PrintDocument1

                AddHandler FormP04.PrintDocument1.PrintPage, AddressOf FormP04.PrintDocument1_PrintPage
                FormP04.PrintPreviewDialog1.Document = FormP04.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P05"
                pd = FormP05.PrintDocument1

                AddHandler FormP05.PrintDocument1.PrintPage, AddressOf FormP05.PrintDocument1_PrintPage
                FormP05.PrintPreviewDialog1.Document = FormP05.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P06"
                pd = FormP06.PrintDocument1

                AddHandler FormP06.PrintDocument1.PrintPage, AddressOf FormP06.PrintDocument1_PrintPage
                FormP06.PrintPreviewDialog1.Document = FormP06.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P07"
                pd = FormP07.PrintDocument1

                AddHandler FormP07.PrintDocument1.PrintPage, AddressOf FormP07.PrintDocument1_PrintPage
                FormP07.PrintPreviewDialog1.Document = FormP07.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P08"
                pd = FormP08.PrintDocument1

                AddHandler FormP08.PrintDocument1.PrintPage, AddressOf FormP08.PrintDocument1_PrintPage
                FormP08.PrintPreviewDialog1.Document = FormP08.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P09"
                pd = FormP09.PrintDocument1

                AddHandler FormP09.PrintDocument1.PrintPage, AddressOf FormP09.PrintDocument1_PrintPage
                FormP09.PrintPreviewDialog1.Document = FormP09.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P10"
                pd = FormP10.PrintDocument1

                AddHandler FormP10.PrintDocument1.PrintPage, AddressOf FormP10.PrintDocument1_PrintPage
                FormP10.PrintPreviewDialog1.Document = FormP10.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P11"
                pd = FormP11.PrintDocument1

                AddHandler FormP11.PrintDocument1.PrintPage, AddressOf FormP11.PrintDocument1_PrintPage
                FormP11.PrintPreviewDialog1.Document = FormP11.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P12"
                pd = FormP12.PrintDocument1

                AddHandler FormP12.PrintDocument1.PrintPage, AddressOf FormP12.PrintDocument1_PrintPage
                FormP12.PrintPreviewDialog1.Document = FormP12.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P13"
                pd = FormP13.PrintDocument1

                AddHandler FormP13.PrintDocument1.PrintPage, AddressOf FormP13.PrintDocument1_PrintPage
                FormP13.PrintPreviewDialog1.Document = FormP13.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P14"
                pd = FormP14.PrintDocument1

                AddHandler FormP14.PrintDocument1.PrintPage, AddressOf FormP14.PrintDocument1_PrintPage
                FormP14.PrintPreviewDialog1.Document = FormP14.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P15"
                pd = FormP15.PrintDocument1

                AddHandler FormP15.PrintDocument1.PrintPage, AddressOf FormP15.PrintDocument1_PrintPage
                FormP15.PrintPreviewDialog1.Document = FormP15.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
            Case "P16"
                pd = FormP16.PrintDocument1

                AddHandler FormP16.PrintDocument1.PrintPage, AddressOf FormP16.PrintDocument1_PrintPage
                FormP16.PrintPreviewDialog1.Document = FormP16.PrintDocument1

                Dim customPaperSize As New PaperSize("Postcard", 400, 600)
                pd.DefaultPageSettings.PaperSize = customPaperSize
                pd.DefaultPageSettings.Landscape = True
        End Select

        ' The dialog is bound to pd, so the printer the user picks is written into the chosen
        ' layout's document.
        Dim pdiag As New PrintDialog With {.Document = pd}

        ' Printing happens only on OK. On cancel, the handler, page settings and counter reset
        ' from above remain in place.
        If pdiag.ShowDialog() = DialogResult.OK Then
            pd.Print()
        End If

    End Sub
End Class
