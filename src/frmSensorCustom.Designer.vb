<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSensorCustom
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSensorCustom))
        Me.lblPunti = New System.Windows.Forms.Label
        Me.dgvPunti = New System.Windows.Forms.DataGridView
        Me.colX = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSeg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblGrado = New System.Windows.Forms.Label
        Me.numGrado = New System.Windows.Forms.NumericUpDown
        Me.lblCJC = New System.Windows.Forms.Label
        Me.dgvCJC = New System.Windows.Forms.DataGridView
        Me.colCjcX = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCjcY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.zgGrafico = New ZedGraph.ZedGraphControl
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        CType(Me.dgvPunti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numGrado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCJC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPunti
        '
        resources.ApplyResources(Me.lblPunti, "lblPunti")
        Me.lblPunti.Name = "lblPunti"
        '
        'dgvPunti
        '
        resources.ApplyResources(Me.dgvPunti, "dgvPunti")
        Me.dgvPunti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colX, Me.colY, Me.colSeg})
        Me.dgvPunti.Name = "dgvPunti"
        '
        'colX, colY, colSeg
        '
        resources.ApplyResources(Me.colX, "colX")
        Me.colX.Name = "colX"
        resources.ApplyResources(Me.colY, "colY")
        Me.colY.Name = "colY"
        resources.ApplyResources(Me.colSeg, "colSeg")
        Me.colSeg.Name = "colSeg"
        '
        'lblGrado
        '
        resources.ApplyResources(Me.lblGrado, "lblGrado")
        Me.lblGrado.Name = "lblGrado"
        '
        'numGrado
        '
        resources.ApplyResources(Me.numGrado, "numGrado")
        Me.numGrado.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numGrado.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numGrado.Name = "numGrado"
        Me.numGrado.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblCJC
        '
        resources.ApplyResources(Me.lblCJC, "lblCJC")
        Me.lblCJC.Name = "lblCJC"
        '
        'dgvCJC
        '
        resources.ApplyResources(Me.dgvCJC, "dgvCJC")
        Me.dgvCJC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCjcX, Me.colCjcY})
        Me.dgvCJC.Name = "dgvCJC"
        resources.ApplyResources(Me.colCjcX, "colCjcX")
        Me.colCjcX.Name = "colCjcX"
        resources.ApplyResources(Me.colCjcY, "colCjcY")
        Me.colCjcY.Name = "colCjcY"
        '
        'zgGrafico
        '
        resources.ApplyResources(Me.zgGrafico, "zgGrafico")
        Me.zgGrafico.Name = "zgGrafico"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnOK.Image = My.Resources.ok_trasp
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        resources.ApplyResources(Me.btnAnnulla, "btnAnnulla")
        Me.btnAnnulla.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.annulla_trasp
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'frmSensorCustom
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.background_window
        Me.CancelButton = Me.btnAnnulla
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.zgGrafico)
        Me.Controls.Add(Me.dgvCJC)
        Me.Controls.Add(Me.lblCJC)
        Me.Controls.Add(Me.numGrado)
        Me.Controls.Add(Me.lblGrado)
        Me.Controls.Add(Me.dgvPunti)
        Me.Controls.Add(Me.lblPunti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSensorCustom"
        CType(Me.dgvPunti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numGrado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCJC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPunti As System.Windows.Forms.Label
    Friend WithEvents dgvPunti As System.Windows.Forms.DataGridView
    Friend WithEvents colX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSeg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblGrado As System.Windows.Forms.Label
    Friend WithEvents numGrado As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCJC As System.Windows.Forms.Label
    Friend WithEvents dgvCJC As System.Windows.Forms.DataGridView
    Friend WithEvents colCjcX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCjcY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents zgGrafico As ZedGraph.ZedGraphControl
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
End Class
