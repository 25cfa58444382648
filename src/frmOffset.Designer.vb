<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOffset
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOffset))
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnOutScale = New System.Windows.Forms.Button
        Me.lblUnitOffset = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.numOffset = New System.Windows.Forms.NumericUpDown
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnReadT121 = New System.Windows.Forms.Button
        CType(Me.numOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.AccessibleDescription = Nothing
        Me.Button1.AccessibleName = Nothing
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Image = My.Resources.annulla_trasp
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnOutScale
        '
        Me.btnOutScale.AccessibleDescription = Nothing
        Me.btnOutScale.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOutScale, "btnOutScale")
        Me.btnOutScale.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnOutScale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOutScale.Image = My.Resources.ok_trasp
        Me.btnOutScale.Name = "btnOutScale"
        Me.btnOutScale.UseVisualStyleBackColor = True
        '
        'lblUnitOffset
        '
        Me.lblUnitOffset.AccessibleDescription = Nothing
        Me.lblUnitOffset.AccessibleName = Nothing
        resources.ApplyResources(Me.lblUnitOffset, "lblUnitOffset")
        Me.lblUnitOffset.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitOffset.ForeColor = System.Drawing.Color.Black
        Me.lblUnitOffset.Name = "lblUnitOffset"
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = Nothing
        Me.Label11.AccessibleName = Nothing
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Name = "Label11"
        '
        'numOffset
        '
        Me.numOffset.AccessibleDescription = Nothing
        Me.numOffset.AccessibleName = Nothing
        resources.ApplyResources(Me.numOffset, "numOffset")
        Me.numOffset.BackColor = System.Drawing.Color.WhiteSmoke
        Me.numOffset.DecimalPlaces = 2
        Me.numOffset.ForeColor = System.Drawing.Color.Black
        Me.numOffset.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numOffset.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.numOffset.Minimum = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        Me.numOffset.Name = "numOffset"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'btnReadT121
        '
        Me.btnReadT121.AccessibleDescription = Nothing
        Me.btnReadT121.AccessibleName = Nothing
        resources.ApplyResources(Me.btnReadT121, "btnReadT121")
        Me.btnReadT121.BackgroundImage = My.Resources.sfondo_pulsanti
        Me.btnReadT121.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReadT121.Name = "btnReadT121"
        Me.btnReadT121.UseVisualStyleBackColor = True
        '
        'frmOffset
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.background_window
        Me.Controls.Add(Me.btnReadT121)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnOutScale)
        Me.Controls.Add(Me.lblUnitOffset)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.numOffset)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOffset"
        CType(Me.numOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnOutScale As System.Windows.Forms.Button
    Friend WithEvents lblUnitOffset As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents numOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnReadT121 As System.Windows.Forms.Button
End Class
