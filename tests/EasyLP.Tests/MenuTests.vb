Imports System.IO

''' <summary>The language, the update check, help and the information box.</summary>
Public Class MenuTests

    ''' <summary>
    ''' Queues the language choice, opens the language menu, then pumps for up to two seconds until
    ''' the program's notice about the new language appears.
    ''' </summary>
    Private Shared Sub ChooseLanguage(ByVal h As Harness, ByVal index As Integer)
        h.OnDialog(Of frmSelezioneLinguaggio)(Sub(d)
                                                  d.cmbLingua.SelectedIndex = index
                                                  d.btnOK.PerformClick()
                                              End Sub)
        h.Form.LinguaToolStripMenuItem.PerformClick()
        h.Pump(2000, Function() h.Messages.Count > 0)
    End Sub

    <Fact>
    Public Sub ItalianTakesEffectAtTheNextStartWithDecimalCommas()
        Dim ini As String
        Using h As New Harness()
            ChooseLanguage(h, 1)
            Assert.Equal("it", clsINI.INI_LEGGI(h.Ini, "GENERAL", "LANGUAGE", ""))
            ' The button stays in English right after choosing Italian; the new language only
            ' shows once the program is started again.
            Assert.Equal("Forward >", h.Form.btnAvanti.Text)
            ini = File.ReadAllText(h.Ini)
        End Using
        ' The second harness gets the first one's saved settings through prepare, which runs
        ' before the form is built.
        Using h As New Harness(Sub(f) File.WriteAllText(f, ini))
            Dim f As FormProceduraGuidata = h.Form
            Assert.Equal("Avanti >", f.btnAvanti.Text)
            Assert.Equal("non connesso", f.txtStato.Text)
            h.Click(f.btnAvanti)
            h.Click(f.btnOffline)
            h.Click(f.btnT121)
            h.Click(f.btnNuovaCfg)
            h.Click(f.btnAvanti)
            ' Under Italian the full scale shows with a decimal comma: 100.0 as "100,0", and 90.5
            ' later as "90,5".
            Assert.Equal("100,0", f.txtFondoScala.Text)
            Assert.Equal("Fondo scala (20 mA)", f.Label12.Text)
            Dim title As String = Nothing
            h.OnDialog(Of frmScala)(Sub(d)
                                        title = d.Text
                                        d.numFine.Value = 90.5D
                                        d.btnOK.PerformClick()
                                    End Sub)
            h.Click(f.btnOutScale)
            Assert.Equal("Scala", title)
            Assert.Equal("90,5", f.txtFondoScala.Text)
            ChooseLanguage(h, 0)
            ' Choosing English again stores "en" at once, while the notice still comes in Italian.
            Assert.Equal("La nuova lingua sarà attiva al prossimo avvio del programma.", h.Messages.Last())
            Assert.Equal("en", clsINI.INI_LEGGI(h.Ini, "GENERAL", "LANGUAGE", ""))
        End Using
    End Sub

    <Theory>
    <InlineData("V100", "versioneAggiornata")>
    <InlineData("V200", "nuovaVersione")>
    <InlineData(Nothing, "Aggiornamento")>
    Public Sub UpdateCheckComparesTheVersionInTheXml(ByVal version As String, ByVal message As String)
        ' The prepare step edits the copied update.xml: V100 becomes the version under test, and
        ' Nothing deletes the file so the check cannot read it.
        Using h As New Harness(Sub(ini)
                                   Dim xml As String = Path.Combine(Path.GetDirectoryName(ini), "update.xml")
                                   If version Is Nothing Then File.Delete(xml) Else File.WriteAllText(xml, File.ReadAllText(xml).Replace("V100", version))
                               End Sub)
            h.Form.VerificaAggiornamentoToolStripMenuItem.PerformClick()
            ' The first message always announces the check. The second is the resource named by
            ' the case: up to date, newer version, or the update failure text.
            Assert.Equal(Global.EasyLP.My.Resources.checkVersione, h.Messages(0))
            Assert.Equal(Global.EasyLP.My.Resources.ResourceManager.GetString(message), h.Messages(1))
        End Using
    End Sub

    <Fact>
    Public Sub HelpHasAKeywordForEveryPageAndAboutShowsTheVersion()
        Using h As New Harness()
            ' Help keys 0 to 21 must exist in both the English and Italian help sections.
            For Each lingua As String In {"en", "it"}
                For stato As Integer = 0 To 21
                    Assert.NotEqual("", clsINI.INI_LEGGI(h.Ini, "HELP-" & lingua, CStr(stato), ""))
                Next
            Next
            h.Click(h.Form.btnHelp)
            h.Click(h.Form.btnAvanti)
            h.Form.HelpT121ToolStripMenuItem.PerformClick()
            ' Opening help from the menu must show no message box.
            Assert.Empty(h.Messages)
            h.Form.InformazioniToolStripMenuItem.PerformClick()
            Assert.Equal("EasyLP " & h.Form.Label_version.Text, h.Messages.Single())
        End Using
    End Sub

End Class
