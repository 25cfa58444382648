<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReport))
        Me.pnlPagina = New System.Windows.Forms.Panel
        Me.picPagina = New System.Windows.Forms.PictureBox
        Me.btnStampa = New System.Windows.Forms.Button
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnChiudi = New System.Windows.Forms.Button
        Me.pnlPagina.SuspendLayout()
        CType(Me.picPagina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPagina
        '
        resources.ApplyResources(Me.pnlPagina, "pnlPagina")
        Me.pnlPagina.AutoScroll = True
        Me.pnlPagina.Controls.Add(Me.picPagina)
        Me.pnlPagina.Name = "pnlPagina"
        '
        'picPagina
        '
        resources.ApplyResources(Me.picPagina, "picPagina")
        Me.picPagina.Name = "picPagina"
        Me.picPagina.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPagina.TabStop = False
        '
        'btnStampa
        '
        resources.ApplyResources(Me.btnStampa, "btnStampa")
        Me.btnStampa.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        resources.ApplyResources(Me.btnSalva, "btnSalva")
        Me.btnSalva.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnChiudi
        '
        resources.ApplyResources(Me.btnChiudi, "btnChiudi")
        Me.btnChiudi.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnChiudi.Image = My.Resources.annulla_trasp
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.UseVisualStyleBackColor = True
        '
        'frmReport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.background_window
        Me.CancelButton = Me.btnChiudi
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.btnStampa)
        Me.Controls.Add(Me.pnlPagina)
        Me.MinimizeBox = False
        Me.Name = "frmReport"
        Me.pnlPagina.ResumeLayout(False)
        Me.pnlPagina.PerformLayout()
        CType(Me.picPagina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPagina As System.Windows.Forms.Panel
    Friend WithEvents picPagina As System.Windows.Forms.PictureBox
    Friend WithEvents btnStampa As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
End Class
