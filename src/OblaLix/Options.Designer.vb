Namespace OblaLix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Options))
        Me.optionsTabControl = New System.Windows.Forms.TabControl()
        Me.filetypesTabPage = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.jpgCheckBox = New System.Windows.Forms.CheckBox()
        Me.m4aCheckBox = New System.Windows.Forms.CheckBox()
        Me.wavCheckBox = New System.Windows.Forms.CheckBox()
        Me.mp3CheckBox = New System.Windows.Forms.CheckBox()
        Me.wmaCheckBox = New System.Windows.Forms.CheckBox()
        Me.aviCheckBox = New System.Windows.Forms.CheckBox()
        Me.movCheckBox = New System.Windows.Forms.CheckBox()
        Me.mp4CheckBox = New System.Windows.Forms.CheckBox()
        Me.tifCheckBox = New System.Windows.Forms.CheckBox()
        Me.rawCheckBox = New System.Windows.Forms.CheckBox()
        Me.psdCheckBox = New System.Windows.Forms.CheckBox()
        Me.bmpCheckBox = New System.Windows.Forms.CheckBox()
        Me.pngCheckBox = New System.Windows.Forms.CheckBox()
        Me.gifCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.directoriesTabPage = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.showselecteddirectoriesCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.showavailablefilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.showselectedfilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.previewTabPage = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.showduplicatetableCheckBox = New System.Windows.Forms.CheckBox()
        Me.showmediadetailsCheckBox = New System.Windows.Forms.CheckBox()
        Me.showtableviewCheckBox = New System.Windows.Forms.CheckBox()
        Me.helpTabPage = New System.Windows.Forms.TabPage()
        Me.showpromptsCheckBox = New System.Windows.Forms.CheckBox()
        Me.okButton = New System.Windows.Forms.Button()
        Me.cancelButton = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.optionsTabControl.SuspendLayout()
        Me.filetypesTabPage.SuspendLayout()
        Me.directoriesTabPage.SuspendLayout()
        Me.previewTabPage.SuspendLayout()
        Me.helpTabPage.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optionsTabControl
        '
        Me.optionsTabControl.Controls.Add(Me.filetypesTabPage)
        Me.optionsTabControl.Controls.Add(Me.directoriesTabPage)
        Me.optionsTabControl.Controls.Add(Me.previewTabPage)
        Me.optionsTabControl.Controls.Add(Me.helpTabPage)
        Me.optionsTabControl.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionsTabControl.Location = New System.Drawing.Point(2, 3)
        Me.optionsTabControl.Name = "optionsTabControl"
        Me.optionsTabControl.SelectedIndex = 0
        Me.optionsTabControl.Size = New System.Drawing.Size(520, 311)
        Me.optionsTabControl.TabIndex = 0
        '
        'filetypesTabPage
        '
        Me.filetypesTabPage.Controls.Add(Me.Label2)
        Me.filetypesTabPage.Controls.Add(Me.Label1)
        Me.filetypesTabPage.Controls.Add(Me.Label13)
        Me.filetypesTabPage.Controls.Add(Me.Label18)
        Me.filetypesTabPage.Controls.Add(Me.Label17)
        Me.filetypesTabPage.Controls.Add(Me.Label16)
        Me.filetypesTabPage.Controls.Add(Me.jpgCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.m4aCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.wavCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.mp3CheckBox)
        Me.filetypesTabPage.Controls.Add(Me.wmaCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.aviCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.movCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.mp4CheckBox)
        Me.filetypesTabPage.Controls.Add(Me.tifCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.rawCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.psdCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.bmpCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.pngCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.gifCheckBox)
        Me.filetypesTabPage.Controls.Add(Me.Label14)
        Me.filetypesTabPage.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filetypesTabPage.Location = New System.Drawing.Point(4, 28)
        Me.filetypesTabPage.Name = "filetypesTabPage"
        Me.filetypesTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.filetypesTabPage.Size = New System.Drawing.Size(512, 279)
        Me.filetypesTabPage.TabIndex = 1
        Me.filetypesTabPage.Text = "file  types"
        Me.filetypesTabPage.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(19, 118)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(473, 2)
        Me.Label2.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 18)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "photos:"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(19, 48)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(473, 2)
        Me.Label13.TabIndex = 30
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(20, 250)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 18)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "m4a"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(20, 298)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 18)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "avi"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(20, 332)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 18)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "mov"
        '
        'jpgCheckBox
        '
        Me.jpgCheckBox.AutoSize = True
        Me.jpgCheckBox.Checked = True
        Me.jpgCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.jpgCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.jpgCheckBox.Location = New System.Drawing.Point(20, 27)
        Me.jpgCheckBox.Name = "jpgCheckBox"
        Me.jpgCheckBox.Size = New System.Drawing.Size(104, 22)
        Me.jpgCheckBox.TabIndex = 3
        Me.jpgCheckBox.Text = "jpg, jpeg"
        Me.jpgCheckBox.UseVisualStyleBackColor = True
        '
        'm4aCheckBox
        '
        Me.m4aCheckBox.AutoSize = True
        Me.m4aCheckBox.Checked = True
        Me.m4aCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.m4aCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.m4aCheckBox.Location = New System.Drawing.Point(83, 245)
        Me.m4aCheckBox.Name = "m4aCheckBox"
        Me.m4aCheckBox.Size = New System.Drawing.Size(55, 22)
        Me.m4aCheckBox.TabIndex = 17
        Me.m4aCheckBox.Text = "m4a"
        Me.m4aCheckBox.UseVisualStyleBackColor = True
        '
        'wavCheckBox
        '
        Me.wavCheckBox.AutoSize = True
        Me.wavCheckBox.Checked = True
        Me.wavCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.wavCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.wavCheckBox.Location = New System.Drawing.Point(83, 277)
        Me.wavCheckBox.Name = "wavCheckBox"
        Me.wavCheckBox.Size = New System.Drawing.Size(55, 22)
        Me.wavCheckBox.TabIndex = 19
        Me.wavCheckBox.Text = "wav"
        Me.wavCheckBox.UseVisualStyleBackColor = True
        '
        'mp3CheckBox
        '
        Me.mp3CheckBox.AutoSize = True
        Me.mp3CheckBox.Checked = True
        Me.mp3CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mp3CheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.mp3CheckBox.Location = New System.Drawing.Point(20, 277)
        Me.mp3CheckBox.Name = "mp3CheckBox"
        Me.mp3CheckBox.Size = New System.Drawing.Size(55, 22)
        Me.mp3CheckBox.TabIndex = 18
        Me.mp3CheckBox.Text = "mp3"
        Me.mp3CheckBox.UseVisualStyleBackColor = True
        '
        'wmaCheckBox
        '
        Me.wmaCheckBox.AutoSize = True
        Me.wmaCheckBox.Checked = True
        Me.wmaCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.wmaCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.wmaCheckBox.Location = New System.Drawing.Point(83, 310)
        Me.wmaCheckBox.Name = "wmaCheckBox"
        Me.wmaCheckBox.Size = New System.Drawing.Size(59, 22)
        Me.wmaCheckBox.TabIndex = 21
        Me.wmaCheckBox.Text = "wma"
        Me.wmaCheckBox.UseVisualStyleBackColor = True
        '
        'aviCheckBox
        '
        Me.aviCheckBox.AutoSize = True
        Me.aviCheckBox.Checked = True
        Me.aviCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.aviCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.aviCheckBox.Location = New System.Drawing.Point(83, 293)
        Me.aviCheckBox.Name = "aviCheckBox"
        Me.aviCheckBox.Size = New System.Drawing.Size(53, 22)
        Me.aviCheckBox.TabIndex = 23
        Me.aviCheckBox.Text = "avi"
        Me.aviCheckBox.UseVisualStyleBackColor = True
        '
        'movCheckBox
        '
        Me.movCheckBox.AutoSize = True
        Me.movCheckBox.Checked = True
        Me.movCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.movCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.movCheckBox.Location = New System.Drawing.Point(83, 326)
        Me.movCheckBox.Name = "movCheckBox"
        Me.movCheckBox.Size = New System.Drawing.Size(64, 22)
        Me.movCheckBox.TabIndex = 20
        Me.movCheckBox.Text = "mov"
        Me.movCheckBox.UseVisualStyleBackColor = True
        '
        'mp4CheckBox
        '
        Me.mp4CheckBox.AutoSize = True
        Me.mp4CheckBox.Checked = True
        Me.mp4CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mp4CheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.mp4CheckBox.Location = New System.Drawing.Point(20, 310)
        Me.mp4CheckBox.Name = "mp4CheckBox"
        Me.mp4CheckBox.Size = New System.Drawing.Size(60, 22)
        Me.mp4CheckBox.TabIndex = 22
        Me.mp4CheckBox.Text = "mp4"
        Me.mp4CheckBox.UseVisualStyleBackColor = True
        '
        'tifCheckBox
        '
        Me.tifCheckBox.AutoSize = True
        Me.tifCheckBox.Checked = True
        Me.tifCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tifCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tifCheckBox.Location = New System.Drawing.Point(20, 211)
        Me.tifCheckBox.Name = "tifCheckBox"
        Me.tifCheckBox.Size = New System.Drawing.Size(133, 22)
        Me.tifCheckBox.TabIndex = 14
        Me.tifCheckBox.Text = "tif, tiff, tiff-fx"
        Me.tifCheckBox.UseVisualStyleBackColor = True
        '
        'rawCheckBox
        '
        Me.rawCheckBox.AutoSize = True
        Me.rawCheckBox.Checked = True
        Me.rawCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rawCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rawCheckBox.Location = New System.Drawing.Point(20, 178)
        Me.rawCheckBox.Name = "rawCheckBox"
        Me.rawCheckBox.Size = New System.Drawing.Size(141, 22)
        Me.rawCheckBox.TabIndex = 12
        Me.rawCheckBox.Text = "raw, cr3, crw, nef"
        Me.rawCheckBox.UseVisualStyleBackColor = True
        '
        'psdCheckBox
        '
        Me.psdCheckBox.AutoSize = True
        Me.psdCheckBox.Checked = True
        Me.psdCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.psdCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.psdCheckBox.Location = New System.Drawing.Point(210, 26)
        Me.psdCheckBox.Name = "psdCheckBox"
        Me.psdCheckBox.Size = New System.Drawing.Size(72, 22)
        Me.psdCheckBox.TabIndex = 5
        Me.psdCheckBox.Text = "psd"
        Me.psdCheckBox.UseVisualStyleBackColor = True
        '
        'bmpCheckBox
        '
        Me.bmpCheckBox.AutoSize = True
        Me.bmpCheckBox.Checked = True
        Me.bmpCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.bmpCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.bmpCheckBox.Location = New System.Drawing.Point(210, 108)
        Me.bmpCheckBox.Name = "bmpCheckBox"
        Me.bmpCheckBox.Size = New System.Drawing.Size(71, 22)
        Me.bmpCheckBox.TabIndex = 9
        Me.bmpCheckBox.Text = "bmp"
        Me.bmpCheckBox.UseVisualStyleBackColor = True
        '
        'pngCheckBox
        '
        Me.pngCheckBox.AutoSize = True
        Me.pngCheckBox.Checked = True
        Me.pngCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.pngCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pngCheckBox.Location = New System.Drawing.Point(19, 142)
        Me.pngCheckBox.Name = "pngCheckBox"
        Me.pngCheckBox.Size = New System.Drawing.Size(77, 22)
        Me.pngCheckBox.TabIndex = 11
        Me.pngCheckBox.Text = "png"
        Me.pngCheckBox.UseVisualStyleBackColor = True
        '
        'gifCheckBox
        '
        Me.gifCheckBox.AutoSize = True
        Me.gifCheckBox.Checked = True
        Me.gifCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.gifCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.gifCheckBox.Location = New System.Drawing.Point(19, 74)
        Me.gifCheckBox.Name = "gifCheckBox"
        Me.gifCheckBox.Size = New System.Drawing.Size(71, 22)
        Me.gifCheckBox.TabIndex = 7
        Me.gifCheckBox.Text = "gif"
        Me.gifCheckBox.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(19, 217)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(473, 2)
        Me.Label14.TabIndex = 29
        '
        'directoriesTabPage
        '
        Me.directoriesTabPage.Controls.Add(Me.Label11)
        Me.directoriesTabPage.Controls.Add(Me.Label12)
        Me.directoriesTabPage.Controls.Add(Me.showselecteddirectoriesCheckBox)
        Me.directoriesTabPage.Controls.Add(Me.Label5)
        Me.directoriesTabPage.Controls.Add(Me.Label4)
        Me.directoriesTabPage.Controls.Add(Me.Label3)
        Me.directoriesTabPage.Controls.Add(Me.showavailablefilesCheckBox)
        Me.directoriesTabPage.Controls.Add(Me.showselectedfilesCheckBox)
        Me.directoriesTabPage.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.directoriesTabPage.Location = New System.Drawing.Point(4, 28)
        Me.directoriesTabPage.Name = "directoriesTabPage"
        Me.directoriesTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.directoriesTabPage.Size = New System.Drawing.Size(512, 279)
        Me.directoriesTabPage.TabIndex = 0
        Me.directoriesTabPage.Text = "file navigation"
        Me.directoriesTabPage.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(127, 18)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "my directories:"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(19, 48)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(473, 2)
        Me.Label12.TabIndex = 40
        '
        'showselecteddirectoriesCheckBox
        '
        Me.showselecteddirectoriesCheckBox.AutoSize = True
        Me.showselecteddirectoriesCheckBox.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showselecteddirectoriesCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.showselecteddirectoriesCheckBox.Location = New System.Drawing.Point(20, 150)
        Me.showselecteddirectoriesCheckBox.Name = "showselecteddirectoriesCheckBox"
        Me.showselecteddirectoriesCheckBox.Size = New System.Drawing.Size(371, 22)
        Me.showselecteddirectoriesCheckBox.TabIndex = 35
        Me.showselecteddirectoriesCheckBox.Text = "selected directories (!this reacts drastic; use carefully)"
        Me.showselecteddirectoriesCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.showselecteddirectoriesCheckBox.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 18)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "tabs to show:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(19, 118)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(473, 2)
        Me.Label4.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "files:"
        '
        'showavailablefilesCheckBox
        '
        Me.showavailablefilesCheckBox.AutoSize = True
        Me.showavailablefilesCheckBox.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showavailablefilesCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.showavailablefilesCheckBox.Location = New System.Drawing.Point(20, 92)
        Me.showavailablefilesCheckBox.Name = "showavailablefilesCheckBox"
        Me.showavailablefilesCheckBox.Size = New System.Drawing.Size(155, 22)
        Me.showavailablefilesCheckBox.TabIndex = 2
        Me.showavailablefilesCheckBox.Text = "available files"
        Me.showavailablefilesCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.showavailablefilesCheckBox.UseVisualStyleBackColor = True
        '
        'showselectedfilesCheckBox
        '
        Me.showselectedfilesCheckBox.AutoSize = True
        Me.showselectedfilesCheckBox.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showselectedfilesCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.showselectedfilesCheckBox.Location = New System.Drawing.Point(20, 120)
        Me.showselectedfilesCheckBox.Name = "showselectedfilesCheckBox"
        Me.showselectedfilesCheckBox.Size = New System.Drawing.Size(155, 22)
        Me.showselectedfilesCheckBox.TabIndex = 3
        Me.showselectedfilesCheckBox.Text = "selected files"
        Me.showselectedfilesCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.showselectedfilesCheckBox.UseVisualStyleBackColor = True
        '
        'previewTabPage
        '
        Me.previewTabPage.Controls.Add(Me.Label10)
        Me.previewTabPage.Controls.Add(Me.Label8)
        Me.previewTabPage.Controls.Add(Me.Label9)
        Me.previewTabPage.Controls.Add(Me.Label6)
        Me.previewTabPage.Controls.Add(Me.Label7)
        Me.previewTabPage.Controls.Add(Me.showduplicatetableCheckBox)
        Me.previewTabPage.Controls.Add(Me.showmediadetailsCheckBox)
        Me.previewTabPage.Controls.Add(Me.showtableviewCheckBox)
        Me.previewTabPage.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.previewTabPage.Location = New System.Drawing.Point(4, 28)
        Me.previewTabPage.Name = "previewTabPage"
        Me.previewTabPage.Size = New System.Drawing.Size(512, 279)
        Me.previewTabPage.TabIndex = 5
        Me.previewTabPage.Text = "config"
        Me.previewTabPage.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 18)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "config:"
        Me.Label10.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(19, 48)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(473, 2)
        Me.Label8.TabIndex = 38
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 18)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "thumbnails"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(19, 48)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(473, 2)
        Me.Label6.TabIndex = 36
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 18)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "views:"
        '
        'showduplicatetableCheckBox
        '
        Me.showduplicatetableCheckBox.AutoSize = True
        Me.showduplicatetableCheckBox.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showduplicatetableCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.showduplicatetableCheckBox.Location = New System.Drawing.Point(20, 92)
        Me.showduplicatetableCheckBox.Name = "showduplicatetableCheckBox"
        Me.showduplicatetableCheckBox.Size = New System.Drawing.Size(157, 22)
        Me.showduplicatetableCheckBox.TabIndex = 0
        Me.showduplicatetableCheckBox.Text = "duplicate files"
        Me.showduplicatetableCheckBox.UseVisualStyleBackColor = True
        Me.showduplicatetableCheckBox.Visible = False
        '
        'showmediadetailsCheckBox
        '
        Me.showmediadetailsCheckBox.AutoSize = True
        Me.showmediadetailsCheckBox.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showmediadetailsCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.showmediadetailsCheckBox.Location = New System.Drawing.Point(20, 155)
        Me.showmediadetailsCheckBox.Name = "showmediadetailsCheckBox"
        Me.showmediadetailsCheckBox.Size = New System.Drawing.Size(177, 22)
        Me.showmediadetailsCheckBox.TabIndex = 2
        Me.showmediadetailsCheckBox.Text = "media details table"
        Me.showmediadetailsCheckBox.UseVisualStyleBackColor = True
        '
        'showtableviewCheckBox
        '
        Me.showtableviewCheckBox.AutoSize = True
        Me.showtableviewCheckBox.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showtableviewCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.showtableviewCheckBox.Location = New System.Drawing.Point(20, 120)
        Me.showtableviewCheckBox.Name = "showtableviewCheckBox"
        Me.showtableviewCheckBox.Size = New System.Drawing.Size(151, 22)
        Me.showtableviewCheckBox.TabIndex = 1
        Me.showtableviewCheckBox.Text = "main directories"
        Me.showtableviewCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.showtableviewCheckBox.UseVisualStyleBackColor = True
        '
        'helpTabPage
        '
        Me.helpTabPage.Controls.Add(Me.PictureBox1)
        Me.helpTabPage.Controls.Add(Me.showpromptsCheckBox)
        Me.helpTabPage.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.helpTabPage.Location = New System.Drawing.Point(4, 28)
        Me.helpTabPage.Name = "helpTabPage"
        Me.helpTabPage.Size = New System.Drawing.Size(512, 279)
        Me.helpTabPage.TabIndex = 6
        Me.helpTabPage.Text = "help"
        Me.helpTabPage.UseVisualStyleBackColor = True
        '
        'showpromptsCheckBox
        '
        Me.showpromptsCheckBox.AutoSize = True
        Me.showpromptsCheckBox.Checked = True
        Me.showpromptsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.showpromptsCheckBox.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showpromptsCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.showpromptsCheckBox.Location = New System.Drawing.Point(21, 5)
        Me.showpromptsCheckBox.Name = "showpromptsCheckBox"
        Me.showpromptsCheckBox.Size = New System.Drawing.Size(83, 22)
        Me.showpromptsCheckBox.TabIndex = 2
        Me.showpromptsCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.showpromptsCheckBox.UseVisualStyleBackColor = True
        '
        'okButton
        '
        Me.okButton.Location = New System.Drawing.Point(452, 320)
        Me.okButton.Name = "okButton"
        Me.okButton.Size = New System.Drawing.Size(70, 26)
        Me.okButton.TabIndex = 1
        Me.okButton.Text = "ok"
        Me.okButton.UseVisualStyleBackColor = True
        '
        'cancelButton
        '
        Me.cancelButton.Location = New System.Drawing.Point(376, 320)
        Me.cancelButton.Name = "cancelButton"
        Me.cancelButton.Size = New System.Drawing.Size(70, 26)
        Me.cancelButton.TabIndex = 2
        Me.cancelButton.Text = "cancel"
        Me.cancelButton.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 37)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(509, 239)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(525, 350)
        Me.Controls.Add(Me.cancelButton)
        Me.Controls.Add(Me.okButton)
        Me.Controls.Add(Me.optionsTabControl)
        Me.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(7680, 4320)
        Me.MinimumSize = New System.Drawing.Size(540, 384)
        Me.Name = "Options"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.optionsTabControl.ResumeLayout(False)
        Me.filetypesTabPage.ResumeLayout(False)
        Me.filetypesTabPage.PerformLayout()
        Me.directoriesTabPage.ResumeLayout(False)
        Me.directoriesTabPage.PerformLayout()
        Me.previewTabPage.ResumeLayout(False)
        Me.previewTabPage.PerformLayout()
        Me.helpTabPage.ResumeLayout(False)
        Me.helpTabPage.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents optionsTabControl As TabControl
    Friend WithEvents filetypesTabPage As TabPage
    Friend WithEvents directoriesTabPage As TabPage
    Friend WithEvents previewTabPage As TabPage
    Friend WithEvents helpTabPage As TabPage
    Friend WithEvents Label13 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents jpgCheckBox As CheckBox
    Friend WithEvents m4aCheckBox As CheckBox
    Friend WithEvents wavCheckBox As CheckBox
    Friend WithEvents mp3CheckBox As CheckBox
    Friend WithEvents wmaCheckBox As CheckBox
    Friend WithEvents aviCheckBox As CheckBox
    Friend WithEvents movCheckBox As CheckBox
    Friend WithEvents mp4CheckBox As CheckBox
    Friend WithEvents tifCheckBox As CheckBox
    Friend WithEvents rawCheckBox As CheckBox
    Friend WithEvents psdCheckBox As CheckBox
    Friend WithEvents bmpCheckBox As CheckBox
    Friend WithEvents pngCheckBox As CheckBox
    Friend WithEvents gifCheckBox As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents okButton As Button
    Friend WithEvents cancelButton As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents showpromptsCheckBox As CheckBox
    Friend WithEvents showavailablefilesCheckBox As CheckBox
    Friend WithEvents showselectedfilesCheckBox As CheckBox
    Friend WithEvents showduplicatetableCheckBox As CheckBox
    Friend WithEvents showmediadetailsCheckBox As CheckBox
    Friend WithEvents showtableviewCheckBox As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents showselecteddirectoriesCheckBox As CheckBox
    Friend WithEvents PictureBox1 As PictureBox
End Class
End Namespace
