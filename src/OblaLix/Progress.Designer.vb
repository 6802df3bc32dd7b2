Namespace OblaLix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgressForm))
        Me.cancelproressButton = New System.Windows.Forms.Button()
        Me.mainProgressBar = New System.Windows.Forms.ProgressBar()
        Me.progressreportLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cancelproressButton
        '
        Me.cancelproressButton.Location = New System.Drawing.Point(16, 88)
        Me.cancelproressButton.Margin = New System.Windows.Forms.Padding(2)
        Me.cancelproressButton.Name = "cancelproressButton"
        Me.cancelproressButton.Size = New System.Drawing.Size(140, 30)
        Me.cancelproressButton.TabIndex = 1
        Me.cancelproressButton.Text = "X  Cancel"
        Me.cancelproressButton.UseVisualStyleBackColor = True
        '
        'mainProgressBar
        '
        Me.mainProgressBar.Location = New System.Drawing.Point(16, 24)
        Me.mainProgressBar.Margin = New System.Windows.Forms.Padding(2)
        Me.mainProgressBar.Name = "mainProgressBar"
        Me.mainProgressBar.Size = New System.Drawing.Size(722, 15)
        Me.mainProgressBar.TabIndex = 4
        '
        'progressreportLabel
        '
        Me.progressreportLabel.AutoSize = True
        Me.progressreportLabel.Location = New System.Drawing.Point(13, 4)
        Me.progressreportLabel.Name = "progressreportLabel"
        Me.progressreportLabel.Size = New System.Drawing.Size(17, 17)
        Me.progressreportLabel.TabIndex = 5
        '
        'Progress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(751, 132)
        Me.Controls.Add(Me.progressreportLabel)
        Me.Controls.Add(Me.cancelproressButton)
        Me.Controls.Add(Me.mainProgressBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Progress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Progress"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancelproressButton As Button
    Friend WithEvents mainProgressBar As ProgressBar
    Friend WithEvents progressreportLabel As Label
End Class
End Namespace
