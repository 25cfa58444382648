<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScala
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScala))
        Me.Label1 = New System.Windows.Forms.Label
        Me.numInizio = New System.Windows.Forms.NumericUpDown
        Me.lblUnitInizio = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.numFine = New System.Windows.Forms.NumericUpDown
        Me.lblUnitFine = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        CType(Me.numInizio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'numInizio
        '
        resources.ApplyResources(Me.numInizio, "numInizio")
        Me.numInizio.Name = "numInizio"
        '
        'lblUnitInizio
        '
        resources.ApplyResources(Me.lblUnitInizio, "lblUnitInizio")
        Me.lblUnitInizio.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitInizio.Name = "lblUnitInizio"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'numFine
        '
        resources.ApplyResources(Me.numFine, "numFine")
        Me.numFine.Name = "numFine"
        '
        'lblUnitFine
        '
        resources.ApplyResources(Me.lblUnitFine, "lblUnitFine")
        Me.lblUnitFine.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitFine.Name = "lblUnitFine"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Image = My.Resources.ok_trasp
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        resources.ApplyResources(Me.btnAnnulla, "btnAnnulla")
        Me.btnAnnulla.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnAnnulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.annulla_trasp
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'frmScala
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.background_window
        Me.CancelButton = Me.btnAnnulla
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblUnitFine)
        Me.Controls.Add(Me.numFine)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblUnitInizio)
        Me.Controls.Add(Me.numInizio)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmScala"
        CType(Me.numInizio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numInizio As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnitInizio As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numFine As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnitFine As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
End Class
