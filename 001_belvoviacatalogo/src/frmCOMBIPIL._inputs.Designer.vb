Partial Class frmCOMBIPIL
  Inherits belvovia.controles.frmBaseA

  Friend WithEvents spcGrande As SplitContainer
  Friend WithEvents spnInicio As System.Windows.Forms.Panel
  Friend WithEvents pnCalculo As controles.miPanelTitulo
  Friend WithEvents pnDatos As controles.miPanelTitulo
  Friend WithEvents picCOMBIPIL As System.Windows.Forms.PictureBox
  Friend WithEvents spnResultado As System.Windows.Forms.Panel
  Friend WithEvents spnImg As System.Windows.Forms.Panel
  Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
  Friend WithEvents Botonera As controles.miVector

  Friend WithEvents dgModels As belvovia.controles.miDGW

  Friend WithEvents lblAPTzu As System.Windows.Forms.Label
  Friend WithEvents lblAptzu_u As System.Windows.Forms.Label
  Friend WithEvents txtAptzu As controles.mCaja
  Friend WithEvents lblLWAzu As System.Windows.Forms.Label
  Friend WithEvents lblLwazu_u As System.Windows.Forms.Label
  Friend WithEvents txtLwazu As controles.mCaja
  Friend WithEvents lblVzu As System.Windows.Forms.Label
  Friend WithEvents lblVzu_u As System.Windows.Forms.Label
  Friend WithEvents txtVzu As controles.mCaja
  Friend WithEvents lblVmax As System.Windows.Forms.Label
  Friend WithEvents lblVmax_u As System.Windows.Forms.Label
  Friend WithEvents txtVmax As controles.mCaja
  Friend WithEvents lblX As System.Windows.Forms.Label
  Friend WithEvents lblX_u As System.Windows.Forms.Label
  Friend WithEvents txtX As controles.mCaja
  Friend WithEvents lblTv As System.Windows.Forms.Label
  Friend WithEvents txtTv As controles.mCaja
  Friend WithEvents lblI As System.Windows.Forms.Label
  Friend WithEvents txtI As controles.mCaja
  Friend WithEvents lblXkr As System.Windows.Forms.Label
  Friend WithEvents lblXkr_u As System.Windows.Forms.Label
  Friend WithEvents txtXkr As controles.mCaja
  Friend WithEvents lblAtk As System.Windows.Forms.Label
  Friend WithEvents lblAtk_u As System.Windows.Forms.Label
  Friend WithEvents txtAtk As controles.mCaja
  Friend WithEvents cmbNW As controles.FlatComboBox
  Friend WithEvents lstNW As System.Windows.Forms.ListBox
  Friend WithEvents lblNW As System.Windows.Forms.Label
  Friend WithEvents lblAire As System.Windows.Forms.Label
  Friend WithEvents cmbAire As controles.FlatComboBox
  Friend WithEvents picIR As System.Windows.Forms.PictureBox
  Friend WithEvents lblJunta As System.Windows.Forms.Label
  Friend WithEvents cmbJunta As controles.FlatComboBox
  Friend WithEvents lblCompuerta As System.Windows.Forms.Label
  Friend WithEvents cmbCompuerta As controles.FlatComboBox
  Friend WithEvents lblSAKC As System.Windows.Forms.Label
  Friend WithEvents lblPlaca As System.Windows.Forms.Label
  Friend WithEvents cmbPlaca As controles.FlatComboBox
  Friend WithEvents lblAPTab As System.Windows.Forms.Label
  Friend WithEvents lblAptab_u As System.Windows.Forms.Label
  Friend WithEvents txtAptab As controles.mCaja
  Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
  Friend WithEvents tsPB As System.Windows.Forms.ToolStripProgressBar
  Friend WithEvents msjTotal As System.Windows.Forms.ToolStripLabel
  Friend WithEvents tsInfo As System.Windows.Forms.ToolStripButton
  Friend WithEvents s1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents tsCalculo As System.Windows.Forms.ToolStripButton
  Friend WithEvents tsReset As System.Windows.Forms.ToolStripButton
End Class
