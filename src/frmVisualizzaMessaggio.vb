''' <summary>
''' The program's message box: kind 0 an error, 1 an information, 2 a question answered with OK
''' or Cancel. It opens centred over the window whose location and size it gets.
''' </summary>
Public Class frmVisualizzaMessaggio

    Public Sub New(ByVal kind As Integer, ByVal msg As String, ByVal loc As Point, ByVal sz As Size)

        ' This call is required by the designer.
        InitializeComponent()

        lblMessaggio.Text = msg
        Me.Text = My.Application.Info.ProductName
        If kind = 0 Then
            picIcona.Image = SystemIcons.Error.ToBitmap()
        ElseIf kind = 1 Then
            picIcona.Image = SystemIcons.Information.ToBitmap()
        Else
            picIcona.Image = SystemIcons.Question.ToBitmap()
        End If
        btnAnnulla.Visible = (kind = 2)
        Me.Location = New Point(loc.X + (sz.Width - Me.Width) \ 2, loc.Y + (sz.Height - Me.Height) \ 2)
    End Sub

End Class
