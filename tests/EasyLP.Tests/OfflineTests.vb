Imports System.IO

''' <summary>
''' The main window's jobs that need no module: start, navigation, the offline model choice, a new
''' configuration, editing, saving and loading a file, exit.
''' </summary>
Public Class OfflineTests

    ''' <summary>
    ''' Home, then page 2, then offline (page 1), then the model button, which lands on the menu at
    ''' page 5.
    ''' </summary>
    Private Shared Sub GoOffline(ByVal h As Harness, ByVal model As Button)
        h.Click(h.Form.btnAvanti)
        h.Click(h.Form.btnOffline)
        h.Click(model)
    End Sub

    <Fact>
    Public Sub StartShowsHomeVersionStatusAndSensorLists()
        Using h As New Harness()
            Assert.Equal(0, h.Page)
            ' The version label must read "VER" followed by a major.minor number and nothing else.
            Assert.Matches("^VER \d+\.\d+$", h.Form.Label_version.Text)
            Assert.Equal("not connected", h.Form.txtStato.Text)
            ' Each sensor combo has exactly as many items as its INI section has entries.
            Assert.Equal(clsINI.INI_LEGGI(h.Ini, "SENSORS-T121").Length, h.Form.Inpt_type.Items.Count)
            Assert.Equal(clsINI.INI_LEGGI(h.Ini, "SENSORS-K121").Length, h.Form.Inpt_typeK121.Items.Count)
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub EmptySensorSectionShowsIniError()
        ' The Harness action edits the INI before the form starts. A "[UNUSED]" header right after
        ' "[SENSORS-T121]" leaves that section empty, because its entries now fall under the new
        ' header.
        Using h As New Harness(Sub(ini) File.WriteAllText(ini, File.ReadAllText(ini).Replace("[SENSORS-T121]", "[SENSORS-T121]" & vbCrLf & "[UNUSED]")))
            Assert.Contains(Global.EasyLP.My.Resources.ErroreIni, h.Messages)
            Assert.Empty(h.Form.Inpt_type.Items)
        End Using
    End Sub

    <Fact>
    Public Sub NavigationEnablesTheButtonsAsEachPageSets()
        Using h As New Harness()
            Dim f As FormProceduraGuidata = h.Form
            ' On the home page there is nowhere to go back to, so back and home are both disabled.
            Assert.False(f.btnIndietro.Enabled) : Assert.False(f.btnHome.Enabled)
            h.Click(f.btnAvanti)
            Assert.Equal(2, h.Page)
            Assert.False(f.btnAvanti.Enabled) : Assert.True(f.btnIndietro.Enabled) : Assert.True(f.btnHome.Enabled)
            h.Click(f.btnOffline)
            ' Offline goes to page 1. Back from there returns to page 2, and back from 2 returns
            ' to page 0.
            Assert.Equal(1, h.Page)
            h.Click(f.btnIndietro)
            Assert.Equal(2, h.Page)
            h.Click(f.btnIndietro)
            Assert.Equal(0, h.Page)
            Assert.True(f.btnAvanti.Enabled)
            h.Click(f.btnAvanti)
            ' Home from any page returns to page 0 and disables itself again.
            h.Click(f.btnHome)
            Assert.Equal(0, h.Page)
            Assert.False(f.btnHome.Enabled)
        End Using
    End Sub

    <Theory>
    <InlineData("btnT121", "T121")>
    <InlineData("btnK121", "K121")>
    <InlineData("btnT120", "T120")>
    <InlineData("btnK120RTD", "K120 RTD")>
    Public Sub OfflineChoiceLandsOnTheMenuWithModuleButtonsDisabled(ByVal button As String, ByVal model As String)
        Using h As New Harness()
            ' The model button is given by name, so it is found through the non-public control
            ' property.
            GoOffline(h, CType(h.Form.GetType().GetProperty(button, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(h.Form), Button))
            Assert.Equal(5, h.Page)
            Assert.Equal("Offline " & model, h.Form.txtStato.Text)
            Assert.EndsWith(" - " & model, h.Form.Text)
            ' With no module connected, every button that talks to one must be disabled.
            Assert.False(h.Form.btnTestCfg.Enabled)
            Assert.False(h.Form.btnLoadS311A.Enabled)
            Assert.False(h.Form.btnSendS311A.Enabled)
            Assert.False(h.Form.Btn_InviaCfg.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NewT121ConfigurationFillsThePagesFromTheDefaultFile()
        Using h As New Harness()
            Dim f As FormProceduraGuidata = h.Form
            GoOffline(h, f.btnT121)
            h.Click(f.btnNuovaCfg)
            ' A new configuration opens page 9 with the default serial and tag, before any page
            ' has been edited.
            Assert.Equal(9, h.Page)
            Assert.Equal("00000000", f.txtNumSerie.Text)
            Assert.Equal("NEW MODULE", f.txtTAG.Text)
            h.Click(f.btnAvanti)
            Assert.Equal(10, h.Page)
            Assert.Equal("Pt100", f.Inpt_type.SelectedItem)
            Assert.Equal("0.0", f.txtInizioScala.Text)
            Assert.Equal("100.0", f.txtFondoScala.Text)
            ' Index 2 is the default wire count, which the report shows as "4 wires".
            Assert.Equal(2, f.cmbNfili.SelectedIndex)
            h.Click(f.btnAvanti)
            Assert.Equal(11, h.Page)
            Assert.Equal(0, f.cmbOutInv.SelectedIndex)
            h.Click(f.btnAvanti)
            ' After the output page, next goes to the finish page 8, not page 12.
            Assert.Equal(8, h.Page)
        End Using
    End Sub

    <Fact>
    Public Sub NewK121ConfigurationFillsThePagesFromTheDefaultFile()
        Using h As New Harness()
            Dim f As FormProceduraGuidata = h.Form
            GoOffline(h, f.btnK121)
            h.Click(f.btnNuovaCfg)
            h.Click(f.btnAvanti)
            ' The K121 uses pages 19 and 20 for input and output, then reaches the same finish
            ' page 8.
            Assert.Equal(19, h.Page)
            Assert.Equal("Pt100", f.Inpt_typeK121.SelectedItem)
            Assert.Equal("100.0", f.txtFondoScalaK121.Text)
            h.Click(f.btnAvanti)
            Assert.Equal(20, h.Page)
            h.Click(f.btnAvanti)
            Assert.Equal(8, h.Page)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksAndCancelKeepsTheProgramOpen()
        Using h As New Harness()
            ' Cancel is the answer given to the exit question, and DoEvents lets the close request
            ' run before the checks.
            h.Answer = DialogResult.Cancel
            h.Form.EsciToolStripMenuItem.PerformClick()
            Application.DoEvents()
            ' FinePrg must have been asked, and cancelling must leave the window shown.
            Assert.Contains(Global.EasyLP.My.Resources.FinePrg, h.Messages)
            Assert.True(h.Form.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Returns a harness already on the T121 input page (10). The caller owns it and disposes it
    ''' with Using.
    ''' </summary>
    Private Shared Function T121InputPage() As Harness
        Dim h As New Harness()
        GoOffline(h, h.Form.btnT121)
        h.Click(h.Form.btnNuovaCfg)
        h.Click(h.Form.btnAvanti)
        Return h
    End Function

    <Fact>
    Public Sub SensorChangeResetsScaleAndUnitChangeConvertsScaleAndThermocoupleOffset()
        Using h As Harness = T121InputPage()
            Dim f As FormProceduraGuidata = h.Form
            ' Choosing TC K resets the scale to that sensor's range, -200 to 1372, and makes the
            ' offset read-only.
            f.Inpt_type.SelectedItem = "TC K"
            Assert.Equal("-200.0", f.txtInizioScala.Text)
            Assert.Equal("1372.0", f.txtFondoScala.Text)
            Assert.True(f.txtOffset.ReadOnly)
            h.OnDialog(Of frmOffset)(Sub(d)
                                         d.numOffset.Value = 1D
                                         d.btnOutScale.PerformClick()
                                     End Sub)
            ' The correction dialog can still write the offset even though the text box is
            ' read-only.
            h.Click(f.btnCorrezione)
            Assert.Equal("1.0", f.txtOffset.Text)
            ' °F converts the scale as x × 1.8 + 32: -200 becomes -328.0 and 1372 becomes 2501.6.
            ' The offset is a difference, so it only scales, giving 1.0 × 1.8 = 1.8.
            f.cmbTempUnit.SelectedIndex = 1
            Assert.Equal("-328.0", f.txtInizioScala.Text)
            Assert.Equal("2501.6", f.txtFondoScala.Text)
            Assert.Equal("1.8", f.txtOffset.Text)
            Assert.Equal("°F", f.lblUnitFondoScala.Text)
            ' Back in °C, the values return to -200.0 and 1.0.
            f.cmbTempUnit.SelectedIndex = 0
            Assert.Equal("-200.0", f.txtInizioScala.Text)
            Assert.Equal("1.0", f.txtOffset.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WireCountZeroesOffsetOrEnablesTheRtdCorrection()
        Using h As Harness = T121InputPage()
            Dim f As FormProceduraGuidata = h.Form
            ' The default four-wire setting leaves the RTD correction disabled.
            Assert.False(f.btnCorrezione.Enabled)
            f.cmbNfili.SelectedIndex = 0
            h.OnDialog(Of frmOffset)(Sub(d)
                                         d.numOffset.Value = 2.5D
                                         d.btnOutScale.PerformClick()
                                     End Sub)
            h.Click(f.btnCorrezione)
            ' The RTD correction shows two decimals, "2.50", unlike the thermocouple offset's
            ' "1.0".
            Assert.Equal("2.50", f.txtOffset.Text)
            f.cmbNfili.SelectedIndex = 1
            ' Leaving two wires resets the offset to 0.0 and disables the correction again.
            Assert.Equal("0.0", f.txtOffset.Text)
            Assert.False(f.btnCorrezione.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ScaleDialogKeepsItsValuesWithinTheSensorRange()
        Using h As Harness = T121InputPage()
            h.OnDialog(Of frmScala)(Sub(d)
                                        ' The dialog's limits are the Pt100 range, -200 to 850, so
                                        ' its values can't leave it.
                                        Assert.Equal(-200D, d.numInizio.Minimum)
                                        Assert.Equal(850D, d.numFine.Maximum)
                                        d.numInizio.Value = 10D
                                        d.numFine.Value = 90.5D
                                        d.btnOK.PerformClick()
                                    End Sub)
            h.Click(h.Form.btnOutScale)
            Assert.Equal("10.0", h.Form.txtInizioScala.Text)
            Assert.Equal("90.5", h.Form.txtFondoScala.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EditedTagIsKeptInTheIniUnderTheSerial()
        Using h As New Harness()
            Dim f As FormProceduraGuidata = h.Form
            GoOffline(h, f.btnK121)
            h.Click(f.btnNuovaCfg)
            ' The tag dialog shows the serial of the new configuration, "00000000".
            h.OnDialog(Of frmTAG)(Sub(d)
                                      Assert.Equal("00000000", d.txtNumSerie.Text)
                                      d.txtTAG.Text = "PUMP 7"
                                      d.btnOK.PerformClick()
                                  End Sub)
            h.Click(f.btnEditTag)
            ' The edited tag is stored in the INI's TAGS section under that serial.
            Assert.Equal("PUMP 7", clsINI.INI_LEGGI(h.Ini, "TAGS", "00000000", ""))
            h.Click(f.btnIndietro)
            h.Click(f.btnIndietro)
            h.Click(f.btnNuovaCfg)
            ' A later new configuration with the same serial picks the tag up again from the INI.
            Assert.Equal("PUMP 7", f.txtTAG.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SavedFileLoadsBackAndAForeignFileIsRefused()
        Using h As Harness = T121InputPage()
            Dim f As FormProceduraGuidata = h.Form
            f.Inpt_type.SelectedItem = "TC J"
            f.cmbCJC.SelectedIndex = 1
            f.txtFondoScala.Text = "500.0"
            h.Click(f.btnAvanti)
            f.cmbOutInv.SelectedIndex = 1
            f.cmbFilter.SelectedIndex = 2
            h.Click(f.btnAvanti)
            Dim saved As String = Path.Combine(h.Dir, "plant.t121")
            h.OnFileDialog(saved)
            h.Click(f.btnSaveCfgFile)
            ' For TC J, the saved file's GENERAL section holds SENSOR = 10.
            Assert.Equal("10", clsINI.INI_LEGGI(saved, "GENERAL", "SENSOR", ""))
            h.Click(f.btnIndietro)
            ' These changes before loading prove that the checked values come from the file.
            f.cmbOutInv.SelectedIndex = 0
            h.Click(f.btnIndietro)
            f.Inpt_type.SelectedItem = "Pt100"
            h.Click(f.btnHome)
            GoOffline(h, f.btnT121)
            h.Click(f.btnModCfg)
            ' pt100.tab is not a configuration file. Loading it must give ErrLoadFile and keep
            ' page 6.
            h.OnFileDialog(Path.Combine(h.Dir, "pt100.tab"))
            h.Click(f.btnLoadFile)
            Assert.Contains(Global.EasyLP.My.Resources.ErrLoadFile, h.Messages)
            Assert.Equal(6, h.Page)
            h.OnFileDialog(saved)
            h.Click(f.btnLoadFile)
            ' A good load lands on page 7.
            Assert.Equal(7, h.Page)
            Assert.Equal("TC J", f.Inpt_type.SelectedItem)
            Assert.Equal(1, f.cmbCJC.SelectedIndex)
            Assert.Equal("500.0", f.txtFondoScala.Text)
            Assert.Equal(1, f.cmbOutInv.SelectedIndex)
            Assert.Equal(2, f.cmbFilter.SelectedIndex)
        End Using
    End Sub

End Class
