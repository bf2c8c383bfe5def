<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ppcAnteprima = New System.Windows.Forms.PrintPreviewControl()
        Me.tsBarra = New System.Windows.Forms.ToolStrip()
        Me.cmdStampa = New System.Windows.Forms.ToolStripButton()
        Me.tsBarra.SuspendLayout()
        Me.SuspendLayout()
        '
        'ppcAnteprima
        '
        Me.ppcAnteprima.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppcAnteprima.Name = "ppcAnteprima"
        Me.ppcAnteprima.TabIndex = 0
        Me.ppcAnteprima.Zoom = 0.5R
        '
        'tsBarra
        '
        Me.tsBarra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdStampa})
        Me.tsBarra.Name = "tsBarra"
        Me.tsBarra.TabIndex = 1
        '
        'cmdStampa
        '
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Text = "Stampa"
        '
        'frmPrintPreview
        '
        Me.ClientSize = New System.Drawing.Size(900, 650)
        Me.Controls.Add(Me.ppcAnteprima)
        Me.Controls.Add(Me.tsBarra)
        Me.Name = "frmPrintPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tsBarra.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ppcAnteprima As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents tsBarra As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdStampa As System.Windows.Forms.ToolStripButton
End Class
