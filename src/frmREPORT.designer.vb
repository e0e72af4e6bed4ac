Partial Class frmREPORT
    Inherits System.Windows.Forms.Form

    Friend WithEvents panelButtons2 As System.Windows.Forms.Panel
    Friend WithEvents cmdClose2 As System.Windows.Forms.Button
    Friend WithEvents panelEOD As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkFilterSource As System.Windows.Forms.CheckBox
    Friend WithEvents lstSource As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdsall As System.Windows.Forms.Button
    Friend WithEvents cmdsclear As System.Windows.Forms.Button
    Friend WithEvents chkHideCostProfit As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeDeleted As System.Windows.Forms.CheckBox
    Friend WithEvents cboStore As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents panelStore As System.Windows.Forms.Panel
    Friend WithEvents chkInstockReorder As System.Windows.Forms.CheckBox
    Friend WithEvents cboReorder As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkIncludeDeletedOneProduct As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkUseCurrentCost As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optShowParts As System.Windows.Forms.RadioButton
    Friend WithEvents optShowProducts As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
