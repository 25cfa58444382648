''' <summary>
''' A bank of eight DIP switches, 1 to 8 from left to right; switch n is bit n - 1 of the byte
''' that setDIP shows and value gives back.
''' </summary>
Public Class ucDratefenDIPSW1
    Inherits UserControl

    Private sw(7) As CheckBox

    Public Sub New()
        For i As Integer = 0 To 7
            sw(i) = New CheckBox()
            sw(i).Text = CStr(i + 1)
            sw(i).CheckAlign = ContentAlignment.TopCenter
            sw(i).TextAlign = ContentAlignment.BottomCenter
            sw(i).Location = New Point(i * 24, 0)
            sw(i).Size = New Size(24, 40)
            Controls.Add(sw(i))
        Next
        Size = New Size(192, 40)
    End Sub

    Public Sub setDIP(ByVal n As Integer)
        For i As Integer = 0 To 7
            sw(i).Checked = (n And (1 << i)) <> 0
        Next
    End Sub

    Public ReadOnly Property value() As Integer
        Get
            Dim v As Integer = 0
            For i As Integer = 0 To 7
                If sw(i).Checked Then v = v Or (1 << i)
            Next
            Return v
        End Get
    End Property

End Class
