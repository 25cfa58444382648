''' <summary>
''' Lets the user set the start (4 mA) and the end (20 mA) of the scale, each kept within
''' min..max, with the given number of decimals; on OK they are in x4 and x20.
''' </summary>
Public Class frmScala

    Public x4 As Double
    Public x20 As Double

    Public Sub New(ByVal unit As String, ByVal inizio As Double, ByVal fine As Double, ByVal decimali As Integer, ByVal min As Single, ByVal max As Single)

        ' This call is required by the designer.
        InitializeComponent()

        lblUnitInizio.Text = unit
        lblUnitFine.Text = unit
        For Each n As NumericUpDown In New NumericUpDown() {numInizio, numFine}
            n.DecimalPlaces = decimali
            n.Increment = CDec(Math.Pow(10, -decimali))
            n.Minimum = CDec(min)
            n.Maximum = CDec(max)
        Next
        ' Clamped before Value is set, since NumericUpDown throws outside Minimum..Maximum.
        numInizio.Value = CDec(Math.Min(Math.Max(inizio, min), max))
        numFine.Value = CDec(Math.Min(Math.Max(fine, min), max))
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        x4 = numInizio.Value
        x20 = numFine.Value
    End Sub

End Class
