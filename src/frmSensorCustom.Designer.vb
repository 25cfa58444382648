<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSensorCustom
    Inherits System.Windows.Forms.Form

End Class
