Partial Class frmMINODSA
    Inherits controles.frmBaseA

    Friend WithEvents spcGrande As SplitContainer
    Friend WithEvents spnInicio As Panel
    Friend WithEvents pnCalculo As Global.belvovia.controles.miPanelTitulo
    Friend WithEvents pnDatos As Global.belvovia.controles.miPanelTitulo
    Friend WithEvents picMINODSA As PictureBox
    Friend WithEvents spnImg As Panel
    Friend WithEvents visorHtml As WebBrowser
    Friend WithEvents Botonera As controles.miVector
    Friend WithEvents dgModels As controles.miDGW
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents lblPlenum As Label
    Friend WithEvents cmbPlenum As controles.FlatComboBox
    Friend WithEvents lblColorTobera As Label
    Friend WithEvents cmbColorTobera As controles.FlatComboBox
    Friend WithEvents lblNW As Label
    Friend WithEvents cmbNW As controles.FlatComboBox
    Friend WithEvents cmbConexion As controles.FlatComboBox
    Friend WithEvents lblConexion As Label
    Friend WithEvents lblAccesorios As Label
    Friend WithEvents cmbAccesorios As controles.FlatComboBox
    Friend WithEvents cmbFijacion As controles.FlatComboBox
    Friend WithEvents lblFijacion As Label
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
    Friend WithEvents tsDocumentos As ToolStripButton
    Friend WithEvents s4 As ToolStripSeparator
    Friend WithEvents tsSalir As ToolStripButton
    Friend WithEvents lblVena As Label
    Friend WithEvents cmbVena As controles.FlatComboBox
End Class
