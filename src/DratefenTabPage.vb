''' <summary>
''' A page of the wizard: the form keeps one of these in TabControl1 at a time.
''' </summary>
Public Class DratefenTabPage
    Inherits TabPage

End Class
