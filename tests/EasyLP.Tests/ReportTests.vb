Imports System.IO
Imports System.Reflection

''' <summary>
''' Builds a configuration offline for each model, opens its report, checks the fields the report
''' holds, and saves the report as an image.
''' </summary>
Public Class ReportTests

    ''' <summary>Opens the report on the finish page and hands it to check before saving and closing it.</summary>
    Private Shared Sub Report(ByVal h As Harness, ByVal png As String, ByVal check As Action(Of frmReport, clsReportT121))
        ' The handler reads the report form's private ds field. It is typed clsReportT121 for
        ' every model. Check runs before the image is saved and the form is closed.
        h.OnDialog(Of frmReport)(Sub(r)
                                     check(r, CType(GetType(frmReport).GetField("ds", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(r), clsReportT121))
                                     ' The file answer must be set before btnSalva is pressed,
                                     ' because pressing it asks for the file.
                                     h.OnFileDialog(png)
                                     r.btnSalva.PerformClick()
                                     r.btnChiudi.PerformClick()
                                 End Sub)
        h.Click(h.Form.btnReport1)
    End Sub

    <Theory>
    <InlineData("btnT121", "txtFondoScala", "T121", "Pt100", "4 wires", "Off")>
    <InlineData("btnT120", "txtFineScalaT120", "T120", "Pt100 (-200..650 °C)", "4 wires", "-")>
    <InlineData("btnK120RTD", "txtFineScalaK120", "K120 RTD", "Pt100 (-200..650 °C)", "4 wires", "-")>
    <InlineData("btnK121", "txtFondoScalaK121", "K121", "Pt100", "4 wires", "Off")>
    Public Sub ReportShowsTheEditedConfigurationAndSavesAsImage(ByVal button As String, ByVal fine As String, ByVal model As String, ByVal sensor As String, ByVal wires As String, ByVal j3 As String)
        Using h As New Harness()
            Dim f As FormProceduraGuidata = h.Form
            h.Click(f.btnAvanti)
            h.Click(f.btnOffline)
            ' The model button is named in the test data, so it is found through the non-public
            ' control property.
            h.Click(CType(f.GetType().GetProperty(button, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button))
            h.Click(f.btnNuovaCfg)
            h.Click(f.btnAvanti)
            ' The full scale is set to 50.0 on the input page, and the report shows it as "50.0
            ' °C".
            CType(f.GetType().GetProperty(fine, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), TextBox).Text = "50.0"
            h.Click(f.btnAvanti)
            ' Two more nexts pass the output page and reach the finish page, where the report
            ' button is.
            h.Click(f.btnAvanti)
            Dim png As String = Path.Combine(h.Dir, "report.png")
            Report(h, png, Sub(r, ds)
                               Assert.Equal(model & " configuration report", ds.dsTitolo)
                               Assert.Equal(model, ds.dsInfoTipoModulo)
                               ' An offline new configuration reports firmware 0 and the default
                               ' serial.
                               Assert.Equal("0 - 00000000", ds.dsInfoFWSN)
                               Assert.Equal(sensor, ds.dsInputSensore)
                               Assert.Equal(wires, ds.dsInputNfili)
                               Assert.Equal("50.0 °C", ds.dsInputFineScala)
                               Assert.Equal("-", ds.dsInputCompensazione)
                               ' The open-sensor test shows "Off" on the 121 models and "-" on the
                               ' 120 models.
                               Assert.Equal(j3, ds.dsInputTestSensoreAperto)
                               Assert.Equal("Direct 4-20 mA", ds.dsOutputMode)
                           End Sub)
            Using img As Image = Image.FromFile(png)
                ' The saved image must be 827 pixels wide for every model.
                Assert.Equal(827, img.Width)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ChosenLogoIsCarriedByTheNextReport()
        Using h As New Harness()
            Dim f As FormProceduraGuidata = h.Form
            Dim red As String = Path.Combine(h.Dir, "red.bmp")
            ' The Using closes the 40 × 20 red bitmap file before the logo dialog loads it.
            Using b As New Bitmap(40, 20)
                Using g As Graphics = Graphics.FromImage(b)
                    g.Clear(Color.Red)
                End Using
                b.Save(red, Imaging.ImageFormat.Bmp)
            End Using
            h.Click(f.btnAvanti)
            h.Click(f.btnOffline)
            h.Click(f.btnT121)
            h.Click(f.btnNuovaCfg)
            ' Three nexts go from page 9 through input and output to the finish page 8.
            For i As Integer = 1 To 3 : h.Click(f.btnAvanti) : Next
            h.OnFileDialog(red)
            h.Click(f.Button11)
            ' The logo picked with Button11 must appear on the report page, so pixel (70, 70) of
            ' its image is red.
            Report(h, Path.Combine(h.Dir, "r.png"), Sub(r, ds) Assert.Equal(Color.Red.ToArgb(), CType(r.picPagina.Image, Bitmap).GetPixel(70, 70).ToArgb()))
        End Using
    End Sub

End Class
