''' <summary>
''' Shows a module's serial number and lets the user edit its tag in txtTAG; OK or Cancel.
''' </summary>
Public Class frmTAG

    Public Sub New(ByVal sn As String, ByVal tag As String)

        ' This call is required by the designer.
        InitializeComponent()

        txtNumSerie.Text = sn
        txtTAG.Text = tag
    End Sub

End Class
