Namespace OblaLix
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents InsertToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents deleteoldfilesLinkLabel As LinkLabel
    Friend WithEvents FeedbackToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents helloWebBrowser As WebBrowser
    Friend WithEvents thumbnailsizeComboBox As ComboBox
    Friend WithEvents refreshingLabel As Label
    Friend WithEvents prompt1panel As PictureBox
    Friend WithEvents prompt2panel As PictureBox
    Friend WithEvents prompt3panel As PictureBox
    Friend WithEvents treeviewpromptpanel As PictureBox
    Friend WithEvents sortpromptpanel As PictureBox
    Friend WithEvents ShowPromptToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents CheckBoxHeaderCellmain As DataGridViewCheckBoxHeaderCell
End Class
End Namespace
