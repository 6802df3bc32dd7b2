Namespace OblaLix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHost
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHost))
        Me.activateWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.interneterrorLabel = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'activateWebBrowser
        '
        Me.activateWebBrowser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.activateWebBrowser.Location = New System.Drawing.Point(6, 4)
        Me.activateWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.activateWebBrowser.Name = "activateWebBrowser"
        Me.activateWebBrowser.ScriptErrorsSuppressed = True
        Me.activateWebBrowser.ScrollBarsEnabled = False
        Me.activateWebBrowser.Size = New System.Drawing.Size(214, 177)
        Me.activateWebBrowser.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.My.Resources.logoblue
        Me.PictureBox1.InitialImage = Global.My.Resources.logoblue
        Me.PictureBox1.Location = New System.Drawing.Point(117, 192)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(103, 82)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'interneterrorLabel
        '
        Me.interneterrorLabel.AutoSize = True
        Me.interneterrorLabel.Location = New System.Drawing.Point(5, 79)
        Me.interneterrorLabel.Name = "interneterrorLabel"
        Me.interneterrorLabel.Size = New System.Drawing.Size(216, 15)
        Me.interneterrorLabel.TabIndex = 3
        Me.interneterrorLabel.Text = "Please connect to the internet to register."
        Me.interneterrorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.interneterrorLabel.Visible = False
        '
        'ActivateProgram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(226, 185)
        Me.Controls.Add(Me.interneterrorLabel)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.activateWebBrowser)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActivateProgram"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents activateWebBrowser As WebBrowser
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents interneterrorLabel As Label
End Class
End Namespace
