''' <summary>
''' Shows a configuration report as its printed page, prints it and saves it as an image.
''' </summary>
Public Class frmReport

    Private ds As clsReportT121
    Private wkdir As String
    Private logo As Image

    Public Sub New(ByVal report As clsReportT121, ByVal dir As String, ByVal img As Image)
        ds = report
        wkdir = dir
        logo = img
    End Sub

End Class
