Imports System.Globalization

''' <summary>
''' Lists the languages the program has, with the given one selected; on OK the chosen culture
''' name is in cult.
''' </summary>
Public Class frmSelezioneLinguaggio

    Private Shared lingue() As String = {"en", "it"}

    Public cult As String

    Public Sub New(ByVal culture As String)

        ' This call is required by the designer.
        InitializeComponent()

        For Each l As String In lingue
            cmbLingua.Items.Add(CultureInfo.GetCultureInfo(l).NativeName)
        Next
        cult = culture
        cmbLingua.SelectedIndex = Math.Max(0, Array.IndexOf(lingue, culture))
    End Sub

    ''' <summary>The notice that the new language takes effect at the next start.</summary>
    Public Function getAvvertimento() As String
        Return My.Resources.avvertimentoLingua
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        cult = lingue(cmbLingua.SelectedIndex)
    End Sub

End Class
