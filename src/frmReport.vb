Imports System.Drawing.Imaging
Imports System.Drawing.Printing

''' <summary>
''' Shows a configuration report as its printed page: the logo, the title, the date and the
''' program's version, then the module, input and output sections with each caption beside its
''' value. The page is printed through the print dialog or saved as an image.
''' </summary>
Public Class frmReport

    ''' <summary>
    ''' The report whose texts disegna draws, both on the on-screen page and on each printed page.
    ''' </summary>
    Private ds As clsReportT121
    Private wkdir As String
    Private logo As Image
    ''' <summary>
    ''' Declared WithEvents so that Print raises PrintPage, which is handled below and draws the
    ''' page on the printer.
    ''' </summary>
    Private WithEvents documento As New PrintDocument

    ''' <summary>The page's size in hundredths of an inch, an A4 sheet.</summary>
    Private Shared ReadOnly pagina As New Size(827, 1169)

    Public Sub New(ByVal report As clsReportT121, ByVal dir As String, ByVal img As Image)

        ' This call is required by the designer.
        InitializeComponent()

        ds = report
        wkdir = dir
        logo = img
        ' The page is rendered only once, here. The Save button writes this bitmap, so the saved
        ' image shows ds as it was at construction.
        picPagina.Image = creaPagina()
    End Sub

    Private Function creaPagina() As Bitmap
        ' At one pixel per hundredth of an inch the bitmap is 827 by 1169, the same coordinates
        ' disegna uses on paper. Clearing to white gives it an opaque background before drawing.
        Dim bmp As New Bitmap(pagina.Width, pagina.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            disegna(g)
        End Using
        Return bmp
    End Function

    ''' <summary>Draws the page, one unit a hundredth of an inch.</summary>
    Private Sub disegna(ByVal g As Graphics)
        Using titolo As New Font("Arial", 16, FontStyle.Bold, GraphicsUnit.Pixel),
              sezione As New Font("Arial", 13, FontStyle.Bold, GraphicsUnit.Pixel),
              testo As New Font("Arial", 12, GraphicsUnit.Pixel)
            Dim y As Integer = 60
            If logo IsNot Nothing Then
                Dim h As Integer = 80
                ' The logo is scaled to 80 high, keeping its aspect ratio, with its width capped
                ' at 300. A 200 by 100 logo gets w 160, and a 400 by 100 logo would get 320, which
                ' becomes 300. Math.Max avoids dividing by zero.
                Dim w As Integer = Math.Min(300, CInt(logo.Width * h / Math.Max(1, logo.Height)))
                g.DrawImage(logo, 60, y, w, h)
                y += h + 20
            End If
            g.DrawString(ds.dsTitolo, titolo, Brushes.Black, 60, y)
            y += 30
            g.DrawString(ds.dsData, testo, Brushes.Black, 60, y)
            g.DrawString(ds.dsVersione, testo, Brushes.Black, 500, y)
            y += 40
            ' A one-element row is a section heading and a two-element row is a caption with its
            ' value. The order here is the order on the page.
            Dim righe()() As String = {
                New String() {ds.dsInfoSezione},
                New String() {ds.dsInfoTipoModuloTxt, ds.dsInfoTipoModulo},
                New String() {ds.dsInfoFWSNTxt, ds.dsInfoFWSN},
                New String() {ds.dsInfoTagTxt, ds.dsInfoTag},
                New String() {ds.dsInputSezione},
                New String() {ds.dsInputSensoreTxt, ds.dsInputSensore},
                New String() {ds.dsInputNfiliTxt, ds.dsInputNfili},
                New String() {ds.dsInputOffsetTxt, ds.dsInputOffset},
                New String() {ds.dsInputInizioScalaTxt, ds.dsInputInizioScala},
                New String() {ds.dsInputFineScalaTxt, ds.dsInputFineScala},
                New String() {ds.dsInputCompensazioneTxt, ds.dsInputCompensazione},
                New String() {ds.dsInputTestSensoreApertoTxt, ds.dsInputTestSensoreAperto},
                New String() {ds.dsOutputSezione},
                New String() {ds.dsOutputModeTxt, ds.dsOutputMode},
                New String() {ds.dsOutputFuoriScalaTxt, ds.dsOutputFuoriScala},
                New String() {ds.dsOutputErroreTxt, ds.dsOutputErrore},
                New String() {ds.dsOutputFiltroTxt, ds.dsOutputFiltro}}
            For Each r() As String In righe
                If r.Length = 1 Then
                    ' A heading takes 42 units: 14 above it, the rule 20 below its top, and 8 more
                    ' before the next row. For example, at y 230 the text is at 244, the rule at
                    ' 264 and the next row at 272.
                    y += 14
                    g.DrawString(r(0), sezione, Brushes.Black, 60, y)
                    g.DrawLine(Pens.Black, 60, y + 20, pagina.Width - 60, y + 20)
                    y += 28
                Else
                    g.DrawString(r(0), testo, Brushes.Black, 80, y)
                    g.DrawString(r(1), testo, Brushes.Black, 380, y)
                    y += 22
                End If
            Next
        End Using
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        Dim dlg As New PrintDialog
        ' Binding the document makes the printer chosen in the dialog the one the document prints
        ' to.
        dlg.Document = documento
        If dlg.ShowDialog() = DialogResult.OK Then
            Try
                ' Only an invalid printer is reported as a message; other exceptions from printing
                ' propagate.
                documento.Print()
            Catch ex As InvalidPrinterException
                FormProceduraGuidata.visualizzaMsgErrore(ex.Message)
            End Try
        End If
    End Sub

    Private Sub documento_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles documento.PrintPage
        ' On a printer, Display units are hundredths of an inch, so the same coordinates as on the
        ' bitmap land on the sheet.
        e.Graphics.PageUnit = GraphicsUnit.Display
        disegna(e.Graphics)
    End Sub

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        Dim dlg As New SaveFileDialog
        dlg.InitialDirectory = wkdir
        dlg.Filter = "PNG (*.png)|*.png|BMP (*.bmp)|*.bmp|JPG (*.jpg)|*.jpg"
        If dlg.ShowDialog() = DialogResult.OK Then
            ' The format is PNG unless the chosen name ends in .bmp or .jpg, compared without
            ' regard to case.
            Dim formato As ImageFormat = ImageFormat.Png
            If dlg.FileName.ToLowerInvariant().EndsWith(".bmp") Then formato = ImageFormat.Bmp
            If dlg.FileName.ToLowerInvariant().EndsWith(".jpg") Then formato = ImageFormat.Jpeg
            picPagina.Image.Save(dlg.FileName, formato)
        End If
    End Sub

End Class
