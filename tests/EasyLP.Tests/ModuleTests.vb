Imports System.IO
Imports System.Reflection

''' <summary>
''' The jobs that reach a module, run against its stand-in: search, read, send, the test pages and
''' the RTD correction.
''' </summary>
Public Class ModuleTests

    ''' <summary>
    ''' Looks up a non-public instance property by the control's name and casts its value to T. VB
    ''' exposes WithEvents controls as properties, so this reaches them. A misspelt name makes
    ''' GetProperty return Nothing, and the GetValue call then throws.
    ''' </summary>
    Private Shared Function C(Of T)(ByVal h As Harness, ByVal name As String) As T
        Return CType(h.Form.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(h.Form), T)
    End Function

    ''' <summary>
    ''' Goes from home to page 2, then runs the automatic port search. It asserts page 5, the menu,
    ''' so every caller starts from a connected menu.
    ''' </summary>
    Private Shared Sub Connect(ByVal h As Harness)
        h.Click(h.Form.btnAvanti)
        h.Click(h.Form.btnRicercaAut)
        Assert.Equal(5, h.Page)
    End Sub

    ''' <summary>
    ''' The sent-configuration message names the K120 as "K120 RTD"; the other models keep their
    ''' plain name.
    ''' </summary>
    Private Shared Function Model(ByVal m As String) As String
        Return If(m = "K120", "K120 RTD", m)
    End Function

    <Fact>
    Public Sub SearchFindsTheModuleOrSaysNoneWasFound()
        Using m As New ModuleOnPort("K121"), h As New Harness()
            Connect(h)
            Assert.Equal(Global.EasyLP.My.Resources.ConnessoK121, h.Messages.Single())
            Assert.Equal("Connected to K121 SN : 1A2B3C4D", h.Form.txtStato.Text)
            Assert.EndsWith(" - K121", h.Form.Text)
            Assert.True(h.Form.btnTestCfg.Enabled)
        End Using
        ' socat still creates /dev/ttyUSB0, but no serve thread answers. The search must report
        ' NonTrovato and stay on page 2 rather than reach the menu.
        Using m As New ModuleOnPort("T121", answering:=False), h As New Harness()
            h.Click(h.Form.btnAvanti)
            h.Click(h.Form.btnRicercaAut)
            Assert.Equal(Global.EasyLP.My.Resources.NonTrovato, h.Messages.Single())
            Assert.Equal(2, h.Page)
        End Using
    End Sub

    <Theory>
    <InlineData("T121", 10, "txtFondoScala")>
    <InlineData("T120", 13, "txtFineScalaT120")>
    <InlineData("K120", 16, "txtFineScalaK120")>
    <InlineData("K121", 19, "txtFondoScalaK121")>
    Public Sub ReadShowsWhatTheModuleHolds(ByVal m As String, ByVal inputPage As Integer, ByVal fine As String)
        Using mp As New ModuleOnPort(m), h As New Harness()
            mp.Sim.Regs(If(inputPage < 13 Or inputPage = 19, 257, 38)) = 1234
            Connect(h)
            h.Click(h.Form.btnModCfg)
            h.Click(h.Form.btnLoadS311A)
            Assert.Equal(9, h.Page)
            Assert.Equal("1A2B3C4D", h.Form.txtNumSerie.Text)
            Assert.Equal("3", h.Form.txtVersione.Text)
            ' Only the 121 models carry a tag, "TT-101"; the others show "NO TAG". Trim drops the
            ' padding the field is shown with.
            Assert.Equal(If(m.EndsWith("121"), "TT-101", "NO TAG"), h.Form.txtTAG.Text.Trim())
            h.Click(h.Form.btnAvanti)
            Assert.Equal(inputPage, h.Page)
            Assert.Equal("123.4", C(Of TextBox)(h, fine).Text)
            If m = "K120" Then
                Assert.Equal(1, h.Form.dip1.value)
                Assert.Equal(2, h.Form.dip2.value)
            End If
            ' The T121 and K121 keep their sensor lists in different combos, so the one to check
            ' is chosen by model.
            If m.EndsWith("121") Then Assert.Equal("Pt100", If(m = "T121", h.Form.Inpt_type, h.Form.Inpt_typeK121).SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub ReadWithTheModuleGoneShowsTheReadError()
        Using mp As New ModuleOnPort("T120"), h As New Harness()
            Connect(h)
            ' The module stops answering after a successful connect. The read must then show
            ' rcvErrT120 and stay on page 6 instead of moving to page 9.
            mp.Halt()
            h.Click(h.Form.btnModCfg)
            h.Click(h.Form.btnLoadS311A)
            Assert.Contains(Global.EasyLP.My.Resources.rcvErrT120, h.Messages)
            Assert.Equal(6, h.Page)
        End Using
    End Sub

    <Theory>
    <InlineData("T121", "txtFondoScala", "cmbFilter")>
    <InlineData("T120", "txtFineScalaT120", "cmbOutFilterT120")>
    <InlineData("K120", "txtFineScalaK120", "cmbUscitaFiltroK120")>
    <InlineData("K121", "txtFondoScalaK121", "cmbFilterK121")>
    Public Sub SendWritesTheConfigurationAndReadsItBack(ByVal m As String, ByVal fine As String, ByVal filter As String)
        Using mp As New ModuleOnPort(m), h As New Harness()
            Dim r() As Integer = mp.Sim.Regs
            Connect(h)
            h.Click(h.Form.btnNuovaCfg)
            h.Click(h.Form.btnAvanti)
            C(Of TextBox)(h, fine).Text = "50.0"
            h.Click(h.Form.btnAvanti)
            C(Of ComboBox)(h, filter).SelectedIndex = 2
            h.Click(h.Form.btnAvanti)
            h.Click(h.Form.Btn_InviaCfg)
            ' Each send ends with a confirmation naming the model through Model().
            Assert.Contains("Configuration sent to the " & Model(m) & " module.", h.Messages)
            ' After every send, register 27 holds &H8000, whichever model is used.
            Assert.Equal(&H8000, r(27))
            If m.EndsWith("121") Then
                ' Registers 256 to 259 hold the scale and output settings. The typed "50.0"
                ' arrives as 500, in tenths, and the last value equals the filter index 2 chosen
                ' above.
                Assert.Equal(New Integer() {0, 500, &H100, 2}, r.Skip(256).Take(4).ToArray())
                Assert.Equal(&HAAAA, r(64))
                ' Register 273 packs two bytes as high * 256 + low, here 1 and 1.
                Assert.Equal(1 * 256 + 1, r(273))
                Dim table() As String = File.ReadAllLines(Path.Combine(h.Dir, "pt100.tab"))
                Assert.Equal(Convert.ToInt32(table(56).Substring(1, 4), 16), r(382))
                ' Register 389 packs the two characters "N" and "E" as high and low bytes.
                Assert.Equal(Asc("N") * 256 + Asc("E"), r(389))
            Else
                ' The 120 models keep the same four values at registers 37 to 40, and mark
                ' register 64 with &HCCCC instead of &HAAAA.
                Assert.Equal(New Integer() {0, 500, &H100, 2}, r.Skip(37).Take(4).ToArray())
                Assert.Equal(&HCCCC, r(64))
            End If
            C(Of TextBox)(h, fine).Text = "0.0"
            h.Click(h.Form.btnTornaMenuCfg)
            h.Click(h.Form.btnModCfg)
            h.Click(h.Form.btnLoadS311A)
            Assert.Equal("50.0", C(Of TextBox)(h, fine).Text)
            Assert.Equal(2, C(Of ComboBox)(h, filter).SelectedIndex)
            If m = "T121" Then
                ' A type 6 input keeps its scale in whole units, in the module and read back.
                h.Click(h.Form.btnAvanti)
                h.Form.Inpt_type.SelectedItem = "Voltage"
                h.Click(h.Form.btnAvanti)
                h.Click(h.Form.btnAvanti)
                h.Click(h.Form.Btn_InviaCfg)
                ' A Voltage input sends whole units. The start of -100 is stored as 65536 - 100,
                ' its 16-bit two's complement, and the end as 1000 rather than 10000 tenths.
                Assert.Equal(New Integer() {65536 - 100, 1000}, r.Skip(256).Take(2).ToArray())
                C(Of TextBox)(h, fine).Text = "0.0"
                h.Click(h.Form.btnTornaMenuCfg)
                h.Click(h.Form.btnModCfg)
                h.Click(h.Form.btnLoadS311A)
                ' Reading a whole-unit value back shows it unchanged, so 1000 appears as "1000.0",
                ' not "100.0".
                Assert.Equal("1000.0", C(Of TextBox)(h, fine).Text)
            End If
        End Using
    End Sub

    <Fact>
    Public Sub SendOfASensorWithoutItsTableFileSendsNothing()
        Using mp As New ModuleOnPort("T121"), h As New Harness()
            Connect(h)
            h.Click(h.Form.btnNuovaCfg)
            ' The table file is deleted after the new configuration is loaded but before the send,
            ' which needs it.
            File.Delete(Path.Combine(h.Dir, "pt100.tab"))
            h.Click(h.Form.btnAvanti)
            h.Click(h.Form.btnAvanti)
            h.Click(h.Form.btnAvanti)
            h.Click(h.Form.Btn_InviaCfg)
            Assert.Contains(Global.EasyLP.My.Resources.ErroreIni, h.Messages)
            ' Register 64 stays 0. Successful sends write &HAAAA or &HCCCC there, so nothing
            ' reached the module.
            Assert.Equal(0, mp.Sim.Regs(64))
        End Using
    End Sub

    <Fact>
    Public Sub MillivoltScaleShowsSignedTenthsAndAThermocoupleItsUnitList()
        Using mp As New ModuleOnPort("T121"), h As New Harness()
            ' High byte 4 in register 273 selects the millivolt display checked below; the low
            ' byte is 20.
            mp.Sim.Regs(273) = 4 * 256 + 20
            ' Signed tenths: 65536 - 100 reads as -100, which shows as -10.0 mV, and 123 shows as
            ' 12.3 mV.
            mp.Sim.Regs(256) = 65536 - 100
            mp.Sim.Regs(257) = 123
            Connect(h)
            h.Click(h.Form.btnTestCfg)
            ' Pump gets 5000 and a condition, and the asserts after it fail if the test page's
            ' polling never produces the mV label.
            h.Pump(5000, Function() h.Form.lblTestInizioScala.Text.EndsWith(" mV"))
            Assert.EndsWith(": -10.0 mV", h.Form.lblTestInizioScala.Text)
            Assert.EndsWith(": 12.3 mV", h.Form.lblTestFondoScala.Text)
            Assert.False(h.Form.cmbTestTempUnit.Visible)
            ' Changing the high byte to 3 while the page polls switches the label to °C and shows
            ' the temperature unit list.
            mp.Sim.Regs(273) = 3 * 256 + 10
            h.Pump(5000, Function() h.Form.lblTestFondoScala.Text.EndsWith(" °C"))
            Assert.True(h.Form.cmbTestTempUnit.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub K121TwoWiresWithNoOffsetSendAThousandthOfAnOhm()
        Using mp As New ModuleOnPort("K121"), h As New Harness()
            Connect(h)
            h.Click(h.Form.btnNuovaCfg)
            h.Click(h.Form.btnAvanti)
            h.Form.cmbNfiliK121.SelectedIndex = 0
            h.Form.txtOffsetK121.Text = "0.00"
            h.Click(h.Form.btnAvanti)
            h.Click(h.Form.btnAvanti)
            h.Click(h.Form.Btn_InviaCfg)
            ' With two wires and an offset of 0.00, the float starting at register 260 must be
            ' 0.001 rather than zero.
            Assert.Equal(0.001F, mp.Sim.GetFloat(260))
        End Using
    End Sub

    <Theory>
    <InlineData("T121", "cmbTestTempUnit,txtValMis,txtOutmA,txtOutPerc,btnAutMan,pnlFlag3,Timer2,lblTestFondoScala")>
    <InlineData("T120", "cmbUnitaMisuraTT120,txtMisuraTT120,txtUscitamATT120,txtUscitaPercTT120,btnAutManTT120,pnlFlag3T120,Timer3,lblFineScalaTT120")>
    <InlineData("K120", "cmbUnitaMisuraTK120,txtMisuraTK120,txtUscitamATK120,txtUscitaPercTK120,btnAutManTK120,pnlFlag3TK120,Timer4,lblFineScalaTK120")>
    <InlineData("K121", "cmbTestTempUnitK121,txtValMisK121,txtOutmAK121,txtOutPercK121,btnAutManK121,pnlFlag3K121,Timer5,lblTestFondoScalaK121")>
    Public Sub TestPagePollsTheModuleAndDrivesTheOutput(ByVal m As String, ByVal names As String)
        ' The names follow a fixed order: unit combo, measure, mA, percent, auto/manual button,
        ' flag lamp, poll timer, full-scale label.
        Dim n() As String = names.Split(","c)
        Using mp As New ModuleOnPort(m), h As New Harness()
            Dim r() As Integer = mp.Sim.Regs
            Connect(h)
            h.Click(h.Form.btnTestCfg)
            Dim misura As TextBox = C(Of TextBox)(h, n(1))
            h.Pump(5000, Function() misura.Text = "23.5")
            Assert.Equal("23.5", misura.Text)
            Assert.EndsWith("100.0 °C", C(Of Label)(h, n(7)).Text)
            ' 23.5 % of a 4-20 mA span gives 4 + 16 × 0.235 = 7.76 mA.
            Assert.Equal("7.76", C(Of TextBox)(h, n(2)).Text)
            Assert.Equal("23.5", C(Of TextBox)(h, n(3)).Text)
            ' Setting bit &H8 in register 26 must turn the flag 3 lamp red on a later poll.
            r(26) = &H8
            Dim lamp As Panel = C(Of Panel)(h, n(5))
            h.Pump(5000, Function() lamp.BackColor = Color.Red)
            Assert.Equal(Color.Red, lamp.BackColor)
            C(Of ComboBox)(h, n(0)).SelectedIndex = 1
            ' Unit index 1 converts the reading: 23.5 × 1.8 + 32 = 74.3.
            h.Pump(5000, Function() misura.Text = "74.3")
            Assert.Equal("74.3", misura.Text)

            ' The first click sets bit &H200 of register 27 and the second clears it. The output
            ' is driven by hand only in between.
            h.Click(C(Of Button)(h, n(4)))
            Assert.Equal(&H200, r(27) And &H200)
            C(Of TextBox)(h, n(3)).Text = "50"
            ' In manual mode, 50 % is written to register 24 as 12000, which is 4 + 16 × 0.5 = 12
            ' mA in thousandths.
            h.Pump(5000, Function() r(24) = 12000)
            Assert.Equal(12000, r(24))
            h.Click(C(Of Button)(h, n(4)))
            Assert.Equal(0, r(27) And &H200)

            h.Click(h.Form.btnIndietro)
            ' Going back must stop that model's poll timer, or polling would go on after leaving
            ' the page.
            Assert.False(C(Of Timer)(h, n(6)).Enabled)
        End Using
    End Sub

    <Theory>
    <InlineData("T121", "cmbNfili,btnCorrezione,txtOffset")>
    <InlineData("K121", "cmbNfiliK121,btnCorrezioneK121,txtOffsetK121")>
    Public Sub RtdCorrectionZeroesTheModuleOffsetAndTakesTheLineResistance(ByVal m As String, ByVal names As String)
        Dim n() As String = names.Split(","c)
        Using mp As New ModuleOnPort(m), h As New Harness()
            mp.Sim.SetFloat(41, 5.0F)
            Connect(h)
            h.Click(h.Form.btnNuovaCfg)
            h.Click(h.Form.btnAvanti)
            C(Of ComboBox)(h, n(0)).SelectedIndex = 0
            ' The handler runs when the next frmOffset opens. It waits for the polled line
            ' resistance of 1.25 before pressing the button that takes it.
            h.OnDialog(Of frmOffset)(Sub(d)
                                         h.Pump(5000, Function() d.numOffset.Value = 1.25D)
                                         d.btnOutScale.PerformClick()
                                     End Sub)
            h.Click(C(Of Button)(h, n(1)))
            Assert.Contains(Global.EasyLP.My.Resources.ccRTD, h.Messages)
            Assert.Equal(0.0F, mp.Sim.GetFloat(41))
            Assert.Equal("1.25", C(Of TextBox)(h, n(2)).Text)
            ' A poll with no answer ends the dialog and releases the port.
            Dim polled As frmOffset = Nothing
            ' This time the module stops answering while the dialog is open, so the dialog's poll
            ' gets no reply.
            h.OnDialog(Of frmOffset)(Sub(d)
                                         polled = d
                                         mp.Halt()
                                     End Sub)
            h.Click(C(Of Button)(h, n(1)))
            Assert.Contains(Global.EasyLP.My.Resources.errReadRRtd, h.Messages)
            ' The dialog's private mSer field must report a closed port after the failed poll.
            Assert.False(GetType(frmOffset).GetField("mSer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(polled).Serial_isOpen())
        End Using
    End Sub

End Class
