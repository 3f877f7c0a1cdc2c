<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class controlForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOpenChart = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnOpenChart
        '
        Me.btnOpenChart.Location = New System.Drawing.Point(12, 12)
        Me.btnOpenChart.Name = "btnOpenChart"
        Me.btnOpenChart.Size = New System.Drawing.Size(180, 30)
        Me.btnOpenChart.TabIndex = 0
        Me.btnOpenChart.Text = "Open Chart Tools"
        '
        'controlForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(204, 54)
        Me.Controls.Add(Me.btnOpenChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "controlForm"
        Me.Text = "Chart Tools"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOpenChart As System.Windows.Forms.Button

End Class
