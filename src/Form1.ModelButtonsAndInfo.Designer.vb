Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Data2ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Data2CMCopySelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Data2CMCopyAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Data2CMPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataCMSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblIsoterm2 As System.Windows.Forms.Label
    Friend WithEvents lblCurrIso2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents EC2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents EC1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Info As System.Windows.Forms.TabPage
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents About1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gvResultTab1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvResultTab11 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ButtonSolutionModel2 As System.Windows.Forms.Button
    Friend WithEvents ButtonSolutionModel1 As System.Windows.Forms.Button
    Friend WithEvents ButtonStartModel2 As System.Windows.Forms.Button
    Friend WithEvents ButtonStartModel1 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents EC11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents colll1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dcoll2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coll3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label

    Public Shared ChartDesc As New Dictionary(Of String, String())

End Class
