Imports belvovia.controles

Partial Class frmDSCL
    Inherits belvovia.controles.frmBaseA

    Friend WithEvents spcGrande As SplitContainer
    Friend WithEvents spnInicio As Panel
    Friend WithEvents pnCalculo As miPanelTitulo
    Friend WithEvents pnDatos As miPanelTitulo
    Friend WithEvents picDSC As PictureBox
    Friend WithEvents spnImg As Panel
    Friend WithEvents visorHtml As WebBrowser
    Friend WithEvents Botonera As controles.miVector
    Friend WithEvents dgModels As miDGW
    Friend WithEvents lblApt As Label
    Friend WithEvents lblApt_u As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents lblLwa_u As Label
    Friend WithEvents lblVzu As Label
    Friend WithEvents lblVzu_u As Label
    Friend WithEvents lblAire As Label
    Friend WithEvents cmbAire As FlatComboBox
    Friend WithEvents lblCompuerta As Label
    Friend WithEvents cmbCompuerta As FlatComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lblL As Label
    Friend WithEvents txtL As mCaja
    Friend WithEvents lblLama As Label
    Friend WithEvents lblTv As Label
    Friend WithEvents lblI As Label
    Friend WithEvents lblXkr As Label
    Friend WithEvents lblXkr_u As Label
    Friend WithEvents lblAtk As Label
    Friend WithEvents lblAtk_u As Label
    Friend WithEvents lblVmax As Label
    Friend WithEvents lblVmax_u As Label
    Friend WithEvents lblX As Label
    Friend WithEvents lblX_u As Label
    Friend WithEvents txtVZU As mCaja
    Friend WithEvents txtTV As mCaja
    Friend WithEvents txtI As mCaja
    Friend WithEvents txtXKR As mCaja
    Friend WithEvents txtATK As mCaja
    Friend WithEvents txtVMAX As mCaja
    Friend WithEvents txtX As mCaja
    Friend WithEvents txtLWA As mCaja
    Friend WithEvents txtAPT As mCaja
    Friend WithEvents tsMenu As ToolStrip
    Friend WithEvents tsPB As ToolStripProgressBar
    Friend WithEvents msjTotal As ToolStripLabel
    Friend WithEvents tsInfo As ToolStripButton
    Friend WithEvents s1 As ToolStripSeparator
    Friend WithEvents tsCalculo As ToolStripButton
    Friend WithEvents tsReset As ToolStripButton
    Friend WithEvents s2 As ToolStripSeparator
    Friend WithEvents tsFiltroSi As ToolStripButton
    Friend WithEvents msjFiltro As ToolStripLabel
    Friend WithEvents tsFiltroNo As ToolStripButton
    Friend WithEvents s3 As ToolStripSeparator
    Friend WithEvents tsConfor As ToolStripButton
    Friend WithEvents tsProyecto As ToolStripButton
    Friend WithEvents tsFicha As ToolStripButton
    Friend WithEvents tsAlmacen As ToolStripButton
    Friend WithEvents tsDocumentos As ToolStripButton
    Friend WithEvents s4 As ToolStripSeparator
    Friend WithEvents tsSalir As ToolStripButton
    Friend WithEvents tsBIM As ToolStripButton
End Class
