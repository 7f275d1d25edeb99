Partial Class FormSim
    Inherits System.Windows.Forms.Form

    Friend WithEvents 標的ミサイルの発射地点を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonHelp As MDSimulator12.ButtonNF
    Friend WithEvents NudCSVItv As MDSimulator12.NumericUpDownNK
    Friend WithEvents Label35 As System.Windows.Forms.Label
End Class
