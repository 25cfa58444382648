Imports System.IO

Public Class CurveTests

    ''' <summary>The CRC of a sensor table as the module checks it: lines 1 to 55, last line first.</summary>
    Private Shared Function TableCrc(ByVal t() As String) As String
        Dim bytes As New List(Of Integer)
        For k As Integer = 55 To 1 Step -1
            For Each w As String In t(k).Split(","c).Reverse()
                Dim v As Integer = Convert.ToInt32(w.Substring(1, 4), 16)
                bytes.Add(v And &HFF) : bytes.Add(v >> 8)
            Next
        Next
        Return String.Format("0{0:X4}H", ModuleSim.ModuleSim.Crc(bytes))
    End Function

    ''' <summary>
    ''' Clicks through the opening pages offline for the given model with a new configuration,
    ''' ending one page further on, where the input type is chosen.
    ''' </summary>
    Private Shared Sub InputPage(ByVal h As Harness, ByVal model As Button)
        h.Click(h.Form.btnAvanti)
        h.Click(h.Form.btnOffline)
        h.Click(model)
        h.Click(h.Form.btnNuovaCfg)
        h.Click(h.Form.btnAvanti)
    End Sub

    <Fact>
    Public Sub CustomRtdCurveIsFittedAndSavedThenReopened()
        Using h As New Harness()
            Dim f As FormProceduraGuidata = h.Form
            InputPage(h, f.btnT121)
            f.Inpt_type.SelectedItem = "Custom RTD"
            ' The handler is queued before the click that opens the editor, because the harness
            ' timer hands each dialog to the first handler waiting for its type.
            h.OnDialog(Of frmSensorCustom)(Sub(d)
                                               Assert.Equal(9, d.dgvPunti.Rows.Count)
                                               d.dgvPunti.Rows(7).Cells(1).Value = "480"
                                               d.btnOK.PerformClick()
                                           End Sub)
            h.Click(f.btnLinT121)
            Dim t() As String = File.ReadAllLines(Path.Combine(h.Dir, "custom_rtd.tab"))
            Assert.Equal(57, t.Length)
            Assert.Equal("""Custom RTD"",101", t(0))
            Assert.Equal("00102H,00165H", t(1))
            Assert.Equal(TableCrc(t), t(56))
            Assert.Equal("480", clsINI.INI_LEGGI(h.Ini, "Custom RTD", "SCALEMAX", ""))
            ' The edited value 480 from grid row 7 must reach both the SCALEMAX key of the
            ' settings file and the saved point file.
            Assert.Equal("280.98;480;1", File.ReadAllLines(Path.Combine(h.Dir, "custom_rtd.pts"))(9))
            ' Reopening the editor must reload 480 from the saved points; Cancel then leaves the
            ' files as they are.
            h.OnDialog(Of frmSensorCustom)(Sub(d)
                                               Assert.Equal("480", CStr(d.dgvPunti.Rows(7).Cells(1).Value))
                                               d.btnAnnulla.PerformClick()
                                           End Sub)
            h.Click(f.btnLinT121)
        End Using
    End Sub

    <Fact>
    Public Sub CustomThermocoupleWithCjcKeepsTheCjcCubicAndGoesToTheModule()
        ' The simulated K121 module must be on the port before the harness starts, so that
        ' automatic search finds it.
        Using mp As New ModuleOnPort("K121"), h As New Harness()
            Dim f As FormProceduraGuidata = h.Form
            h.Click(f.btnAvanti)
            h.Click(f.btnRicercaAut)
            h.Click(f.btnNuovaCfg)
            h.Click(f.btnAvanti)
            f.Inpt_typeK121.SelectedItem = "Custom TC"
            f.cmbCJCK121.SelectedIndex = 1
            ' Degree 9 is refused with a message and the dialog stays open, so the same handler
            ' lowers the degree to 3 and edits a CJC cell before OK.
            h.OnDialog(Of frmSensorCustom)(Sub(d)
                                               Assert.True(d.dgvCJC.Visible)
                                               d.numGrado.Value = 9
                                               d.btnOK.PerformClick()
                                               Assert.Contains("Segment 1 needs at least 10 points for a curve of degree 9.", h.Messages)
                                               d.numGrado.Value = 3
                                               d.dgvCJC.Rows(5).Cells(1).Value = "3.3"
                                               d.btnOK.PerformClick()
                                           End Sub)
            h.Click(f.btnLinK121)
            Dim t() As String = File.ReadAllLines(Path.Combine(h.Dir, "custom_tc.tab"))
            Assert.Equal("00103H,00367H", t(1))
            Assert.NotEqual("00000H,00000H", t(53))
            Assert.Equal(TableCrc(t), t(56))
            Assert.Equal("80;3.3", File.ReadAllLines(Path.Combine(h.Dir, "custom_tc_cjc.pts"))(7))
            Assert.Equal("600.0", f.txtFondoScalaK121.Text)
            For i As Integer = 1 To 2 : h.Click(f.btnAvanti) : Next
            h.Click(f.Btn_InviaCfg)
            ' After sending, the module's register 273 must read 871, which is high byte 3 and low
            ' byte 103.
            Assert.Equal(3 * 256 + 103, mp.Sim.Regs(273))
            ' Register 382 must hold the table's CRC, read back from the "0XXXXH" line by its four
            ' hex digits.
            Assert.Equal(Convert.ToInt32(t(56).Substring(1, 4), 16), mp.Sim.Regs(382))
        End Using
    End Sub

    <Fact>
    Public Sub T121EditorShowsCjcByTheT121Choice()
        Using h As New Harness()
            InputPage(h, h.Form.btnT121)
            h.Form.Inpt_type.SelectedItem = "Custom TC"
            h.Form.cmbCJC.SelectedIndex = 1
            h.Form.cmbCJCK121.SelectedIndex = 0
            ' The result is captured inside the handler, because the dialog is closed by the time
            ' the click returns.
            Dim shown As Boolean
            h.OnDialog(Of frmSensorCustom)(Sub(d)
                                               shown = d.dgvCJC.Visible
                                               d.btnAnnulla.PerformClick()
                                           End Sub)
            h.Click(h.Form.btnLinT121)
            Assert.True(shown)
        End Using
    End Sub

End Class
