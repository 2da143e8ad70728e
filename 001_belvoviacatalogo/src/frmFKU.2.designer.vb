Imports belvovia.controles

Partial Class frmFKU
    Inherits belvovia.controles.frmBaseA

    Friend WithEvents rApt As Label
    Friend WithEvents rVzu As Label
    Friend WithEvents txtAPT As mCaja
    Friend WithEvents txtVZU As mCaja
    Friend WithEvents lblApt As Label
    Friend WithEvents lblApt_u As Label
    Friend WithEvents lblVzu As Label
    Friend WithEvents lblVzu_u As Label
    Friend WithEvents pnDatos As Panel
    Friend WithEvents picFKU As PictureBox
    Friend WithEvents pnFiltro As Panel
    Friend WithEvents btnUXAH13 As CheckBox
    Friend WithEvents btnUXAH14 As CheckBox
    Friend WithEvents dgModels As miDGW
    Friend WithEvents pnCalculo As Panel
    Friend WithEvents btnCalculoFil As Button
    Friend WithEvents pnFilcode As Panel
    Friend WithEvents pnFILCalculo As miPanelTitulo
    Friend WithEvents btnFIL As Button
    Friend WithEvents lblFILtexto As Label
    Friend WithEvents lblFILcode As TextBox
    Friend WithEvents btnFDQJ As Button
    Friend WithEvents lblFDQJtexto As Label
    Friend WithEvents lblFDQJcode As TextBox
    Friend WithEvents pnFKUcode As Panel
    Friend WithEvents lblFKUcode As TextBox
    Friend WithEvents lblFKUtexto As Label
    Friend WithEvents btnFKU As Button
    Friend WithEvents btnReset As Button
    Friend WithEvents pnFDQJcode As Panel
    Friend WithEvents pnFPILcode As Panel
    Friend WithEvents btnFPIL As Button
    Friend WithEvents lblFPILtexto As Label
    Friend WithEvents lblFPILcode As TextBox
    Friend WithEvents tsMenu As ToolStrip
    Friend WithEvents tsPB As ToolStripProgressBar
    Friend WithEvents msjTotal As ToolStripLabel
    Friend WithEvents tsInfo As ToolStripButton
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents s2 As ToolStripSeparator
    Friend WithEvents tsFicha As ToolStripButton
    Friend WithEvents tsDocumentos As ToolStripButton
    Friend WithEvents s4 As ToolStripSeparator
    Friend WithEvents tsSalir As ToolStripButton
    Friend WithEvents pnFDAVcode As Panel
    Friend WithEvents btnFDAV As Button
    Friend WithEvents lblFDAVtexto As Label
    Friend WithEvents lblFDAVcode As TextBox
    Friend WithEvents btnUDSH13 As CheckBox
    Friend WithEvents btnUDSH14 As CheckBox
    Friend WithEvents btnUXSH13 As CheckBox
    Friend WithEvents btnUXSH14 As CheckBox
    Friend WithEvents pnFDQJcalculo As Panel
    Friend WithEvents dgDQJ As miDGW
    Friend WithEvents Label2 As Label
    Friend WithEvents btnCalculoDQJ As Button
    Friend WithEvents lblLamasDQJ As Label
    Friend WithEvents cmbLamasDQJ As FlatComboBox
    Friend WithEvents pnFPILcalculo As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents dgPIL As miDGW
End Class
