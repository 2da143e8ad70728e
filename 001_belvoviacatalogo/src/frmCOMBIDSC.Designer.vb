<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCOMBIDSC
    Inherits belvovia.controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents spcGrande As System.Windows.Forms.SplitContainer
    Friend WithEvents spnInicio As System.Windows.Forms.Panel
    Friend WithEvents pnCalculo As controles.miPanelTitulo
    Friend WithEvents pnDatos As controles.miPanelTitulo
    Friend WithEvents picCOMBIDSC As System.Windows.Forms.PictureBox
    Friend WithEvents spnResultado As System.Windows.Forms.Panel
    Friend WithEvents spnImg As System.Windows.Forms.Panel
    Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
    Friend WithEvents Botonera As controles.miVector
    Friend WithEvents dgModels As controles.miDGW
    Friend WithEvents lblAPTzu As System.Windows.Forms.Label
    Friend WithEvents lblAptzu_u As System.Windows.Forms.Label
    Friend WithEvents txtAPTZU As controles.mCaja
    Friend WithEvents lblLWAzu As System.Windows.Forms.Label
    Friend WithEvents lblLwazu_u As System.Windows.Forms.Label
    Friend WithEvents txtLWAZU As controles.mCaja
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblVzu_u As System.Windows.Forms.Label
    Friend WithEvents txtVZU As controles.mCaja
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents lblAire As System.Windows.Forms.Label
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents picIR As System.Windows.Forms.PictureBox
    Friend WithEvents lblBocaPosicion As Label
    Friend WithEvents cmbBocaPosicion As controles.FlatComboBox
    Friend WithEvents lblSAKC As System.Windows.Forms.Label
    Friend WithEvents lblAPTab As System.Windows.Forms.Label
    Friend WithEvents lblAptab_u As System.Windows.Forms.Label
    Friend WithEvents txtAPTAB As controles.mCaja
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsPB As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents msjTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCalculo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents s2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsFiltroSi As System.Windows.Forms.ToolStripButton
    Friend WithEvents msjFiltro As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsFiltroNo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsConfor As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsProyecto As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAlmacen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDocumentos As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblVab As Label
    Friend WithEvents lblVab_u As Label
    Friend WithEvents txtVAB As controles.mCaja
    Friend WithEvents picAire As PictureBox
    Friend WithEvents rLwaab As Label
    Friend WithEvents lblrLwaab As Label
    Friend WithEvents lblrLwaab_u As Label
    Friend WithEvents rLwazu As Label
    Friend WithEvents lblrLwazu As Label
    Friend WithEvents lblrLwazu_u As Label
    Friend WithEvents rVab As Label
    Friend WithEvents rAptab As Label
    Friend WithEvents rAptzu As Label
    Friend WithEvents rLwa As Label
    Friend WithEvents rVzu As Label
    Friend WithEvents lblrVab As Label
    Friend WithEvents lblrVab_u As Label
    Friend WithEvents lblrAptab As Label
    Friend WithEvents lblrAptab_u As Label
    Friend WithEvents lblrAptzu As Label
    Friend WithEvents lblrAptzu_u As Label
    Friend WithEvents lblrLwa As Label
    Friend WithEvents lblrLwa_u As Label
    Friend WithEvents lblrVzu As Label
    Friend WithEvents lblrVzu_u As Label
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents txtL As controles.mCaja
    Friend WithEvents Label2 As Label
    Friend WithEvents lblL As Label
    Friend WithEvents cmbLamasPos As controles.FlatComboBox
    Friend WithEvents lblLama As Label
    Friend WithEvents txtTV As controles.mCaja
    Friend WithEvents txtI As controles.mCaja
    Friend WithEvents txtXKR As controles.mCaja
    Friend WithEvents txtATK As controles.mCaja
    Friend WithEvents txtVMAX As controles.mCaja
    Friend WithEvents txtX As controles.mCaja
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
    Friend WithEvents rTv As Label
    Friend WithEvents rI As Label
    Friend WithEvents rXkr As Label
    Friend WithEvents rVmax As Label
    Friend WithEvents rX As Label
    Friend WithEvents lblrTV As Label
    Friend WithEvents lblrI As Label
    Friend WithEvents lblrXkr As Label
    Friend WithEvents lblrXkr_u As Label
    Friend WithEvents lblrVmax As Label
    Friend WithEvents lblrVmax_u As Label
    Friend WithEvents lblrX As Label
    Friend WithEvents lblrX_u As Label
    Friend WithEvents txtY As controles.mCaja
    Friend WithEvents lblY As Label
    Friend WithEvents lblY_u As Label
    Friend WithEvents rY As Label
    Friend WithEvents lblrY As Label
    Friend WithEvents lblrY_u As Label
    Friend WithEvents lblLWAab As Label
    Friend WithEvents lblLwaab_u As Label
    Friend WithEvents txtLWAAB As controles.mCaja
    Friend WithEvents lblTemperatura As Label
    Friend WithEvents cmbTemperatura As controles.FlatComboBox
    Friend WithEvents txtATH As controles.mCaja
    Friend WithEvents lblAth As Label
    Friend WithEvents lblAth_u As Label
    Friend WithEvents rAt As Label
    Friend WithEvents lblrAt As Label
    Friend WithEvents lblrAt_u As Label
    Friend WithEvents rAtk As Label
    Friend WithEvents lblrAtk As Label
    Friend WithEvents lblrAtk_u As Label
End Class
