Imports System.IO
Imports System.Reflection

''' <summary>
''' The T120 and K120 offline: their pages share one layout, with the model's suffix on each name.
''' </summary>
Public Class T120K120Tests

    ''' <summary>
    ''' Same reflection lookup as in ModuleTests: the named control's non-public property, cast to
    ''' T.
    ''' </summary>
    Private Shared Function C(Of T)(ByVal h As Harness, ByVal name As String) As T
        Return CType(h.Form.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(h.Form), T)
    End Function

    <Theory>
    <InlineData("btnT120", "T120", 13)>
    <InlineData("btnK120RTD", "K120", 16)>
    Public Sub NewConfigurationEditSaveAndLoadBack(ByVal button As String, ByVal m As String, ByVal inputPage As Integer)
        Using h As New Harness()
            Dim f As FormProceduraGuidata = h.Form
            h.Click(f.btnAvanti)
            h.Click(f.btnOffline)
            h.Click(C(Of Button)(h, button))
            h.Click(f.btnNuovaCfg)
            Assert.Equal("00000000", f.txtNumSerie.Text)
            h.Click(f.btnAvanti)
            Assert.Equal(inputPage, h.Page)
            ' Each control's name is the shared base name plus the model suffix m, e.g.
            ' "cmbSensoreT120".
            Dim sensore As ComboBox = C(Of ComboBox)(h, "cmbSensore" & m)
            Dim nfili As ComboBox = C(Of ComboBox)(h, "cmbNfili" & m)
            Dim unita As ComboBox = C(Of ComboBox)(h, "cmbUnitaMisura" & m)
            Dim offset As TextBox = C(Of TextBox)(h, "txtOffset" & m)
            Dim inizio As TextBox = C(Of TextBox)(h, "txtInizioScala" & m)
            Dim fine As TextBox = C(Of TextBox)(h, "txtFineScala" & m)
            ' The sensor, unit and wire combos must share one left edge, so they line up in a
            ' column.
            Assert.Equal({sensore.Left, sensore.Left}, {unita.Left, nfili.Left})
            Assert.Equal(2, nfili.SelectedIndex)
            Assert.Equal("100.0", fine.Text)

            ' Two wires enables the offset button; one wire resets the offset to 0.0 and disables
            ' it again.
            nfili.SelectedIndex = 0
            h.OnDialog(Of frmOffset)(Sub(d)
                                         d.numOffset.Value = 3.25D
                                         d.btnOutScale.PerformClick()
                                     End Sub)
            h.Click(C(Of Button)(h, "btnOffset" & m))
            Assert.Equal("3.25", offset.Text)
            nfili.SelectedIndex = 1
            Assert.Equal("0.0", offset.Text)
            Assert.False(C(Of Button)(h, "btnOffset" & m).Enabled)

            ' °F gives 0 × 1.8 + 32 = 32.0 and 100 × 1.8 + 32 = 212.0, and °C restores 100.0.
            unita.SelectedIndex = 1
            Assert.Equal("32.0", inizio.Text)
            Assert.Equal("212.0", fine.Text)
            Assert.Equal("°F", C(Of Label)(h, "lblFineScala" & m).Text)
            unita.SelectedIndex = 0
            Assert.Equal("100.0", fine.Text)

            ' Sensor index 1 limits the scale dialog to -60 to 250.
            sensore.SelectedIndex = 1
            h.OnDialog(Of frmScala)(Sub(d)
                                        Assert.Equal(-60D, d.numInizio.Minimum)
                                        Assert.Equal(250D, d.numFine.Maximum)
                                        d.numInizio.Value = 10D
                                        d.numFine.Value = 90D
                                        d.btnOK.PerformClick()
                                    End Sub)
            h.Click(C(Of Button)(h, "btnScala" & m))
            Assert.Equal("10.0", inizio.Text)
            Assert.Equal("90.0", fine.Text)

            h.Click(f.btnAvanti)
            h.Click(f.btnAvanti)
            Assert.Equal(8, h.Page)
            Dim saved As String = Path.Combine(h.Dir, "plant")
            h.OnFileDialog(saved)
            h.Click(f.btnSaveCfgFile)
            h.Click(f.btnTornaMenuCfg)
            Assert.Equal(5, h.Page)
            sensore.SelectedIndex = 0
            inizio.Text = "0.0"
            h.Click(f.btnModCfg)
            h.OnFileDialog(Directory.GetFiles(h.Dir, "plant*")(0))
            h.Click(f.btnLoadFile)
            Assert.Equal(7, h.Page)
            Assert.Equal(1, sensore.SelectedIndex)
            Assert.Equal("10.0", inizio.Text)
            Assert.Equal(1, nfili.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub SensorListedOnlyForTheK121LoadsAndIsSelectable()
        Using h As New Harness()
            Dim f As FormProceduraGuidata = h.Form
            ' A sensor listed only in the K121 section must not cause an INI error at start.
            Assert.Empty(h.Messages)
            f.Inpt_typeK121.SelectedItem = "Pt500"
            Assert.Equal("Pt500", f.Inpt_typeK121.SelectedItem)
            ' Choosing Pt500 sets its own full scale, 850.0.
            Assert.Equal("850.0", f.txtFondoScalaK121.Text)
        End Using
    End Sub

End Class
